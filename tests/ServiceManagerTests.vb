''' <summary>
''' ServiceMain through its own buttons, with the service manager stand-in of stubs/ServiceProcess:
''' its state file lies in the test's shared folder and its sc command is put on the PATH.
''' </summary>
Public Class ServiceManagerTests
    Private Function OpenServiceMain(ByVal sharedFolder As String) As Service_Manager.ServiceMain
        ' The service state lives in the test's own folder, so each test starts with no service
        ' installed.
        Environment.SetEnvironmentVariable("AlraTro_ServiceState", sharedFolder & "services.txt")
        Dim scFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/ServiceProcess"))
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The sc folder is put at the front of PATH only once, so repeated calls in the same
        ' process do not stack copies.
        If Not searchPath.StartsWith(scFolder & Path.PathSeparator) Then Environment.SetEnvironmentVariable("PATH", scFolder & Path.PathSeparator & searchPath)

        Dim form As New Service_Manager.ServiceMain
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Refresh saves as Save does. Save also calls Application.Exit, after which no later form or
    ''' message box of the test run would show.
    ''' </summary>
    <Fact>
    Public Sub SavingWritesPlatformAndTraceToConfig()
        Dim sharedFolder = TestSetup.NewSharedFolder()
        Dim form = OpenServiceMain(sharedFolder)
        Try
            form.cmbScheduler.SelectedItem = "Desktop"
            form.chkTrace.Checked = True
            form.btnRefresh.PerformClick()

            Assert.True(File.Exists(sharedFolder & "config.xml"))
            ' The default given is "Suspended", so reading "Desktop" proves the value was written
            ' to config.xml.
            Assert.Equal("Desktop", AlraTroShared.GetConfigTag("Platform", "Suspended"))
            Assert.Equal("On", AlraTroShared.GetConfigTag("AdvancedTrace", ""))
        Finally
            ' Closing in Finally stops a failed assertion from leaving this form open for later
            ' tests.
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InstallStartAndRemoveRefusedWhileRunning()
        Dim sharedFolder = TestSetup.NewSharedFolder()
        Dim engine As String = sharedFolder & "AlraTro Engine.exe"
        File.WriteAllText(engine, "")
        Dim form = OpenServiceMain(sharedFolder)
        Try
            ' A fresh state file reads as Not Installed.
            Assert.Equal("Not Installed", form.txtStatus.Text)
            form.txtFileName.Text = engine
            form.txtUser.Text = "scheduler"
            form.txtPassword.Text = "secret"

            ' The test expects exactly one message confirming the install.
            Dim shown = ShownMessages(Sub() form.btnInstall.PerformClick())
            Assert.Equal({"Install Engine: AlraTro Engine installed as a service"}, shown)
            Assert.Equal("Stopped", form.txtStatus.Text)
            Assert.Contains("Service", form.cmbScheduler.Items.Cast(Of String))
            ' The install button now switches to removal, and the Service platform becomes
            ' selectable.
            Assert.Equal("Remove Service", form.btnInstall.Text)
            ' The user is kept for the next start, the password is not.
            Assert.Equal("scheduler", AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Service", "Service User"))
            Assert.Equal("", AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Service", "Service Password"))

            ' The same button as Start turns into Stop once the service runs.
            ShownMessages(Sub() form.btnStart.PerformClick())
            Assert.Equal("Running", form.txtStatus.Text)
            Assert.Equal("Stop", form.btnStart.Text)

            ' While the service runs, the install button's removal is refused and the status stays
            ' Running.
            shown = ShownMessages(Sub() form.btnInstall.PerformClick())
            Assert.Equal({"Remove Service: Cannot create or remove a service that is currently running"}, shown)
            Assert.Equal("Running", form.txtStatus.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InstallWithoutPasswordIsRefused()
        Dim sharedFolder = TestSetup.NewSharedFolder()
        Dim engine As String = sharedFolder & "AlraTro Engine.exe"
        File.WriteAllText(engine, "")
        Dim form = OpenServiceMain(sharedFolder)
        Try
            form.txtFileName.Text = engine
            form.txtUser.Text = "scheduler"
            form.txtPassword.Text = ""

            ' With an empty password, the install stops at one message.
            Dim shown = ShownMessages(Sub() form.btnInstall.PerformClick())
            Assert.Single(shown)
            Assert.EndsWith(": You must specify a password for that user account", shown(0))
            Assert.Equal("Not Installed", form.txtStatus.Text)
            ' No state file is written, so no service was created.
            Assert.False(File.Exists(sharedFolder & "services.txt"))
        Finally
            form.Close()
        End Try
    End Sub
End Class
