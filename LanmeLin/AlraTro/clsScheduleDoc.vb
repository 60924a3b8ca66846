Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO

Namespace AlraTro
    ''' <summary>
    ''' The scheduler's items in schedule.xml: root Schedule, records ScheduleRecord, ID field
    ''' ScheduleID. ProcessItem runs one item as its fields say, and ProcessSetNextRunField moves
    ''' its NextRun on by its ScheduleFrequency.
    ''' </summary>
    Public Class clsScheduleDoc
        Inherits clsRecordDoc

        ''' <summary>
        ''' Adds an item of the given application for FileName, with the next free numeric ID, and
        ''' saves the file.
        ''' </summary>
        Public Function AddItem(ByVal FileName As String, ByVal Application As String) As String
            ' NewID starts at 0, so an empty schedule gives the first item ID "1". Every
            ' ScheduleID in the document is scanned and non-numeric ones are skipped, so IDs "3",
            ' "7" and "x" give NewID 7 and a new item "8"; gaps are never reused.
            Dim NewID As Integer = 0
            For Each xID As Xml.XmlNode In xmlDoc.GetElementsByTagName("ScheduleID")
                If IsNumeric(xID.InnerText) AndAlso CInt(xID.InnerText) > NewID Then NewID = CInt(xID.InnerText)
            Next
            Dim ItemID As String = (NewID + 1).ToString
            ' All three SaveField calls name the same root, record tag, ID field and ItemID, so
            ' they write into one record. ScheduleName is the file name without folder or
            ' extension, so "C:\Reports\Sales.rpt" gives "Sales".
            SaveField("Schedule", "ScheduleRecord", "ScheduleID", ItemID, "Application", Application)
            SaveField("Schedule", "ScheduleRecord", "ScheduleID", ItemID, "ScheduleName", Path.GetFileNameWithoutExtension(FileName))
            SaveField("Schedule", "ScheduleRecord", "ScheduleID", ItemID, "ScheduleFile", FileName)
            ' xmlFile is the path the document was last loaded from or saved to; LoadDoc and
            ' SaveFile set it.
            SaveDoc(xmlFile)
            Return ItemID
        End Function

        Public Overloads Sub RemoveItem(ByVal ItemID As String)
            ' Calls the inherited two-argument RemoveItem with the ID field name, then writes the
            ' file so the removal persists.
            RemoveItem("ScheduleID", ItemID)
            SaveDoc(xmlFile)
        End Sub

        Private Function ItemField(ByVal ItemID As String, ByVal FieldName As String, Optional ByVal DefaultValue As String = "") As String
            ' ItemField and SaveItemField always address a record by ScheduleID, so every read and
            ' write below touches only the one item.
            Return GetField("ScheduleID", ItemID, FieldName, DefaultValue)
        End Function

        Private Sub SaveItemField(ByVal ItemID As String, ByVal FieldName As String, ByVal FieldValue As String)
            SaveField("Schedule", "ScheduleRecord", "ScheduleID", ItemID, FieldName, FieldValue)
        End Sub

        ''' <summary>
        ''' The time now in the item's TimeZone (timezones.xml), or local time when it names none.
        ''' </summary>
        Protected Function ItemNow(ByVal ItemID As String) As Date
            Dim ZoneCode As String = ItemField(ItemID, "TimeZone")
            ' With no TimeZone, timezones.xml is not read at all.
            If ZoneCode = "" Then Return Now
            Dim myZones As New clsTimeZone
            ' The zone file is loaded and parsed again on every call, so IsDue does this once per
            ' item per timer tick.
            myZones.LoadDoc(SharedFolder() & "timezones.xml", "TimeZoneDocument")
            myZones.ParseTimeZones()
            myZones.GetTimeZoneValues(ZoneCode)
            ' The hour and minute offsets are added to local Now separately, so offsets of 5 and
            ' 30 give Now plus 5 h 30 min.
            Return Now.AddHours(myZones.myTimeZoneHour).AddMinutes(myZones.myTimeZoneMinutes)
        End Function

        ''' <summary>
        ''' True when the item's NextRun has passed in its own time zone.
        ''' </summary>
        Protected Function IsDue(ByVal ItemID As String) As Boolean
            Dim NextRun As String = ItemField(ItemID, "NextRun")
            ' An empty NextRun, which ProcessSetNextRunField leaves on a finished item, or any
            ' other unparsable value, is never due.
            If Not IsInternalDateTimeFormat(NextRun) Then Return False
            ' Uses the same <= as the loop in ProcessSetNextRunField, so an item found due here is
            ' always moved past now once it has run.
            Return DateTimeExtract(NextRun) <= ItemNow(ItemID)
        End Function

        ''' <summary>
        ''' One step of the item's frequency after dtVal. DateSerial(1500, 1, 1) means no next run.
        ''' </summary>
        Private Function NextFrequencyDate(ByVal dtVal As Date, ByVal ItemID As String) As Date
            ' ScheduleDays is read once up front but used only by the three "Days" cases.
            Dim ScheduleDays As String = ItemField(ItemID, "ScheduleDays")
            Select Case ItemField(ItemID, "ScheduleFrequency")
                Case "Hourly" : Return dtVal.AddHours(1)
                Case "Daily" : Return dtVal.AddDays(1)
                Case "Business Days"
                    Dim myCalendar As New clsBusinessCalendar
                    ' The business calendar is read from the shared folder on each call;
                    ' GetNextBusDay is asked for one business day after dtVal.
                    myCalendar.LoadDoc(SharedFolder() & "businesscalendar.xml", "BusinessCalendarDoc")
                    Return myCalendar.GetNextBusDay(dtVal, 1)
                Case "Weekly" : Return dtVal.AddDays(7)
                ' AddMonths clamps to the month's last day, so 31 January steps to 28 or 29
                ' February, and later steps go on from that day.
                Case "Monthly" : Return dtVal.AddMonths(1)
                Case "Yearly" : Return dtVal.AddYears(1)
                Case "Days of Week" : Return CalcDaysOfWeek(dtVal, ScheduleDays)
                Case "Days of Month" : Return CalcDaysOfMonth(dtVal, ScheduleDays)
                Case "Working Days of Month" : Return CalcWorkingDaysOfMonth(dtVal, ScheduleDays)
                Case "Custom Calendar"
                    Dim myCustom As New clsCustomCalendar
                    Return myCustom.NextCustomDate(dtVal, ItemField(ItemID, "CustomCalendar"))
                ' Any frequency not matched above, including a misspelt one, lands here; callers
                ' test Year < 2000 to recognise the result.
                Case Else
                    ' "Once", or no frequency: the item is not scheduled again.
                    Return DateSerial(1500, 1, 1)
            End Select
        End Function

        ''' <summary>
        ''' Moves a NextRun that has passed on by the item's frequency until it lies after the time
        ''' now in the item's time zone, and saves the file. A NextRun still to come, or none, is
        ''' left as it is; an item with no next date is left unscheduled (NextRun "").
        ''' </summary>
        Public Sub ProcessSetNextRunField(ByVal ItemID As String)
            Dim NextRun As String = ItemField(ItemID, "NextRun")
            ' Leaves without saving, so an item with no valid NextRun stays as it is.
            If Not IsInternalDateTimeFormat(NextRun) Then Exit Sub
            Dim dtNext As Date = DateTimeExtract(NextRun)
            ' The same time zone reference as IsDue, so the two agree on whether the item is due.
            Dim dtNow As Date = ItemNow(ItemID)
            ' Steps repeatedly, so missed runs are skipped rather than replayed. A Daily item with
            ' NextRun at 08:00 three days ago and now 10:00 steps through two days ago, yesterday
            ' and today (all still <= now) and stops at 08:00 tomorrow.
            Do While dtNext <= dtNow
                dtNext = NextFrequencyDate(dtNext, ItemID)
                ' The year-1500 result is itself <= now, so without this exit the loop would keep
                ' stepping from it.
                If dtNext.Year < 2000 Then Exit Do
            Loop
            If dtNext.Year < 2000 Then
                ' A blank NextRun makes IsDue false and is skipped by RefreshRunDate, so the item
                ' stops running.
                SaveItemField(ItemID, "NextRun", "")
            Else
                SaveItemField(ItemID, "NextRun", InternalDateTimeFormat(dtNext))
            End If
            SaveDoc(xmlFile)
        End Sub

        ''' <summary>
        ''' Runs one item end to end as its fields say, writes its history to HistoryFile (the
        ''' shared folder's schedulehistory.xml when empty), sets LastRun, LastRunMsg, this month's
        ''' Count and TotalTime (seconds) and moves NextRun on. Returns the result message, which
        ''' begins with "ERROR" on failure.
        ''' </summary>
        Public Function ProcessItem(ByRef crDoc As ReportDocument, ByVal ItemID As String, ByVal HistoryFile As String) As String
            ' Start is taken before any work; history, LastRun, the month's field names and the
            ' elapsed time all derive from it.
            Dim Start As Date = Now
            Dim Result As String
            Dim RecordCount As String = ""
            Dim ScheduleFile As String = ItemField(ItemID, "ScheduleFile")
            ' A missing Application field means "Crystal Report"; an empty stored value is also
            ' handled as a report in the Select.
            Dim Application As String = ItemField(ItemID, "Application", "Crystal Report")
            If HistoryFile = "" Then HistoryFile = SharedFolder() & "schedulehistory.xml"
            ' The current item is cleared after the Try block, so it is cleared on failure as
            ' well.
            SetCurrent(ItemID)
            Try
                ' Drive mapping runs inside the Try, so an exception from it becomes an ERROR
                ' result instead of escaping.
                MapDrives(ItemField(ItemID, "MappedDrive"))
                Select Case Application
                    Case "Crystal Report", ""
                        ' crDoc is ByRef, so a ReportDocument created here is handed back to the
                        ' caller.
                        If crDoc Is Nothing Then crDoc = New ReportDocument
                        Result = RunReport(crDoc, ItemID, ScheduleFile)
                        ' The record count is best-effort: any exception leaves RecordCount empty
                        ' instead of failing the run.
                        Try
                            RecordCount = crDoc.Rows.Count.ToString
                        Catch ex As Exception
                            RecordCount = ""
                        End Try
                    Case "Process"
                        ' Starts ScheduleFile and blocks until it exits; a nonzero exit code is
                        ' only reported, and the result does not begin with "ERROR".
                        Dim myProcess As Process = Process.Start(ScheduleFile)
                        myProcess.WaitForExit()
                        Result = "Process " & ScheduleFile & " ended with code " & myProcess.ExitCode.ToString
                    Case "Disk Command"
                        Result = RunDiskCommand(ItemID)
                    Case "Mail Message"
                        Result = RunMailMessage(ItemID)
                    Case Else
                        Result = "ERROR: Application " & Application & " cannot be scheduled"
                End Select
            Catch ex As Exception
                ' Any exception is turned into a result message, so the notify, history,
                ' statistics and NextRun steps below still run.
                Result = "ERROR: " & ex.Message
            End Try
            SetCurrent("")
            ' Notify and history run before SaveRunStatistics, so their time counts in TotalTime.
            SendNotify(ItemID, Result)
            SaveHistory(HistoryFile, "AlraTro Scheduler", "Schedule", ItemID, ScheduleFile, Start, Now, Result, RecordCount, "Records")
            SaveRunStatistics(ItemID, Start, Result)
            ' NextRun moves on after every run, failed or not; ProcessSetNextRunField saves the
            ' file and this function saves it again.
            ProcessSetNextRunField(ItemID)
            SaveDoc(xmlFile)
            Return Result
        End Function

        Private Sub SaveRunStatistics(ByVal ItemID As String, ByVal Start As Date, ByVal Result As String)
            Dim LastRun As String = ItemField(ItemID, "LastRun")
            ' Field names are per calendar month, e.g. "Count03" for March, so the twelve pairs
            ' are reused each year.
            Dim CountTag As String = "Count" & Start.ToString("MM")
            Dim TotalTag As String = "TotalTime" & Start.ToString("MM")
            Dim RunCount As Integer = 0
            Dim TotalTime As Integer = 0
            ' The month's figures carry on only from a run earlier in the same month; otherwise
            ' they still hold that month a year or more ago.
            If IsInternalDateTimeFormat(LastRun) AndAlso DateTimeExtract(LastRun).ToString("yyyyMM") = Start.ToString("yyyyMM") Then
                ' With a LastRun in the same month, Count03 = 4 and TotalTime03 = 120, a 30.4 s
                ' run writes 5 and 150 (CInt rounds 30.4 to 30).
                If IsNumeric(ItemField(ItemID, CountTag)) Then RunCount = CInt(ItemField(ItemID, CountTag))
                If IsNumeric(ItemField(ItemID, TotalTag)) Then TotalTime = CInt(ItemField(ItemID, TotalTag))
            End If
            SaveItemField(ItemID, CountTag, (RunCount + 1).ToString)
            SaveItemField(ItemID, TotalTag, (TotalTime + CInt(Now.Subtract(Start).TotalSeconds)).ToString)
            ' LastRun is overwritten only after the month check above has read the old value, so
            ' the next run compares against this one.
            SaveItemField(ItemID, "LastRun", InternalDateTimeFormat(Start))
            SaveItemField(ItemID, "LastRunMsg", Result)
        End Sub

        ''' <summary>
        ''' Maps each "E: \\server\share" entry of the item's MappedDrive field with net use.
        ''' </summary>
        Private Sub MapDrives(ByVal MappedDrive As String)
            If MappedDrive = "" Then Exit Sub
            ' Entries are separated by ";" and empty ones, such as after a trailing ";", are
            ' skipped.
            For Each myMapping As String In Split(MappedDrive, ";")
                If myMapping <> "" Then
                    ' The path is quoted so a share with spaces stays one argument; the exit code
                    ' is not checked, so a failed mapping does not stop the run.
                    Dim myProcess As Process = Process.Start("net", "use " & MappedDriveVol(myMapping) & " """ & MappedDrivePath(myMapping) & """")
                    myProcess.WaitForExit()
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads the report, applies its parameters, filters and database logon, and sends it
        ''' where its Destination says.
        ''' </summary>
        Private Function RunReport(ByRef crDoc As ReportDocument, ByVal ItemID As String, ByVal ScheduleFile As String) As String
            Dim TagFile As String = ItemField(ItemID, "TagFile")
            Dim myTimeZone As String = ItemField(ItemID, "TimeZone")
            Dim Destination As String = ItemField(ItemID, "Destination")
            Dim xParameters As New clsReportParameters
            crDoc.Load(ScheduleFile)
            ' A report saved with data is read again unless the item keeps its retained data.
            If crDoc.HasSavedData And ItemField(ItemID, "SaveRetainedData") <> "True" Then crDoc.Refresh()
            ' Bursting returns before parameters, selection and logon are applied here;
            ' ProcessBursting receives the schedule file and ItemID instead.
            If Destination = "Bursting" Then Return RunBurst(crDoc, ItemID, ScheduleFile)

            xParameters.LoadNamesFromDoc(crDoc)
            ' Parameter names come from the report itself; values come from this item's record in
            ' the schedule file.
            xParameters.LoadValuesFromXML(xmlFile, "Schedule", ItemID)
            LoadParameter(crDoc, ItemID, xParameters, TagFile, myTimeZone)
            If ItemField(ItemID, "ModifyRecordSelection") = "Yes" Then
                crDoc.DataDefinition.RecordSelectionFormula = ItemField(ItemID, "NewRecordSelection")
            End If
            ' Logon comes after parameters and selection and before HasRecords queries the data.
            LoginToDatabase(crDoc, SharedFolder() & "database.xml")

            Dim HasRecords As Boolean
            Try
                HasRecords = crDoc.HasRecords
            Catch ex As Exception
                HasRecords = False
            End Try
            If Not HasRecords Then
                ' The default "Send Empty Report", or any other value, falls through, and the
                ' report goes out empty.
                Select Case ItemField(ItemID, "NoRecords", "Send Empty Report")
                    Case "No Report is Sent"
                        Return "No Records: no report sent"
                    Case "Send Notify Message"
                        Dim NotifyTo As String = ProcessFields(ItemField(ItemID, "NoRecordsNotifyTo"), ItemID, xParameters, TagFile, myTimeZone)
                        SendMessage("", NotifyTo, "", "", "No records for " & ItemField(ItemID, "ScheduleName"), _
                                    ProcessFields(ItemField(ItemID, "NoRecordsNotifyMessage"), ItemID, xParameters, TagFile, myTimeZone), "")
                        Return "No Records: notify message sent to " & NotifyTo
                End Select
            End If

            ' Printer output skips export, encryption and mail; PrintReport's message is the
            ' result.
            If Destination = "Printer" Then Return PrintReport(crDoc, ItemField(ItemID, "Printer"), "")

            Dim OutputFormat As String = ItemField(ItemID, "OutputFormat")
            Dim OutputFile As String = ItemField(ItemID, "OutputFile")
            If OutputFile = "" Then OutputFile = DefaultOutputFile(ScheduleFile, OutputFormat)
            ' The output name, defaulted or set, is expanded through ProcessFields with the item's
            ' parameters before its folder is built.
            OutputFile = ProcessFields(OutputFile, ItemID, xParameters, TagFile, myTimeZone)
            BuildFolder(OutputFile)
            Dim Result As String = ExportReportToDisk(crDoc, OutputFile, OutputFormat)
            ' An export failure is returned before encryption or mail are tried.
            If Result.StartsWith("ERROR") Then Return Result
            Dim Encryption As String = ItemField(ItemID, "Encryption")
            If Encryption <> "" Then
                ' The returned path replaces OutputFile, so the encrypted file is what gets
                ' attached.
                OutputFile = EncryptFile(OutputFile, Encryption, ItemID)
                Result = Result & " in " & OutputFile
            End If
            ' Every destination other than EMail ends here with the export message.
            If Destination <> "EMail" Then Return Result

            Dim Body As String = ProcessFields(ItemField(ItemID, "EMailMessage"), ItemID, xParameters, TagFile, myTimeZone)
            Dim Attachments As String = OutputFile
            Dim IsHTML As Boolean = False
            ' In-body mail reads the export file as text, so it applies only without encryption.
            If Encryption = "" And ApplyInBody(ItemField(ItemID, "InBody"), OutputFormat) Then
                Body = File.ReadAllText(OutputFile)
                Attachments = ""
                If OutputFormat.IndexOf("HTML") >= 0 Then
                    IsHTML = True
                    ' For HTML the body goes inline, and the attachment string becomes the output
                    ' file followed by what GetHTMLImages returns for its folder.
                    Attachments = OutputFile & GetHTMLImages(Body, Path.GetDirectoryName(OutputFile))
                    Body = ModHTMLFile(Body)
                End If
            End If
            Dim MailTo As String = ProcessFields(ItemField(ItemID, "EMailTo"), ItemID, xParameters, TagFile, myTimeZone)
            SendMessage(ItemField(ItemID, "EMailFrom"), MailTo, ItemField(ItemID, "EMailCC"), ItemField(ItemID, "EMailBCC"), _
                        ProcessFields(ItemField(ItemID, "EMailSubject"), ItemID, xParameters, TagFile, myTimeZone), Body, Attachments, IsHTML)
            Return Result & " and sent to " & MailTo
        End Function

        ''' <summary>
        ''' Bursts the report over the lines of the item's BurstFile, as frmBurst does.
        ''' </summary>
        Private Function RunBurst(ByRef crDoc As ReportDocument, ByVal ItemID As String, ByVal ScheduleFile As String) As String
            Dim myBurst As New clsBurstDoc
            Dim mySMTP As New clsSMTPSettings
            myBurst.sFileLines = File.ReadAllLines(ItemField(ItemID, "BurstFile"))
            ' "Select All" or an empty start uses every line: a 10-line file gives 0 to 9.
            If ItemField(ItemID, "BurstSelect") = "Select All" Or ItemField(ItemID, "BurstSelectFrom") = "" Then
                myBurst.SelectFrom = 0
                myBurst.SelectTo = myBurst.sFileLines.Count - 1
            Else
                myBurst.SelectFrom = CInt(ItemField(ItemID, "BurstSelectFrom"))
                myBurst.SelectTo = CInt(ItemField(ItemID, "BurstSelectTo"))
            End If
            ' Only ErrorAddress is taken from the SMTP settings here.
            mySMTP.LoadFile(SharedFolder() & "smtpsetting.xml")
            myBurst.ErrorAddress = mySMTP.ErrorAddress
            myBurst.ReportName = ScheduleFile
            myBurst.BurstCount = myBurst.sFileLines.Count
            myBurst.BurstParameter = ItemField(ItemID, "BurstParameter")
            myBurst.EMailFile = ItemField(ItemID, "BurstExportFile")
            myBurst.EMailMsg = ItemField(ItemID, "BurstMessage")
            myBurst.TagFile = ItemField(ItemID, "TagFile")
            myBurst.BurstSender = ItemField(ItemID, "BurstSender")
            myBurst.BurstAttach = ItemField(ItemID, "BurstAttach")
            ' The no-records default here is "No Report is Sent", unlike the "Send Empty Report"
            ' default in RunReport.
            myBurst.BurstNoRecords = ItemField(ItemID, "NoRecords", "No Report is Sent")
            ' A fresh parameter set is handed over; ProcessBursting works with it, the schedule
            ' file and ItemID.
            myBurst.xReportParameters = New clsReportParameters
            Return myBurst.ProcessBursting(crDoc, xmlFile, ItemID)
        End Function

        Private Function RunDiskCommand(ByVal ItemID As String) As String
            Dim DiskFrom As String = ItemField(ItemID, "DiskFrom")
            Dim DiskTo As String = ItemField(ItemID, "DiskTo")
            Dim DiskRule As String = ItemField(ItemID, "DiskRule")
            ' Only Copy, Move and Rename use DiskRule; List Directory gets DiskTo as its second
            ' argument. An unknown action returns "ERROR", which triggers Notify-Fail.
            Select Case ItemField(ItemID, "DiskAction")
                Case "Delete File" : Return ProcessDeleteCommand(DiskFrom)
                Case "Copy File" : Return ProcessCopyCommand(DiskFrom, DiskTo, DiskRule)
                Case "Move File" : Return ProcessMoveCommand(DiskFrom, DiskTo, DiskRule)
                Case "Rename File" : Return ProcessRenameCommand(DiskFrom, DiskTo, DiskRule)
                Case "List Directory" : Return SendDirectory(DiskFrom, DiskTo)
                Case Else : Return "ERROR: No Disk Action"
            End Select
        End Function

        Private Function RunMailMessage(ByVal ItemID As String) As String
            Dim TagFile As String = ItemField(ItemID, "TagFile")
            Dim myTimeZone As String = ItemField(ItemID, "TimeZone")
            ' No report is loaded for a mail item, so fields are expanded with a new, empty
            ' parameter set.
            Dim xParameters As New clsReportParameters
            Dim MailTo As String = ItemField(ItemID, "EMailTo")
            ' An Address File holds the addresses, one a line.
            If ItemField(ItemID, "EMailAddressType") = "Address File" Then MailTo = Join(File.ReadAllLines(MailTo), ";")
            SendMessage(ItemField(ItemID, "EMailFrom"), MailTo, ItemField(ItemID, "EMailCC"), ItemField(ItemID, "EMailBCC"), _
                        ProcessFields(ItemField(ItemID, "EMailSubject"), ItemID, xParameters, TagFile, myTimeZone), _
                        ProcessFields(ItemField(ItemID, "EMailMessage"), ItemID, xParameters, TagFile, myTimeZone), _
                        ProcessFields(ItemField(ItemID, "EMailAttach"), ItemID, xParameters, TagFile, myTimeZone), _
                        ItemField(ItemID, "EMailMessageFormat") = "HTML")
            Return "Message sent to " & MailTo
        End Function

        ''' <summary>
        ''' Sends the item's Notify-Success, Notify-Fail or (for a burst) Notify-Burst message.
        ''' </summary>
        Private Sub SendNotify(ByVal ItemID As String, ByVal Result As String)
            Dim NotifyField As String = "Notify-Success"
            ' An error outranks Bursting, so a failed burst sends Notify-Fail.
            If Result.StartsWith("ERROR") Then
                NotifyField = "Notify-Fail"
            ElseIf ItemField(ItemID, "Destination") = "Bursting" Then
                NotifyField = "Notify-Burst"
            End If
            Dim NotifyTo As String = ItemField(ItemID, NotifyField)
            ' An empty recipient field means no notice is sent for that outcome.
            If NotifyTo = "" Then Exit Sub
            ' The subject carries the item ID and name; the body is the expanded notify text, a
            ' line break, then Result.
            SendMessage("", NotifyTo, "", "", "AlraTro Scheduler Item " & ItemID & " " & ItemField(ItemID, "ScheduleName"), _
                        ProcessFields(ItemField(ItemID, NotifyField & "Message"), ItemID, New clsReportParameters, ItemField(ItemID, "TagFile"), ItemField(ItemID, "TimeZone")) & vbCrLf & Result, "")
        End Sub
    End Class
End Namespace
