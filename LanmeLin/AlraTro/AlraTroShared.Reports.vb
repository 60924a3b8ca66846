' Helpers for running a Crystal Reports document from a schedule item: they map export format
' names to file extensions, point each table's logon at configured servers, fill report parameters
' from a parameter list, and export or print the result. A zipping step can follow, optionally
' with an AES password. LoginToDatabase and LoadParameter change the ReportDocument passed ByRef
' in place, so their settings affect only the exports or prints that come after them. The format
' name strings are the shared key. SelectOutputExt and ExportReportToDisk match them without
' regard to case, but ApplyInBody needs exact capitalization. Export and print failures come back
' as strings starting with "ERROR:" instead of exceptions, so callers must check that prefix.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports Ionic.Zip

Namespace AlraTro
Partial Public Class AlraTroShared

    ''' <summary>
    ''' Returns the extension without a dot for a format name, ignoring case, and returns an empty
    ''' string for an unknown name. For example, "Excel Workbook Retain Position" gives "xlsx". The
    ''' names match the cases in ExportReportToDisk, so a new format must be added to both for the
    ''' file name to fit its content.
    ''' </summary>
    Public Shared Function SelectOutputExt(ByVal FileFormat As String) As String
        Select Case FileFormat.ToLower
            Case "acrobat file" : Return "pdf"
            Case "crystal report" : Return "rpt"
            Case "rptr locked crystal report" : Return "rptr"
            ' "excel data only" gives "xls" because ExportReportToDisk exports it as ExcelRecord,
            ' the same as "excel record".
            Case "excel", "excel record", "excel data only", "excel record retain position" : Return "xls"
            Case "excel workbook", "excel workbook retain position" : Return "xlsx"
            Case "rich text", "editable rich text" : Return "rtf"
            Case "text file" : Return "txt"
            Case "csv file" : Return "csv"
            Case "tab file" : Return "tab"
            Case "html document", "dhtml document" : Return "htm"
            Case "ms word" : Return "doc"
            Case "xml" : Return "xml"
            Case Else : Return ""
        End Select
    End Function

    Public Shared Sub ProcessScheduleItem(ByRef crDoc As ReportDocument, ByVal ItemID As String)
        Dim myScheduleDoc As New clsScheduleDoc
        ' An empty ItemID returns before schedule.xml is read, so nothing is applied to crDoc.
        If ItemID = "" Then Exit Sub
        myScheduleDoc.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
        myScheduleDoc.ProcessItem(crDoc, ItemID, "")

    End Sub

    ''' <summary>
    ''' Handles main-report tables first, then the tables of each subreport. For each table it reads
    ''' the current logon, calls FindPassword for that connection, and then applies the
    ''' authentication mode and any server or database override. It writes one HTML diagnostic line
    ''' per table and saves the page at the end.
    ''' </summary>
    Public Shared Sub LoginToDatabase(ByRef CrystalDoc As ReportDocument, ByVal DatabaseDoc As String)
        Dim myDatabaseDoc As New clsDatabaseDoc
        Dim logoninfo As TableLogOnInfo
        Dim aRpt As ReportDocument
        Dim exObj As ReportObject
        Dim subRepObj As SubreportObject
        Dim aTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim aSection As Section
        Dim sbs As System.Text.StringBuilder
        sbs = New System.Text.StringBuilder
        ' DatabaseDoc serves both as the path passed to LoadDoc and as the argument given to every
        ' FindPassword call below.
        myDatabaseDoc.LoadDoc(DatabaseDoc, "DatabaseDoc")
        sbs.AppendLine("<B>Database Diagnostics for " & CrystalDoc.FileName & "</b></p>")
        'Find Main Report NodeSet
        For Each aTable In CrystalDoc.Database.Tables
            sbs.AppendLine("[Main Report] Table=" & aTable.Name & "</br>")
            logoninfo = aTable.LogOnInfo
            ' UseTrusted, User, Password, SetLocation, NewServer and NewDatabase are read right
            ' after each FindPassword call, so each table uses whatever that call left in
            ' myDatabaseDoc.
            myDatabaseDoc.FindPassword(DatabaseDoc, logoninfo.ConnectionInfo)
            'Apply New Databases to Tables
            If myDatabaseDoc.UseTrusted Then
                logoninfo.ConnectionInfo.IntegratedSecurity = True
            Else
                logoninfo.ConnectionInfo.IntegratedSecurity = False
                ' An empty User keeps the report's saved user ID and password. The password is
                ' replaced only together with a non-empty user.
                If myDatabaseDoc.User <> "" Then
                    logoninfo.ConnectionInfo.UserID = myDatabaseDoc.User
                    logoninfo.ConnectionInfo.Password = myDatabaseDoc.Password
                End If
            End If
            ' When SetLocation is off, the server and database saved in the report stay as they
            ' are. When it is on, each override applies only if it is non-empty, so a new server
            ' alone keeps the old database name.
            If myDatabaseDoc.SetLocation Then
                If myDatabaseDoc.NewServer <> "" Then logoninfo.ConnectionInfo.ServerName = myDatabaseDoc.NewServer
                If myDatabaseDoc.NewDatabase <> "" Then logoninfo.ConnectionInfo.DatabaseName = myDatabaseDoc.NewDatabase
            End If
            aTable.ApplyLogOnInfo(logoninfo)
            ' These lines record the values just applied; they do not test the connection.
            sbs.AppendLine("Server=" & logoninfo.ConnectionInfo.ServerName & "</br>")
            sbs.AppendLine("Database=" & logoninfo.ConnectionInfo.DatabaseName & "</br>")
            If logoninfo.ConnectionInfo.IntegratedSecurity Then
                sbs.AppendLine("Integrated Security used</p>")
            Else
                sbs.AppendLine("User/Password Security used</p>")
            End If
        Next
        'Sub Reports
        For Each aSection In CrystalDoc.ReportDefinition.Sections
            For Each exObj In aSection.ReportObjects
                If exObj.Kind = ReportObjectKind.SubreportObject Then
                    subRepObj = CType(exObj, SubreportObject)
                    aRpt = subRepObj.OpenSubreport(subRepObj.SubreportName)
                    For Each aTable In aRpt.Database.Tables
                        ' Lines for subreport tables are prefixed with the subreport name in
                        ' brackets so they can be told apart from "[Main Report]" lines.
                        sbs.AppendLine("[" & subRepObj.SubreportName & "] Table=" & aTable.Name & "</br>")
                        logoninfo = aTable.LogOnInfo
                        myDatabaseDoc.FindPassword(DatabaseDoc, logoninfo.ConnectionInfo)
                        'Apply New Databases to Tables
                        If myDatabaseDoc.UseTrusted Then
                            logoninfo.ConnectionInfo.IntegratedSecurity = True
                        Else
                            logoninfo.ConnectionInfo.IntegratedSecurity = False
                            If myDatabaseDoc.User <> "" Then
                                logoninfo.ConnectionInfo.UserID = myDatabaseDoc.User
                                logoninfo.ConnectionInfo.Password = myDatabaseDoc.Password
                            End If
                        End If
                        If myDatabaseDoc.SetLocation Then
                            If myDatabaseDoc.NewServer <> "" Then logoninfo.ConnectionInfo.ServerName = myDatabaseDoc.NewServer
                            If myDatabaseDoc.NewDatabase <> "" Then logoninfo.ConnectionInfo.DatabaseName = myDatabaseDoc.NewDatabase
                        End If
                        aTable.ApplyLogOnInfo(logoninfo)
                        sbs.AppendLine("Server=" & logoninfo.ConnectionInfo.ServerName & "</br>")
                        sbs.AppendLine("Database=" & logoninfo.ConnectionInfo.DatabaseName & "</br>")
                        If logoninfo.ConnectionInfo.IntegratedSecurity Then
                            sbs.AppendLine("Integrated Security used</p>")
                        Else
                            sbs.AppendLine("User/Password Security used</p>")
                        End If

                    Next

                End If
            Next
        Next
        ' The page is written only after every table has been handled, so an exception anywhere
        ' above leaves no Database.html for this run.
        SaveWebPage("Database.html", "Database Diagnostics", sbs.ToString, False)
    End Sub

    ''' <summary>
    ''' Sets current values for every report-level parameter and returns an HTML-style log of what
    ''' it did. The value is looked up in ParameterList by the field name. It is treated as a
    ''' pipe-separated multi-value list, a range, or a single discrete value, depending on the field
    ''' definition. myTagFile and myTimeZone are passed through to the date and field helpers.
    ''' </summary>
    Public Shared Function LoadParameter(ByRef CrystalDoc As ReportDocument, ByVal ScheduleID As String, ByVal ParameterList As clsReportParameters, Optional ByVal myTagFile As String = "", Optional ByVal myTimeZone As String = "") As String
        Dim CurrentVal As ParameterDiscreteValue
        Dim i As Integer
        Dim crParameterFieldDefinition As ParameterFieldDefinition
        Dim crParameterValues As ParameterValues
        Dim ParamName As String
        Dim crParameterRangeValue As ParameterRangeValue
        Dim FromRange As String
        Dim ToRange As String
        Dim myArray() As String
        Dim myValue As String
        Dim ParamValue As String
        Dim sbs As New System.Text.StringBuilder
        Dim myDate As Date
        sbs.Append("LoadParameter</br>")
        ' A report with no parameter fields returns just the heading and the "No Parameters" line.
        If CrystalDoc.DataDefinition.ParameterFields.Count = 0 Then
            sbs.Append("No Parameters in Report</br>")
            Return sbs.ToString
        End If
        For i = 0 To CrystalDoc.DataDefinition.ParameterFields.Count - 1
            ' A fresh ParameterValues per field keeps one parameter's values from being applied to
            ' the next.
            crParameterValues = New ParameterValues
            ParamName = CrystalDoc.DataDefinition.ParameterFields(i).Name
            sbs.Append("Processing Parameter " & i.ToString & " (" & ParamName & ") in Report</br>")
            'Only true if is a Report Level Parameter
            sbs.Append("Report Name=" & CrystalDoc.DataDefinition.ParameterFields(i).ReportName & "</br>")
            ' Fields with a non-empty ReportName belong to subreports and are skipped; only their
            ' name is logged.
            If CrystalDoc.DataDefinition.ParameterFields(i).ReportName = "" Then
                If CrystalDoc.DataDefinition.ParameterFields(i).EnableAllowMultipleValue Then
                    'Parameter is Multi-Value Type 
                    crParameterFieldDefinition = CrystalDoc.DataDefinition.ParameterFields(i)
                    ' Clearing the existing values first means the applied list replaces any saved
                    ' defaults instead of adding to them.
                    crParameterFieldDefinition.CurrentValues.Clear()
                    crParameterValues.Clear()
                    myValue = ParameterList.GetValuebyName(CrystalDoc.DataDefinition.ParameterFields(i).Name)
                    sbs.Append("Investigating MultiValues=" & myValue & "</br>")
                    ' "A|B|C" becomes three discrete values. An empty lookup result still yields
                    ' one element, an empty string, because VB Split returns a one-element array
                    ' for empty input.
                    myArray = Split(myValue, "|")
                    For Each ParamValue In myArray
                        CurrentVal = New ParameterDiscreteValue
                        If CrystalDoc.DataDefinition.ParameterFields(i).ParameterValueKind = ParameterValueKind.DateTimeParameter Then
                            ' For DateTime fields the parsed date object is stored directly, with
                            ' no year test or text conversion.
                            CurrentVal.Value = GetDateValueField(ParamValue, myTimeZone)
                        Else
                            ParamValue = GetDynamicStringField(ParamValue)
                            myDate = GetDateValueField(ParamValue, myTimeZone)
                            ' Same date test as the single-value case: a year before 2000 keeps
                            ' the converted text, otherwise the parsed date is sent as text.
                            If myDate.Year < 2000 Then
                                CurrentVal.Value = ParamValue
                            Else
                                CurrentVal.Value = myDate.ToString()
                            End If
                        End If
                        crParameterValues.Add(CurrentVal)
                    Next
                    crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

                ElseIf CrystalDoc.DataDefinition.ParameterFields(i).DiscreteOrRangeKind = DiscreteOrRangeKind.RangeValue Then
                    'Parameter is in Range Type 
                    crParameterFieldDefinition = CrystalDoc.DataDefinition.ParameterFields(i)
                    crParameterRangeValue = New ParameterRangeValue
                    myValue = ParameterList.GetValuebyName(CrystalDoc.DataDefinition.ParameterFields(i).Name)
                    FromRange = GetStartRange(myValue)
                    ToRange = GetEndRange(myValue)
                    sbs.Append("Investigating Range: " & FromRange & " to " & ToRange & "</br>")
                    If CrystalDoc.DataDefinition.ParameterFields(i).ParameterValueKind = ParameterValueKind.DateTimeParameter Then
                        crParameterRangeValue.StartValue = GetDateValueField(FromRange, myTimeZone)
                        crParameterRangeValue.EndValue = GetDateValueField(ToRange, myTimeZone)
                    Else
                        FromRange = GetDynamicStringField(FromRange)
                        myDate = GetDateValueField(FromRange, myTimeZone)
                        ' Each end is tested on its own, so one end can stay as converted text
                        ' while the other becomes a date string.
                        If myDate.Year < 2000 Then
                            crParameterRangeValue.StartValue = FromRange
                        Else
                            crParameterRangeValue.StartValue = myDate.ToString()
                        End If

                        ToRange = GetDynamicStringField(ToRange)
                        myDate = GetDateValueField(ToRange, myTimeZone)
                        If myDate.Year < 2000 Then
                            crParameterRangeValue.EndValue = ToRange
                        Else
                            crParameterRangeValue.EndValue = myDate.ToString()
                        End If
                    End If

                    crParameterValues.Add(crParameterRangeValue)
                    crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

                Else
                    ' Single values are checked in order: DateTime field, Boolean field, empty
                    ' value, leading digit, then dynamic or date text. The empty check must come
                    ' before Substring(0, 1), which would throw on an empty string.
                    crParameterFieldDefinition = CrystalDoc.DataDefinition.ParameterFields(i)
                    CurrentVal = New ParameterDiscreteValue
                    myValue = ParameterList.GetValuebyName(CrystalDoc.DataDefinition.ParameterFields(i).Name)
                    If CrystalDoc.DataDefinition.ParameterFields(i).ParameterValueKind = ParameterValueKind.DateTimeParameter Then
                        CurrentVal.Value = GetDateValueField(myValue, myTimeZone)
                    ElseIf CrystalDoc.DataDefinition.ParameterFields(i).ParameterValueKind = ParameterValueKind.BooleanParameter Then
                        ' Only the exact text "True" gives True; "true", "1" or an empty value all
                        ' give False.
                        If myValue = "True" Then CurrentVal.Value = True Else CurrentVal.Value = False
                    ElseIf myValue = "" Then
                        CurrentVal.Value = myValue
                    ElseIf IsNumeric(myValue.Substring(0, 1)) Then
                        CurrentVal.Value = myValue
                    Else
                        myValue = GetDynamicStringField(myValue)
                        myDate = GetDateValueField(myValue, myTimeZone)
                        If myDate.Year < 2000 Then
                            ' Unlike the multi-value and range branches, which store the converted
                            ' text as is, this branch sends that text through ProcessFields
                            ' together with the schedule ID, parameter list, tag file and time
                            ' zone.
                            CurrentVal.Value = ProcessFields(myValue, ScheduleID, ParameterList, myTagFile, myTimeZone)
                            sbs.Append("Investigating Single Value=" & myValue & "</br>")
                        Else
                            ' Here the date is sent with an explicit "dd-MMM-yyyy HH:mm:ss"
                            ' pattern, while the multi-value and range branches use the default
                            ' ToString. The log line below shows only the date part.
                            CurrentVal.Value = myDate.ToString("dd-MMM-yyyy HH:mm:ss")
                            sbs.Append("Investigating Single Date Value=" & myDate.ToString("dd-MMM-yyyy") & "</br>")
                        End If
                    End If
                    crParameterValues.Add(CurrentVal)
                    crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)
                End If
            End If

        Next
        Return sbs.ToString
    End Function

    ''' <summary>
    ''' Chooses the export call from the lowercased format name. Most formats use ExportToDisk with
    ''' just a format and a file name. The two "retain position" formats build full ExportOptions,
    ''' because that is the only way to pass MaintainRelativeObjectPosition.
    ''' </summary>
    Public Shared Function ExportReportToDisk(ByRef CrystalDoc As ReportDocument, ByVal FileName As String, ByVal FileFormat As String) As String
        Dim CrExportOptions As CrystalDecisions.Shared.ExportOptions
        Dim CrDiskFileDestinationOptions As CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim CrFormatTypeOptions As CrystalDecisions.Shared.ExcelDataOnlyFormatOptions
        Try
            Select Case FileFormat.ToLower
                Case "acrobat file"
                    CrystalDoc.ExportToDisk(ExportFormatType.PortableDocFormat, FileName)
                Case "crystal report"
                    CrystalDoc.ExportToDisk(ExportFormatType.CrystalReport, FileName)
                Case "rptr locked crystal report"
                    CrystalDoc.ExportToDisk(ExportFormatType.RPTR, FileName)
                Case "excel"
                    CrystalDoc.ExportToDisk(ExportFormatType.Excel, FileName)
                Case "excel record", "excel data only"
                    CrystalDoc.ExportToDisk(ExportFormatType.ExcelRecord, FileName)
                Case "excel record retain position"
                    CrExportOptions = New CrystalDecisions.Shared.ExportOptions
                    CrDiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions
                    ' ExcelDataOnlyFormatOptions carries the position flag for both the
                    ' ExcelRecord export here and the ExcelWorkbook export below.
                    CrFormatTypeOptions = New CrystalDecisions.Shared.ExcelDataOnlyFormatOptions
                    CrDiskFileDestinationOptions.DiskFileName = FileName
                    CrFormatTypeOptions.MaintainRelativeObjectPosition = True
                    With CrExportOptions
                        .ExportDestinationType = ExportDestinationType.DiskFile
                        .ExportFormatType = ExportFormatType.ExcelRecord
                        .ExportDestinationOptions = CrDiskFileDestinationOptions
                        .ExportFormatOptions = CrFormatTypeOptions
                    End With
                    CrystalDoc.Export(CrExportOptions)
                Case "excel workbook"
                    CrystalDoc.ExportToDisk(ExportFormatType.ExcelWorkbook, FileName)
                Case "excel workbook retain position"
                    CrExportOptions = New CrystalDecisions.Shared.ExportOptions
                    CrDiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions
                    CrFormatTypeOptions = New CrystalDecisions.Shared.ExcelDataOnlyFormatOptions
                    CrDiskFileDestinationOptions.DiskFileName = FileName
                    CrFormatTypeOptions.MaintainRelativeObjectPosition = True
                    With CrExportOptions
                        .ExportDestinationType = ExportDestinationType.DiskFile
                        .ExportFormatType = ExportFormatType.ExcelWorkbook
                        .ExportDestinationOptions = CrDiskFileDestinationOptions
                        .ExportFormatOptions = CrFormatTypeOptions
                    End With
                    CrystalDoc.Export(CrExportOptions)
                Case "rich text"
                    CrystalDoc.ExportToDisk(ExportFormatType.RichText, FileName)
                Case "editable rich text"
                    CrystalDoc.ExportToDisk(ExportFormatType.EditableRTF, FileName)
                Case "text file"
                    CrystalDoc.ExportToDisk(ExportFormatType.Text, FileName)
                Case "csv file"
                    CrystalDoc.ExportToDisk(ExportFormatType.CharacterSeparatedValues, FileName)
                Case "tab file"
                    CrystalDoc.ExportToDisk(ExportFormatType.TabSeperatedText, FileName)
                Case "html document"
                    CrystalDoc.ExportToDisk(ExportFormatType.HTML32, FileName)
                Case "dhtml document"
                    CrystalDoc.ExportToDisk(ExportFormatType.HTML40, FileName)
                Case "ms word"
                    CrystalDoc.ExportToDisk(ExportFormatType.WordForWindows, FileName)
                Case "xml"
                    CrystalDoc.ExportToDisk(ExportFormatType.Xml, FileName)
            End Select
        Catch ex As Exception
            ' FileFormat.ToLower runs inside the Try, so a missing format name is also reported
            ' through this string rather than thrown.
            Return "ERROR:" & ex.Message & " with export to " & FileName & ", format=" & FileFormat
        End Try
        Return "Disk Export to " & FileName
    End Function

    ''' <summary>
    ''' Sets the target printer by name, then prints one collated copy of pages 1 through 9999. Any
    ''' failure, including an unknown printer name, is returned as an "ERROR:" string.
    ''' </summary>
    Public Shared Function PrintReport(ByRef CrystalDoc As ReportDocument, ByVal PrinterName As String, ByVal Orientation As String) As String
        Try
            CrystalDoc.PrintOptions.PrinterName = PrinterName
            CrystalDoc.PrintToPrinter(1, True, 1, 9999)
            Return "Printed to " & PrinterName
        Catch ex As Exception
            Return "ERROR:" & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when the range is valid, otherwise a message. An empty or
    ''' non-numeric From defaults to 0 and an empty or non-numeric To defaults to ListCount. For
    ''' example, with ListCount 10, From "3" and To "" give 3 to 10 and return an empty string,
    ''' while From "5" and To "2" return the "equal to or larger than 5" message.
    ''' </summary>
    Public Shared Function CheckBurstRange(ByVal FromVal As String, ByVal ToVal As String, ByVal ListCount As Integer) As String
        Dim FromInt As Integer
        Dim ToInt As Integer
        If FromVal = "" Then FromVal = "0"
        If ToVal = "" Then ToVal = ListCount.ToString
        If IsNumeric(FromVal) = False Then FromVal = "0"
        If IsNumeric(ToVal) = False Then ToVal = ListCount.ToString
        ' CInt rounds fractional text, so "2.5" becomes 2 under VB's round-half-to-even rule.
        ' Numeric text beyond the Integer range throws OverflowException instead of returning a
        ' message.
        FromInt = CInt(FromVal)
        If FromInt < 0 Or FromInt > ListCount Then Return "'From' Value Must be between 0 and " & ListCount.ToString
        ToInt = CInt(ToVal)
        If ToInt < 0 Or ToInt > ListCount Then Return "'To' Value Must be between 0 and " & ListCount.ToString
        If ToInt < FromInt Then Return "'To' Value Must be equal to or larger than " & FromInt.ToString
        Return ""
    End Function

    Public Shared Function AttributeString(ByVal myInfo As CrystalDecisions.Shared.ConnectionInfo) As String
        Dim myCount As Integer
        Dim BuildString As New System.Text.StringBuilder
        For myCount = 0 To myInfo.Attributes.Collection.Count - 1
            BuildString.AppendLine("<Item>")
            BuildString.AppendLine("</Item>")
        Next
        Return BuildString.ToString
    End Function

    Public Shared Function ApplyInBody(ByVal myOption As String, ByVal myFormat As String) As Boolean
        ' Matching is case-sensitive with exact capitalization, unlike SelectOutputExt and
        ' ExportReportToDisk. Only the text-like formats qualify; "In Body" with a PDF or Excel
        ' format returns False.
        If myOption = "In Body" And (myFormat = "Text File" Or myFormat = "CSV File" Or myFormat = "Tab File" Or _
            myFormat = "HTML Document" Or myFormat = "DHTML Document" Or myFormat = "XML") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Zips SourceFile into a .zip beside it with the same base name, for example "report.pdf" to
    ''' "report.zip". The archive is AES-256 protected when a password is found for EncryptionName,
    ''' and a plain compressed archive otherwise. The result is logged to schedulehistory.xml, and
    ''' the zip path is returned even when the final existence check fails.
    ''' </summary>
    Public Shared Function EncryptFile(ByRef SourceFile As String, ByVal EncryptionName As String, ByVal ItemID As String) As String
        'Elapsed Log
        Dim Start As Date = Now
        'Get Directory
        Dim myDir As String = Path.GetDirectoryName(SourceFile)
        'Setup Zip File
        Dim ZipFileName As String = myDir & "\" & Path.ChangeExtension(Path.GetFileName(SourceFile), "zip")
        ' Clean up Existing Zip File if it Exists
        Dim result As Boolean = File.Exists(ZipFileName)
        ' Deleting any earlier zip means the saved archive holds only this file and no entries
        ' from a previous run.
        If result Then File.Delete(ZipFileName)
        Using zip As New ZipFile(ZipFileName)
            'Encryption Setting file has encrypted/decrypted Encryption Password
            Dim EncryptionSettings As clsEncryptionSetting
            Dim EncryptionPassword As String
            EncryptionSettings = New clsEncryptionSetting
            EncryptionSettings.LoadDoc(SharedFolder() & "encryptionsettings.xml", "EncryptionSettingDoc")
            EncryptionSettings.ParseEncryption()
            ' An empty result for EncryptionName selects the unprotected path, which is logged as
            ' "Compress" instead of "Encryption".
            EncryptionPassword = EncryptionSettings.FindSettingValue(EncryptionName)
            If EncryptionPassword = "" Then
                SaveHistory(SharedFolder() & _
                            "schedulehistory.xml", "AlraTro Scheduler", "Compress", ItemID, SourceFile, Start, Now, _
                            "File Compressed to " & ZipFileName, "", "")
            Else
                ' DotNetZip applies Password and Encryption only to entries added after they are
                ' set, so they must be assigned before AddFile below; moving them later would store
                ' the file without a password.
                zip.Password = EncryptionPassword
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                ' History is written before AddFile and Save, so the recorded end time comes
                ' before the zipping itself.
                SaveHistory(SharedFolder() & _
                            "schedulehistory.xml", "AlraTro Scheduler", "Encryption", ItemID, SourceFile, Start, Now, _
                            "File Encryoted to " & ZipFileName, EncryptionName, "")
            End If
            ' The empty directory argument places the file at the root of the archive, without its
            ' source folder path.
            zip.AddFile(SourceFile, "")
            zip.Save()
        End Using
        'Audit if file does not exist
        result = File.Exists(ZipFileName)
        ' A missing zip after Save adds a separate error entry; the return value is the same in
        ' either case.
        If result = False Then SaveHistory(SharedFolder() & _
                                           "schedulehistory.xml", "AlraTro Scheduler", "Encryption", ItemID, SourceFile, Start, Now, _
                                           "ERROR - Cannot Find " & ZipFileName, EncryptionName, "")
        Return ZipFileName
    End Function


End Class
End Namespace
