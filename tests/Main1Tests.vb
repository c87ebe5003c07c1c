Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test shows Main1 as My.Application does and clicks through it; the SGC Server stand-in
' from stubs/ listens on a port of the tests' own.
Public Class Main1Tests
    Implements IDisposable

    Private Shared ReadOnly ServerPort As Integer = Listen(Sub(listener) SgcServer.SgcServer.Serve(listener))
    Private ReadOnly form As Main1

    ' Runs serve on a background thread with a listener on a loopback port of the tests' own, and
    ' returns that port.
    Private Shared Function Listen(ByVal serve As Action(Of TcpListener)) As Integer
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint after
        ' Start has bound it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Thread(Sub() serve(listener))
        ' The shared server's loop never ends, and a background thread doesn't keep the test
        ' process alive.
        server.IsBackground = True
        server.Start()
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ' A server of the test's own: it reads one request and answers with the given parts, half a
    ' second apart, then closes.
    Private Shared Function ServeOnce(ByVal ParamArray parts As String()) As Integer
        Return Listen(Sub(listener)
                          Using client As TcpClient = listener.AcceptTcpClient()
                              ' One read of up to 4096 bytes is taken as the whole request, and
                              ' its contents are ignored.
                              client.GetStream().Read(New Byte(4095) {}, 0, 4096)
                              For Each part As String In parts
                                  ' The pause before each part makes the parts arrive in separate
                                  ' reads, so the client has to join them.
                                  Thread.Sleep(500)
                                  Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(part)
                                  client.GetStream().Write(bytes, 0, bytes.Length)
                              Next
                          End Using
                          ' With the listener stopped, the port answers only this one connection.
                          listener.Stop()
                      End Sub)
    End Function

    Public Sub New()
        ' The My.Forms default instance is the form My.Application would show. Dispose sets it to
        ' Nothing so the next test gets a new one.
        form = Global.Practice102.My.MyProject.Forms.Main1
        form.Show()
        form.sePort1.Value = ServerPort
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This frees the connection the shared server is busy with, so the next test can be
        ' served.
        TCPClient.Disconnect()
        Global.Practice102.My.MyProject.Forms.Main1 = Nothing
    End Sub

    <Fact>
    Public Sub StartShowsMain1ReadyToConnect()
        Assert.Equal("Run Application", form.mSLog.Text)
        Assert.Equal("Get SAP Logon Info", form.cbCommand.Text)
        Assert.True(form.bConnect.Enabled)
        Assert.False(form.bLogin.Enabled)
        Assert.False(form.bExecute.Enabled)
        Assert.Contains("COMMAND=""Get Server String""", ClientString)
        Assert.Contains("COMMAND=""Login"" USERNAME=""DEMO"" PASSWORD=""123456"" COMPANY_CODE=""1000""", LoginString)
    End Sub

    <Fact>
    Public Sub ConnectSendsServerStringRequestAndShowsReply()
        form.bConnect.PerformClick()
        Assert.Equal(ClientString, form.Memo1.Text)
        Assert.Contains("<SERVER_STRING COMMAND=""Get Server String""", form.Memo2.Text)
        Assert.Equal("&Disconnect", form.bConnect.Text)
        Assert.False(form.eIPAddress.Enabled Or form.sePort1.Enabled)
        Assert.True(form.bLogin.Enabled And form.bExecute.Enabled)
        form.bConnect.PerformClick()
        ' The two parts are sent half a second apart, and the assertion below expects them joined
        ' as one reply.
        form.sePort1.Value = ServeOnce("<SGC_SERVER>first part ", "second part</SGC_SERVER>")
        form.bConnect.PerformClick()
        Assert.Equal("<SGC_SERVER>first part second part</SGC_SERVER>", form.Memo2.Text)
    End Sub

    <Fact>
    Public Sub ConnectWithNothingListeningStaysDisconnected()
        ' Binding port 0 and stopping at once gives a port where nothing listens, so the connect
        ' is refused.
        Dim unused As New TcpListener(IPAddress.Loopback, 0)
        unused.Start()
        form.sePort1.Value = CType(unused.LocalEndpoint, IPEndPoint).Port
        unused.Stop()
        form.bConnect.PerformClick()
        Assert.EndsWith("Disconnected form server", form.mSLog.Text)
        Assert.Equal("&Connect", form.bConnect.Text)
        Assert.False(form.bLogin.Enabled)
    End Sub

    <Fact>
    Public Sub DisconnectClearsTheFormAndConnectWorksAgain()
        form.bConnect.PerformClick()
        form.bConnect.PerformClick()
        ' Joining the two texts lets one check cover both memos being empty.
        Assert.Equal("", form.Memo1.Text & form.Memo2.Text)
        Assert.Equal("&Connect", form.bConnect.Text)
        Assert.True(form.eIPAddress.Enabled And form.sePort1.Enabled)
        Assert.False(form.bLogin.Enabled Or form.bExecute.Enabled)
        form.bConnect.PerformClick()
        Assert.Equal("&Disconnect", form.bConnect.Text)
        Assert.Contains("<SERVER_STRING COMMAND=""Get Server String""", form.Memo2.Text)
    End Sub

    <Fact>
    Public Sub LoginSendsTheUserAndShowsReply()
        form.bConnect.PerformClick()
        form.bLogin.PerformClick()
        Assert.Equal(LoginString, form.Memo1.Text)
        Assert.Contains("<SERVER_STRING COMMAND=""Login"" USERNAME=""DEMO""", form.Memo2.Text)
    End Sub

    <Fact>
    Public Sub ExecuteRunFunctionSendsTheFunctionBlock()
        form.bConnect.PerformClick()
        form.cbCommand.SelectedItem = "Run Function"
        form.bExecute.PerformClick()
        Assert.Contains("<IMPORT NAME=""QUERY_TABLE"" DEFAULT_VALUE=""T001""", form.Memo1.Text)
        Assert.Contains("COMMAND=""Run Function""", form.Memo2.Text)
        Assert.Contains("PARAMETER2=""RFC_READ_TABLE""", form.Memo2.Text)
        Assert.Contains("<IMPORT NAME=""QUERY_TABLE""", form.Memo2.Text)
    End Sub

    <Fact>
    Public Sub SendTextToXMLDocumentLoadsTheReplyOnlyWhenConnected()
        Dim reply As New XmlDocument
        ' Before any connect, the call returns False.
        Assert.False(TCPClient.SendTextToXMLDocument(form.mSLog, LoginString, reply))
        form.bConnect.PerformClick()
        Assert.True(TCPClient.SendTextToXMLDocument(form.mSLog, LoginString, reply))
        Assert.Equal("Login", reply.SelectSingleNode("/SGC_SERVER/SERVER_STRING/@COMMAND").Value)
        TCPClient.Disconnect()
        ' This reply's root is never closed and the server then closes, so the text can't load as
        ' XML and the call returns False.
        TCPClient.Connect("127.0.0.1", ServeOnce("<SGC_SERVER>not closed"), 1000)
        Assert.False(TCPClient.SendTextToXMLDocument(form.mSLog, LoginString, reply))
    End Sub
End Class
