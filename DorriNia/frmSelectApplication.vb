''' <summary>
''' A launcher window whose buttons open the other tool windows, some as new instances and some as
''' default form instances, and whose close paths end the whole application instead of only this
''' window.
''' </summary>
Public Class frmSelectApplication

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Ends the process at once with exit code 0, without first closing the other open forms.
        Environment.Exit(0)
    End Sub

    Private Sub btnBurst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBurst.Click
        Dim myBurst As New frmBurst
        myBurst.Show()
        ' Called after Show, so the form's Load event has already run before these settings are
        ' applied.
        myBurst.LoadRegFormSettings()
    End Sub

    Private Sub btnViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewer.Click
        frmExplorerMain.Show()
    End Sub

    Private Sub btnSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedule.Click
        frmSchedule.Show()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim myActivate As New LanmeLin.frmActivate
        myActivate.Show()
        myActivate.Shutdown = True
    End Sub

    Private Sub frmSelectApplication_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this selector also closes every other open form.
        Windows.Forms.Application.Exit()
    End Sub
End Class
