Imports System.Threading
Imports CrystalDecisions.CrystalReports.Engine
Imports DorriNia

Public Class ViewerTests
    ''' <summary>
    ''' The stand-in's sample report, found by walking up from the test assembly to the repository.
    ''' </summary>
    Private Function SampleReport() As String
        Dim myFolder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(myFolder, "stubs", "CrystalDecisions", "Sample.rpt"))
            myFolder = Path.GetDirectoryName(myFolder.TrimEnd("/"c, "\"c))
        End While
        Return Path.Combine(myFolder, "stubs", "CrystalDecisions", "Sample.rpt")
    End Function

    <Fact>
    Public Sub MainWithoutLicenceOpensOnlyTheActivationForm()
        TestSetup.NewSharedFolder()
        Dim Seen As New List(Of String)
        Dim myDone As New ManualResetEvent(False)
        ' Main runs its own message loop, so it gets a background thread of its own, which cannot
        ' keep the test run alive. Under Mono, Application.Exit on that thread would end another
        ' thread's loop, so the activation form is closed without its shutdown and the idle loop
        ' is left to end with the process.
        Dim myThread As New Thread(
            Sub()
                Dim myTimer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler myTimer.Tick,
                    Sub()
                        Dim myForms = Application.OpenForms.Cast(Of Form).ToList
                        If myForms.Count = 0 Then Exit Sub
                        myTimer.Stop()
                        Seen.AddRange(myForms.Select(Function(f) f.GetType.Name))
                        For Each myForm In myForms
                            If TypeOf myForm Is LanmeLin.frmActivate Then CType(myForm, LanmeLin.frmActivate).Shutdown = False
                            myForm.Close()
                        Next
                        myDone.Set()
                    End Sub
                ' DoEvents gives this thread its message queue, which the timer needs to tick.
                Application.DoEvents()
                myTimer.Start()
                DorriNia.Main.Main()
            End Sub)
        myThread.IsBackground = True
        myThread.SetApartmentState(ApartmentState.STA)
        myThread.Start()
        Assert.True(myDone.WaitOne(60000), "Main opened no window")
        Assert.Equal({"frmActivate"}, Seen)
    End Sub

    <Fact>
    Public Sub LoadReportFileShowsTheReportInTheViewer()
        TestSetup.NewSharedFolder()
        Dim myViewer As New frmExplorerMain
        myViewer.Show()
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport())))
        Dim myControl = CType(myViewer.Controls.Find("CRViewer", True).Single, CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim myDoc = Assert.IsType(Of ReportDocument)(myControl.ReportSource)
        ' The viewer joins folder and file name with a backslash, which MONO_IOMAP reads as a slash.
        Assert.Equal(SampleReport(), myDoc.FileName.Replace("\", "/"))
        Assert.True(myControl.Visible)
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
End Class
