' Lists the .rpt report files in a chosen folder and remembers the form's position and its two
' text boxes between sessions. All four values are read through GetUserReg and written through
' SetUserReg under the same key path. On load the position is restored first, then the saved
' folder is listed if it still exists, and the save-to path is filled in. Closing the form writes
' all four values back.
Imports LanmeLin.AlraTro.AlraTroShared

Public Class frmLockReport

    Private Sub ListFiles(ByVal folderPath As String)
        Dim f As String

        filesListBox.Items.Clear()

        ' Only files directly in the folder that match *.rpt are listed, shown by name without
        ' their folder.
        For Each f In My.Computer.FileSystem.GetFiles(folderPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.rpt")
            filesListBox.Items.Add(IO.Path.GetFileName(f))
        Next

        Me.Text = folderPath

    End Sub

    Private Sub frmLockReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSettings()
    End Sub

    Private Sub frmLockReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadFormSettings()

        txtSelect.Text = GetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SelectFolder")

        ' An empty value means no folder was saved, and a folder gone since has nothing to list, so
        ' the list stays empty.
        If Not txtSelect.Text = "" AndAlso IO.Directory.Exists(txtSelect.Text) Then
            ListFiles(txtSelect.Text)
        End If

        txtSaveTo.Text = GetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SaveTo")

    End Sub

    Private Sub SaveFormSettings()

        ' Positions are stored as strings, which LoadFormSettings turns back into integers with
        ' CInt.
        SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "Top", Me.Top.ToString)
        SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "Left", Me.Left.ToString)

        SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SelectFolder", txtSelect.Text)
        SetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "SaveTo", txtSaveTo.Text)

    End Sub

    Private Sub LoadFormSettings()
        Dim left As String = GetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "Left")

        ' An empty value means no position was saved, so the form keeps its default place.
        If Not left = "" Then
            Dim leftint As Integer = CInt(left)
            Me.Left = leftint
        End If

        Dim top As String = GetUserReg("Software\AlraTro\Explorer\Forms\LockReport", "Top")

        If Not top = "" Then
            Dim topint As Integer = CInt(top)
            Me.Top = topint
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
