Imports LanmeLin.AlraTro
Imports System.Xml
Public Class frmDatabase
    Dim xDatabase As clsDatabaseDoc
    Dim xmlDoc As XmlDocument


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub



    ''' <summary>
    ''' Combos are filled first, then the first record of the shared database.xml is shown.
    ''' </summary>
    Private Sub frmDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombos()


        LoadForm(AlraTroShared.SharedFolder & "database.xml")



    End Sub
    ''' <summary>
    ''' Only one source option exists, so index 0 is always selected.
    ''' </summary>
    Private Sub LoadCombos()

        cmbSource.Items.Clear()

        cmbSource.Items.Add("Local Settings")

        cmbSource.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds a fresh clsDatabaseDoc each call, so any earlier navigation position is discarded.
    ''' GetIndex("RecID") is called right after loading and before RecordCount or CurrentIndex are
    ''' used. With zero records no fields are loaded, so lblID keeps whatever text it had and Save
    ''' writes nothing while it is empty.
    ''' </summary>
    Private Sub LoadForm(ByVal DatabaseFile As String)


        xDatabase = New clsDatabaseDoc

        xDatabase.LoadDoc(DatabaseFile, "DatabaseRecord")
        xDatabase.GetIndex("RecID")

        If xDatabase.RecordCount("RecID") > 0 Then
            LoadFields(DatabaseFile, xDatabase.CurrentIndex(0))
        Else
            MsgBox("Currently no Database Connection Information")
        End If


    End Sub
    ''' <summary>
    ''' Every field is looked up by RecID in the loaded document. The encrypt box is cleared first
    ''' so a record without an encrypted password does not inherit the previous record's ticked
    ''' state.
    ''' </summary>
    Private Sub LoadFields(ByVal DatabaseFile As String, ByVal RecID As Integer)
        chkEncryptPassword.Checked = False

        lblID.Text = xDatabase.GetField("RecID", RecID.ToString, "RecID", "")

        Me.txtServer.Text = xDatabase.GetField("RecID", RecID.ToString, "Server", "")
        Me.txtDatabase.Text = xDatabase.GetField("RecID", RecID.ToString, "Database", "")
        ' A trusted connection disables the credential group and blanks user and password, so Save
        ' will not see stale credentials from another record.
        If xDatabase.GetField("RecID", RecID.ToString, "UseTrusted", "") = "Yes" Then
            chkTrusted.Checked = True
            gbCredentials.Enabled = False
            txtUser.Text = ""
            txtPassword.Text = ""
        Else
            chkTrusted.Checked = False
            gbCredentials.Enabled = True

            txtUser.Text = xDatabase.GetField("RecID", RecID.ToString, "User", "")
            txtPassword.Text = xDatabase.GetField("RecID", RecID.ToString, "Password", "")
            ' The encrypted value is consulted only when the plain Password field is empty;
            ' SaveFields keeps at most one of the two non-empty, so a stored encrypted password
            ' ticks the box and is shown decrypted.
            If txtPassword.Text = "" Then
                Dim sEPassword As String = ""
                sEPassword = xDatabase.GetField("RecID", RecID.ToString, "EncryptedPassword", "")

                If sEPassword <> "" Then
                    chkEncryptPassword.Checked = True
                    Dim x As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                    txtPassword.Text = x.DecryptData(sEPassword)


                End If
            End If
        End If
        ' A missing SetLocation field defaults to "No", which hides the new server and database
        ' boxes.
        If xDatabase.GetField("RecID", RecID.ToString, "SetLocation", "No") = "Yes" Then
            chkSetLocation.Checked = True
            txtNewDatabase.Visible = True
            txtNewServer.Visible = True
            txtNewServer.Text = xDatabase.GetField("RecID", RecID.ToString, "NewServer", "")
            txtNewDatabase.Text = xDatabase.GetField("RecID", RecID.ToString, "NewDatabase", "")

        Else
            chkSetLocation.Checked = False
            txtNewDatabase.Visible = False
            txtNewServer.Visible = False

        End If
        ' The caption reads, for example, "Database Settings: 2 of 5", using CurrentRecord as a
        ' 1-based position.
        Me.Text = "Database Settings: " & xDatabase.CurrentRecord.ToString & " of " & xDatabase.RecordCount("RecID")
    End Sub
    ''' <summary>
    ''' Writes each field of the record whose RecID matches, then saves the whole document once at
    ''' the end. In trusted mode the User, Password and EncryptedPassword fields are left as they
    ''' were in the file.
    ''' </summary>
    Private Sub SaveFields(ByVal DatabaseFile As String, ByVal RecID As String)
        xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "Server", txtServer.Text)
        xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "Database", txtDatabase.Text)
        If chkTrusted.Checked = True Then
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "UseTrusted", "Yes")

        Else
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "UseTrusted", "No")
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "User", txtUser.Text)
            If chkEncryptPassword.Checked = True Then
                xDatabase.UseEncryptedPassword = True
                ' The plain Password is blanked before the encrypted copy is written, so
                ' LoadFields will fall through to EncryptedPassword.
                xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "Password", "")
                Dim x As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                Dim sEPassword As String = x.EncryptData(txtPassword.Text)

                xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "EncryptedPassword", sEPassword)
            Else
                xDatabase.UseEncryptedPassword = False
                xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "Password", txtPassword.Text)
                ' Clearing EncryptedPassword stops LoadFields from reading an old encrypted value
                ' if the plain password is saved empty.
                xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "EncryptedPassword", "")
            End If
        End If
        If chkSetLocation.Checked = True Then
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "SetLocation", "Yes")
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "NewServer", txtNewServer.Text)
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "NewDatabase", txtNewDatabase.Text)
        Else
            xDatabase.SaveField("DatabaseDoc", "DatabaseRecord", "RecID", RecID, "SetLocation", "No")
            'If we turn this off - should we remove the location fields? No


        End If
        xDatabase.SaveDoc(DatabaseFile)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The confirm check applies only to non-trusted connections, since trusted ones store no
        ' password.
        If txtPassword.Text <> txtConfirm.Text And chkTrusted.Checked <> True Then

            MsgBox("You did not type in the same Confirm password", , "Error with Password")
        Else

            If lblID.Text <> "" Then
                SaveFields(AlraTroShared.SharedFolder & "database.xml", lblID.Text)
            End If

        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' CurrentRecord is 1-based while CurrentIndex is 0-based, so CurrentIndex(CurrentRecord)
        ' is the next record: on record 2 of 5 it loads the third entry. Nothing happens on the
        ' last record.
        If xDatabase.CurrentRecord = xDatabase.RecordCount("RecID") Then

        Else
            LoadFields(xDatabase.xmlFile, xDatabase.CurrentIndex(xDatabase.CurrentRecord))
        End If

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If xDatabase.CurrentRecord = 1 Then
        Else

            ' On record 3, CurrentRecord - 2 = 1 selects the second entry in the 0-based index;
            ' the check above stops it going below the first.
            LoadFields(xDatabase.xmlFile, xDatabase.CurrentIndex(xDatabase.CurrentRecord - 2))
        End If
    End Sub

    Private Sub chkTrusted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrusted.Click
        If chkTrusted.Checked = True Then
            gbCredentials.Enabled = False
        Else
            gbCredentials.Enabled = True
        End If
    End Sub

    Private Sub chkSetLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetLocation.Click
        If chkSetLocation.Checked = True Then
            txtNewDatabase.Visible = True
            txtNewServer.Visible = True
        Else
            txtNewDatabase.Visible = False
            txtNewServer.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Click fires after the box has toggled, so Checked = False here means the user just unticked
    ''' it; that is refused and the tick restored. Ticking asks for confirmation and reverts if the
    ''' answer is not Yes.
    ''' </summary>
    Private Sub chkEncryptPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncryptPassword.Click
        If chkEncryptPassword.Checked = False Then
            MsgBox("Password is already encrypted - you cannot turn this off", , "Encrypt Password")
            chkEncryptPassword.Checked = True
        Else
            If MsgBox("Are you sure?  You cannot undo this", MsgBoxStyle.YesNo, "Encrypt Database Password") <> MsgBoxResult.Yes Then
                chkEncryptPassword.Checked = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' An empty PasswordChar shows the text in clear; "*" masks both password boxes together.
    ''' </summary>
    Private Sub chkViewPasswords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewPasswords.CheckedChanged
        If chkViewPasswords.Checked Then
            txtConfirm.PasswordChar = ""
            txtPassword.PasswordChar = ""
        Else
            txtConfirm.PasswordChar = "*"
            txtPassword.PasswordChar = "*"
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'message to be sure
        If MsgBox("Confirm you want to remove Item " & vbNewLine & "Server=" & txtServer.Text & "; Database=" & txtDatabase.Text, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            ' The record is removed by the RecID shown in lblID, and the file is saved before
            ' reloading.
            xDatabase.RemoveItem(lblID.Text)

            xDatabase.SaveDoc(AlraTroShared.SharedFolder & "database.xml")

            ' Reloading rebuilds the index, so the form returns to the first remaining record or
            ' reports that none are left.
            LoadForm(AlraTroShared.SharedFolder & "database.xml")
        End If
    End Sub
End Class
