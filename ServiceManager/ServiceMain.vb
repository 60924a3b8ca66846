' A settings window installs, removes, starts and stops the engine's Windows service and edits the
' scheduler settings. It runs the Windows "sc" tool for each service change and reads state back
' through ServiceController. Settings are spread over three stores: config.xml in the shared
' folder, per-user registry values and machine-level environment variables. The load and refresh
' paths share a fixed order. Status is read into txtStatus first, then LoadCombos builds the
' scheduler list, and LoadConfig sets captions from that status text. Every action handler ends by
' running that same sequence again so the form shows the new state.
Imports System.ServiceProcess

Public Class ServiceMain
    ''' <summary>
    ''' Folder path under the shared folder, handed to BuildFolder when the form loads.
    ''' </summary>
    Dim ServiceFolder As String = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Service\"

    ''' <summary>
    ''' Looks up a service by its service name, not its display name, ignoring case. The result is
    ''' either the ServiceControllerStatus name or "Not Installed". LoadConfig and InstallService
    ''' compare against these exact strings ("Running", "Not Installed"), so changing them breaks
    ''' those checks.
    ''' </summary>
    Private Function ServiceStatus(ByVal sService As String) As String
        Dim service As ServiceController
        Dim services() As ServiceController
        Dim stateString As String
        Dim bFound As Boolean


        ' The default "Stopped" never survives: it is replaced either by the real status or by
        ' "Not Installed".
        stateString = "Stopped"
        bFound = False
        sService = sService.ToLower

        services = ServiceController.GetServices()
        For Each service In services
            If service.ServiceName.ToLower = sService Then
                bFound = True
                ' Gives the enum name, so a service that is changing state yields values such as
                ' "StartPending" or "StopPending" rather than just "Running" or "Stopped".
                stateString = service.Status.ToString
                Exit For
            End If
        Next

        If bFound = False Then stateString = "Not Installed"

        Return stateString
    End Function
    ''' <summary>
    ''' Fills the engine path first, then the status, so that LoadConfig can read txtStatus when it
    ''' sets the button captions.
    ''' </summary>
    Private Sub ServiceMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When no path is stored, it falls back to the engine executable in the application
        ' folder. The path is saved only if that file exists, so the box stays empty otherwise.
        txtFileName.Text = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Service", "Application")
        If txtFileName.Text = "" Then
            Dim sPath As String
            sPath = LanmeLin.AlraTro.AlraTroShared.ApplicationFolder & "AlraTro Engine.exe"
            If System.IO.File.Exists(sPath) = True Then
                txtFileName.Text = sPath
                LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Service", "Application", sPath)
            End If
        End If

        lLog.Visible = False : txtLog.Visible = False
        txtStatus.Text = ServiceStatus("AlraTro Engine")
        LanmeLin.AlraTro.AlraTroShared.BuildFolder(ServiceFolder)

        ' LoadCombos must come before LoadConfig, because LoadConfig selects a combo value that
        ' has to be one of the items LoadCombos added.
        LoadCombos()
        LoadConfig()
        LoadEnvironment()
        LoadOutputFolder()
    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from the button handlers from adding the items twice.
    ''' </summary>
    Private Sub LoadCombos()
        cmbScheduler.Items.Clear()

        cmbScheduler.Items.Add("Suspended")
        cmbScheduler.Items.Add("Desktop")

        ' "Service" is offered only when some service state is found, including stopped or pending
        ' states.
        If ServiceStatus("AlraTro Engine") <> "Not Installed" Then cmbScheduler.Items.Add("Service")

    End Sub

    ''' <summary>
    ''' Reads Platform and AdvancedTrace from config.xml into the controls. It then sets the
    ''' captions of btnStart and btnInstall from txtStatus, and refills the user and password boxes
    ''' from the registry.
    ''' </summary>
    Private Sub LoadConfig()
        Dim sValue, svUser, svPassword As String
        Dim Settings As New LanmeLin.AlraTro.clsSettingDoc
        Settings.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "config.xml", "ConfigDoc")

        sValue = Settings.GetSettingNode("Platform", "")
        If sValue = "" Then sValue = "Suspended"
        ' An empty Platform setting falls back to "Suspended", which LoadCombos always adds.
        cmbScheduler.SelectedItem = sValue

        sValue = Settings.GetSettingNode("AdvancedTrace", "")
        ' Only an empty value or "Off" unchecks the box; any other stored text, such as "On"
        ' written by SaveConfig, checks it.
        If sValue = "" Or sValue = "Off" Then
            chkTrace.Checked = False
        Else
            chkTrace.Checked = True
        End If

        Settings = Nothing

        ' Only the exact status "Running" offers Stop. A pending state such as "StartPending"
        ' still shows "Start".
        If txtStatus.Text = "Running" Then
            btnStart.Text = "Stop"
        Else
            btnStart.Text = "Start"
        End If

        ' btnInstall_Click decides between install and remove by reading this caption, so the two
        ' texts here must match the text it checks.
        If txtStatus.Text = "Not Installed" Then
            btnInstall.Text = "Install Service"
            btnStart.Visible = False
        Else
            btnInstall.Text = "Remove Service"
            btnStart.Visible = True
        End If

        ' A box is only overwritten when a stored value exists, so text the user typed stays when
        ' the value is empty.
        svUser = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Service", "Service User")
        If svUser <> "" Then txtUser.Text = svUser
        svPassword = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Service", "Service Password")
        If svPassword <> "" Then txtPassword.Text = svPassword



    End Sub

    ''' <summary>
    ''' A machine-level variable that is missing or empty means the default shared folder is used,
    ''' so the folder box and its browse button are hidden.
    ''' </summary>
    Private Sub LoadEnvironment()
        Dim SharedFolder As String
        SharedFolder = Environment.GetEnvironmentVariable("AlraTro_SharedFolder", EnvironmentVariableTarget.Machine)
        If SharedFolder = "" Then
            chkUseDefault.Checked = True
            SetEnvironmentFields(True, SharedFolder)
        Else
            chkUseDefault.Checked = False
            SetEnvironmentFields(False, SharedFolder)
        End If

    End Sub
    ''' <summary>
    ''' bFlag True means "use default": the folder controls are hidden but still receive the text.
    ''' </summary>
    Private Sub SetEnvironmentFields(ByVal bFlag As Boolean, ByVal EnvFolder As String)
        txtSharedFolder.Text = EnvFolder
        txtSharedFolder.Visible = Not bFlag
        btnBrowseShared.Visible = Not bFlag
    End Sub

    ''' <summary>
    ''' When the machine variable is unset, the box shows SharedFolder plus "Output\". SaveConfig
    ''' then sees this as a change from the empty variable and writes it at machine level.
    ''' </summary>
    Private Sub LoadOutputFolder()
        txtOutputFolder.Text = Environment.GetEnvironmentVariable("AlraTro_OutputFolder", EnvironmentVariableTarget.Machine)
        If txtOutputFolder.Text = "" Then
            txtOutputFolder.Text = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Output\"
        End If

    End Sub
    ''' <summary>
    ''' Starts in the folder of the current path, or in the application folder when none is set. A
    ''' chosen file is stored in the registry at once, apart from Save.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim Dialog As New OpenFileDialog

        If txtFileName.Text <> "" Then
            Dialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtFileName.Text)
        Else
            Dialog.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.ApplicationFolder
        End If

        Dialog.Filter = "AlraTro Engine|AlraTro Engine.exe|All Files|*.*"
        If Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFileName.Text = Dialog.FileName
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Service", "Application", txtFileName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the current Windows user is not in the built-in Administrators role. It
    ''' also returns True when the role check throws, after showing the error, so a failed check
    ''' counts as not admin.
    ''' </summary>
    Public Function IsNotAdmin() As Boolean
        '*********************************************************8
        '   Check for Admin Rights
        '*********************************************************8
        Dim retVal = True
        Dim identity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim principal As New System.Security.Principal.WindowsPrincipal(identity)

        Try
            If (principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)) Then

                retVal = False
            Else

                retVal = True
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            retVal = True

        End Try

        Return retVal
    End Function
    ''' <summary>
    ''' bInstall True creates the service with sc and then sets its description; False deletes it.
    ''' Every precondition check shows a message and returns before any sc call runs.
    ''' </summary>
    Public Sub InstallService(ByVal bInstall As Boolean)
        Dim sCommand As String
        Dim sCommand2 As String = ""
        Dim sServiceName As String = "AlraTro Engine"
        Dim sService As ServiceController
        Dim Services() As ServiceController
        Dim bFoundService As Boolean

        'Check user has Admin Rights
        If IsNotAdmin() = True Then
            MsgBox("You need full admin rights to do this", , "Install Service")
            Return
        End If
        If bInstall = True And txtFileName.Text = "" Then
            MsgBox("AlraTro Engine.exe not specified", , btnInstall.Text)
            Return
        End If
        If bInstall = True And System.IO.File.Exists(txtFileName.Text) = False Then
            MsgBox("Cannot find " & txtFileName.Text, , btnInstall.Text)
            Return
        End If
        ' A running service is refused in both directions, so it must be stopped with btnStart
        ' before it can be removed.
        If ServiceStatus("AlraTro Engine") = "Running" Then
            MsgBox("Cannot create or remove a service that is currently running", , btnInstall.Text)
            Return
        End If

        If bInstall = True Then
            If txtUser.Text = "" Then
                MsgBox("You must specify a user account to run the AlraTro Engine")
                Return
            End If
            If txtPassword.Text = "" Then
                MsgBox("You must specify a password for that user account")
                Return
            End If
            ' Each value is wrapped in double quotes inside the sc argument line, so a quote
            ' inside one would end the argument early and split it.
            If txtFileName.Text.Contains("""") Or txtUser.Text.Contains("""") Or txtPassword.Text.Contains("""") Then
                MsgBox("The application path, user and password must not contain quotes")
                Return
            End If

            ' sc requires a space after each "name=" token, which is why the text reads "binpath=
            ' ", "start= ", "obj= " and "password= ". The value "auto" makes the service start
            ' with Windows under the given account.
            sCommand = "create ""AlraTro Engine"" binpath= """ & txtFileName.Text & """ start= auto obj= """ & txtUser.Text & """ password= """ & txtPassword.Text & """"

            ' Runs only on install, after create; on delete sCommand2 stays empty and is skipped.
            sCommand2 = "description ""AlraTro Engine"" ""Crystal Reports Scheduler"""
            ' The user is stored so LoadConfig can refill the field next time. The password is not
            ' kept: sc hands it to the service manager, and a password stored before is cleared.
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Service", "Service User", txtUser.Text)
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Service", "Service Password", "")

        Else
            sCommand = "delete ""AlraTro Engine"""
        End If

        Try
            ' WaitForExit makes the description step run only after create has finished, and makes
            ' the later scan see sc's result. Failures reported by sc itself do not throw here;
            ' only a failure to launch sc reaches the Catch.
            Process.Start("sc", sCommand).WaitForExit()
            If sCommand2 <> "" Then Process.Start("sc", sCommand2).WaitForExit()

        Catch ex As Exception
            MsgBox("Cannot modify AlraTro Engine service" & vbNewLine & ex.Message)

        End Try

        'ServiceManager check
        Services = ServiceController.GetServices()
        ' Success is judged by scanning the installed services again rather than by sc's output.
        ' When the outcome does not match the request, no message is shown; the caller's status
        ' refresh then reveals it.
        bFoundService = False
        For Each sService In Services
            If sService.ServiceName.ToLower = sServiceName.ToLower Then
                bFoundService = True
                Exit For
            End If
        Next


        If bInstall = True And bFoundService = True Then
            MsgBox("AlraTro Engine installed as a service", , "Install Engine")
        ElseIf bInstall = False And bFoundService = False Then
            MsgBox("AlraTro Engine no longer installed as a service", , "Remove Engine")
        Else
        End If


    End Sub

    Private Function ServiceStart(ByVal ServiceName As String) As String
        Dim Command As String
        Dim ex As Exception

        ' The command always names "AlraTro Engine". The returned text only reports that sc was
        ' launched.
        Command = "start ""AlraTro Engine"""

        Try
            Process.Start("sc", Command).WaitForExit()
            ' Set even if sc reports an error, because only an exception from Process.Start
            ' changes the result.
            ServiceStart = "Scheduler Started"
        Catch ex
            ServiceStart = ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Mirrors ServiceStart: it sends "sc stop" for the fixed service name and waits only for sc to
    ''' exit. The service may still be stopping, so the status read next can be "StopPending".
    ''' </summary>
    Private Function ServiceStop(ByVal ServiceName As String) As String
        Dim Command As String
        Dim ex As Exception

        Command = "stop ""AlraTro Engine"""

        Try
            Process.Start("sc", Command).WaitForExit()
            ServiceStop = "Scheduler Stopped"
        Catch ex
            ServiceStop = ex.Message
        End Try

    End Function


    ''' <summary>
    ''' Starts the service through ServiceController instead of sc, and returns a message rather
    ''' than throwing. The message is an error with its stack trace, a "not installed" notice, or a
    ''' note to check the status.
    ''' </summary>
    Private Function OldServiceStart(ByVal sService As String) As String
        Dim service As ServiceController
        Dim services() As ServiceController
        Dim ex As Exception
        Dim bFound As Boolean
        Dim sLower As String

        bFound = False
        sLower = sService.ToLower

        services = ServiceController.GetServices()
        For Each service In services
            ' The match ignores case, as in ServiceStatus. Exit For stops at the first match
            ' whether or not Start succeeded.
            If service.ServiceName.ToLower = sLower Then
                bFound = True
                Try
                    service.Start()
                    OldServiceStart = "Starting " & sService & vbNewLine & "Please confirm by viewing the service status"

                Catch ex
                    OldServiceStart = "Error: " & ex.Message & " at " & ex.StackTrace
                End Try

                Exit For
            End If
        Next

        ' The function result is set only by assignment to the function name, so a name with no
        ' match is given this text here.
        If bFound = False Then OldServiceStart = sService & " not installed on this PC"

    End Function
    ''' <summary>
    ''' Same lookup and result rules as OldServiceStart, but it calls Stop on the matched service.
    ''' </summary>
    Private Function OldServiceStop(ByVal sService As String) As String
        Dim service As ServiceController
        Dim services() As ServiceController
        Dim ex As Exception
        Dim bFound As Boolean
        Dim sLower As String

        bFound = False
        sLower = sService.ToLower

        services = ServiceController.GetServices()
        For Each service In services
            If service.ServiceName.ToLower = sLower Then
                bFound = True
                Try
                    service.Stop()
                    OldServiceStop = "Stoping " & sService & vbNewLine & "Please confirm by viewing the service status"
                Catch ex
                    OldServiceStop = "Error: " & ex.Message & " at " & ex.StackTrace
                End Try


                Exit For
            End If
        Next

        If bFound = False Then OldServiceStop = sService & " not installed on this PC"
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Writes the settings, then ends the whole application rather than only closing this form.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveConfig()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Reads the whole file into the box in one step and makes the log controls visible, which the
    ''' form hides at load.
    ''' </summary>
    Private Sub ShowLog(ByVal LogFile As String)
        lLog.Visible = True : txtLog.Visible = True
        txtLog.Text = System.IO.File.ReadAllText(LogFile)
    End Sub
    ''' <summary>
    ''' Writes the config.xml settings first, then the machine-level environment variables. The
    ''' variables are compared with their current values, so an unchanged folder is not written
    ''' again.
    ''' </summary>
    Private Sub SaveConfig()
        Dim sOldFolder As String
        Dim sOutput As String

        sOldFolder = Environment.GetEnvironmentVariable("AlraTro_SharedFolder", EnvironmentVariableTarget.Machine)
        sOutput = Environment.GetEnvironmentVariable("AlraTro_OutputFolder", EnvironmentVariableTarget.Machine)

        Dim Settings As New LanmeLin.AlraTro.clsSettingDoc
        Settings.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "config.xml", "ConfigDoc")
        ' Uses the combo's text, so whatever item is shown, such as "Service", is stored as
        ' Platform for LoadConfig to select next time.
        Settings.SaveSettingNode("Platform", cmbScheduler.Text)
        If chkTrace.Checked = True Then
            Settings.SaveSettingNode("AdvancedTrace", "On")
        Else
            Settings.SaveSettingNode("AdvancedTrace", "Off")
        End If
        Settings.SaveFile(Settings.xmlFile)
        Settings = Nothing

        ' Setting an empty value deletes the variable. Machine-level variables need admin rights
        ' to change, so a refusal is shown rather than ending the program.
        Try
            If chkUseDefault.Checked = True Or txtSharedFolder.Text = "" Then
                'Remove Environment Variable
                If sOldFolder <> "" Then Environment.SetEnvironmentVariable("AlraTro_SharedFolder", "", EnvironmentVariableTarget.Machine)
            Else
                ' Normalises the folder to end in a backslash, for example "D:\Data" becomes
                ' "D:\Data\", so later comparisons and file-name concatenation line up.
                If txtSharedFolder.Text.EndsWith("\") = False Then txtSharedFolder.Text = txtSharedFolder.Text & "\"
                If txtSharedFolder.Text <> sOldFolder Then
                    Environment.SetEnvironmentVariable("AlraTro_SharedFolder", txtSharedFolder.Text, EnvironmentVariableTarget.Machine)
                End If
            End If
            ' Unlike the shared folder, the output path is saved exactly as typed, with no
            ' trailing backslash added.
            If txtOutputFolder.Text <> sOutput Then
                Environment.SetEnvironmentVariable("AlraTro_OutputFolder", txtOutputFolder.Text, EnvironmentVariableTarget.Machine)
            End If
        Catch ex As Exception
            MsgBox("Cannot set the shared and output folders. " & ex.Message, , "Save")
        End Try


    End Sub

    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click

        Try
            ' The caption set by LoadConfig selects the action; the refresh after the Try then
            ' resets captions to the new state.
            If btnInstall.Text = "Install Service" Then
                InstallService(True)
            Else
                InstallService(False)
            End If
        Catch ex As Exception
            MsgBox("Error with install of service. " & ex.Message, , btnInstall.Text)
        End Try

        txtStatus.Text = ServiceStatus("AlraTro Engine")
        LoadCombos()
        LoadConfig()
    End Sub


    ''' <summary>
    ''' The caption chooses start or stop. The refresh that follows reads status right after sc
    ''' exits, so it may show a pending state until Refresh is pressed.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        If btnStart.Text = "Start" Then
            ServiceStart("AlraTro Engine")
        Else
            ServiceStop("AlraTro Engine")
        End If

        txtStatus.Text = ServiceStatus("AlraTro Engine")
        LoadCombos()
        LoadConfig()
    End Sub


    ''' <summary>
    ''' Saves before reloading so the user's edits are kept. Without this, LoadConfig would put the
    ''' stored file values back into the controls.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        SaveConfig()
        txtStatus.Text = ServiceStatus("AlraTro Engine")
        LoadCombos()
        LoadConfig()
        LoadEnvironment()
    End Sub


    ''' <summary>
    ''' Uses a save dialog with a preset file name only to choose a folder; the file name is thrown
    ''' away and a backslash is appended.
    ''' </summary>
    Private Sub btnBrowseShared_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseShared.Click
        Dim Browse As New SaveFileDialog()

        If txtSharedFolder.Text <> "" Then
            ' GetDirectoryName of a path that ends in a backslash returns the folder itself, for
            ' example "D:\Data\" gives "D:\Data".
            Browse.InitialDirectory = IO.Path.GetDirectoryName(txtSharedFolder.Text)
        Else
            Browse.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.ApplicationFolder
        End If

        Browse.Filter = "Schedule Data File|Schedule.xml|All Files|*.*"
        Browse.FileName = "Schedule.xml"
        If Browse.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSharedFolder.Text = IO.Path.GetDirectoryName(Browse.FileName) & "\"
        End If

    End Sub

    ''' <summary>
    ''' Reads the variable from the current process's environment, not the machine level that
    ''' LoadEnvironment uses. Turning the default off again shows the folder this process started
    ''' with.
    ''' </summary>
    Private Sub chkUseDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDefault.Click
        Dim SharedFolder As String
        SharedFolder = Environment.GetEnvironmentVariable("AlraTro_SharedFolder")
        SetEnvironmentFields(chkUseDefault.Checked, SharedFolder)
    End Sub

    ''' <summary>
    ''' Same folder-picking method as for the shared folder; "myReport.pdf" only fills the name box
    ''' and is not stored.
    ''' </summary>
    Private Sub btnBrowseOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutput.Click
        Dim Browse As New SaveFileDialog()

        If txtOutputFolder.Text <> "" Then
            Browse.InitialDirectory = IO.Path.GetDirectoryName(txtOutputFolder.Text)
        Else
            Browse.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.ApplicationFolder
        End If

        Browse.Filter = "Report Output|*.*"
        Browse.FileName = "myReport.pdf"
        If Browse.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtOutputFolder.Text = IO.Path.GetDirectoryName(Browse.FileName) & "\"
        End If

    End Sub

    ''' <summary>
    ''' Clears the Top and Left registry values of four forms to empty strings, after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If MsgBox("Do you want to reset the main form positions?", MsgBoxStyle.YesNo, "Reset Forms") = MsgBoxResult.Yes Then
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Top", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Left", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Top", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Left", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\History", "Top", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\History", "Left", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Top", "")
            LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Left", "")

            ' The viewer's position lives in Viewer.xml rather than the registry. It is only
            ' updated when that file already exists.
            If System.IO.File.Exists(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Viewer.xml") = True Then
                Dim ViewerDoc As LanmeLin.AlraTro.clsSettingDoc
                ViewerDoc = New LanmeLin.AlraTro.clsSettingDoc
                ViewerDoc.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Viewer.xml", "ViewerDoc")
                ' Copies this window's own current Top and Left into the viewer settings.
                ViewerDoc.SaveSettingNode("Top", Me.Top.ToString)
                ViewerDoc.SaveSettingNode("Left", Me.Left.ToString)
                ViewerDoc.SaveFile(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Viewer.xml")
            End If

            MsgBox("Forms Reset completed", , "Reset")
        End If
    End Sub

    ''' <summary>
    ''' Unlike btnReset, this writes fixed State, Top, Left, Height and Width values for two forms.
    ''' It warns first because those programs may write their positions back while they are still
    ''' running.
    ''' </summary>
    Private Sub btnResetForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetForms.Click

        MsgBox("Make sure the Explorer Report Viewer and Scheduler are not currently running", , "Reset Form Positions")

        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "State", "Normal")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Top", "125")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Left", "187")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Height", "539")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Width", "965")

        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "State", "Normal")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Top", "100")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Left", "162")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Height", "446")
        LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "Width", "1126")

        MsgBox("You can now restart the Explorer Report Viewer and Scheduler", , "Reset Form Positions")
    End Sub


End Class
