Imports LanmeLin.AlraTro

''' <summary>
''' Edits the records of a simple XML file, each record holding an ID and a description, such as
''' domain.xml: DomainDoc / DomainRecord / DomainID, DomainDescription. Each Save or Remove is
''' written to the file at once.
''' </summary>
Public Class frmEditSetting
    ''' <summary>
    ''' A placeholder document until LoadDocument replaces it. DocFile and the tag names are also
    ''' set only there, so Save and Remove depend on LoadDocument having been called.
    ''' </summary>
    Dim xRecordDoc As New clsRecordDoc
    Dim DocFile As String
    Dim RootTag As String
    Dim RecordTag As String
    Dim IDTag As String
    Dim DescriptionTag As String

    Public Sub LoadDocument(ByVal myFileName As String, ByVal myRoot As String, ByVal myRecord As String, ByVal IDField As String, ByVal DescriptionField As String)
        DocFile = myFileName
        RootTag = myRoot
        RecordTag = myRecord
        IDTag = IDField
        DescriptionTag = DescriptionField
        Me.Text = "Edit " & IO.Path.GetFileName(myFileName)
        ' A fresh document on each call means a second LoadDocument drops the records of the
        ' previous file.
        xRecordDoc = New clsRecordDoc
        xRecordDoc.LoadDoc(myFileName, myRoot)
        LoadList()
    End Sub

    Private Sub LoadList()
        ' GetIndex fills CurrentIndex with the values of the ID node, which become the list box
        ' items.
        xRecordDoc.GetIndex(IDTag)
        lbRecords.Items.Clear()
        For Each sID As String In xRecordDoc.CurrentIndex
            lbRecords.Items.Add(sID)
        Next
    End Sub

    Private Sub lbRecords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRecords.SelectedIndexChanged
        If lbRecords.Text <> "" Then
            txtID.Text = lbRecords.Text
            ' The description is looked up by the selected ID, so the two text boxes always show
            ' one record.
            txtDescription.Text = xRecordDoc.GetField(IDTag, lbRecords.Text, DescriptionTag)
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Clearing the selection and both fields lets the next Save start from an empty ID and
        ' description.
        lbRecords.ClearSelected()
        txtID.Text = ""
        txtDescription.Text = ""
        txtID.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtID.Text = "" Then
            MsgBox("ID cannot be blank", , "Edit Settings")
        Else
            ' The document is written to DocFile after each Save, not on close.
            xRecordDoc.SaveField(RootTag, RecordTag, IDTag, txtID.Text, DescriptionTag, txtDescription.Text)
            xRecordDoc.SaveDoc(DocFile)
            ' LoadList clears the list box, so the ID is kept and reselected. Reselecting it
            ' refills the fields through SelectedIndexChanged.
            Dim sID As String = txtID.Text
            LoadList()
            lbRecords.SelectedItem = sID
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lbRecords.Text <> "" Then
            ' Removal uses the selected list item, not the text in txtID.
            xRecordDoc.RemoveItem(IDTag, lbRecords.Text)
            xRecordDoc.SaveDoc(DocFile)
            LoadList()
            txtID.Text = ""
            txtDescription.Text = ""
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
