' Edits the tags of an XML tag file, whose TagDoc element holds one child element per tag, named
' after the tag and with the tag's value as its text. LoadTags fills the list with the element
' names and the TagValues array with their texts, so list index i and array index i refer to the
' same tag. iCurrentTag records which slot the value box shows, and each selection change writes
' the box back to that slot before showing the next. Saving rebuilds the file's tags from the
' list, and the file path and form position are kept in the user registry between runs.
Imports LanmeLin

Public Class frmEditTag
    Dim xTags As AlraTro.clsSettingDoc
    ''' <summary>
    ''' Values parallel to the lbTags items, where index i holds the value of list item i.
    ''' </summary>
    Dim TagValues() As String
    ''' <summary>
    ''' Index in TagValues of the value shown in txtTagValue, or -1 when the box belongs to no slot.
    ''' </summary>
    Dim iCurrentTag As Integer

    Private Sub frmEditTag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including through the Close button, so the path and position
        ' are kept even when the tags are not saved.
        SaveFormSettings()
    End Sub

    Private Sub frmEditTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' No value is shown yet, so the first selection stores nothing.
        iCurrentTag = -1
        LoadFormSettings()
    End Sub

    Private Sub SaveFormSettings()
        AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "TagFile", _
            Me.txtTagFile.Text)

        AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "Top", Me.Top.ToString)
        AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "Left", Me.Left.ToString)
    End Sub

    Public Sub LoadFormSettings()
        Dim setting As String
        Dim value As Integer

        ' On the first run no path has been stored, so the value is empty and LoadTags leaves the
        ' list empty.
        LoadTags(AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "TagFile"))

        setting = AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "Top")
        If setting <> "" Then
            ' CInt raises an exception if the stored text is not a number.
            value = CInt(setting)
            Me.Top = value
        End If

        setting = AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "Left")
        If setting <> "" Then
            value = CInt(setting)
            Me.Left = value
        End If

    End Sub

    Public Sub LoadTags(ByVal TagFile As String)
        ' The document is replaced even when the path is empty or has no file, and in those cases
        ' the list and values already shown stay as they are.
        xTags = New AlraTro.clsSettingDoc
        Me.txtTagFile.Text = TagFile

        If TagFile = "" Then Exit Sub

        If IO.File.Exists(TagFile) Then
            Me.txtTagFile.BackColor = Color.White
            xTags.LoadDoc(TagFile, "TagDoc")
            Dim xMain As Xml.XmlNode

            xMain = xTags.xmlDoc.SelectSingleNode("TagDoc")

            Me.lbTags.Items.Clear()
            ' No tag of the new file is shown yet, so the next selection stores nothing.
            iCurrentTag = -1
            If xMain Is Nothing Then Exit Sub

            Dim xSection As Xml.XmlNode
            Dim xList As Xml.XmlNodeList

            xList = xMain.ChildNodes

            ' ReDim takes an upper bound, so a file with 3 tags gets slots 0 to 3, one more slot
            ' than there are tags.
            ReDim TagValues(xList.Count)

            Dim iTag As Integer

            iTag = 0
            For Each xSection In xList
                lbTags.Items.Add(xSection.Name)
                TagValues(iTag) = xSection.InnerText
                iTag = iTag + 1
            Next

        Else
            ' Red marks a path with no file behind it, and the current list is kept.
            Me.txtTagFile.BackColor = Color.Red
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fDialog As OpenFileDialog

        fDialog = New OpenFileDialog

        If Me.txtTagFile.Text <> "" Then
            fDialog.InitialDirectory = IO.Path.GetDirectoryName(Me.txtTagFile.Text)
        Else
            fDialog.InitialDirectory = AlraTro.AlraTroShared.SharedFolder
        End If

        fDialog.Filter = "Tag Files|*.xml|All Files|*.*"

        If fDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.LoadTags(fDialog.FileName)
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim sName As String


        sName = InputBox("Enter New Tag Name", "New Tag")
        ' InputBox returns an empty string when it is cancelled, so cancelling adds nothing.
        If sName = "" Then Exit Sub

        ' Tag names become XML element names on save, and an element name cannot contain a space.
        If sName.Contains(" ") Then
            MsgBox("Tags cannot include an embedded space", , "New Tag")
            Exit Sub
        End If

        For Each s As Object In Me.lbTags.Items
            If s.ToString = sName Then
                MsgBox("Tag is already present", , "New Tag")
                Exit Sub
            End If
        Next

        ' With n tags already listed, this makes index n the slot of the tag added next, which
        ' keeps the array parallel to the list.
        ReDim Preserve TagValues(Me.lbTags.Items.Count)

        Me.lbTags.Items.Add(sName)
        ' Selecting the new tag raises SelectedIndexChanged, which stores the text of the tag
        ' shown before and then shows the new, still empty slot.
        Me.lbTags.SelectedItem = sName
        Me.txtTagValue.Text = ""

    End Sub

    Private Sub lbTags_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTags.SelectedIndexChanged
        If iCurrentTag >= 0 Then
            TagValues(iCurrentTag) = Me.txtTagValue.Text
        End If
        ShowTagValue()
    End Sub

    Private Sub ShowTagValue()

        Dim iIndex As Integer

        iIndex = Me.lbTags.SelectedIndex
        ' -1 when the selection goes, as when the list is cleared or the selected tag removed.
        If iIndex >= 0 Then Me.txtTagValue.Text = TagValues(iIndex) Else Me.txtTagValue.Text = ""
        iCurrentTag = iIndex

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The edit to the shown tag is stored here, so it is saved even if the selection never
        ' changed.
        If iCurrentTag >= 0 Then
            TagValues(iCurrentTag) = Me.txtTagValue.Text
        End If
        ' With no file named there is nowhere to save to.
        If Me.txtTagFile.Text = "" Then
            MsgBox("Enter or browse for the tag file to save to", , "Save Tags")
            Exit Sub
        End If

        xTags = New AlraTro.clsSettingDoc
        ' The file is read again and only the children of TagDoc are replaced, so the rest of the
        ' document is written back as read.
        xTags.LoadDoc(Me.txtTagFile.Text, "TagDoc")
        Dim xMain As Xml.XmlNode

        xMain = xTags.xmlDoc.SelectSingleNode("TagDoc")

        Dim xSection As Xml.XmlNode

        Dim iTag As Integer

        iTag = 0
        ' The file's tags are replaced by the listed ones, in list order, so added tags are written
        ' and removed ones go. TagValues index i holds the value of lbTags index i.
        xMain.RemoveAll()
        For Each sTag As Object In Me.lbTags.Items
            xSection = xMain.AppendChild(xTags.xmlDoc.CreateElement(sTag.ToString))
            xSection.InnerText = TagValues(iTag)
            iTag = iTag + 1
        Next

        xTags.SaveFile(Me.txtTagFile.Text)

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim i As Integer
        Dim iIndex As Integer


        iIndex = Me.lbTags.SelectedIndex
        If iIndex < 0 Then Exit Sub
        ' Later values move down one place, so each value again sits at its tag's list index. For
        ' example, removing index 1 from A, B, C moves C's value into slot 1.
        For i = iIndex To UBound(TagValues) - 1
            TagValues(i) = TagValues(i + 1)
        Next

        ReDim Preserve TagValues(TagValues.Count - 1)

        ' The removed tag's text must not be stored over the value shifted into its place.
        iCurrentTag = -1
        Me.lbTags.Items.RemoveAt(iIndex)
    End Sub
End Class
