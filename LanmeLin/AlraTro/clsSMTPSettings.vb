Namespace AlraTro
    ''' <summary>
    ''' The mail settings of smtpsetting.xml in the shared folder (SMTPSettingDoc), read by
    ''' SendMessage. Each value is a child element of the same name; the flags are stored as Yes or
    ''' No. Processing is "Normal", "Use Test Address" (every message goes to TestAddress) or
    ''' "Suspended" (nothing is sent). MessagePause is the wait after each message, in 100 ms.
    ''' </summary>
    Public Class clsSMTPSettings
        Inherits clsSettingDoc

        Public Processing As String = "Normal"
        Public SMTPServer As String = ""
        Public SMTPPort As Integer = 25
        Public SSL As Boolean = False
        Public SMTPFrom As String = ""
        Public SMTPAuthentication As Boolean = False
        Public SMTPUser As String = ""
        Public SMTPPassword As String = ""
        Public TestAddress As String = ""
        Public ShadowCopy As String = ""
        Public ErrorAddress As String = ""
        Public MessagePause As Integer = 0

        Public Sub LoadFile(ByVal FileName As String)
            LoadDoc(FileName, "SMTPSettingDoc")
            Processing = GetSettingNode("Processing", "Normal")
            SMTPServer = GetSettingNode("SMTPServer", "")
            SMTPPort = Val(GetSettingNode("SMTPPort", "25"))
            SSL = GetSettingNode("SSL", "No") = "Yes"
            SMTPFrom = GetSettingNode("SMTPFrom", "")
            SMTPAuthentication = GetSettingNode("SMTPAuthentication", "No") = "Yes"
            SMTPUser = GetSettingNode("SMTPUser", "")
            SMTPPassword = GetSettingNode("SMTPPassword", "")
            TestAddress = GetSettingNode("TestAddress", "")
            ShadowCopy = GetSettingNode("ShadowCopy", "")
            ErrorAddress = GetSettingNode("ErrorAddress", "")
            MessagePause = Val(GetSettingNode("MessagePause", "0"))
        End Sub

        Public Shadows Sub SaveFile(ByVal FileName As String)
            xmlFile = FileName
            ClearXML("SMTPSettingDoc")
            SaveSettingNode("Processing", Processing)
            SaveSettingNode("SMTPServer", SMTPServer)
            SaveSettingNode("SMTPPort", SMTPPort.ToString)
            SaveSettingNode("SSL", IIf(SSL, "Yes", "No"))
            SaveSettingNode("SMTPFrom", SMTPFrom)
            SaveSettingNode("SMTPAuthentication", IIf(SMTPAuthentication, "Yes", "No"))
            SaveSettingNode("SMTPUser", SMTPUser)
            SaveSettingNode("SMTPPassword", SMTPPassword)
            SaveSettingNode("TestAddress", TestAddress)
            SaveSettingNode("ShadowCopy", ShadowCopy)
            SaveSettingNode("ErrorAddress", ErrorAddress)
            SaveSettingNode("MessagePause", MessagePause.ToString)
            MyBase.SaveFile(FileName)
        End Sub
    End Class
End Namespace
