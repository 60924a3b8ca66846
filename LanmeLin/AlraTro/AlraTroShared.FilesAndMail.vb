' Static helpers of the AlraTro shared class keep daily backups of the schedule and parameter
' files, and run wildcard-driven copy, move, rename and delete commands. They also send mail, look
' up MX records, check addresses and write to the event log. The four file commands expand their
' source through FileWildCardNames, which turns a list of path patterns into a list of real paths,
' then split that result on ';' and act on each file in turn. SendMessage reads its server,
' sender, port, credentials, test mode and shadow-copy settings from smtpsetting.xml in the shared
' folder on every call. Most failures come back as returned strings starting with ERROR or Warning
' rather than as exceptions. Mail and history failures go to the Application event log through
' WriteEventError, which falls back to EventError.log when the log cannot be written.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace AlraTro
Partial Public Class AlraTroShared

    Public Shared Sub ProcessBackup()
        'Backup up Parameters and Schedule at 1 day intervals
        Dim BackupFolder As String = SharedFolder() & "Backup\"
        Dim sSchedule As String = SharedFolder() & "schedule.xml"
        Dim sParameters As String = SharedFolder() & "parameters.xml"
        Dim sScheduleCopy As String = BackupFolder & "schedule" & Today.ToString("dd") & ".xml"
        Dim sParamCopy As String = BackupFolder & "parameters" & Today.ToString("dd") & ".xml"
        If TraceCommon = "Service" Then TraceSave("Processing Backup")
        If Directory.Exists(BackupFolder) = False Then
            Directory.CreateDirectory(BackupFolder)
            ' The history entry is written only on the run that creates the folder, so it marks
            ' when backups first started.
            SaveHistory(SharedFolder() & "history.xml", "AlraTro Engine", "Backup", "Directory", BackupFolder, Now, Now, "Backup Folder Created", "", "")
        End If


        ' Copies are named by day of month only, so schedule07.xml is written on the 7th. A copy
        ' is made only when no file of that name holds the file's latest data yet (a missing file
        ' reads as written in 1601).
        If File.GetLastWriteTime(sScheduleCopy) >= File.GetLastWriteTime(sSchedule) And File.GetLastWriteTime(sParamCopy) >= File.GetLastWriteTime(sParameters) Then
            'Check if file data is already there
            'No point backing it up every time
        Else
            If File.Exists(sSchedule) = True Then
                ' Because the name holds only the day number, a copy made on the same day of the
                ' previous month is overwritten here (overwrite is True). The folder therefore
                ' never holds more than 31 copies of each file. The schedule is copied whenever
                ' this branch runs, even if only the parameters changed.
                File.Copy(sSchedule, sScheduleCopy, True)
                SaveHistory(SharedFolder() & "history.xml", "AlraTro Engine", "Backup", "Save Schedule", sScheduleCopy, Now, Now, "Backup of Schedule.xml Completed", "", "")
            End If

            ' Leaving here means the parameters copy is already current, and the trace steps at
            ' the end are not reached.
            If File.GetLastWriteTime(sParamCopy) >= File.GetLastWriteTime(sParameters) Then
                'Check if file data is already there
                'No point backing it up every time
                Exit Sub
            End If

            If File.Exists(sParameters) = True Then
                File.Copy(sParameters, sParamCopy, True)
                SaveHistory(SharedFolder() & "history.xml", "AlraTro Engine", "Backup", "Save Parameters", sParamCopy, Now, Now, "Backup of Parameter.xml Completed", "", "")
            End If

            ' The trace page is written only when this call runs under the service trace setting.
            If TraceCommon = "Service" Then
                TraceSave("Processing Backup Completed")
                SaveWebPage("ServiceTrace.html", "Service Trace Run", TraceString.ToString, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each trimmed, non-empty entry is split into a directory and a file-name pattern, and
    ''' Directory.GetFiles expands the pattern. Within one entry the matches are joined with
    ''' Seperator, but between entries ';' is always used. If any single entry matches nothing, the
    ''' whole result is "", even when earlier entries matched. For example "C:\A\*.txt;C:\B\x.log"
    ''' with no x.log in C:\B returns "". An empty or all-blank sFind also returns "".
    ''' </summary>
    Public Shared Function FileWildCardNames(ByVal sFind As String, ByVal Seperator As String) As String
        ' fix the string to include processing for wildcard file names
        Dim sFiles As String = ""
        Dim sfind2 As String
        Dim sDir As String
        Dim sName As String
        Dim sFilterFiles() As String

        'seperator normally ;
        Dim arFind() As String = Split(sFind, Seperator)


        For Each sfind2 In arFind
            sfind2 = sfind2.Trim
            If sfind2 <> "" Then

                ' GetDirectoryName gives the folder part and GetFileName gives the pattern, so
                ' "C:\In\*.csv" searches C:\In for *.csv.
                sDir = System.IO.Path.GetDirectoryName(sfind2)
                sName = System.IO.Path.GetFileName(sfind2)

                sFilterFiles = System.IO.Directory.GetFiles(sDir, sName)

                If sFilterFiles.Length = 0 Then
                    sFiles = ""
                    Return sFiles
                End If

                If sFiles = "" Then
                    sFiles = Join(sFilterFiles, Seperator)
                Else
                    sFiles = sFiles & ";" & Join(sFilterFiles, Seperator)
                End If
            End If
        Next

        Return sFiles
    End Function
    ''' <summary>
    ''' A trailing backslash is added to the destination so that each target is folder plus the
    ''' source's file name. Files are copied in match order. The first existing target that is not
    ''' allowed to be replaced ends the loop with an error, and files copied before it stay copied.
    ''' </summary>
    Public Shared Function ProcessCopyCommand(ByVal DiskFileFrom As String, ByVal DiskFileTo As String, ByVal DiskRule As String) As String
        ' this command copies a file from the input list to the output list
        Dim sMoveTo As String = ""
        Dim sMoveFrom As String = ""

        If DiskFileTo = "" Then
            Return "ERROR: No destination folder specified"
        End If
        If DiskFileTo.EndsWith("\") = False Then
            DiskFileTo &= "\"
        End If

        ' fix the string to include processing for wildcard file names

        Dim sFiles As String = FileWildCardNames(DiskFileFrom, ";")

        If sFiles = "" Then
            Return "ERROR: No File to Copy.  Name= " & DiskFileFrom
        End If

        Try
            ' The expanded list is split on ';', which matches how FileWildCardNames joins its
            ' results when called with ';'.
            Dim arWildFiles() As String = Split(sFiles, ";")

            For Each sMoveFrom In arWildFiles
                sMoveTo = DiskFileTo & Path.GetFileName(sMoveFrom)

                If File.Exists(sMoveTo) = True Then
                    ' Only the exact rule text "Replace Duplicates" allows overwriting; the target
                    ' is deleted first so that File.Copy without overwrite can succeed.
                    If DiskRule = "Replace Duplicates" Then
                        File.Delete(sMoveTo)
                        File.Copy(sMoveFrom, sMoveTo)
                    Else
                        Return "ERROR: Cannot copy to " & sMoveTo & " as file already exists"
                    End If
                Else
                    File.Copy(sMoveFrom, sMoveTo)
                End If
            Next
            Return "Completed copy of " & DiskFileFrom & " to " & DiskFileTo
        Catch ex As System.Exception
            ' sMoveFrom and sMoveTo still hold the pair being processed when the exception was
            ' raised, so the message names the file that failed.
            Return "ERROR: Cannot Copy File= " & sMoveFrom & " to " & sMoveTo & " (Error=" & ex.Message & ")"
        End Try
    End Function

    ''' <summary>
    ''' The flow matches ProcessCopyCommand, except that the sources are moved. An existing target
    ''' without the replace rule returns a Warning rather than an ERROR, and stops the remaining
    ''' moves. Files moved earlier in the loop stay moved.
    ''' </summary>
    Public Shared Function ProcessMoveCommand(ByVal DiskFileFrom As String, ByVal DiskFileTo As String, ByVal DiskRule As String) As String
        ' this command moves a file from the input list to the output list
        Dim sFileFrom As String
        Dim sMoveTo As String

        If DiskFileTo = "" Then
            Return "ERROR: No destination folder specified"
        End If
        If DiskFileTo.EndsWith("\") = False Then
            DiskFileTo &= "\"
        End If

        ' fix the string to include processing for wildcard file names

        Dim sWildFiles As String = FileWildCardNames(DiskFileFrom, ";")

        If sWildFiles = "" Then
            Return "ERROR: No File to Move.  Name= " & DiskFileFrom
        End If

        Try
            Dim arWildFiles() As String = Split(sWildFiles, ";")

            For Each sFileFrom In arWildFiles
                sMoveTo = DiskFileTo & Path.GetFileName(sFileFrom)

                If File.Exists(sMoveTo) = True Then
                    If DiskRule = "Replace Duplicates" Then
                        File.Delete(sMoveTo)
                        File.Move(sFileFrom, sMoveTo)
                    Else
                        Return "Warning: Cannot move to " & sMoveTo & " as file already exists"
                    End If
                Else
                    File.Move(sFileFrom, sMoveTo)
                End If
            Next

            Return "Completed move of " & DiskFileFrom & " to " & DiskFileTo

        Catch ex As System.Exception
            ' The error names the original pattern, not the file being moved when the failure
            ' happened.
            Return "ERROR: Cannot move File= " & DiskFileFrom & " (Error=" & ex.Message & ")"
        End Try
    End Function

    ''' <summary>
    ''' Each target is built by replacing the text of DiskFileFrom inside the matched path with
    ''' DiskFileTo. For example, DiskFileFrom "C:\In\a.txt" and DiskFileTo "C:\In\b.txt" rename
    ''' C:\In\a.txt to C:\In\b.txt. DiskFileTo is a full path here, not a folder.
    ''' </summary>
    Public Shared Function ProcessRenameCommand(ByVal DiskFileFrom As String, ByVal DiskFileTo As String, ByVal DiskRule As String) As String
        ' This String change name of one disk value to another
        Dim sFileFrom As String = ""
        Dim sMoveTo As String = ""

        If DiskFileFrom = "" Or DiskFileTo = "" Then
            Return "ERROR: Missing rename value"
        End If

        ' fix the string to include processing for wildcard file names

        Dim sWildFiles As String = FileWildCardNames(DiskFileFrom, ";")

        If sWildFiles = "" Then
            ' This result has no ERROR prefix, unlike the other commands' empty-match results.
            Return "No File to rename.  Name= " & DiskFileFrom
        End If

        Try
            Dim arWildFiles() As String = Split(sWildFiles, ";")

            For Each sFileFrom In arWildFiles
                sMoveTo = sFileFrom.Replace(DiskFileFrom, DiskFileTo)

                If File.Exists(sMoveTo) = True Then
                    ' A target that is the file itself, as when a wildcard's text is not in the
                    ' matched path, is not deleted; the rename is refused.
                    If DiskRule = "Replace Duplicates" And sMoveTo <> sFileFrom Then
                        File.Delete(sMoveTo)
                        File.Move(sFileFrom, sMoveTo)
                    Else
                        Return "ERROR: Cannot rename to " & sMoveTo & " as file already exists"
                    End If
                Else
                    File.Move(sFileFrom, sMoveTo)
                End If
            Next

            Return "Completed rename of " & DiskFileFrom
        Catch ex As System.Exception
            Return "ERROR: Cannot rename File= " & sFileFrom & " to " & sMoveTo & " (Error=" & ex.Message & ")"
        End Try

    End Function

    ''' <summary>
    ''' Every match of the pattern list is deleted in turn. If one delete throws, the rest are
    ''' skipped, and the files already deleted stay deleted.
    ''' </summary>
    Public Shared Function ProcessDeleteCommand(ByVal DiskFileFrom As String) As String
        Dim sFiles As String = FileWildCardNames(DiskFileFrom, ";")

        If sFiles = "" Then
            Return "ERROR: No File to Delete.  Name= " & DiskFileFrom
        End If

        Try
            Dim arWildFiles() As String = Split(sFiles, ";")

            For Each sFileFrom As String In arWildFiles
                File.Delete(sFileFrom)
            Next

            Return "Completed Delete of " & DiskFileFrom
        Catch ex As System.Exception
            Return "ERROR: Cannot Delete File= " & DiskFileFrom & " (Error=" & ex.Message & ")"
        End Try

    End Function
    ''' <summary>
    ''' The listing is joined with line breaks so that each path shows on its own line of the mail
    ''' body. The return text does not depend on whether the mail was actually sent.
    ''' </summary>
    Public Shared Function SendDirectory(ByVal DiskFileFrom As String, ByVal EMailReportTo As String) As String
        Dim sFiles As String = FileWildCardNames(DiskFileFrom, vbCrLf)

        SendMessage("", EMailReportTo, "", "", "File Listing of " & DiskFileFrom, sFiles, "")

        Return "Directory listing sent to " & EMailReportTo

    End Function
    ''' <summary>
    ''' The expanded paths are passed as the attachment list. SendMessage expands each one again as
    ''' a pattern, and an exact file name matches only itself.
    ''' </summary>
    Public Shared Function AttachDirectory(ByVal DiskFileFrom As String, ByVal EMailReportTo As String) As String
        Dim sFiles As String = FileWildCardNames(DiskFileFrom, ";")

        SendMessage("", EMailReportTo, "", "", "File Listing of " & DiskFileFrom, "Save these files to a folder and the links on the HTML pages will all cross reference", sFiles)

        Return "Directory listing sent to " & EMailReportTo
    End Function
    ''' <summary>
    ''' Only the base name of the report is kept, so "C:\Reports\Sales.rpt" becomes Output\Sales
    ''' with the extension that SelectOutputExt gives for Format, under the shared folder.
    ''' </summary>
    Public Shared Function DefaultOutputFile(ByVal ReportFile As String, ByVal Format As String) As String
        Dim sOutFile As String = System.IO.Path.GetFileNameWithoutExtension(ReportFile)

        ' If format is blank then no output is needed (i.e HTML)
        If Format = "" Then Return ""
        Return SharedFolder() & "Output\" & sOutFile & "." & SelectOutputExt(Format)

    End Function

    ''' <summary>
    ''' The result keeps everything up to and including the first colon, so "Z:\Data\In" gives "Z:".
    ''' Text without a colon gives "".
    ''' </summary>
    Public Shared Function MappedDriveVol(ByVal MappedDrive As String) As String
        Dim iVol As Integer = MappedDrive.IndexOf(":")
        If iVol = -1 Then
            Return ""
        End If
        Return MappedDrive.Substring(0, iVol + 1)
    End Function
    ''' <summary>
    ''' Two characters past the colon are skipped (the colon and the backslash that follows it), so
    ''' "Z:\Data\In" gives "Data\In".
    ''' </summary>
    Public Shared Function MappedDrivePath(ByVal MappedDrive As String) As String
        Dim iVol As Integer = MappedDrive.IndexOf(":")
        If iVol = -1 Then
            Return ""
        End If
        Return MappedDrive.Substring(iVol + 2)

    End Function

    ''' <summary>
    ''' The value is added only when no existing item's text equals it, so repeated calls never
    ''' create duplicates.
    ''' </summary>
    Public Shared Sub CheckComboBox(ByRef cmb As ComboBox, ByVal myVal As String)
        Dim vItem As Object

        For Each vItem In cmb.Items
            If vItem.ToString = myVal Then
                Exit Sub
            End If
        Next

        cmb.Items.Add(myVal)
    End Sub

    ''' <summary>
    ''' The listed names map to special folders with a trailing backslash, and "Shared Folder" maps
    ''' to the Output subfolder. Any other text is returned unchanged as a literal path.
    ''' </summary>
    Public Shared Function GetEnvironmentFolder(ByVal FolderName As String) As String

        Select Case FolderName
            Case ""
                Return ""
            Case "Desktop"
                Return System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\"
            Case "My Documents"
                Return System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\"
            Case "Temp Folder"
                Return System.IO.Path.GetTempPath & "\"
            Case "Shared Folder"
                Return SharedFolder() & "Output\"
            Case Else
                Return FolderName
        End Select

    End Function

    ''' <summary>
    ''' Recipient lists are separated by ';'. Nothing is sent when processing is "Suspended", or
    ''' when the server, the sender (after defaulting to SMTPFrom) or the recipient is blank. A
    ''' blank server, sender or recipient also exits before the pause at the end.
    ''' </summary>
    Public Shared Sub SendMessage(ByVal MsgFrom As String, ByVal MsgTo As String, ByVal ToCC As String, ByVal toBCC As String, ByVal Subject As String, ByVal Body As String, ByVal Attachments As String, Optional ByVal IsHTML As Boolean = False)
        Dim smtp As New clsSMTPSettings
        smtp.LoadFile(SharedFolder() & "smtpsetting.xml")
        Dim smtpAuthentication As Boolean
        Dim SMTPUser As String
        Dim SMTPPassword As String
        Dim sSmtpServer As String

        If smtp.Processing = "Suspended" Then
            ' do nothing as processing (a testing mode only) is suspended
            ' to enable processing the value has to be changed from suspended
        Else
            sSmtpServer = smtp.SMTPServer

            If MsgFrom = "" Then
                MsgFrom = smtp.SMTPFrom
            End If
            smtpAuthentication = smtp.SMTPAuthentication
            SMTPUser = smtp.SMTPUser
            SMTPPassword = smtp.SMTPPassword
            If sSmtpServer = "" Then
                Exit Sub
            End If

            If MsgFrom = "" Then
                Exit Sub
            End If

            If MsgTo = "" Then
                Exit Sub
            End If

            Dim message As New System.Net.Mail.MailMessage
            message.From = New System.Net.Mail.MailAddress(MsgFrom)

            ' In test mode every message goes only to the test address; the To, CC and BCC lists
            ' are all ignored.
            If smtp.Processing = "Use Test Address" Then
                message.To.Add(smtp.TestAddress)
            Else
                Dim arT() As String = Split(MsgTo, ";")
                For Each sMsgTo As String In arT
                    message.To.Add(sMsgTo)
                Next

                If ToCC <> "" Then
                    Dim arCC() As String = Split(ToCC, ";")
                    For Each sCC As String In arCC
                        message.CC.Add(sCC)
                    Next
                End If

                If toBCC <> "" Then
                    Dim arBCC() As String = Split(toBCC, ";")
                    For Each sBCC As String In arBCC
                        message.Bcc.Add(sBCC)
                    Next
                End If
            End If


            message.Subject = Subject
            message.Body = Body
            message.IsBodyHtml = IsHTML

            Dim client As New System.Net.Mail.SmtpClient
            client.Host = sSmtpServer

            If smtp.SSL = True Then
                client.EnableSsl = True
            Else
                client.EnableSsl = False
            End If

            ' Port 25 is left as the SmtpClient default, so only other ports are set.
            If smtp.SMTPPort <> 25 Then
                client.Port = smtp.SMTPPort
            End If

            If smtpAuthentication Then
                Dim smtpUserInfo As New System.Net.NetworkCredential(SMTPUser, SMTPPassword)
                client.UseDefaultCredentials = False

                client.Credentials = smtpUserInfo
            End If
            message.Attachments.Clear()

            If Attachments <> "" Then

                Dim sDir As String
                Dim sFilterFiles As String
                ' Each ';' entry is expanded as a directory plus file-name pattern, so
                ' "C:\Out\*.png" attaches every PNG in C:\Out.
                Dim afiles() As String = Split(Attachments, ";")
                For Each sFile As String In afiles
                    Dim oAttachment As System.Net.Mail.Attachment
                    sDir = System.IO.Path.GetDirectoryName(sFile)
                    sFilterFiles = System.IO.Path.GetFileName(sFile)

                    For Each txtName As String In System.IO.Directory.EnumerateFiles(sDir, sFilterFiles)
                        oAttachment = New System.Net.Mail.Attachment(txtName)
                        message.Attachments.Add(oAttachment)
                    Next

                Next
            End If

            Try
                client.Send(message)
            Catch ex As System.Exception
                ' A failed send is logged and not rethrown, so the shadow copy and the pause still
                ' follow.
                WriteEventError("AlraTro Explorer", "Error Sending Email: " & ex.Message & " when sending message to " & MsgTo)
            Finally
                ' Disposing the message closes its attachment files.
                message.Dispose()
            End Try

            ' Send a shadow copy unless blank or set to test
            If smtp.ShadowCopy <> "" And smtp.Processing <> "Use Test Address" Then
                'Only send non-test messages
                message = New System.Net.Mail.MailMessage
                ' The shadow copy goes to a single address with the same body and attachments. The
                ' subject names the real recipients, and the copy carries no CC or BCC.
                message.From = New System.Net.Mail.MailAddress(MsgFrom)

                message.To.Add(smtp.ShadowCopy)
                message.Subject = Subject & " (Sent to " & MsgTo & ")"
                message.Body = Body

                client = New System.Net.Mail.SmtpClient
                client.Host = sSmtpServer
                client.EnableSsl = smtp.SSL

                If smtpAuthentication Then
                    Dim smtpUserInfo As New System.Net.NetworkCredential(SMTPUser, SMTPPassword)
                    client.UseDefaultCredentials = False
                    client.Credentials = smtpUserInfo
                End If
                If smtp.SMTPPort <> 25 Then
                    client.Port = smtp.SMTPPort
                End If

                message.Attachments.Clear()

                If Attachments <> "" Then

                    Dim afiles() As String = Split(Attachments, ";")
                    For Each sFile As String In afiles
                        Dim oAttachment As System.Net.Mail.Attachment
                        ' Each entry is expanded as a wildcard, as for the message itself.
                        For Each txtName As String In System.IO.Directory.EnumerateFiles(System.IO.Path.GetDirectoryName(sFile), System.IO.Path.GetFileName(sFile))
                            oAttachment = New System.Net.Mail.Attachment(txtName)
                            message.Attachments.Add(oAttachment)
                        Next
                    Next
                End If

                Try
                    ' Unlike the first send, this one has no Catch, so a failure here reaches the
                    ' caller; the Finally block still disposes the message.
                    client.Send(message)
                Finally
                    message.Dispose()
                End Try

            End If

        End If

        ' MessagePause is counted in tenths of a second, so a value of 5 sleeps 500 ms. It applies
        ' to suspended and test sends as well.
        If smtp.MessagePause > 0 Then
            System.Threading.Thread.Sleep(smtp.MessagePause * 100)
        End If

        smtp = Nothing


    End Sub

    ''' <summary>
    ''' Runs nslookup for MX records and returns the first mail exchanger host it prints, or "" when
    ''' none is found.
    ''' </summary>
    Public Shared Function NSLookup(ByVal sDomain As String) As String
        Dim objProcess As New ProcessStartInfo()
        Dim a_Process As Process
        Dim a_StreamReader As StreamReader
        Dim a_sStr As String
        Dim a_mtMt As Match
        Dim a_rxReg As Regex

        objProcess.UseShellExecute = False
        objProcess.RedirectStandardInput = True
        objProcess.RedirectStandardOutput = True
        objProcess.FileName = "nslookup"

        ' The domain is upper-cased and stripped to letters, digits, dots and dashes, and leading
        ' dashes are removed so that it cannot be read as an option. For example " ex ample.com;
        ' x" becomes "EXAMPLE.COMX".
        Dim sSafeDomain As String = Regex.Replace(sDomain.ToUpper.Trim, "[^A-Z0-9.\-]", "").TrimStart("-"c)
        objProcess.Arguments = "-type=MX " & sSafeDomain
        a_Process = Process.Start(objProcess)

        a_StreamReader = a_Process.StandardOutput
        ' The server group stops at whitespace or a backslash, so only the host name after "mail
        ' exchanger = " is captured.
        a_rxReg = New Regex("mail exchanger = (?<server>[^\\\s]+)")
        NSLookup = ""
        Do Until a_StreamReader.EndOfStream
            a_sStr = a_StreamReader.ReadLine()
            a_mtMt = a_rxReg.Match(a_sStr)
            If a_mtMt.Success Then
                NSLookup = a_mtMt.Groups.Item("server").Value
                Exit Do
            End If
        Loop
        a_Process.WaitForExit()
        a_Process.Dispose()

    End Function
    Public Shared Function InvalidEmail(ByVal EmailAddress As String, Optional ByVal AllowBlanks As Boolean = False) As Boolean

        If EmailAddress = "" Then
            If AllowBlanks Then
                Return False
            Else
                Return True
            End If
        End If

        If EmailAddress.IndexOf(" ") >= 0 Then
            Return True
        End If
        If EmailAddress.IndexOf("@") < 0 Then
            Return True
        End If

        If EmailAddress.IndexOf(".") < 0 Then
            Return True
        End If

        If EmailAddress.IndexOf("..") >= 0 Then
            Return True
        End If

        If EmailAddress.IndexOf("@@") >= 0 Then
            Return True
        End If

        If EmailAddress.IndexOf(".@") >= 0 Then
            Return True
        End If

        If EmailAddress.IndexOf("@.") >= 0 Then
            Return True
        End If

        ' These Substring calls can take the first and last character directly, because the empty
        ' case has already returned.
        If EmailAddress.Substring(0, 1) = "." Then
            Return True
        End If
        If EmailAddress.Substring(0, 1) = "@" Then
            Return True
        End If
        If EmailAddress.Substring(EmailAddress.Length - 1, 1) = "." Then
            Return True
        End If
        If EmailAddress.Substring(EmailAddress.Length - 1, 1) = "@" Then
            Return True
        End If

        ' The address and a list of punctuation are passed to InvalidCharCheck, and a True result
        ' marks the address invalid.
        If InvalidCharCheck(EmailAddress, "%$#!&^*()<?>"":}{|\][") Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Every "images/" is replaced, so src="images/logo.png" becomes src="cid:logo.png", which
    ''' refers to an inline attachment by content id.
    ''' </summary>
    Public Shared Function ModHTMLFile(ByVal FileContents As String) As String
        'change all source commands in the html to cid references to the locally attached image
        Dim sFile As New System.Text.StringBuilder
        sFile.Append(FileContents)
        sFile = sFile.Replace("images/", "cid:")
        Debug.Print(sFile.ToString)
        Return sFile.ToString

    End Function

    ''' <summary>
    ''' For each "&lt;img ", the value is taken from five characters past "src=" (skipping the
    ''' quote) up to the next double quote. Each value is prefixed with ';' and SourcePath. Then %20
    ''' becomes a space and '/' becomes '\'. For example, src="images/a%20b.png" with SourcePath
    ''' "C:\Out" adds ";C:\Out\images\a b.png".
    ''' </summary>
    Public Shared Function GetHTMLImages(ByVal FileContents As String, ByVal SourcePath As String) As String
        'loop through file looking for <img elements
        Dim sbImages As New System.Text.StringBuilder("")
        Dim iPtr As Integer = FileContents.IndexOf("<img ")
        Dim iSrc As Integer
        Dim iName As Integer
        Dim iEnd As Integer
        Dim sImg As String

        Do Until iPtr < 0
            iSrc = FileContents.IndexOf("src=", iPtr)
            iName = FileContents.IndexOf("""", iSrc + 5)
            iEnd = FileContents.IndexOf(">", iPtr)

            sImg = FileContents.Substring(iSrc + 5, iName - iSrc - 5)

            sbImages.Append(";" & SourcePath & "\" & sImg)

            ' The next search starts past the current tag, so each img element is visited once.
            iPtr = FileContents.IndexOf("<img ", iPtr + 6)
        Loop

        sbImages = sbImages.Replace("%20", " ")
        sbImages = sbImages.Replace("/", "\")
        Return sbImages.ToString
    End Function

    ''' <summary>
    ''' The message is written as an information entry under the given source. If writing fails, the
    ''' error and stack trace are appended to EventError.log in the shared folder instead.
    ''' </summary>
    Public Shared Sub WriteEventLog(ByVal sApp As String, ByVal sMessage As String)

        Dim oLog As New EventLog("Application")
        oLog.Source = sApp

        Try
            oLog.WriteEntry(sMessage)
        Catch ex As Exception
            File.AppendAllText(SharedFolder() & "EventError.log", "Error writing to Windows Event log. " & ex.Message & vbCrLf & ex.StackTrace)
        End Try


    End Sub


    ''' <summary>
    ''' This matches WriteEventLog but writes the entry with the Error type.
    ''' </summary>
    Public Shared Sub WriteEventError(ByVal sApp As String, ByVal sMessage As String)

        Dim oLog As New EventLog("Application")
        oLog.Source = sApp

        Try
            oLog.WriteEntry(sMessage, EventLogEntryType.Error)
        Catch ex As Exception
            File.AppendAllText(SharedFolder() & "EventError.log", "Error writing to Windows Event log. " & ex.Message & vbCrLf & ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' The returned text is sBody followed by a new timestamped line, so callers can build up a log
    ''' in memory. When bWrite is set, the whole combined text is appended to the file, sBody
    ''' included.
    ''' </summary>
    Public Shared Function WriteLogMessage(ByVal sFile As String, ByVal sBody As String, ByVal sNew As String, ByVal bWrite As Boolean) As String
        Dim sMessage As String = sBody & vbCrLf & InternalDateTimeFormat(Now) & " " & sNew
        If bWrite Then
            File.AppendAllText(sFile, sMessage)
        End If

        Return sMessage
    End Function

    ''' <summary>
    ''' Returns the next scheduled run, or Now if loading or processing throws. With ShowForm set,
    ''' processing runs only when NextRun has passed and shows a splash form meanwhile. Without it,
    ''' processing always runs.
    ''' </summary>
    Public Shared Function CheckHistory(ByVal ShowForm As Boolean) As DateTime
        Dim hist As New clsHistoryProcessing
        Try
            hist.LoadSettings(SharedFolder() & "HistorySettings.xml")

            If ShowForm Then
                If hist.NextRun > Now Then
                    'Nothing to do
                Else
                    Dim frmSP As New frmSplash
                    frmSP.Show()
                    frmSP.SetTitle("History Processing", "The History Files are now being processed.  Please be patient")
                    hist.ProcessHistory(True)
                    frmSP.Close()
                    frmSP = Nothing
                End If
            Else
                hist.ProcessHistory(True)
            End If
            Return hist.NextRun
        Catch ex As Exception
            WriteEventError("AlraTro Explorer", "ERROR in processing history files: " & ex.Message)
        End Try

        Return Now
    End Function

    ''' <summary>
    ''' At most one Current.* marker file exists in the shared folder. All old markers are removed
    ''' first, then Current.&lt;Id&gt; is written with a timestamp. An empty Id only clears the
    ''' markers.
    ''' </summary>
    Public Shared Sub SetCurrent(ByVal Id As String)
        'Write a temp file for the current action
        Try
            Dim FileList() As String = Directory.GetFiles(AlraTroShared.SharedFolder, "Current.*")
            If FileList.Length > 0 Then
                For Each cFile As String In FileList
                    File.Delete(cFile)
                Next
            End If

            If Id = "" Then
                Exit Sub
            End If

            Dim sFile As String = AlraTroShared.SharedFolder & "Current." & Id

            File.WriteAllText(sFile, Now.ToString("dd-MMM-yyyy HH:mm") & " Currently Processing " & Id)
        Catch ex As Exception
            WriteEventError("AlraTro Common", "Error durring Processing of item " & Id & "; " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
