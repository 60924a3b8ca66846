Imports System.Collections.Generic
Imports System.Reflection

''' <summary>
''' ServiceMain through its own buttons, with the service manager stand-in of stubs/ServiceProcess:
''' its state file lies in the test's shared folder and its sc command is put on the PATH.
''' </summary>
Public Class ServiceManagerTests
    Private Function OpenServiceMain(ByVal sharedFolder As String) As Service_Manager.ServiceMain
        Environment.SetEnvironmentVariable("AlraTro_ServiceState", sharedFolder & "services.txt")
        Dim scFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/ServiceProcess"))
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        If Not searchPath.StartsWith(scFolder & Path.PathSeparator) Then Environment.SetEnvironmentVariable("PATH", scFolder & Path.PathSeparator & searchPath)

        Dim form As New Service_Manager.ServiceMain
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Runs a button's work and returns the texts of the message boxes it shows, each closed by a
    ''' timer so that no test waits on one. Mono's message box keeps its text in msgbox_text.
    ''' </summary>
    Private Function Messages(ByVal work As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If TypeOf openForm Is Service_Manager.ServiceMain Then Continue For
                                        Dim textField As FieldInfo = openForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                        texts.Add(If(textField Is Nothing, openForm.Text, CStr(textField.GetValue(openForm))))
                                        openForm.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            work()
        Finally
            closer.Stop()
            closer.Dispose()
        End Try
        Return texts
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
            Assert.Equal("Desktop", AlraTroShared.GetConfigTag("Platform", "Suspended"))
            Assert.Equal("On", AlraTroShared.GetConfigTag("AdvancedTrace", ""))
        Finally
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
            Assert.Equal("Not Installed", form.txtStatus.Text)
            form.txtFileName.Text = engine
            form.txtUser.Text = "scheduler"
            form.txtPassword.Text = "secret"

            Dim shown = Messages(Sub() form.btnInstall.PerformClick())
            Assert.Equal({"AlraTro Engine installed as a service"}, shown)
            Assert.Equal("Stopped", form.txtStatus.Text)
            Assert.Contains("Service", form.cmbScheduler.Items.Cast(Of String))
            Assert.Equal("Remove Service", form.btnInstall.Text)

            Messages(Sub() form.btnStart.PerformClick())
            Assert.Equal("Running", form.txtStatus.Text)
            Assert.Equal("Stop", form.btnStart.Text)

            shown = Messages(Sub() form.btnInstall.PerformClick())
            Assert.Equal({"Cannot create or remove a service that is currently running"}, shown)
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

            Dim shown = Messages(Sub() form.btnInstall.PerformClick())
            Assert.Equal({"You must specify a password for that user account"}, shown)
            Assert.Equal("Not Installed", form.txtStatus.Text)
            Assert.False(File.Exists(sharedFolder & "services.txt"))
        Finally
            form.Close()
        End Try
    End Sub
End Class
