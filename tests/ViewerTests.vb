Imports System.Threading
Imports CrystalDecisions.CrystalReports.Engine
Imports DorriNia

Public Class ViewerTests
    <Fact>
    Public Sub MainWithoutLicenceOpensOnlyTheActivationForm()
        ' A trial date written by hand, with no issuer's signature, is no licence.
        File.WriteAllText(TestSetup.NewSharedFolder() & "activate.xml", "<ActivateDoc><ActivationCode></ActivationCode><ExpiredDate>2999/12/31</ExpiredDate></ActivateDoc>")
        Dim Before = TopWindows(WindowTitles())
        ' The program runs as the README starts it, in a process of its own on the test's display,
        ' and the display's top-level windows are read by their titles, before and after.
        Dim myProgram = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DorriNia.exe") & """ """ & SampleReport() & """") With {.UseShellExecute = False})
        Dim Windows As String = ""
        Try
            For i As Integer = 1 To 120
                Thread.Sleep(500)
                Windows = WindowTitles()
                If Windows.Contains("""Product Activation""") Then Exit For
            Next
            Thread.Sleep(1000)
            Windows = WindowTitles()
        Finally
            If Not myProgram.HasExited Then myProgram.Kill()
        End Try
        ' The windows the program opened, less the hidden ones Mono names after the process.
        Assert.Equal({"""Product Activation"""}, TopWindows(Windows).Except(Before).Select(Function(w) w.Substring(w.IndexOf(" ") + 1)).Where(Function(t) t <> """mono"""))
    End Sub

    ''' <summary>
    ''' The top-level windows of an xwininfo tree as "id title": they stand five spaces in, their
    ''' controls deeper.
    ''' </summary>
    Private Function TopWindows(ByVal Windows As String) As IEnumerable(Of String)
        Return Text.RegularExpressions.Regex.Matches(Windows, "^     (0x\w+ ""[^""]*"")", Text.RegularExpressions.RegexOptions.Multiline).Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToList
    End Function

    Private Function WindowTitles() As String
        Dim myList = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim myText = myList.StandardOutput.ReadToEnd()
        myList.WaitForExit()
        Return myText
    End Function

    ''' <summary>
    ''' The text the viewer control shows: the rendering of its report.
    ''' </summary>
    Private Function ViewerText(ByVal myViewer As frmExplorerMain) As String
        Return myViewer.Controls.Find("CRViewer", True).Single.Controls.OfType(Of TextBox).Single.Text
    End Function

    <Fact>
    Public Sub LoadReportFileShowsTheReportInTheViewer()
        TestSetup.NewSharedFolder()
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        ' The viewer asks for Region, the start of Period (left empty, so the end is not asked) and MinimumAmount.
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport()), Typed:={"South", "", "500"}))
        Dim myControl = CType(myViewer.Controls.Find("CRViewer", True).Single, CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim myDoc = Assert.IsType(Of ReportDocument)(myControl.ReportSource)
        ' The viewer joins folder and file name with a backslash, which MONO_IOMAP reads as a slash.
        Assert.Equal(SampleReport(), myDoc.FileName.Replace("\", "/"))
        Assert.True(myControl.Visible)
        Assert.Contains("Region = South" & vbCrLf & "  Period = (no value)" & vbCrLf & "  MinimumAmount = 500", ViewerText(myViewer))
        myViewer.Close()
    End Sub

    <Fact>
    Public Sub AskForNewParameterValuesReplacesTheValueGiven()
        TestSetup.NewSharedFolder()
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport()), Typed:={"South"})
        MessageBoxes.ShownMessages(Sub() myViewer.AskForNewParameterValuesToolStripMenuItem.PerformClick(), Typed:={"East", "2024-02-01", "2024-02-29"})
        Assert.Contains("Region = East" & vbCrLf & "  Period = 2024-02-01 to 2024-02-29", ViewerText(myViewer))
        myViewer.Close()
    End Sub

    ''' <summary>
    ''' The export form as the viewer's application button opens it on the viewed report.
    ''' </summary>
    Private Function ShowExportForm(ByVal myViewer As frmExplorerMain) As frmApplication
        myViewer.AppButton.PerformClick()
        Return Application.OpenForms.OfType(Of frmApplication).Single
    End Function

    <Fact>
    Public Sub ExportFormTakesTheFormatsExtensionAndAPlainCustomName()
        Dim myShared As String = TestSetup.NewSharedFolder()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\AlraTro\Explorer\Forms\ViewApp", False)
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport()))
        Dim myExport As frmApplication = ShowExportForm(myViewer)
        myExport.cmbFolder.SelectedItem = "AlraTro Shared"
        myExport.cmbFormat.SelectedItem = "Text File"
        ' A typed name with another extension is exported with the format's one.
        myExport.txtFileName.Text = "Sales.pdf"
        Assert.Equal({"Export to Text File: Report exported to " & myShared & "Output\Sales.txt"}, MessageBoxes.ShownMessages(Sub() myExport.btnSaveToDisk.PerformClick()))
        Assert.Contains("Export format: Text", File.ReadAllText(myShared & "Output/Sales.txt"))
        Assert.False(File.Exists(myShared & "Output/Sales.pdf"))
        ' A plain name in the Custom folder leaves no folder to put before the next report's name.
        myExport.cmbFolder.SelectedItem = "Custom"
        myExport.txtFileName.Text = "Sales.txt"
        myExport.Close()
        myExport = ShowExportForm(myViewer)
        Assert.Equal("Sample.txt", myExport.txtFileName.Text)
        myExport.Close()
        myViewer.Close()
    End Sub

    <Fact>
    Public Sub EmailedReportReachesTheSmtpServerWithTheExportAttached()
        Dim myShared = TestSetup.NewSharedFolder()
        Dim mySmtp As New SmtpSink
        File.WriteAllText(myShared & "smtpsetting.xml", "<SMTPSettingDoc><SMTPServer>127.0.0.1</SMTPServer><SMTPPort>" & mySmtp.Port & "</SMTPPort><SMTPFrom>viewer@example.com</SMTPFrom></SMTPSettingDoc>")
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport())))
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myViewer.EmailButton.PerformClick()))
        Dim mySend = Application.OpenForms.OfType(Of frmSendReport).Single
        mySend.txtTo.Text = "boss@example.com"
        mySend.txtSubject.Text = "Sample"
        mySend.cmbFormat.SelectedItem = "Text File"
        Assert.Equal({"Email message sent to boss@example.com"}, MessageBoxes.ShownMessages(Sub() mySend.btnSend.PerformClick()).Select(Function(s) s.Substring(s.IndexOf(": ") + 2)))
        Dim myMessage As String = mySmtp.WaitForMessage()
        Assert.Contains("boss@example.com", myMessage)
        Dim myAttachment = Text.RegularExpressions.Regex.Match(myMessage, "(?i)content-disposition: attachment;\s*filename=""?Sample\.txt""?\s+([A-Za-z0-9+/=\s]+)")
        Assert.True(myAttachment.Success, myMessage)
        Assert.Contains("Export format: Text", Text.Encoding.UTF8.GetString(Convert.FromBase64String(myAttachment.Groups(1).Value)))
        mySend.Close()
        myViewer.Close()
    End Sub

    <Fact>
    Public Sub SecondViewerWindowClosesOnExit()
        TestSetup.NewSharedFolder()
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        myViewer.NewViewerWindowToolStripMenuItem.PerformClick()
        Dim mySecond = Application.OpenForms.OfType(Of frmExplorerMain).Single(Function(f) f IsNot myViewer)
        mySecond.ExitToolStripMenuItem.PerformClick()
        Assert.Equal({myViewer}, Application.OpenForms.OfType(Of frmExplorerMain))
        myViewer.Close()
    End Sub

    <Fact>
    Public Sub ViewerKeepsWorkingOnAFolderGoneOrATimerCancelled()
        Dim myShared = TestSetup.NewSharedFolder()
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Navigator", "On")
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder", myShared & "Gone\")
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "AutoTimer", "45")
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        ' Its Load ran to the end, where it hides the Bursting menu.
        Assert.False(myViewer.ReportBurstingToolStripMenuItem.Available)
        ' Yes to changing the timer, then the input box is cancelled.
        Assert.Single(MessageBoxes.ShownMessages(Sub() myViewer.SetAutoRefreshTimerToolStripMenuItem.PerformClick(), "Yes"))
        Assert.Equal("45", AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "AutoTimer"))
        myViewer.Close()
    End Sub

    <Fact>
    Public Sub SideFormsReopenOnTheirSavedSettings()
        ' The viewer's handlers show these two forms; no menu item calls them today.
        Dim myShared = TestSetup.NewSharedFolder()
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SelectFolder", myShared & "Gone")
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SaveTo", myShared & "Locked")
        Dim myLock As New frmLockReport
        myLock.Show()
        Assert.Equal(myShared & "Locked", myLock.txtSaveTo.Text)
        myLock.Close()
        Main.SetDate = "2024/03/05 10:20:00"
        Dim myDate As New frmSetPrintDate
        myDate.Show()
        myDate.btnApply.PerformClick()
        Assert.Equal("2024/03/05 10:20:00", Main.SetDate)
        Main.SetDate = ""
    End Sub
End Class
