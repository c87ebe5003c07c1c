Public Class Main1

    Private Sub Main1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim [cDate] As Double
        Dim cTime As Double

        mSLog.Text = "Run Application"

        [cDate] = Date.Today.ToOADate
        cTime = TimeOfDay.ToOADate

        ClientString = "<?xml version=""1.0"" encoding=""utf-8""?>"
        ClientString = ClientString & Environment.NewLine
        ClientString = ClientString & "<SGC_CLIENT DATE=""" & [cDate] & """ TIME=""" & cTime & """>"
        ClientString = ClientString & Environment.NewLine & "  <CLIENT_STRING COMMAND=""Get Server String"" USERNAME="""" PASSWORD="""" COMPANY_CODE="""" PROGRAM_TYPE="""" PROGRAM_CODE="""" PARAMETER1="""" PARAMETER2="""" PARAMETER3=""""/>"
        ClientString = ClientString & Environment.NewLine & "</SGC_CLIENT>"
        ClientString = ClientString & Environment.NewLine & " "


        '  If we don't want to enter cUserID and cPassword then you have 
        ' to set the value in code

        cUserID = "DEMO"
        cPassword = "123456"
        cCompanyCode = "1000"

        '  These cProgramType and cProgramCode additional value, which showing 
        '  this client applicaiton code as origine. it's always fill with the 
        '  current application name and current method name sending SGC Server.

        cProgramType = "Examples"
        cProgramCode = "Client_Example_01"

        LoginString = "<?xml version=""1.0"" encoding=""utf-8""?>"
        LoginString = LoginString & Environment.NewLine
        LoginString = LoginString & "<SGC_CLIENT DATE=""" & [cDate] & """ TIME=""" & cTime & """>"
        LoginString = LoginString & Environment.NewLine & "  <CLIENT_STRING COMMAND=""Login"" USERNAME=""" & cUserID & """ PASSWORD=""" & cPassword & """ COMPANY_CODE=""" & cCompanyCode & """ PROGRAM_TYPE=""" & cProgramType & """ PROGRAM_CODE=""" & cProgramCode & """ PARAMETER1="""" PARAMETER2="""" PARAMETER3=""""/>"
        LoginString = LoginString & Environment.NewLine & "</SGC_CLIENT>"
        LoginString = LoginString & Environment.NewLine & " "

        cbCommand.SelectedIndex = 1

    End Sub

    Private Sub bConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bConnect.Click
        'This button event is for socket connections. We are only user connect and disconnect method
        'now you can also try call connect routine again and again, it will automaticly catch this command
        'and there is no socket reconnecting. This is the advantage to concept the SAP Gateway connection with
        'sockets. In other fact program, program just only call Connect Procedure and Disconnet if required
        'immidiate to disconnect, It's high secure for any network anywhere.

        Dim rMSG As String

        If bConnect.Text = "&Connect" Then
            mSLog.Text = mSLog.Text & Environment.NewLine & "Try connect to SGC Server"
            If TCPClient.Connect(eIPAddress.Text, Convert.ToInt32(sePort1.Value), 30000) Then
                TCPClient.SendText(mSLog, ClientString, rMSG)
                Memo1.Text = ClientString
                Memo2.Text = rMSG
                rMSG = ""
            End If
        Else
            TCPClient.Disconnect()
        End If

        If TCPClient.isConnected Then
            bConnect.Text = "&Disconnect"
            mSLog.Text = mSLog.Text & Environment.NewLine & "Connections is succeed"
        Else
            bConnect.Text = "&Connect"
            mSLog.Text = mSLog.Text & Environment.NewLine & "Disconnected form server"
            Memo1.Text = ""
            Memo2.Text = ""
        End If

        eIPAddress.Enabled = Not TCPClient.isConnected
        sePort1.Enabled = Not TCPClient.isConnected
        bLogin.Enabled = TCPClient.isConnected
        isConnected = TCPClient.isConnected

        bLogin.Enabled = TCPClient.isConnected
        bExecute.Enabled = TCPClient.isConnected
    End Sub

    Private Sub bLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLogin.Click
        'this Login metode for your sender application just only as SAP Gateway consideration
        'this difference your aplication with other if. The other additional parameter with 
        'USERNAME, PASSWORD and COMPANY CODE are use for Gateway level security user, RFC Defined
        'this will comparing for each execute command from your application to SGC Server Action
        'With this concept, We can licensing the Gateway Access level, and who can access what informations

        Dim rMSG As String

        TCPClient.SendText(mSLog, LoginString, rMSG)
        Memo1.Text = LoginString
        Memo2.Text = rMSG
        rMSG = ""

    End Sub

    Private Sub bExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExecute.Click
        Dim cParam1 As String
        Dim cParam2 As String
        Dim cParam3 As String
        Dim cMessage As String
        Dim rMessage As String
        Dim [cDate] As Double
        Dim cTime As Double

        [cDate] = Date.Today.ToOADate
        cTime = TimeOfDay.ToOADate

        If cbCommand.Text = "Get Function Info" Or cbCommand.Text = "Run Function" Then
            cParam1 = "SAP Tools"
            cParam2 = "RFC_READ_TABLE"
        End If
        'Don't comfuse your command with this "CLIENT_STRING" In XML Structure
        'For your development, you can change all XML Element, Attribute, And Contain Value.
        'And for SGC Server XML Node you much concern. When you change any command or attribute
        'Example SAP_LOGIN change with SAP_SERVER_LOGIN and only change in your program and SGC Server.
        'So this very EASY to develope you application to anything, You much analize what's your 
        'application want to do with SAP - Gateway - If

        ' And You can recompile this soruce code or make your own Gateway Application for you 
        'customize XML parsing and command processing to communicate to your current legacy application

        cMessage = "<?xml version=""1.0"" encoding=""utf-8""?>"
        cMessage = cMessage & Environment.NewLine
        cMessage = cMessage & "<SGC_CLIENT DATE=""" & [cDate] & """ TIME=""" & cTime & """>"
        cMessage = cMessage & Environment.NewLine & "  <CLIENT_STRING COMMAND=""" & cbCommand.Text & """ USERNAME=""" & cUserID & """ PASSWORD=""" & cPassword & """ COMPANY_CODE=""" & cCompanyCode & """ PROGRAM_TYPE=""" & cProgramType & """ PROGRAM_CODE=""" & cProgramCode & """ PARAMETER1=""" & cParam1 & """ PARAMETER2=""" & cParam2 & """ PARAMETER3=""" & cParam3 & """/>"

        If cbCommand.Text = "Run Function" Then
            'You have to sure you code is valid with contain calling with SAP Gateway
            'this structure is specified that XML flag what you can send and what you
            'processing in gateway. If in this case just only change the SELECTED value 
            'of T001 Table or RFC_READ_TABLE parameters

            cMessage = cMessage & Environment.NewLine & "<FUNCTION>"
            cMessage = cMessage & Environment.NewLine & "    <IMPORTS>"
            cMessage = cMessage & Environment.NewLine & "      <IMPORT NAME=""QUERY_TABLE"" DEFAULT_VALUE=""T001"" STRUCTURE=""False""/>"
            cMessage = cMessage & Environment.NewLine & "      <IMPORT NAME=""DELIMITER"" DEFAULT_VALUE="";"" STRUCTURE=""False""/>"
            cMessage = cMessage & Environment.NewLine & "      <IMPORT NAME=""ROWSKIPS"" DEFAULT_VALUE=""0"" STRUCTURE=""False""/>"
            cMessage = cMessage & Environment.NewLine & "      <IMPORT NAME=""ROWCOUNT"" DEFAULT_VALUE=""1000"" STRUCTURE=""False""/>"
            cMessage = cMessage & Environment.NewLine & "    </IMPORTS>"
            cMessage = cMessage & Environment.NewLine & "    <TABLES>"
            cMessage = cMessage & Environment.NewLine & "      <TABLE NAME=""OPTIONS"">"
            cMessage = cMessage & Environment.NewLine & "        <LINE TEXT=""SPRAS = &apos;EN&apos;""/>"
            cMessage = cMessage & Environment.NewLine & "      </TABLE>"
            cMessage = cMessage & Environment.NewLine & "    </TABLES>"
            cMessage = cMessage & Environment.NewLine & "  </FUNCTION>"
        End If

        cMessage = cMessage & Environment.NewLine & "</SGC_CLIENT>"
        cMessage = cMessage & Environment.NewLine & " "

        'for this communication you are able choose commands anythig  you want
        'you also change parameter to this command only one or all parameter
        'you can't send a function execute command without parameter "PARAMETER1", 
        'if you're using anohter SAP Gateway Application Client. You have +/-4000 
        'character length for memo length. this is advantage to optimize the request
        'more than reply. But you not able compressing the request, because our 
        'SGC Client still communicate with another language. And we really want to 
        'make some standarize. Change the XML is just like switch windows to other window.

        TCPClient.SendText(mSLog, cMessage, rMessage)

        Memo1.Text = cMessage
        Memo2.Text = rMessage

        cMessage = ""
        rMessage = ""

    End Sub
End Class
