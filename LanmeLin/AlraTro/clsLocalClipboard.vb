Namespace AlraTro
    ''' <summary>
    ''' The clipboard file LocalClipboard.xml (ClipboardDoc), through which the Notify and Where
    ''' forms copy their settings from one schedule item to another. Each value is a child element
    ''' of the same name; the two flags are stored as Yes or No.
    ''' </summary>
    Public Class clsLocalClipboard
        Inherits clsSettingDoc

        Public SaveNotifyClipboard As Boolean = False
        Public SaveSuccess As String = ""
        Public SaveSuccessMsg As String = ""
        Public SaveFail As String = ""
        Public SaveFailMsg As String = ""
        Public SaveBurst As String = ""
        Public SaveBurstMsg As String = ""

        Public SaveWhereClipboard As Boolean = False
        Public WhereDestination As String = ""
        Public WhereFormat As String = ""
        Public WhereTo As String = ""
        Public WhereCC As String = ""
        Public WhereBCC As String = ""
        Public WhereFrom As String = ""
        Public WhereSubject As String = ""
        Public WhereMessage As String = ""

        Public Sub LoadFile(ByVal FileName As String)
            LoadDoc(FileName, "ClipboardDoc")
            SaveNotifyClipboard = GetSettingNode("SaveNotifyClipboard", "No") = "Yes"
            SaveSuccess = GetSettingNode("SaveSuccess", "")
            SaveSuccessMsg = GetSettingNode("SaveSuccessMsg", "")
            SaveFail = GetSettingNode("SaveFail", "")
            SaveFailMsg = GetSettingNode("SaveFailMsg", "")
            SaveBurst = GetSettingNode("SaveBurst", "")
            SaveBurstMsg = GetSettingNode("SaveBurstMsg", "")
            SaveWhereClipboard = GetSettingNode("SaveWhereClipboard", "No") = "Yes"
            WhereDestination = GetSettingNode("WhereDestination", "")
            WhereFormat = GetSettingNode("WhereFormat", "")
            WhereTo = GetSettingNode("WhereTo", "")
            WhereCC = GetSettingNode("WhereCC", "")
            WhereBCC = GetSettingNode("WhereBCC", "")
            WhereFrom = GetSettingNode("WhereFrom", "")
            WhereSubject = GetSettingNode("WhereSubject", "")
            WhereMessage = GetSettingNode("WhereMessage", "")
        End Sub

        ''' <summary>
        ''' Writes every value, the Notify and the Where ones, so that saving one set keeps the
        ''' other as it was loaded.
        ''' </summary>
        Public Sub SaveNodes(ByVal FileName As String)
            xmlFile = FileName
            ClearXML("ClipboardDoc")
            SaveSettingNode("SaveNotifyClipboard", IIf(SaveNotifyClipboard, "Yes", "No"))
            SaveSettingNode("SaveSuccess", SaveSuccess)
            SaveSettingNode("SaveSuccessMsg", SaveSuccessMsg)
            SaveSettingNode("SaveFail", SaveFail)
            SaveSettingNode("SaveFailMsg", SaveFailMsg)
            SaveSettingNode("SaveBurst", SaveBurst)
            SaveSettingNode("SaveBurstMsg", SaveBurstMsg)
            SaveSettingNode("SaveWhereClipboard", IIf(SaveWhereClipboard, "Yes", "No"))
            SaveSettingNode("WhereDestination", WhereDestination)
            SaveSettingNode("WhereFormat", WhereFormat)
            SaveSettingNode("WhereTo", WhereTo)
            SaveSettingNode("WhereCC", WhereCC)
            SaveSettingNode("WhereBCC", WhereBCC)
            SaveSettingNode("WhereFrom", WhereFrom)
            SaveSettingNode("WhereSubject", WhereSubject)
            SaveSettingNode("WhereMessage", WhereMessage)
            SaveFile(FileName)
        End Sub
    End Class
End Namespace
