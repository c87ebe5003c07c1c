' A plain stand-in for the SGC Server, the gateway in front of SAP, which is not rebuilt here.
' It listens on 127.0.0.1, on the port given as its argument (10001 when none is given), serves
' one connection after another, and answers each request of the client with one XML document
' computed from that request.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

Public Module SgcServer
    Private Const RequestEnd As String = "</SGC_CLIENT>"
    Private ReadOnly Fields As String() = {"COMMAND", "USERNAME", "COMPANY_CODE", "PROGRAM_TYPE", _
                                           "PROGRAM_CODE", "PARAMETER1", "PARAMETER2", "PARAMETER3"}

    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, CInt(args(0)), 10001))
        listener.Start()
        Serve(listener)
    End Sub

    Public Sub Serve(ByVal listener As TcpListener)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim pending As String = ""
                Dim buffer(4095) As Byte
                Dim count As Integer
                Do
                    Try
                        count = stream.Read(buffer, 0, buffer.Length)
                    Catch ex As IOException
                        count = 0
                    End Try
                    pending &= Text.Encoding.ASCII.GetString(buffer, 0, count)
                    Dim ending As Integer = pending.IndexOf(RequestEnd)
                    Do While ending >= 0
                        Dim reply As Byte() = Text.Encoding.ASCII.GetBytes(Answer(pending.Substring(0, ending + RequestEnd.Length).Trim()))
                        stream.Write(reply, 0, reply.Length)
                        pending = pending.Substring(ending + RequestEnd.Length)
                        ending = pending.IndexOf(RequestEnd)
                    Loop
                Loop While count > 0
            End Using
        Loop
    End Sub

    Private Function Answer(ByVal request As String) As String
        Dim document As XDocument
        Try
            document = XDocument.Parse(request)
        Catch ex As XmlException
            Return New XElement("SGC_SERVER", New XAttribute("ERROR", "The request is not well-formed XML: " & ex.Message)).ToString()
        End Try

        Dim clientString As XElement = document.Root.Element("CLIENT_STRING")
        Return New XElement("SGC_SERVER", _
            New XElement("SERVER_STRING", From name In Fields _
                Select New XAttribute(name, If(clientString?.Attribute(name)?.Value, ""))), _
            From [function] In document.Root.Elements("FUNCTION") _
                Select New XElement("FUNCTION", From import In [function].Elements("IMPORTS").Elements("IMPORT") _
                    Select New XElement("IMPORT", import.Attribute("NAME"), import.Attribute("DEFAULT_VALUE")))).ToString()
    End Function
End Module
