''' <summary>
''' Holds program-wide shared state: one client socket instance, connection and login flags, and
''' credential and program identification strings.
''' </summary>
Module mdlGlobalVariabel
    'built in Connection TCP
    Public TCPClient As New clsClientSocket
    Public isConnected As Boolean
    Public isLogin As Boolean
    Public cEncryptionType As String
    Public cUserID, cPassword, cCompanyCode, cProgramType, cProgramCode As String
    Public ClientString As String
    Public LoginString As String
End Module
