Imports LanmeLin.AlraTro

''' <summary>
''' Edits the named passwords of encryptionsettings.xml. A schedule item names one in its
''' Encryption field, and EncryptFile zips the item's output with that password.
''' </summary>
Public Class frmEncryptionSetting
    ''' <summary>
    ''' xEncryption is the in-memory copy of every named setting. Each handler edits this object,
    ''' and nothing reaches encryptionsettings.xml until btnSave_Click calls SaveDocument, so
    ''' closing the form without saving drops the edits.
    ''' </summary>
    Dim xEncryption As New clsEncryptionSetting

    Private Sub frmEncryptionSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "EncryptionSetting")
        LoadForm()
    End Sub

    Private Sub frmEncryptionSetting_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "EncryptionSetting")
    End Sub

    Private Sub LoadForm()
        xEncryption = New clsEncryptionSetting
        xEncryption.LoadDoc(SharedFolder() & "encryptionsettings.xml", "EncryptionSettingDoc")
        xEncryption.ParseEncryption()
        LoadNameCombo()
        ' Setting index 0 raises SelectedIndexChanged, which looks up the first name and fills
        ' txtKey. With no settings, the combo stays empty and txtKey stays blank.
        If xEncryption.EncryptionCount > 0 Then cmbEncryptionName.SelectedIndex = 0
    End Sub

    Private Sub LoadNameCombo()
        Dim i As Integer
        cmbEncryptionName.Items.Clear()
        For i = 0 To xEncryption.EncryptionCount - 1
            cmbEncryptionName.Items.Add(xEncryption.EncryptionNames(i))
        Next
        ' Items.Clear leaves SelectedIndex at -1, so the TextChanged raised by this blanking exits
        ' early and no key is overwritten.
        txtKey.Text = ""
    End Sub

    Private Sub cmbEncryptionName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEncryptionName.SelectedIndexChanged
        If cmbEncryptionName.SelectedIndex < 0 Then Exit Sub
        ' FindSetting makes the named setting current inside xEncryption. Both myEncryptionKey and
        ' SetEncryptionKey then act on it, so setting txtKey here raises TextChanged, which writes
        ' the same key back to this setting.
        xEncryption.FindSetting(cmbEncryptionName.Text)
        txtKey.Text = xEncryption.myEncryptionKey()
    End Sub

    Private Sub txtKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey.TextChanged
        ' A name typed into the combo but not yet added selects nothing, so no setting changes.
        If cmbEncryptionName.SelectedIndex < 0 Then Exit Sub
        ' Each keystroke updates the key of whichever setting FindSetting last made current.
        xEncryption.SetEncryptionKey(txtKey.Text)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Items.Contains compares exact strings, so a name that differs from an existing one only
        ' in case passes as new.
        Dim NewName As String = cmbEncryptionName.Text.Trim
        If NewName = "" Then
            MsgBox("New Encryption Setting Cannot be blank", , "New Encryption Setting")
        ElseIf cmbEncryptionName.Items.Contains(NewName) Then
            MsgBox("Encryption Setting " & NewName & " already exists", , "New Encryption Setting")
        Else
            xEncryption.NewSetting(NewName)
            LoadNameCombo()
            ' NewSetting refuses a name once the list is full, and then nothing is selected.
            cmbEncryptionName.SelectedIndex = cmbEncryptionName.Items.IndexOf(NewName)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        xEncryption.SaveDocument()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim EncryptionName As String
        EncryptionName = cmbEncryptionName.Text
        ' The name comes from the combo text, which equals the selected item once SelectedIndex is
        ' 0 or more.
        If cmbEncryptionName.SelectedIndex < 0 Then
            'Ignore
        ElseIf AlraTroShared.CountScheduleTag("Encryption", EncryptionName) = 0 Then
            xEncryption.RemoveSetting(EncryptionName)
            LoadNameCombo()
            If xEncryption.EncryptionCount > 0 Then cmbEncryptionName.SelectedIndex = 0
        Else
            MsgBox("Cannot Delete an Encryption Setting that is being used on a schedule item", , "Delete Encryption Setting")
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
