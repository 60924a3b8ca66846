Imports LanmeLin.AlraTro

''' <summary>
''' Edits HistorySettings.xml, which CheckHistory reads: how many days history items are kept,
''' how many days apart the clean-up runs, and when it runs next.
''' </summary>
Public Class frmHistorySettings
    ''' <summary>
    ''' The object is filled once in Load. Save copies the three control values into it and writes
    ''' them back to the same SettingsFile path, and the form stays open.
    ''' </summary>
    Dim xHistory As clsHistoryProcessing
    Dim SettingsFile As String

    Private Sub frmHistorySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "HistorySettings")
        SettingsFile = SharedFolder() & "HistorySettings.xml"
        xHistory = New clsHistoryProcessing
        xHistory.LoadSettings(SettingsFile)
        ' NumericUpDown and DateTimePicker throw when given a value outside their Minimum to
        ' Maximum or MinDate to MaxDate range, so a stored value outside those limits stops the
        ' form from loading.
        udKeepDays.Value = xHistory.KeepDays
        udProcessDays.Value = xHistory.ProcessDays
        dtNextRun.Value = xHistory.NextRun
    End Sub

    Private Sub frmHistorySettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "HistorySettings")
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
End Class
