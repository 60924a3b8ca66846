Imports LanmeLin.AlraTro.AlraTroShared

Public Class frmSetPrintDate

    Private Sub frmSetPrintDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombo()
        dtpSetDate.Visible = False
    End Sub

    Private Sub LoadCombo()
        'load combo
        cmbDateOption.Items.Clear()
        cmbDateOption.Items.Add("Today's Date and Time")
        cmbDateOption.Items.Add("Other")
        'select
        If Main.SetDate = "" Then
            cmbDateOption.SelectedIndex = 0
        Else
            cmbDateOption.SelectedIndex = 1
            ' Must come after the SelectedIndex change, whose handler sets both pickers to now;
            ' assigning earlier would be overwritten. The date picker takes the date alone and the
            ' time picker the time, as Apply adds the time's hours and minutes to the date.
            dtpSetDate.Value = CDate(Main.SetDate).Date
            dtpSetTime.Value = CDate(Main.SetDate)
        End If
    End Sub

    Private Sub cmbDateOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDateOption.SelectedIndexChanged
        If cmbDateOption.SelectedIndex = 0 Then
            dtpSetDate.Visible = False
            dtpSetTime.Visible = False
        Else
            dtpSetDate.Visible = True
            dtpSetTime.Visible = True
            dtpSetDate.Value = Now.Date
            dtpSetTime.Value = Now
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If cmbDateOption.SelectedIndex = 0 Then
            ' LoadCombo reads an empty setting as "Today's Date and Time".
            Main.SetDate = ""
        Else
            ' Only hours and minutes are added, so a time of 14:37:52 adds 14 h 37 min and the
            ' seconds are dropped.
            Main.SetDate = InternalDateTimeFormat(dtpSetDate.Value.AddHours(dtpSetTime.Value.Hour).AddMinutes(dtpSetTime.Value.Minute))
        End If
        Me.Close()
    End Sub

    Private Sub btnZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZero.Click
        ' Keeps the date part and sets the time to 00:00:00.
        dtpSetTime.Value = dtpSetTime.Value.Date
    End Sub
End Class
