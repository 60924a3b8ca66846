Imports LanmeLin.AlraTro

''' <summary>
''' Edits smtpsetting.xml in the shared folder, the file SendMessage reads for every message.
''' </summary>
Public Class frmSMTPSettings
    ''' <summary>
    ''' LoadFields fills this object and SaveFields writes into the same instance before saving it
    ''' to SMTPFile.
    ''' </summary>
    Dim xSMTP As clsSMTPSettings
    Dim SMTPFile As String

    Private Sub frmSMTPSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "SMTPSettings")
        ' LoadCombos runs first, so LoadFields can find the stored Processing value among the
        ' items.
        LoadCombos()
        LoadFields()
    End Sub

    Private Sub frmSMTPSettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "SMTPSettings")
    End Sub

    Private Sub LoadCombos()
        ' SendMessage acts on "Use Test Address" and "Suspended"; any other value sends normally.
        cmbProcessing.Items.Clear()
        cmbProcessing.Items.Add("Normal")
        cmbProcessing.Items.Add("Use Test Address")
        cmbProcessing.Items.Add("Suspended")
        cmbProcessing.SelectedIndex = 0
    End Sub

    Private Sub LoadFields()
        SMTPFile = SharedFolder() & "smtpsetting.xml"
        xSMTP = New clsSMTPSettings
        xSMTP.LoadFile(SMTPFile)

        txtServer.Text = xSMTP.SMTPServer
        ' udPort and udMessagePause throw if the stored number lies outside their Minimum to
        ' Maximum range.
        udPort.Value = xSMTP.SMTPPort
        txtFrom.Text = xSMTP.SMTPFrom
        chkAuthentication.Checked = xSMTP.SMTPAuthentication
        txtUser.Text = xSMTP.SMTPUser
        txtPassword.Text = xSMTP.SMTPPassword
        ' Confirm is filled with the stored password, so saving without touching either box passes
        ' the match check in btnSave_Click.
        txtConfirm.Text = xSMTP.SMTPPassword
        chkSSL.Checked = xSMTP.SSL
        txtTestAddress.Text = xSMTP.TestAddress
        txtErrorAddress.Text = xSMTP.ErrorAddress
        txtShadowCopy.Text = xSMTP.ShadowCopy
        udMessagePause.Value = xSMTP.MessagePause
        ' A value not in the list, such as an empty one, leaves "Normal" selected.
        If cmbProcessing.Items.Contains(xSMTP.Processing) Then cmbProcessing.SelectedItem = xSMTP.Processing
        ShowCredentials()
    End Sub

    Private Sub SaveFields()
        xSMTP.SMTPServer = txtServer.Text.Trim
        xSMTP.SMTPPort = CInt(udPort.Value)
        xSMTP.SMTPFrom = txtFrom.Text.Trim
        xSMTP.SMTPAuthentication = chkAuthentication.Checked
        ' User and password are saved as typed, without the trimming applied to the addresses, and
        ' they are saved even when authentication is off.
        xSMTP.SMTPUser = txtUser.Text
        xSMTP.SMTPPassword = txtPassword.Text
        xSMTP.SSL = chkSSL.Checked
        xSMTP.TestAddress = txtTestAddress.Text.Trim
        xSMTP.ErrorAddress = txtErrorAddress.Text.Trim
        xSMTP.ShadowCopy = txtShadowCopy.Text.Trim
        xSMTP.MessagePause = CInt(udMessagePause.Value)
        xSMTP.Processing = cmbProcessing.Text
        xSMTP.SaveFile(SMTPFile)
    End Sub

    Private Sub ShowCredentials()
        ' Disabling the group only blocks editing; SaveFields still writes the user and password
        ' it holds.
        gbCredentials.Enabled = chkAuthentication.Checked
    End Sub

    Private Sub chkAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuthentication.CheckedChanged
        ShowCredentials()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The mismatch blocks saving only while authentication is checked. With it unchecked, a
        ' password of "a" and a confirm of "b" saves "a".
        If txtPassword.Text <> txtConfirm.Text And chkAuthentication.Checked Then
            MsgBox("You did not type in the same Confirm password", , "Error with Password")
        Else
            SaveFields()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
