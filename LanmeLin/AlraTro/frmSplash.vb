Namespace AlraTro
    ''' <summary>
    ''' A small window shown while a long task runs, such as CheckHistory's history processing.
    ''' </summary>
    Public Class frmSplash

        Public Sub SetTitle(ByVal Title As String, ByVal Message As String)
            Me.Text = Title
            lTitle.Text = Title
            lMessage.Text = Message
            ' The caller works on this thread straight after, so the form is painted now.
            Me.Refresh()
        End Sub

    End Class
End Namespace
