Imports LanmeLin.AlraTro

''' <summary>
''' Edits HistorySettings.xml, which CheckHistory reads: how many days history items are kept,
''' how many days apart the clean-up runs, and when it runs next.
''' </summary>
Public Class frmHistorySettings
    Dim xHistory As clsHistoryProcessing
    Dim SettingsFile As String

    Private Sub frmHistorySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormSettings()
        SettingsFile = SharedFolder() & "HistorySettings.xml"
        xHistory = New clsHistoryProcessing
        xHistory.LoadSettings(SettingsFile)
        udKeepDays.Value = xHistory.KeepDays
        udProcessDays.Value = xHistory.ProcessDays
        dtNextRun.Value = xHistory.NextRun
    End Sub

    Private Sub frmHistorySettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSettings()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        xHistory.KeepDays = CInt(udKeepDays.Value)
        xHistory.ProcessDays = CInt(udProcessDays.Value)
        xHistory.NextRun = dtNextRun.Value
        xHistory.SaveSettings(SettingsFile)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub SaveFormSettings()
        If Me.WindowState = FormWindowState.Normal Then
            SetUserReg("Software\AlraTro\Explorer\Forms\HistorySettings", "Top", Me.Top.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\HistorySettings", "Left", Me.Left.ToString)
        End If
    End Sub

    Private Sub LoadFormSettings()
        Dim Val As String

        Val = GetUserReg("Software\AlraTro\Explorer\Forms\HistorySettings", "Top")
        If Val <> "" Then Me.Top = CType(Val, Integer)

        Val = GetUserReg("Software\AlraTro\Explorer\Forms\HistorySettings", "Left")
        If Val <> "" Then Me.Left = CType(Val, Integer)
    End Sub
End Class
