Imports LanmeLin.AlraTro

''' <summary>
''' Manage Lists: edits the list files in the shared folder's List folder, one item a line, as
''' the list tags of the Where and Notify forms read them. Typing a new name and saving makes a
''' new list.
''' </summary>
Public Class frmEditList

    Private Sub frmEditList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadListCombo()
    End Sub

    ''' <summary>
    ''' Lists each file in the List folder by bare name. The other handlers join that name straight
    ''' onto ListFolder, so ListFolder must end in a path separator. A missing folder leaves the
    ''' combo empty.
    ''' </summary>
    Private Sub LoadListCombo()
        cmbList.Items.Clear()
        If IO.Directory.Exists(AlraTroShared.ListFolder()) Then
            For Each f As String In IO.Directory.GetFiles(AlraTroShared.ListFolder())
                cmbList.Items.Add(IO.Path.GetFileName(f))
            Next
        End If
    End Sub

    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        ' A name with no matching file leaves txtItems as it was, so text typed for a new list is
        ' kept.
        If cmbList.Text <> "" And IO.File.Exists(AlraTroShared.ListFolder() & cmbList.Text) Then
            txtItems.Text = IO.File.ReadAllText(AlraTroShared.ListFolder() & cmbList.Text)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cmbList.Text = "" Then
            MsgBox("Enter a name for the list", , "Manage Lists")
        Else
            ' CreateDirectory does nothing when the folder already exists, so the first save of
            ' any list creates it.
            IO.Directory.CreateDirectory(AlraTroShared.ListFolder())
            ' WriteAllText replaces an existing list of the same name without asking.
            IO.File.WriteAllText(AlraTroShared.ListFolder() & cmbList.Text, txtItems.Text)
            ' LoadListCombo clears the items, so the name is kept and put back afterwards to leave
            ' the saved list selected.
            Dim sName As String = cmbList.Text
            LoadListCombo()
            cmbList.Text = sName
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If cmbList.Text <> "" And IO.File.Exists(AlraTroShared.ListFolder() & cmbList.Text) Then
            ' The file is deleted only on Yes. The combo is then rebuilt and both fields are
            ' cleared so no stale name remains.
            If MsgBox("Delete the list " & cmbList.Text & "?", MsgBoxStyle.YesNo, "Manage Lists") = MsgBoxResult.Yes Then
                IO.File.Delete(AlraTroShared.ListFolder() & cmbList.Text)
                LoadListCombo()
                cmbList.Text = ""
                txtItems.Text = ""
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
