' Bursts one Crystal report into many outputs. Each selected line of sFileLines holds six
' comma-separated fields: parameter name, value, destination, output type, target, and subject.
' For each line, ProcessBursting loads the report parameters, first from the schedule XML and then
' from the line itself. It then exports the report to disk, emails it, or prints it, and records
' each item in a detail history file and the whole run in a log file. An HTML trace builds up as
' it goes and is saved as a web page after every line. The caller fills the public fields before
' the call and reads progress through the events; clsBurstParameter holds name/value pairs parsed
' from a "{?name}value" string.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Text

Namespace AlraTro
    ''' <summary>
    ''' Apart from the private trace, state lives in public fields: the caller sets the inputs, and
    ''' CurrentRecord, CurrentMessage, LineCounter and ErrorMessage are the outputs that event
    ''' handlers read during the run.
    ''' </summary>
    Public Class clsBurstDoc
        ''' <summary>
        ''' SelectFrom and SelectTo are inclusive indexes into sFileLines; for example, 3 to 7
        ''' processes five lines, which is the RunCount written to the start log.
        ''' </summary>
        Public SelectFrom As Integer
        Public SelectTo As Integer
        Public ReportName As String
        ''' <summary>
        ''' Used only as the item count in the error history entries.
        ''' </summary>
        Public BurstCount As Integer
        ''' <summary>
        ''' Used only as text in history messages, in the form "{?name}=value".
        ''' </summary>
        Public BurstParameter As String
        ''' <summary>
        ''' The loop only raises RecordPaused when this is set and then carries on once the handler
        ''' returns, so any actual waiting must happen inside the handler.
        ''' </summary>
        Public Paused As Boolean
        Public CurrentRecord As Integer
        ''' <summary>
        ''' File name template that ProcessFields and BurstFileName turn into a separate export file
        ''' per line.
        ''' </summary>
        Public EMailFile As String
        Public EMailMsg As String
        Public TagFile As String
        Public BurstSender As String = ""
        Public BurstAttach As String = ""
        ''' <summary>
        ''' Compared against "Send Empty Report" and "Send Notify Message"; any other value means
        ''' email lines with no records are logged and skipped.
        ''' </summary>
        Public BurstNoRecords As String
        Public xReportParameters As clsReportParameters
        ''' <summary>
        ''' Indexed directly by line number, so it must contain every index from SelectFrom to
        ''' SelectTo; an index outside it throws, and the outer Try ends the run.
        ''' </summary>
        Public sFileLines() As String
        Public CurrentParameter As String
        ''' <summary>
        ''' Invalid recipient addresses are redirected here; if it is empty, such a line is logged
        ''' as an error and no mail is sent.
        ''' </summary>
        Public ErrorAddress As String = ""
        Public ErrorMessage As String
        Public CurrentMessage As String
        ''' <summary>
        ''' Counts processed lines, including malformed ones, but takes back email lines that had no
        ''' records; the completion log reports this count.
        ''' </summary>
        Public LineCounter As Integer
        Public xSchedule As clsScheduleDoc
        Private BurstTrace As StringBuilder

#Region " Events "
        ''' <summary>
        ''' Events run synchronously on the bursting thread, between lines.
        ''' </summary>
        Public Event RecordCompleted(ByVal Sender As Object, ByVal e As EventArgs)
        Public Event RecordError(ByVal Sender As Object, ByVal e As EventArgs)
        Public Event RecordPaused(ByVal Sender As Object, ByVal e As EventArgs)
