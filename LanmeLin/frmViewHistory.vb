Imports System.IO
Imports System.Xml
Imports LanmeLin.AlraTro

''' <summary>
''' Shows the records SaveHistory writes: the scheduler, bursting, desktop and viewer history
''' files of the shared folder, one row a record and one column a field.
''' </summary>
Public Class frmViewHistory

    Private Sub frmViewHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "ViewHistory")
        LoadFileCombo()
    End Sub

    Private Sub frmViewHistory_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "ViewHistory")
    End Sub

    ''' <summary>
    ''' Every xml file of the shared folder whose root is HistoryDoc, the files SaveHistory writes
    ''' and ProcessHistory cleans up.
    ''' </summary>
    Private Sub LoadFileCombo()
        Dim xHistory As clsHistory
        cmbHistoryFile.Items.Clear()
        For Each myFile As String In Directory.GetFiles(SharedFolder(), "*.xml")
            xHistory = New clsHistory
            Try
                xHistory.LoadDoc(myFile, "HistoryDoc")
            Catch ex As XmlException
                Continue For
            End Try
            If xHistory.RootNode = "HistoryDoc" Then cmbHistoryFile.Items.Add(Path.GetFileName(myFile))
        Next
        If cmbHistoryFile.Items.Count > 0 Then cmbHistoryFile.SelectedIndex = 0
    End Sub

    Private Sub LoadGrid(ByVal HistoryFile As String)
        Dim xHistory As New clsHistory
        Dim myRow As Integer
        dgHistory.Rows.Clear()
        dgHistory.Columns.Clear()
        xHistory.LoadDoc(HistoryFile, "HistoryDoc")
        ' Each HistoryItem is one row, and each of its fields one column, added the first time an
        ' item holds it.
        For Each xRecord As XmlNode In xHistory.GetNodeList("HistoryItem")
            For Each xField As XmlNode In xRecord.ChildNodes
                If xField.NodeType <> XmlNodeType.Element Then Continue For
                If Not dgHistory.Columns.Contains(xField.Name) Then dgHistory.Columns.Add(xField.Name, xField.Name)
            Next
            ' A grid with no columns takes no rows, so an item with no fields is skipped.
            If dgHistory.Columns.Count = 0 Then Continue For
            myRow = dgHistory.Rows.Add()
            For Each xField As XmlNode In xRecord.ChildNodes
                If xField.NodeType <> XmlNodeType.Element Then Continue For
                dgHistory.Rows(myRow).Cells(xField.Name).Value = xField.InnerText
            Next
        Next
        Me.Text = "History: " & Path.GetFileName(HistoryFile) & " (" & dgHistory.Rows.Count.ToString & " items)"
    End Sub

    Private Sub cmbHistoryFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHistoryFile.SelectedIndexChanged
        If cmbHistoryFile.Text = "" Then Exit Sub
        LoadGrid(SharedFolder() & cmbHistoryFile.Text)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If cmbHistoryFile.Text = "" Then
            LoadFileCombo()
        Else
            LoadGrid(SharedFolder() & cmbHistoryFile.Text)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
