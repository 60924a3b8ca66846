' Exports a loaded Crystal report to a chosen format and folder, then either opens the resulting
' file or reports where it was written. LoadReport loads the report, applies the caller's
' parameters and sets the output file name. The format combo keeps that name's extension in step
' through UpdateExtension. Both buttons run ProcessExportFile, which builds the target path,
' remaps tables, logs in, reapplies parameters and formulas and exports; each button then logs the
' outcome to a per-user history file. Window position, format index, folder choice and custom
' folder are read on load and written on closing.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports LanmeLin.AlraTro
Public Class frmApplication
    ''' <summary>
    ''' Stays Nothing until LoadReport runs, yet ProcessExportFile and both button handlers use it,
    ''' so LoadReport must be called before either button is pressed.
    ''' </summary>
    Private myReport As ReportDocument
    ''' <summary>
    ''' The .rpt path passed to LoadReport; used again for parameter names at export time and as the
    ''' report name in history.
    ''' </summary>
    Private CurrentReport As String = ""
    ''' <summary>
    ''' Holds a folder ending in a backslash, or nothing; it is only read from settings when the
    ''' saved folder choice is "Custom".
    ''' </summary>
    Private CustomPath As String = ""
    ''' <summary>
    ''' These three are public so a caller can fill them after the form loads and before an export;
    ''' they are only created in the Load handler.
    ''' </summary>
    Public TableMapping As clsReMap
    Public ParameterString As String
    Public ReportFormulas As clsReportFormulas

    ''' <summary>
    ''' Runs on every close, including the one that follows a failed load.
    ''' </summary>
    Private Sub frmApplication_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

    Private Sub frmApplication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' LoadCombos must run before LoadSettings, because LoadSettings selects entries in the
            ' lists that LoadCombos fills.
            LoadCombos()
            LoadSettings()
            ' Created after the settings, so if LoadSettings throws, these stay Nothing while the
            ' form closes.
            TableMapping = New clsReMap
            ParameterString = ""
            ReportFormulas = New clsReportFormulas
        Catch ex As Exception
            MsgBox("Error in form load: " + ex.Message, MsgBoxStyle.OkOnly, "Form Load: SendReport")
            Me.Close()
        End Try
    End Sub
    Private Sub LoadCombos()
        cmbFormat.Items.Clear()
        ' The order of these entries is what the saved "Format" index points at, so reordering
        ' them changes which format a saved index restores. The text is also what UpdateExtension
        ' matches and what is passed to ExportReportToDisk.
        cmbFormat.Items.Add("Excel")
        cmbFormat.Items.Add("Excel Record")
        cmbFormat.Items.Add("Excel Record Retain Position")
        cmbFormat.Items.Add("Excel Workbook")
        cmbFormat.Items.Add("Excel Workbook Retain Position")
        cmbFormat.Items.Add("Acrobat File")
        cmbFormat.Items.Add("Rich Text")
        cmbFormat.Items.Add("Editable Rich Text")
        cmbFormat.Items.Add("Text File")
        cmbFormat.Items.Add("CSV File")
        cmbFormat.Items.Add("Tab File")
        cmbFormat.Items.Add("HTML Document")
        cmbFormat.Items.Add("DHTML Document")
        cmbFormat.Items.Add("MS Word")
        cmbFormat.Items.Add("XML")

        cmbFolder.Items.Clear()
        cmbFolder.Items.Add("Desktop")
        cmbFolder.Items.Add("My Documents")
        cmbFolder.Items.Add("AlraTro Shared")
        cmbFolder.Items.Add("Custom")
    End Sub
    Private Sub LoadSettings()
        Dim sTmp As String
        Dim iTmp As Integer

        sTmp = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Top")
        If sTmp <> "" Then
            ' Implicit string-to-Integer conversion; a saved value that is not numeric throws here
            ' and ends in the Load handler's Catch, which closes the form.
            iTmp = sTmp
            Me.Top = iTmp
        End If
        sTmp = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Left")
        If sTmp <> "" Then
            iTmp = sTmp
            Me.Left = iTmp
        End If

        sTmp = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Format")
        If sTmp <> "" Then
            iTmp = sTmp
            ' Setting SelectedIndex raises SelectedIndexChanged, which runs UpdateExtension on the
            ' current file name.
            cmbFormat.SelectedIndex = iTmp
        End If

        sTmp = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Folder")
        AlraTroShared.CheckComboBox(cmbFolder, sTmp)
        cmbFolder.SelectedItem = sTmp
        If sTmp = "Custom" Then CustomPath = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "CustomPath")

    End Sub
    Private Sub SaveSettings()
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Top", Me.Top.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Left", Me.Left.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Format", cmbFormat.SelectedIndex.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "Folder", cmbFolder.Text)
        If cmbFolder.Text = "Custom" Then
            ' The trailing backslash lets LoadReport append a file name directly; for example
            ' "C:\Out\sales.pdf" is saved as "C:\Out\". A plain name such as "sales.pdf" has no
            ' folder, so an empty path is saved and LoadReport uses the name alone.
            Dim sPath As String = System.IO.Path.GetDirectoryName(txtFileName.Text)
            If sPath <> "" Then sPath += "\"
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\ViewApp", "CustomPath", sPath)
        End If
    End Sub

    Public Sub LoadReport(ByVal rptFile As String, ByVal xParameters As clsReportParameters)
        myReport = New ReportDocument
        myReport.Load(rptFile)
        ' Parameters from the caller are applied right after loading; at export, a non-empty
        ' ParameterString is applied over them.
        LanmeLin.AlraTro.AlraTroShared.LoadParameter(myReport, "", xParameters, "", "")
        CurrentReport = rptFile
        ' Example: with CustomPath "C:\Out\" and rptFile "D:\Reports\sales.rpt", the name becomes
        ' "C:\Out\sales.rpt", and UpdateExtension turns it into "C:\Out\sales.pdf" for "Acrobat
        ' File"; without a custom path it is just "sales.pdf".
        If cmbFolder.Text = "Custom" And CustomPath <> "" Then
            txtFileName.Text = CustomPath + System.IO.Path.GetFileName(rptFile)
        Else
            txtFileName.Text = System.IO.Path.GetFileName(rptFile)
        End If

        UpdateExtension()
    End Sub
    Private Sub UpdateExtension()
        Dim sExt As String = ""
        ' Only the extension of the current name is swapped. For example, "sales.rpt" with "CSV
        ' File" becomes "sales.csv".
        Select Case cmbFormat.Text
            Case "Crystal Report"
                sExt = "rpt"
            Case "RPTR Locked Crystal Report"
                sExt = "rptr"
            Case "Excel", "Excel Record", "Excel Data Only", "Excel Record Retain Position"
                sExt = "xls"
            Case "Excel Workbook", "Excel Workbook Retain Position"
                sExt = "xlsx"
            Case "Acrobat File"
                sExt = "pdf"
            Case "Rich Text", "Editable Rich Text"
                sExt = "rtf"
            Case "Text File"
                sExt = "txt"
            Case "CSV File"
                sExt = "csv"
            Case "Tab File"
                sExt = "tab"
            Case "HTML Document", "DHTML Document"
                sExt = "htm"
            Case "MS Word"
                sExt = "doc"
            Case "XML"
                sExt = "xml"
        End Select
        txtFileName.Text = System.IO.Path.ChangeExtension(txtFileName.Text, sExt)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ' One history file per Windows user, kept in the shared folder.
        Dim sFile As String = AlraTroShared.SharedFolder() + "viewerhistory-" + Environment.UserName + ".xml"
        Dim StartTime As DateTime = Now()
        Dim sOut As String
        sOut = Me.ProcessExportFile()
        ' History is written before the result is checked, so failed and empty exports are
        ' recorded too.
        AlraTroShared.SaveHistory(sFile, "AlraTro Explorer", "Viewer", "", Me.CurrentReport, StartTime, Now(), sOut & " viewed as " & cmbFormat.Text, myReport.Rows.Count.ToString, "Records")
        Me.Cursor = Cursors.Default
        ' Only a file that exists is opened in its associated application, so an "ERROR: " result
        ' or an empty result is never launched; an error is shown instead.
        If System.IO.File.Exists(sOut) Then
            System.Diagnostics.Process.Start(sOut)
        ElseIf sOut.StartsWith("ERROR:") Then
            MsgBox(sOut, MsgBoxStyle.OkOnly, "View " & cmbFormat.Text)
        End If
    End Sub
    Private Function ProcessExportFile() As String
        Dim FullPath As String
        Dim sFolder As String
        Dim UserParameters As New LanmeLin.AlraTro.clsReportParameters

        Me.Cursor = Cursors.WaitCursor

        ' With "Custom", txtFileName already carries its folder through CustomPath, so no prefix
        ' is added. Named folders are resolved and given a trailing backslash. With no choice
        ' made, a name containing a backslash is taken as a path; otherwise the shared Output
        ' folder is used.
        If cmbFolder.Text = "Custom" Then
            sFolder = ""
        ElseIf cmbFolder.Text = "AlraTro Shared" Then
            sFolder = LanmeLin.AlraTro.AlraTroShared.SharedFolder() + "Output\"
        ElseIf cmbFolder.Text <> "" Then
            sFolder = AlraTroShared.GetEnvironmentFolder(cmbFolder.Text)
            If Not sFolder.EndsWith("\") Then sFolder += "\"
        ElseIf txtFileName.Text.IndexOf("\") >= 0 Then
            sFolder = ""
        Else
            sFolder = AlraTroShared.SharedFolder() + "Output\"
        End If

        ' The extension is corrected before FullPath is built, so the exported file always matches
        ' the chosen format.
        UpdateExtension() ' make sure the extension on txtexportfile matches the format.
        FullPath = sFolder + txtFileName.Text
        LanmeLin.AlraTro.AlraTroShared.BuildFolder(FullPath)

        If cmbFormat.Text = "HTML Document" Or cmbFormat.Text = "DHTML Document" Then
            ' HTML exports clear an images folder under sFolder first; with "Custom", sFolder is
            ' empty, so the path is just "images\".
            LanmeLin.AlraTro.AlraTroShared.EmptyFolder(sFolder + "images\", "*.*")
        End If

        ' Only a folder prefix is checked; custom and bare paths skip this test. The early empty
        ' return is what both buttons treat as "already reported".
        If sFolder <> "" Then
            If Not System.IO.Directory.Exists(sFolder) Then
                MsgBox("Could not create folder for working files=" + sFolder, , "Export File")
                Me.Cursor = Cursors.Default
                Return ""
            End If
        End If

        ' Tables are remapped before the database login, parameters are applied after it, and
        ' formulas are applied last, just before the export.
        If TableMapping.MapCount > 0 Then TableMapping.ModifyDB(myReport)
        LanmeLin.AlraTro.AlraTroShared.LoginToDatabase(myReport, LanmeLin.AlraTro.AlraTroShared.SharedFolder & "database.xml")

        'use UserParameters to initialize the parameters and then use current parameters
        UserParameters.LoadNamesFromReportFile(myReport, CurrentReport)
        ' An empty ParameterString leaves the parameters applied by LoadReport in place.
        If ParameterString <> "" Then
            UserParameters.LoadValueFromString(ParameterString)
            LanmeLin.AlraTro.AlraTroShared.LoadParameter(myReport, "", UserParameters, "", "")
        End If

        If ReportFormulas.FormulaCount > 0 Then ReportFormulas.ModifyFormulas(myReport)
        Try
            Dim sResult As String = LanmeLin.AlraTro.AlraTroShared.ExportReportToDisk(myReport, FullPath, cmbFormat.Text)
            ' Errors come back as text starting with "ERROR:"; success returns FullPath.
            If sResult.StartsWith("ERROR:") Then Return sResult
        Catch ex As Exception
            ' Export failures come back as text instead of an exception, and both buttons still
            ' log them to history and show them.
            Return "ERROR: " & ex.Message
        End Try
        Return FullPath
    End Function
    ''' <summary>
    ''' Keeps the file name's extension in step with each new format choice.
    ''' </summary>
    Private Sub cmbFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFormat.SelectedIndexChanged
        UpdateExtension()
    End Sub

    Private Sub btnSaveToDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveToDisk.Click
        Dim sFile As String = LanmeLin.AlraTro.AlraTroShared.SharedFolder() + "viewerhistory-" + Environment.UserName + ".xml"
        Dim StartTime As DateTime = Now()
        Dim sOut As String
        sOut = Me.ProcessExportFile()
        ' An empty result was already reported by ProcessExportFile; an error is shown as it is.
        If sOut.StartsWith("ERROR:") Then
            MsgBox(sOut, MsgBoxStyle.OkOnly, "Export to " & cmbFormat.Text)
        ElseIf sOut <> "" Then
            MsgBox("Report exported to " + sOut, MsgBoxStyle.OkOnly, "Export to " & cmbFormat.Text)
        End If
        ' Unlike View, history is written after the message box is closed, and an empty result is
        ' logged with an empty path.
        LanmeLin.AlraTro.AlraTroShared.SaveHistory(sFile, "AlraTro Explorer", "Viewer", "", Me.CurrentReport, StartTime, Now(), sOut & " exported as " & cmbFormat.Text, myReport.Rows.Count.ToString, "Records")
        Me.Cursor = Cursors.Default
    End Sub

End Class