#End Region

        ''' <summary>
        ''' The return starts with "ERROR:" only when attachment handling failed. Any other
        ''' exception ends the loop, sets ErrorMessage and raises RecordError, but the returned text
        ''' still reads "Bursting Completed", so callers learn of the failure through ErrorMessage
        ''' or RecordError.
        ''' </summary>
        Public Function ProcessBursting(ByVal crdoc As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal xmlScheduleFile As String, ByVal ItemID As String) As String
            Dim HTMLText As String = ""
            Dim HTMLAttach As String = ""
            Dim xSched As New clsScheduleDoc
            Dim NoRecordsEmailTo As String = ""
            Dim NoRecordsMessage As String = ""
            Dim InBody As String = ""
            Dim HasError As Boolean = False
            Dim BurstErrorMessage As String = ""
            Dim HasRecords As Boolean

            ' With no schedule file, the defaults above remain, e.g. no notify address.
            If xmlScheduleFile <> "" Then
                ' GetField reads the schedule entry whose ScheduleID equals ItemID, and falls back
                ' to "" for missing fields.
                xSched.LoadDoc(xmlScheduleFile, "Schedule")
                NoRecordsEmailTo = xSched.GetField("ScheduleID", ItemID, "NoRecordsNotifyTo", "")
                NoRecordsMessage = xSched.GetField("ScheduleID", ItemID, "NoRecordsNotifyMessage", "")
                InBody = xSched.GetField("ScheduleID", ItemID, "InBody", "")
            End If
            LineCounter = 0
            BurstTrace = New StringBuilder
            ' The burst folder is cleared before any line exports into it.
            AlraTroShared.EmptyBurstFolder()
            Dim LogFile As String
            Dim DetailFile As String
            LogFile = AlraTroShared.SharedFolder & "bursthistory.xml"
            DetailFile = AlraTroShared.SharedFolder & "burstdetail.xml"
            ' For example, SelectFrom 1 and SelectTo 10 give a RunCount of 10.
            Dim RunCount As Integer = SelectTo - SelectFrom + 1
            Dim RunStartDate As Date = Now
            Dim IsHTML As Boolean
            BurstTrace.AppendLine("Bursting Run Trace for Item:" & ItemID)
            ' Written before the Try, so a run that fails while loading the report still leaves a
            ' "Processing" entry, followed later by an "ERROR" entry.
            AlraTroShared.SaveHistory(LogFile, "AlraTro Bursting", "Processing", ItemID, ReportName, RunStartDate, Now, "Report Bursting Run Started (" & SelectFrom.ToString & " to " & SelectTo.ToString & ")", RunCount.ToString, "Items")
            Try
                BurstTrace.AppendLine("</br>--------------------</br>Processing Burst " & SelectFrom.ToString & " to " & SelectTo.ToString & "</br>")
                crdoc.Load(ReportName)
                BurstTrace.AppendLine("Document Load: " & ReportName & "</br>")
                ' A report saved with data is refreshed so that it runs against the database with
                ' the parameters set below.
                If crdoc.HasSavedData Then
                    crdoc.Refresh()
                    BurstTrace.AppendLine("Saved Data Found.  Refresh Completed</br>")
                End If
                ' Parameter names are read once per run; their values are reloaded on every line.
                xReportParameters.LoadNamesFromDoc(crdoc)
                BurstTrace.AppendLine("Parameters Loaded From Document</br>" & xReportParameters.TraceString.ToString & "</br>")
                Dim BurstLine As Integer
                For BurstLine = SelectFrom To SelectTo
                    ' Marks the current batch for shared code; it is cleared with SetBatch("")
                    ' after the loop.
                    AlraTroShared.SetBatch(ItemID, BurstLine.ToString)
                    BurstTrace.AppendLine("</br>--------------------</br>Processing Burst Item " & BurstLine.ToString & "</br>")
                    BurstTrace.AppendLine("BurstLine=" & sFileLines(BurstLine) & "</br>")
                    Dim ReportStartDate As Date = Now
                    CurrentRecord = BurstLine
                    If Paused Then
                        RaiseEvent RecordPaused(Me, EventArgs.Empty)
                    End If
                    ' Schedule values are reloaded and pushed into the report on every line, and
                    ' only then is this line's burst value applied on top of them.
                    xReportParameters.LoadValuesFromXML(xmlScheduleFile, "Schedule", ItemID)
                    BurstTrace.AppendLine("Parameters Loaded from XML</br>")
                    AlraTroShared.LoadParameter(crdoc, ItemID, xReportParameters)
                    ' The database login is redone after the parameters are loaded, once per line.
                    AlraTroShared.LoginToDatabase(crdoc, AlraTroShared.SharedFolder & "database.xml")
                    BurstTrace.AppendLine("LoginToDatabase</br>")
                    ' Incremented before the format check, so malformed lines are counted as well.
                    LineCounter = LineCounter + 1
                    Dim BatchID As String
                    If ItemID = "" Then
                        BatchID = BurstLine.ToString
                    Else
                        BatchID = ItemID & "/" & BurstLine.ToString
                    End If
                    ' Split ignores quotes, so a quoted value that contains a comma produces more
                    ' than six fields, and the line is logged as incorrectly formatted.
                    Dim BurstFields() As String = Split(sFileLines(BurstLine), ",")
                    Dim BurstParameterName As String
                    Dim BurstParameterValue As String
                    Dim DestRes As String
                    If BurstFields.Count = 6 Then
                        ' Combines the line number, the burst value (field 1) and the target
                        ' (field 4), for example "4: North - C:\Out".
                        CurrentMessage = BurstLine.ToString & ": " & AlraTroShared.StripQuotes(BurstFields(1)) & " - " & AlraTroShared.StripQuotes(BurstFields(4))
                        BurstParameterName = AlraTroShared.StripQuotes(BurstFields(0))
                        BurstParameterValue = AlraTroShared.StripQuotes(BurstFields(1))
                        BurstTrace.AppendLine("Burst Parameter " & BurstParameterName & "=" & BurstParameterValue & "</br>")
                        ' "*ALL*" means the value field carries several parameters in one burst
                        ' string; otherwise only the single named parameter is changed.
                        If BurstParameterName = "*ALL*" Then
                            xReportParameters.LoadValuesFromBurstString(BurstParameterValue)
                            AlraTroShared.LoadParameter(crdoc, ItemID, xReportParameters)
                        Else
                            xReportParameters.LoadValueByName(BurstParameterName, BurstParameterValue)
                            AlraTroShared.LoadParameter(crdoc, ItemID, xReportParameters)
                        End If
                        BurstTrace.AppendLine("Burst Parameters Loaded into Report</br>")
                        DestRes = AlraTroShared.StripQuotes(BurstFields(2))
                        BurstTrace.AppendLine("Processing for Destination=" & DestRes & "</br>")
                        ' Destination matching is case-sensitive; any value other than Disk, EMail
                        ' or Printer falls through to the error entry.
                        Select Case DestRes
                            Case "Disk"
                                Dim DiskType As String = AlraTroShared.StripQuotes(BurstFields(3))
                                Dim DiskFolder As String
                                ' Field 4 is a folder template; tags and parameter references in
                                ' it are resolved before the folder is created.
                                DiskFolder = AlraTroShared.ProcessFields(AlraTroShared.StripQuotes(BurstFields(4)), ItemID, xReportParameters, TagFile)
                                AlraTroShared.BuildFolder(DiskFolder)
                                Dim ResultMsg As String = AlraTroShared.ExportReportToDisk(crdoc, DiskFolder, DiskType)
                                BurstTrace.AppendLine("Report sent to Disk=" & ResultMsg & "</br>")
                                ' The row count recorded is the report's row count after this
                                ' line's export.
                                AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, ResultMsg & " Burst for {?" & BurstParameter & "}=" & AlraTroShared.StripQuotes(BurstFields(1)), crdoc.Rows.Count.ToString, "Records")
                            Case "EMail"
                                ' For email, field 4 is the recipient template and field 3 is the
                                ' export format.
                                Dim MailToBurst As String = AlraTroShared.ProcessFields(AlraTroShared.StripQuotes(BurstFields(4)), ItemID, xReportParameters, TagFile)
                                Dim MailGeneric As String = "Report Burst Send Email to " & MailToBurst & " for {?" & BurstParameter & "}=" & AlraTroShared.StripQuotes(BurstFields(1))
                                Dim BurstExt As String = AlraTroShared.StripQuotes(BurstFields(3))
                                Dim FileBurstSave As String
                                ' The line number goes into the file name, so every line exports
                                ' to its own file.
                                FileBurstSave = AlraTroShared.BurstFileName(AlraTroShared.ProcessFields(EMailFile, ItemID, xReportParameters, TagFile), BurstLine, BurstExt)
                                AlraTroShared.BuildFolder(FileBurstSave)
                                ' An invalid address is swapped for ErrorAddress; if that is empty
                                ' as well, the next check logs the error and sends nothing.
                                If AlraTroShared.InvalidEmail(MailToBurst) Then
                                    AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, "ERROR- " & MailGeneric & " so redirecting to " & ErrorAddress, "", "")
                                    MailToBurst = ErrorAddress
                                End If
                                If MailToBurst = "" Then
                                    AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, "ERROR- " & MailGeneric, "", "")
                                Else
                                    Dim MailAttachBurst As String = FileBurstSave
                                    If BurstAttach <> "" Then
                                        Try
                                            Dim BurstedAdd As String = AlraTroShared.ProcessFields(BurstAttach, ItemID, xReportParameters, TagFile)
                                            ' Wildcards are detected only after the first
                                            ' character. Each ";" entry is then split into folder
                                            ' and pattern and expanded through Directory.GetFiles;
                                            ' for example, "C:\Out\*.pdf" appends every matching
                                            ' PDF in C:\Out.
                                            If BurstedAdd.IndexOf("*") > 0 Or BurstedAdd.IndexOf("?") > 0 Then
                                                Dim BurstedAttachmentList() As String
                                                Dim BurstedAttachment As String
                                                BurstedAttachmentList = Split(BurstedAdd, ";")
                                                For Each BurstedAttachment In BurstedAttachmentList
                                                    Dim xFilePath As String = Path.GetDirectoryName(BurstedAttachment)
                                                    Dim xFileName As String = BurstedAttachment.Substring(xFilePath.Length + 1)
                                                    Dim xFiles() As String = Directory.GetFiles(xFilePath, xFileName)
                                                    For Each BurstFile As String In xFiles
                                                        MailAttachBurst &= ";" & BurstFile
                                                    Next
                                                Next
                                            Else
                                                ' Without wildcards, the processed list is appended
                                                ' after the burst file unchanged.
                                                MailAttachBurst = FileBurstSave & ";" & BurstedAdd
                                            End If
                                        Catch ex As Exception
                                            File.WriteAllText(AlraTroShared.SharedFolder & "Diagnostics\Burst Attachment.txt", ex.StackTrace)
                                            HasError = True
                                            BurstErrorMessage = "Error during burst attachment processing: " & ex.Message
                                        End Try
                                    End If
                                    ' The report is exported to the burst file after the
                                    ' attachment list is built, so a wildcard pattern can match
                                    ' only files that already exist at that point.
                                    Dim ReportResMsg As String = AlraTroShared.ExportReportToDisk(crdoc, FileBurstSave, BurstExt)
                                    BurstTrace.AppendLine("Report sent to Disk=" & ReportResMsg & "</br>")
                                    Dim MailFromBurst As String
                                    ' Tag substitution on the sender happens only when a tag file
                                    ' is set.
                                    If BurstSender <> "" And TagFile <> "" Then
                                        MailFromBurst = AlraTroShared.ProcessTagField(BurstSender, TagFile)
                                    Else
                                        MailFromBurst = BurstSender
                                    End If
                                    ' An invalid sender is replaced with "", and SendMessage
                                    ' receives that empty value.
                                    If AlraTroShared.InvalidEmail(MailFromBurst, True) Then
                                        MailFromBurst = ""
                                    End If
                                    ' Field 5 is the subject template.
                                    Dim MailSubjectBurst As String = AlraTroShared.ProcessFields(AlraTroShared.StripQuotes(BurstFields(5)), ItemID, xReportParameters, TagFile)
                                    ' If HasRecords throws, the report is treated as having no
                                    ' records.
                                    Try
                                        HasRecords = crdoc.HasRecords
                                    Catch ex As Exception
                                        HasRecords = False
                                    End Try
                                    If HasRecords Or BurstNoRecords = "Send Empty Report" Then
                                        ' ApplyInBody decides from InBody and the export type
                                        ' whether the exported content becomes the message body
                                        ' instead of an attachment.
                                        If AlraTroShared.ApplyInBody(InBody, BurstExt) Then
                                            ' The exported file's content becomes the message
                                            ' body.
                                            HTMLText = File.ReadAllText(FileBurstSave)
                                            If BurstExt.IndexOf("HTML") >= 0 Then
                                                ' HTML BODY
                                                IsHTML = True
                                                Dim HTMLFolder As String = Path.GetDirectoryName(FileBurstSave)
                                                ' The attachment list is the HTML file followed by
                                                ' whatever GetHTMLImages returns for images in the
                                                ' same folder.
                                                HTMLAttach = FileBurstSave & AlraTroShared.GetHTMLImages(HTMLText, HTMLFolder)
                                                HTMLText = AlraTroShared.ModHTMLFile(HTMLText)
                                                ' The modified HTML overwrites the exported file, so
                                                ' the file on disk matches the body that is sent.
                                                File.WriteAllText(FileBurstSave, HTMLText)
                                            Else
                                                ' HTML TEXT BODY, with no attachment
                                                IsHTML = False
                                                HTMLAttach = ""
                                            End If
                                            AlraTroShared.SendMessage(MailFromBurst, MailToBurst, "", "", MailSubjectBurst, HTMLText, HTMLAttach, IsHTML)
                                            BurstTrace.AppendLine("Message sent to EMail=" & MailToBurst & "</br>")
                                            AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, MailGeneric & " as message " & FileBurstSave, crdoc.Rows.Count.ToString, "Records")
                                        Else
                                            ' Attachment mode: the body comes from the EMailMsg
                                            ' template, is sent as plain text, and carries the
                                            ' export plus any extra attachments.
                                            AlraTroShared.SendMessage(MailFromBurst, MailToBurst, "", "", MailSubjectBurst, AlraTroShared.ProcessFields(EMailMsg, ItemID, xReportParameters, TagFile), MailAttachBurst, False)
                                            BurstTrace.AppendLine("Message sent to EMail=" & MailToBurst & "</br>")
                                            AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, MailGeneric & " with attachment " & FileBurstSave, crdoc.Rows.Count.ToString, "Records")
                                        End If
                                    Else
                                        If BurstNoRecords = "Send Notify Message" Then
                                            ' The notify recipient comes from the schedule's
                                            ' NoRecordsNotifyTo, not from the burst line.
                                            MailToBurst = AlraTroShared.ProcessFields(NoRecordsEmailTo, ItemID, xReportParameters, TagFile)
                                            If AlraTroShared.InvalidEmail(MailToBurst) Then
                                                AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, MailGeneric & ". NO RECORDS-Cant send notify message to " & MailToBurst, "", "")
                                                BurstTrace.AppendLine("No Records - Cant send notify message to " & MailToBurst & "</br>")
                                            Else
                                                HTMLText = AlraTroShared.ProcessFields(NoRecordsMessage, ItemID, xReportParameters, TagFile)
                                                ' The message text, which was already processed
                                                ' above, goes through ProcessFields a second time
                                                ' here.
                                                AlraTroShared.SendMessage(MailFromBurst, MailToBurst, "", "", MailSubjectBurst, AlraTroShared.ProcessFields(HTMLText, ItemID, xReportParameters, TagFile), "", False)
                                                AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, MailGeneric & ". NO RECORDS-send notify message to " & MailToBurst, "", "")
                                                BurstTrace.AppendLine("No Records - Send notify message to " & MailToBurst & "</br>")
                                            End If
                                        Else
                                            AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, MailGeneric & ". NO RECORDS-Ignored", "", "")
                                            BurstTrace.AppendLine("No Records - Ignored</br>")
                                        End If
                                        ' Email lines with no records do not count as sent; for
                                        ' example, 10 lines with 2 empty reports complete with a
                                        ' LineCounter of 8.
                                        LineCounter = LineCounter - 1
                                    End If
                                End If
                            Case "Printer"
                                ' Field 4 is the printer name.
                                Dim PrintResult As String = AlraTroShared.PrintReport(crdoc, AlraTroShared.StripQuotes(BurstFields(4)), "")
                                BurstTrace.AppendLine("Report sent to Printer=" & PrintResult & "</br>")
                                AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, PrintResult & " Burst Print for {?" & BurstParameter & "}=" & AlraTroShared.StripQuotes(BurstFields(1)), crdoc.Rows.Count.ToString, "Records")
                                ' Waits 200 ms after each print job before the next line starts.
                                Threading.Thread.Sleep(200)
                            Case Else
                                AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, "ERROR: Report Burst Invalid Destination=" & AlraTroShared.StripQuotes(BurstFields(2)), "", "")
                        End Select
                    Else
                        ' Lines that do not have exactly six fields are logged and skipped, and
                        ' RecordCompleted is still raised for them.
                        AlraTroShared.SaveHistory(DetailFile, "AlraTro Bursting", "Processing", BatchID, ReportName, ReportStartDate, Now, "ERROR: Line is incorrect format", "", "")
                    End If
                    ' HasError is set only by attachment failures, and leaving here skips
                    ' RecordCompleted for that line.
                    If HasError Then
                        Exit For
                    End If
                    RaiseEvent RecordCompleted(Me, EventArgs.Empty)
                    ' The trace is saved after every line, so partial progress can be viewed
                    ' during a long run.
                    AlraTroShared.SaveWebPage("Bursting.html", "Bursting Trace Run", BurstTrace.ToString)
                Next
                AlraTroShared.SaveHistory(LogFile, "AlraTro Bursting", "Completed", ItemID, ReportName, RunStartDate, Now, "Report Bursting Run Completed", LineCounter.ToString, "Items")
            Catch ex As Exception
                ' Any exception lands here and abandons all remaining lines.
                File.WriteAllText(AlraTroShared.SharedFolder & "Diagnostics\CallStack.txt", ex.StackTrace)
                ErrorMessage = "Error during burst processing: " & ex.Message
                BurstTrace.AppendLine("Error in Report " & ex.Message & "</br>")
                AlraTroShared.SaveWebPage("Bursting.html", "Bursting Trace Run", BurstTrace.ToString)
                AlraTroShared.SaveHistory(LogFile, "AlraTro Bursting", "ERROR", ItemID, ReportName, RunStartDate, Now, "Report Bursting Error: " & ex.Message, BurstCount.ToString, "Items")
                RaiseEvent RecordError(Me, EventArgs.Empty)
            End Try
            AlraTroShared.SaveWebPage("Bursting.html", "Bursting Trace Run", BurstTrace.ToString)
            ' Clears the batch marker whether the run succeeded or failed.
            AlraTroShared.SetBatch("")
            ' Only attachment errors change the return value; exceptions caught above still return
            ' the "Completed" text.
            If HasError Then
                AlraTroShared.SaveHistory(LogFile, "AlraTro Bursting", "ERROR", ItemID, ReportName, RunStartDate, Now, "Report Bursting Error: " & BurstErrorMessage, BurstCount.ToString, "Items")
                Return "ERROR: Bursting Error: " & BurstErrorMessage
            Else
                Return "Bursting Completed: " & SelectFrom.ToString & " to " & SelectTo.ToString
            End If
        End Function

        ''' <summary>
        ''' Returns the value field of a six-field line, or "" when the index is out of range or the
        ''' line is malformed.
        ''' </summary>
        Private Function ExtractParameterFromLine(ByVal LineNo As Integer) As String
            If LineNo < 0 Or LineNo > sFileLines.Count - 1 Then Return ""
            Dim MyParamFields() As String
            MyParamFields = Split(sFileLines(LineNo), ",")
            If MyParamFields.Count = 6 Then
                Return AlraTroShared.StripQuotes(MyParamFields(1))
            Else
                Return ""
            End If
        End Function

    End Class

    ''' <summary>
    ''' Holds parallel name and value arrays; SetSize must be called before ExtractBurst or any
    ''' lookup.
    ''' </summary>
    Public Class clsBurstParameter
        Public myParameterName() As String
        Public myParameterValue() As String
        Public MaxCount As Integer

        ''' <summary>
        ''' ReDim creates MaxLines + 1 slots, indexed 0 to MaxLines; for example, SetSize(3) gives
        ''' four slots.
        ''' </summary>
        Public Sub SetSize(ByVal MaxLines As Integer)
            ReDim myParameterName(MaxLines)
            ReDim myParameterValue(MaxLines)
            MaxCount = MaxLines
        End Sub

        ''' <summary>
        ''' Splitting "{?Region}North{?Qty}5" on "{?" yields "", "Region}North" and "Qty}5". The
        ''' empty head has no "}" and is skipped, leaving the pairs Region=North and Qty=5. Only the
        ''' first "}" splits each piece, slots past the last filled one keep their old contents, and
        ''' more pairs than slots throw.
        ''' </summary>
        Public Sub ExtractBurst(ByVal BurstString As String)
            Dim MyList() As String
            Dim curItem As String
            Dim currentPosition As Integer
            Dim i As Integer

            MyList = Split(BurstString, "{?")
            i = 0
            For Each curItem In MyList
                currentPosition = curItem.IndexOf("}")
                If currentPosition >= 0 Then
                    myParameterName(i) = curItem.Substring(0, currentPosition)
                    myParameterValue(i) = curItem.Substring(currentPosition + 1)
                    i = i + 1
                End If
            Next
        End Sub

        Public Function BurstList() As String
            ' Every slot is joined, including unfilled ones, so unused slots add empty entries and
            ' extra separators to the end.
            Return Join(myParameterValue, ". ")
        End Function

        Public Function ParameterName(ByVal Index As Integer) As String
            Return myParameterName(Index)
        End Function

        Public Function ParameterValue(ByVal Index As Integer) As String
            Return myParameterValue(Index)
        End Function

        ''' <summary>
        ''' Scans from slot 0 to MaxCount and returns the first match, or "" if the name is absent.
        ''' </summary>
        Public Function GetParameterValue(ByVal ParmName As String) As String
            Dim myCount As Integer
            For myCount = 0 To MaxCount
                If myParameterName(myCount) = ParmName Then
                    Return myParameterValue(myCount)
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Updates only the first slot with a matching name; an unknown name is ignored and no new
        ''' slot is added.
        ''' </summary>
        Public Sub SetParameterValue(ByVal ParmName As String, ByVal ParmValue As String)
            Dim myCount As Integer
            For myCount = 0 To MaxCount
                If myParameterName(myCount) = ParmName Then
                    myParameterValue(myCount) = ParmValue
                    Exit Sub
                End If
            Next
        End Sub
    End Class
End Namespace
