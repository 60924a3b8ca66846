' Static helpers that work over XML files in the shared folder: small lookups and builders for
' XmlDocument nodes, reads and edits of schedule.xml and config.xml, flag files for busy, refresh
' and suspended states, and a placeholder expander for report strings. The schedule and config
' helpers load their file again on every call, and the ones that edit it save it straight back.
' The flag methods share state only through the existence of files in SharedFolder(), so any
' process using the same folder sees the same flags. Placeholder expansion runs in two passes over
' one string: angle-bracket file includes first, then brace codes whose first character picks the
' value source. Each match is spliced out by ReplaceString and the search starts again from the
' beginning of the rewritten string.
Imports System.IO
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro

    Partial Public Class AlraTroShared

        'THIS IS THE 'shared' utility class Updated on Friday, November 25, 2011 at 9:38:11 AM

#Region "Node Handling"
#Region "Add and Remove Nodes"
        ''' <summary>
        ''' Looks only at the direct children of xNode, not deeper descendants; the first child
        ''' whose Name matches exactly, case included, wins. A missing tag returns an empty string,
        ''' which cannot be told apart from a present but empty element.
        ''' </summary>
        Public Shared Function SearchForTag(ByVal xNode As System.Xml.XmlNode, ByVal sTag As String) As String
            For Each myItemNode As Xml.XmlNode In xNode.ChildNodes
                If myItemNode.Name = sTag Then
                    Return myItemNode.InnerText
                End If
            Next
            Return ""
        End Function
        ''' <summary>
        ''' The element is created by xmlDoc, so xmlDoc must own ParentNode or AppendChild throws.
        ''' The element is added as the last child and returned so callers can nest more elements
        ''' under it. An empty ElementText leaves it with no text node, so it is written as a
        ''' self-closed element.
        ''' </summary>
        Public Shared Function AddXMLElement(ByRef xmlDoc As Xml.XmlDocument, ByRef ParentNode As Xml.XmlNode, _
                                        ByVal ElementName As String, ByVal ElementText As String) As Xml.XmlElement
            Dim NewXMLElement As Xml.XmlElement = xmlDoc.CreateElement(ElementName)
            ParentNode.AppendChild(NewXMLElement)
            If ElementText = "" Then
                'do nothing - 10/10/2011
            Else
                NewXMLElement.InnerText = ElementText
            End If
            Return NewXMLElement
        End Function
        Public Shared Sub RemoveXMLNode(ByRef xmldoc As Xml.XmlDocument, ByRef RemoveNode As Xml.XmlNode)
            ' The node is removed through its parent, so a node at any depth of xmldoc goes.
            RemoveNode.ParentNode.RemoveChild(RemoveNode)
        End Sub
#End Region 'Add and Remove Nodes
        ''' <summary>
        ''' Uses the same direct-child, first-match search as SearchForTag but returns the node
        ''' itself, or Nothing when no child matches, so callers must test for Nothing before use.
        ''' </summary>
        Public Shared Function SearchForNode(ByVal xNode As System.Xml.XmlNode, ByVal sTag As String) As Xml.XmlNode
            For Each myItemNode As Xml.XmlNode In xNode.ChildNodes
                If myItemNode.Name = sTag Then
                    Return myItemNode
                End If
            Next
            Return Nothing
        End Function 'SearchForNode
        ''' <summary>
        ''' Returns the full text of a new XML file: the declaration, comment lines with the
        ''' application name, assembly version, year and creation time, then an empty root element
        ''' named RootDoc. RootDoc and FileName are inserted unescaped, so RootDoc must be a valid
        ''' element name and FileName must not contain "--".
        ''' </summary>
        Public Shared Function XMLHeader(ByVal FileName As String, ByVal RootDoc As String) As String
            ' The version is the file version of the assembly that contains this class, read from
            ' its location on disk.
            Dim myVersion As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
            Return _
              "<?xml version=""1.0"" encoding=""utf-8""?>" & vbNewLine _
                & "<!-- XML File Created by " & ApplicationName() & " -->" & vbNewLine _
                & "<!--  Developed by AlraTro Ltd -->" & vbNewLine _
                & "<!-- (c) " & Now().Year.ToString & " AlraTro Ltd -->" & vbNewLine _
                & "<!-- " & ApplicationName() & " version " & myVersion & " -->" & vbNewLine _
                & "<!-- www.alratro.example for further details -->" & vbNewLine _
                & "<!-- Created " & Now().ToString("dd-MMM-yyyy HH:mm") & " -->" & vbNewLine _
                & "<!-- Original XML File Name is " & FileName & " -->" & vbNewLine _
                & "<" & RootDoc & ">" & vbNewLine _
                & "</" & RootDoc & ">" & vbNewLine
        End Function
#End Region 'Node handling
#Region "shared files and variables"
        ''' <summary>
        ''' Counts elements named TagName at any depth of schedule.xml whose whole text equals
        ''' TagValue exactly. Example: WorkGroup values "A", "B", "A" with TagValue "A" give 2.
        ''' </summary>
        Public Shared Function CountScheduleTag(ByVal TagName As String, ByVal TagValue As String) As Integer
            Dim FilePath As String = SharedFolder() & "schedule.xml"
            Dim ScheduleDoc As New Xml.XmlDocument
            Dim myCount As Integer = 0
            ' A missing schedule gives 0 instead of letting Load throw.
            If Not File.Exists(FilePath) Then
                Return 0
            End If
            ScheduleDoc.Load(FilePath)
            Dim myVals As XmlNodeList = ScheduleDoc.GetElementsByTagName(TagName)
            For Each myVal As XmlNode In myVals
                If myVal.InnerText = TagValue Then
                    myCount = myCount + 1
                End If
            Next
            Return myCount
        End Function
        ''' <summary>
        ''' Reads schedule.xml through clsRecordDoc with root Schedule and returns its GetFieldList
        ''' result for WorkGroup; FrequencyList takes the same path for ScheduleFrequency.
        ''' </summary>
        Public Shared Function WorkGroupList() As String()
            Dim myDoc As New clsRecordDoc
            myDoc.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
            Return myDoc.GetFieldList("WorkGroup")
        End Function
        Public Shared Function FrequencyList() As String()
            Dim myDoc As New clsRecordDoc
            myDoc.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
            Return myDoc.GetFieldList("ScheduleFrequency")
        End Function
        ''' <summary>
        ''' Returns the ScheduleID text of every ScheduleRecord, at any depth, whose WorkGroup child
        ''' equals GroupName. An empty name, a missing file and no matches all return a one-element
        ''' array holding an empty string, never an empty array.
        ''' </summary>
        Public Shared Function GetWorkGroupMembers(ByVal GroupName As String) As String()
            Dim FilePath As String = SharedFolder() & "schedule.xml"
            Dim ScheduleXDoc As XDocument
            If GroupName = "" Then
                Return {""}
            End If
            If File.Exists(FilePath) Then
                ScheduleXDoc = XDocument.Load(FilePath)
            Else
                Return {""}
            End If
            ' Each ScheduleRecord must have both a WorkGroup and a ScheduleID child, since Element
            ' returns Nothing for a missing child and reading Value then throws.
            Dim mySelectRecords = From myNode In ScheduleXDoc.Descendants("ScheduleRecord") _
                         Where myNode.Element("WorkGroup").Value = GroupName _
                         Select New With {.ID = myNode.Element("ScheduleID").Value}
            Dim myReportNames() As String
            If mySelectRecords.Count < 1 Then
                Return {""}
            End If
            ReDim myReportNames(0 To mySelectRecords.Count - 1)
            For x As Integer = 0 To mySelectRecords.Count - 1
                myReportNames(x) = mySelectRecords(x).ID
            Next
            Return myReportNames
        End Function
        ''' <summary>
        ''' Sets FieldName to FieldValue on each record of the group, matched by ScheduleID, then
        ''' writes schedule.xml once after all edits. An empty FieldValue returns before anything is
        ''' loaded or saved, so a field cannot be blanked through this method. For a group with no
        ''' members, the one blank ID from GetWorkGroupMembers is still passed to SaveField.
        ''' </summary>
        Public Shared Sub ApplyWorkGroupField(ByVal WorkGroupName As String, ByVal FieldName As String, ByVal FieldValue As String)
            Dim GroupMembers() As String = GetWorkGroupMembers(WorkGroupName)
            Dim myDoc As New clsRecordDoc
            If FieldValue = "" Then
                Exit Sub
            End If
            myDoc.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
            For Each myMember In GroupMembers
                myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", myMember, FieldName, FieldValue)
            Next
            myDoc.SaveDoc(SharedFolder() & "schedule.xml")
        End Sub
        Public Shared Sub SaveHistory(ByVal HistoryFile As String, ByVal myApp As String, ByVal myTask As String, ByVal myID As String, _
                             ByVal FileRef As String, ByVal myStart As DateTime, ByVal myEnd As DateTime, ByVal myComment As String, _
                             Optional ByVal StatsVal As String = "", Optional ByVal StatsField As String = "")
            Dim HistoryDoc As New clsHistory
            ' An empty file name skips logging. A name without a backslash or slash is placed in the shared
            ' folder.
            If HistoryFile = "" Then
                Exit Sub
            End If
            ' Example: "run.xml" becomes SharedFolder() & "run.xml" with no separator added, while
            ' "C:\logs\run.xml" or "logs/run.xml" is used as given.
            If HistoryFile.IndexOfAny({"\"c, "/"c}) < 0 Then
                HistoryFile = SharedFolder() & HistoryFile
            End If
            ' The entry records the machine name and the current Windows user alongside the
            ' caller's values.
            HistoryDoc.AddItem(HistoryFile, My.Computer.Name, myApp, myTask, myID, System.Security.Principal.WindowsIdentity.GetCurrent().Name, _
                                    FileRef, myStart, myEnd, myComment, StatsVal, StatsField)
            HistoryDoc = Nothing
        End Sub
        ''' <summary>
        ''' Reads Tag from config.xml, root ConfigDoc, in the shared folder. myDefault is passed to
        ''' GetSettingNode and also replaces any empty result here, so a tag that is present but
        ''' blank still yields the default.
        ''' </summary>
        Public Shared Function GetConfigTag(ByVal Tag As String, ByVal myDefault As String) As String
            Dim myConfig As New clsSettingDoc()
            myConfig.LoadDoc(SharedFolder() & "config.xml", "ConfigDoc")
            Dim myStr As String = myConfig.GetSettingNode(Tag, myDefault)
            If myStr = "" Then
                myStr = myDefault
            End If
            Return myStr
        End Function
        ''' <summary>
        ''' Loads, updates and saves config.xml on each call, saving to whatever path
        ''' myConfig.xmlFile holds after loading.
        ''' </summary>
        Public Shared Sub SetConfigTag(ByVal TagName As String, ByVal TagValue As String)
            Dim myConfig As New clsSettingDoc
            myConfig.LoadDoc(SharedFolder() & "config.xml", "ConfigDoc")
            myConfig.SaveSettingNode(TagName, TagValue)
            myConfig.SaveFile(myConfig.xmlFile)
            myConfig = Nothing
        End Sub
#End Region
#Region "Busy handling and Engine Restart"
        ''' <summary>
        ''' The busy state is only the existence of Busy.xml; its contents are not read here.
        ''' </summary>
        Public Shared Function IsBusy() As Boolean
            If File.Exists(SharedFolder() & "Busy.xml") Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Builds a new document whose BusyDoc root holds only BusyMessage and saves it as
        ''' Busy.xml, which keeps IsBusy true until ClearBusy deletes the file.
        ''' </summary>
        Public Shared Sub SetBusy(ByVal BusyMessage As String)
            Dim BusySet As New clsSettingDoc
            BusySet.ClearXML("BusyDoc")
            BusySet.SetNodeValue("BusyDoc", "BusyMessage", BusyMessage)
            BusySet.SaveFile(SharedFolder() & "Busy.xml")
        End Sub
        ''' <summary>
        ''' No busy file gives an empty string, the same result as a busy file with a blank message,
        ''' so IsBusy is the test for the state itself.
        ''' </summary>
        Public Shared Function GetBusyMessage() As String
            Dim BusySet As New clsSettingDoc
            If File.Exists(SharedFolder() & "Busy.xml") Then
                BusySet.LoadDoc(SharedFolder() & "Busy.xml", "BusyDoc")
                Return BusySet.GetNodeValue("BusyDoc", "BusyMessage", "")
            Else
                Return ""
            End If
        End Function
        ''' <summary>
        ''' A missing file is not an error, and the constant empty result lets callers reset a shown
        ''' busy message with the same call.
        ''' </summary>
        Public Shared Function ClearBusy() As String
            Dim myFilePath As String = SharedFolder() & "Busy.xml"
            If File.Exists(myFilePath) Then
                File.Delete(myFilePath)
            End If
            Return ""
        End Function
        ''' <summary>
        ''' Writes Refresh.xml as a one-shot request. The stored message is never read by
        ''' EngineRefreshRequest, and the returned text is a fixed confirmation.
        ''' </summary>
        Public Shared Function SetEngineRefresh(ByVal RefreshMessage As String) As String
            Dim RefreshDoc As New clsSettingDoc
            RefreshDoc.ClearXML("RefreshDoc")
            RefreshDoc.SetNodeValue("RefreshDoc", "RefreshMessage", RefreshMessage)
            RefreshDoc.SaveFile(SharedFolder() & "Refresh.xml")
            Return "Refresh Set"
        End Function
        ''' <summary>
        ''' Checking also consumes the request: the file is deleted, so only the first call after
        ''' SetEngineRefresh returns True and later calls return False until a new request is
        ''' written.
        ''' </summary>
        Public Shared Function EngineRefreshRequest() As Boolean
            Dim myFilePath As String = SharedFolder() & "Refresh.xml"
            If File.Exists(myFilePath) Then
                File.Delete(myFilePath)
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Like IsBusy, the state is only the existence of Suspended.xml.
        ''' </summary>
        Public Shared Function IsSuspended() As Boolean
            If File.Exists(SharedFolder() & "Suspended.xml") Then
                Return True
            Else
                Return False
            End If
        End Function
        Public Shared Sub SetSuspended()
            Dim SuspendDoc As New clsSettingDoc
            SuspendDoc.ClearXML("SuspendDoc")
            ' The timestamp records when the suspension was set; IsSuspended ignores it.
            SuspendDoc.SetNodeValue("SuspendDoc", "SuspendMessage", "Scheduler Suspended at " & Now().ToString("dd-MMM-yyyy HH:mm"))
            SuspendDoc.SaveFile(SharedFolder() & "Suspended.xml")
        End Sub
        ''' <summary>
        ''' Removing an absent file does nothing, so ClearSuspended can be called repeatedly.
        ''' </summary>
        Public Shared Sub ClearSuspended()
            If File.Exists(SharedFolder() & "Suspended.xml") Then
                File.Delete(SharedFolder() & "Suspended.xml")
            End If
        End Sub
#End Region
#Region "Remote Handling"
        ''' <summary>
        ''' Hands the report document and RemoteFolder() to clsRemoteDoc.ProcessFolder. Only when
        ''' TraceCommon is exactly "Service" are trace lines written around the call and TraceString
        ''' saved to ServiceTrace.html; if ProcessFolder throws, neither the completion line nor the
        ''' page is written.
        ''' </summary>
        Public Shared Sub ProcessRemote(ByVal myDoc As ReportDocument)
            Dim myRemote As New clsRemoteDoc
            If TraceCommon = "Service" Then
                TraceSave("Processing Remote Folder")
            End If
            myRemote.ProcessFolder(myDoc, RemoteFolder())
            If TraceCommon = "Service" Then
                TraceSave("Processing Remote Folder Completed")
                SaveWebPage("ServiceTrace.html", "Service Trace Run", TraceString.ToString, False)
            End If
        End Sub
#End Region
#Region "String Replacement Functions"
        ''' <summary>
        ''' Expands placeholders in s. First each &lt;name&gt; is replaced by that file's contents,
        ''' with the name resolved by ApplyFolder against ListFolder() and entries joined with ";".
        ''' Then each {Xvalue} is replaced by the source chosen by X, and unknown codes are removed.
        ''' Because the search restarts at position 0 after each replacement, inserted text that
        ''' contains "&lt;" or "{" is expanded in turn.
        ''' </summary>
        Public Shared Function ProcessFields(ByVal s As String, ByVal Id As String, ByVal xParameter As clsReportParameters, ByVal TagFile As String, Optional ByVal MyTimeZone As String = "") As String
            Dim myStartPos As Integer = s.IndexOf("<")
            Dim myEndPos As Integer
            Dim myFile As String
            While myStartPos >= 0
                ' The closer is searched from the start of s, so if the first ">" comes before the
                ' first "<" the string is returned as it stands and the brace pass never runs.
                ' Example: "a>b<c>" comes back unchanged.
                myEndPos = s.IndexOf(">")
                If myEndPos < myStartPos Then Return s
                ' Example: "Send <list.txt> now" gives myStartPos 5 and myEndPos 14, so myFile is
                ' Substring(6, 8), "list.txt".
                myFile = s.Substring(myStartPos + 1, myEndPos - myStartPos - 1)
                myFile = ApplyFolder(myFile, ListFolder())
                s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetFileContents(myFile, ";"))
                myStartPos = s.IndexOf("<")
            End While
            'now take the next {  
            myStartPos = s.IndexOf("{")
            If myStartPos < 0 Then
                Return s
            End If
            Dim myType As String
            Dim myValue As String
            Dim AltEndPos As Integer
            Dim myFieldVal As DateTime
            Dim myMask As String
            Dim myValue1 As String
            While myStartPos >= 0
                myEndPos = s.IndexOf("}")
                If myEndPos < myStartPos Then Return s
                ' myType is the character just after "{", and myValue is the text from the next
                ' character up to the first "}". Example: "{?Region}" gives "?" and "Region".
                myType = s.Substring(myStartPos + 1, 1)
                myValue = s.Substring(myStartPos + 2, myEndPos - myStartPos - 2)
                Select Case myType
                    Case "*" 'pick up date field
                        myFieldVal = GetDateValueField(myValue, MyTimeZone)
                        ' A date in 1900 or earlier counts as no date, and the placeholder is
                        ' removed.
                        If myFieldVal.Year <= 1900 Then
                            s = ReplaceString(s, myStartPos, myEndPos, "")
                        Else
                            myValue1 = myFieldVal.ToString("dd-MMM-yyyy")
                            s = ReplaceString(s, myStartPos, myEndPos, myValue1)
                        End If
                    Case "?" ' gets parameter value
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetParamValue(xParameter, myValue))
                    Case "$" 'gets tag value from schedule file
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetTagValue(TagFile, myValue))
                    Case "!" 'returns value of format code
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetDateMask(myValue))
                    ' Traced form: "{{*Run}yyyyMMdd}" gives myEndPos 6 and myValue1 "Run".
                    ' AltEndPos is 15, the "}" after the mask, and the mask is "yyyyMMdd". The
                    ' whole span 0 to 15 is replaced by the formatted date. A character other than
                    ' "*" after "{{" removes only up to the first "}" and leaves the rest in s.
                    Case "{" 'this is the 'all in one date from report value' option  {{frombol*}!yyyyMMdd}
                        If s.Substring(myStartPos + 1, 1) = "{" Then
                            myMask = s.Substring(myStartPos + 2, 1)
                            myValue1 = s.Substring(myStartPos + 3, myEndPos - myStartPos - 3)
                            If myMask = "*" Then 'everything condition
                                AltEndPos = s.IndexOf("}", myEndPos + 1)
                                myFieldVal = GetDateValueField(myValue1, MyTimeZone)
                                myValue = s.Substring(myEndPos + 1, AltEndPos - myEndPos - 1)
                                ' The cutoff here is year 2000, unlike the 1900 cutoff of the "*"
                                ' code, so dates from 1901 to 1999 are removed in this form.
                                If myFieldVal.Year >= 2000 Then
                                    Dim myNewValue As String = myFieldVal.ToString(myValue)
                                    s = ReplaceString(s, myStartPos, AltEndPos, myNewValue)
                                Else
                                    s = ReplaceString(s, myStartPos, AltEndPos, "")
                                End If
                            Else 'replace with nothing and carry on
                                s = ReplaceString(s, myStartPos, myEndPos, "")
                            End If
                        Else
                            s = ReplaceString(s, myStartPos, myEndPos, "")
                        End If
                    Case "." 'gets domain name depending on result name
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetDomain(myValue))
                    Case "+" ' will add add date delimited.
                        myValue = ApplyFolder(myValue, ListFolder())
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetFileContents(myValue, ";"))
                    Case "&" 'add with vbnewRow
                        myValue = ApplyFolder(myValue, ListFolder())
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetFileContents(myValue, vbNewLine))
                    Case "|" ' create as html NewRow
                        myValue = ApplyFolder(myValue, ListFolder())
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetFileContents(myValue, "|"))
                    Case "=" 'gets report property value
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                GetReportProperty(myValue, Id))
                    Case Else
                        s = ReplaceString(s, myStartPos, myEndPos, "")
                End Select
                myStartPos = s.IndexOf("{")
            End While
            Return s
        End Function
        Public Shared Function ProcessTagField(ByVal s As String, ByVal TagFile As String) As String
            Dim myStartPos As Integer = s.IndexOf("{")
            Dim myEndPos As Integer
            Dim myType As String
            Dim myValue As String
            If myStartPos < 0 Then
                Return s
            End If
            While myStartPos >= 0
                myEndPos = s.IndexOf("}")
                If myEndPos < myStartPos Then Return s
                myType = s.Substring(myStartPos + 1, 1)
                myValue = s.Substring(myStartPos + 2, myEndPos - myStartPos - 2)
                Select Case myType
                    Case "$" 'gets tag value from schedule file
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetTagValue(TagFile, myValue))
                    Case "!" 'returns value of format code
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetDateMask(myValue))
                    Case "." 'gets domain name depending on result name
                        s = ReplaceString(s, myStartPos, myEndPos, _
                                  GetDomain(myValue))
                    Case Else
                        s = ReplaceString(s, myStartPos, myEndPos, "")
                End Select
                myStartPos = s.IndexOf("{")
            End While
            Return s
        End Function
        ''' <summary>
        ''' Removes the inclusive span from StartFieldPos to EndFieldPos, both brackets included,
        ''' and inserts ReplacementField in its place. Example: ("a{x}b", 1, 3, "Z") gives "aZb".
        ''' </summary>
        Public Shared Function ReplaceString(ByVal SourceString As String, ByVal StartFieldPos As Integer, ByVal EndFieldPos As Integer, _
                                          ByVal ReplacementField As String) As String
            Return SourceString.Substring(0, StartFieldPos) & ReplacementField & SourceString.Substring(EndFieldPos + 1)
        End Function
        ''' <summary>
        ''' Turns the date-part name in SourceField into a number as text. The base is today shifted
        ''' by the calendar's AdjustToday days, plus the offset GetDateAdj reads from SourceField.
        ''' An unrecognised part returns SourceField unchanged, and businesscalendar.xml is reloaded
        ''' on every call.
        ''' </summary>
        Public Shared Function GetDynamicStringField(ByVal SourceField As String) As String
            Dim myBusinessCalendar As New clsBusinessCalendar
            myBusinessCalendar.LoadDoc(SharedFolder() & "businesscalendar.xml", "BusinessCalendarDoc")
            myBusinessCalendar.ParseFields()
            Dim myFromDay As Integer = Weekday(Today, FirstDayOfWeek.Sunday) 'returns sunday as '1', monday as '2' etc
            Dim WeekStartDate As DateTime = Today.AddDays(myBusinessCalendar.WeekStart + 1 - myFromDay)
            If WeekStartDate > Today Then 'get last weeks start date
                WeekStartDate = WeekStartDate.AddDays(-7)
            End If
            ' The last day number of the current month: the 1st, plus one month, minus one day; a
            ' 30-day month gives 30.
            Dim EndOfMonth As Integer = DateSerial(Today.Year, Today.Month, 1).AddMonths(1).AddDays(-1).Day
            Dim DateAdjustment As Integer = GetDateAdj(SourceField)
            Dim FieldDate As DateTime = Today.AddDays(myBusinessCalendar.AdjustToday)
            Dim myIncrement As Integer
            Dim myValue As Integer
            Select Case GetDateField(SourceField).ToLower
                Case "yearnumber"
                    myValue = FieldDate.Year + DateAdjustment
                Case "monthnumber"
                    ' With the final loop below this wraps to 1 through 12. Examples: 11+2=13
                    ' gives 1; 10+2=12 gives 0, then 12; 1-2=-1 gives 11.
                    myValue = FieldDate.Month + DateAdjustment
                    While myValue >= 12
                        myValue = myValue - 12
                    End While
                    myIncrement = 12
                Case "daynumber"
                    ' Days past the end of the current month wrap forward. Example: in a 30-day
                    ' month, day 30 plus 3 gives 3.
                    myValue = FieldDate.Day + DateAdjustment
                    ' A day before the 1st counts back from the end of the previous month.
                    myIncrement = DateSerial(FieldDate.Year, FieldDate.Month, 1).AddDays(-1).Day
                    While myValue > EndOfMonth
                        myValue = myValue - EndOfMonth
                    End While
                Case "finyearnumber" 'reporting year
                    ' Before the financial year's start month, the year is one less. Example: with
                    ' a start month of 4, February gives the calendar year minus 1 plus the
                    ' adjustment, and April gives the calendar year plus the adjustment.
                    Dim ReportMonth As Integer = myBusinessCalendar.YearStart.Month 'gets month as a number
                    If FieldDate.Month >= ReportMonth Then
                        myValue = FieldDate.Year + DateAdjustment
                    Else
                        myValue = FieldDate.Year + DateAdjustment - 1
                    End If
                Case Else
                    Return SourceField
            End Select
            ' myIncrement is set only by the month and day cases, so this loop lifts zero or
            ' negative month and day values into range.
            While myValue <= 0
                myValue = myValue + myIncrement
            End While
            Return myValue.ToString  'converted to 'integer value
        End Function
#End Region
    End Class

End Namespace
