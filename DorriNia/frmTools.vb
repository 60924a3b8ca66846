''' <summary>
''' Settings dialog that shows the application, shared and data folder paths and edits the
''' DefaultTagFile setting in config.xml under the shared folder. On load the label is filled, then
''' LoadForm reads the setting into the text box, passing "ShareBase.xml" as the second argument.
''' Apply loads the file afresh, writes the text box value and saves before closing, so a failed
''' save leaves the form open.
''' </summary>
Public Class frmTools

#Region " Owner Form Definition - Declare Form properties"
    Public OwnerMasterForm As frmExplorerMain
    Public OwnerFormName As String

#End Region

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub frmTools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lFolderStatus.Text = "Application Folder=" & LanmeLin.AlraTro.AlraTroShared.ApplicationFolder() & vbCrLf & _
            "Shared Folder=" & LanmeLin.AlraTro.AlraTroShared.SharedFolder() & vbCrLf & _
            "Data Folder=" & LanmeLin.AlraTro.AlraTroShared.DataFolder()
        LoadForm()
    End Sub

    Private Sub LoadForm()
        Dim xConfig = New LanmeLin.AlraTro.clsSettingDoc
        ' The path is the shared folder with "\config.xml" appended, so a relocated shared folder
        ' moves the config too.
        xConfig.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "\config.xml", "ConfigDoc")
        txtTagFile.Text = xConfig.GetSettingNode("DefaultTagFile", "ShareBase.xml")
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' No document is kept from LoadForm, so the save builds on the file as it is at click
        ' time.
        Dim xConfig = New LanmeLin.AlraTro.clsSettingDoc
        xConfig.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "\config.xml", "ConfigDoc")
        xConfig.SaveSettingNode("DefaultTagFile", txtTagFile.Text)
        xConfig.SaveFile(xConfig.xmlFile)
        Me.Close()
    End Sub

    Private Sub lFolderStatus_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lFolderStatus.DoubleClick
        ' Each folder gets its own check, so a double-click always raises two message boxes in
        ' turn, both titled "Shared Folder".
        If IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.SharedFolder()) Then
            MsgBox("Shared Folder exists", vbOKOnly, "Shared Folder")
        Else
            MsgBox("Shared Folder does not exist", vbOKOnly, "Shared Folder")
        End If

        If IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.DataFolder()) Then
            MsgBox("Data Folder exists", vbOKOnly, "Shared Folder")
        Else
            MsgBox("Data Folder does not exist", vbOKOnly, "Shared Folder")
        End If
    End Sub

End Class
