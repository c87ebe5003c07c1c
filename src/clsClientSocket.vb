Imports System
Imports System.Net.Sockets

Public Class clsClientSocket

#Region " Class Variables "
    Private gvTCPClient As TcpClient
    Private gvNetworkStream As NetworkStream
    Private gvTimeOut As Integer
    Private gvHost As String
    Private gvPort As Integer
#End Region

    Public Sub New()

        Me.gvTCPClient = New TcpClient

    End Sub

    Public Function Connect(ByVal Host As String, ByVal Port As Integer, _
                            ByVal TimeOut As Integer) As Boolean

        Try
            Me.gvPort = Port
            Me.gvHost = Host
            Me.gvTimeOut = TimeOut

            If Me.gvTCPClient Is Nothing Then Me.gvTCPClient = New TcpClient
            Me.gvTCPClient.Connect(Me.gvHost, Me.gvPort)
            Me.gvNetworkStream = Me.gvTCPClient.GetStream

        Catch ex As Exception
            ' Do nothing ???

        End Try

        ' Connect errors are swallowed, so False here is the only failure signal.
        Return Me.gvTCPClient.Connected

    End Function

    Public Function Disconnect() As Boolean

        Try

            Me.gvTCPClient.Close()
            ' Once the client is cleared, Connect makes a new one.
            Me.gvTCPClient = Nothing
            Me.gvNetworkStream = Nothing
            Disconnect = True

        Catch ex As Exception
            Disconnect = False

        End Try

    End Function

    Public Function isConnected() As Boolean

        Try
            ' After Disconnect the exception is caught and the function returns its default,
            ' False.
            isConnected = Me.gvTCPClient.Connected

        Catch ex As Exception
            ' Do nothing ???

        End Try

    End Function

    Public Function SendText(ByRef DisplayLog As TextBox, _
                             ByVal TextRequest As String, _
                             ByRef TextReplay As String) As Boolean

        Try
            ' And evaluates all three operands, so a stream that was never opened throws here; the
            ' catch then leaves the result False and TextReplay unchanged.
            If Me.gvTCPClient.Connected And Me.gvNetworkStream.CanWrite _
                And Me.gvNetworkStream.CanRead Then

                ' Send the message
                Dim bytSendData As Byte() = System.Text.Encoding.ASCII. _
                                GetBytes(TextRequest)
                ' ASCII encoding turns any non-ASCII character into '?'.
                Me.gvNetworkStream.Write(bytSendData, 0, bytSendData.Length)

                ' Receive the message
                Dim bytReceiveData(1024) As Byte
                Dim strReceiveData As New Text.StringBuilder

                Dim intBytesRead As Integer = 0
                DisplayLog.Text = DisplayLog.Text & Environment.NewLine & _
                                "Receiving data form VELRIVEX Server"

                ' Reads at least once, blocking until the server sends something, then keeps
                ' reading while bytes are already buffered or, until the reply is a whole XML
                ' document, while more arrive within the time-out.
                Do
                    ' The array declared with upper bound 1024 has 1025 elements, so each Read
                    ' returns at most 1025 bytes, and only intBytesRead of them are decoded.
                    intBytesRead = Me.gvNetworkStream.Read(bytReceiveData, 0, bytReceiveData.Length)
                    strReceiveData.AppendFormat("{0}", System.Text.Encoding.ASCII.GetString(bytReceiveData, 0, intBytesRead))
                Loop While Me.gvNetworkStream.DataAvailable OrElse _
                    (intBytesRead > 0 AndAlso isReplyPending(strReceiveData.ToString))

                ' Read the replay from the server
                TextReplay = strReceiveData.ToString
                SendText = True
                DisplayLog.Text = DisplayLog.Text & Environment.NewLine & _
                                    "Data received"
            Else
                TextReplay = ""
                SendText = False

            End If


        Catch ex As Exception
            ' Do nothing ???

        End Try

    End Function

    Public Function SendTextToXMLDocument(ByRef DisplayLog As TextBox, _
                                          ByVal TextRequest As String, _
                                          ByRef XMLReplayDoc As Xml.XmlDocument) As Boolean

        Try
            If Me.gvTCPClient.Connected And Me.gvNetworkStream.CanWrite _
                                       And Me.gvNetworkStream.CanRead Then

                ' Send the message
                Dim bytSendData As Byte() = System.Text.Encoding.ASCII. _
                                GetBytes(TextRequest)

                Me.gvNetworkStream.Write(bytSendData, 0, bytSendData.Length)

                Dim bytReceiveData(1024) As Byte
                Dim strReceiveData As New Text.StringBuilder
                Dim intBytesRead As Integer = 0

                Do
                    intBytesRead = Me.gvNetworkStream.Read(bytReceiveData, 0, bytReceiveData.Length)
                    strReceiveData.AppendFormat("{0}", System.Text.Encoding.ASCII.GetString(bytReceiveData, 0, intBytesRead))
                Loop While Me.gvNetworkStream.DataAvailable OrElse _
                    (intBytesRead > 0 AndAlso isReplyPending(strReceiveData.ToString))

                ' Read the replay from the server
                Try
                    ' With no resolver, LoadXml fetches no external DTDs or entities named in the
                    ' reply.
                    XMLReplayDoc.XmlResolver = Nothing
                    XMLReplayDoc.LoadXml(strReceiveData.ToString)
                Catch ex As Exception
                    ' A reply that is not well-formed XML returns False.
                    Exit Function

                End Try

                ' True means the exchange ran and the reply was loaded.
                SendTextToXMLDocument = True

            Else
                SendTextToXMLDocument = False

            End If


        Catch ex As Exception
            ' Do nothing

        End Try

    End Function

    ' More of a reply is on its way while it is not yet a well-formed XML document and more
    ' bytes arrive within the time-out.
    Private Function isReplyPending(ByVal TextReplay As String) As Boolean

        Try
            Dim XMLDoc As New Xml.XmlDocument
            XMLDoc.XmlResolver = Nothing
            XMLDoc.LoadXml(TextReplay)
            isReplyPending = False

        Catch ex As Exception
            isReplyPending = Me.gvTCPClient.Client.Poll(Me.gvTimeOut * 1000, SelectMode.SelectRead)

        End Try

    End Function

End Class
