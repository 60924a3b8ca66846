Imports LanmeLin.AlraTro

''' <summary>
''' About window shared by the viewer, the scheduler and bursting. Each caller names its program
''' through SetName after Show.
''' </summary>
Public Class frmAbout

    Public Sub SetName(ByVal Title As String, ByVal Description As String)
        Me.Text = "About " & Title
        lblTitle.Text = Title
        lblDescription.Text = Description
        lblVersion.Text = "Version " & AlraTroShared.ApplicationVersion()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
