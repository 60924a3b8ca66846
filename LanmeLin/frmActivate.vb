' Shows and changes the program's license activation through a clsActivate object, which is
' rebuilt from its file whenever details are reloaded. On load the form restores its position and
' height from the per-user registry, then fills the license name and a status text. Applying a
' code checks it for validity and duplication before storing it and reloading the details. Save
' and Restore copy activate.xml to and from saved_activate.xml in the shared folder, and Clear
' blanks the stored code. Closing writes the form geometry back, and ends the whole application
' when Shutdown is set.
Imports System.IO
Imports System.Windows.Forms
Imports LanmeLin.AlraTro

Public Class frmActivate
    ''' <summary>
    ''' Replaced on every reload and on Clear; btnApply uses whichever instance was loaded last.
    ''' </summary>
    Dim xActivate As clsActivate
    ''' <summary>
    ''' When True, closing this form also calls Application.Exit.
    ''' </summary>
    Public Shutdown As Boolean = False

    Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click
        Dim x As New clsReseller
        Dim url As String = x.ResellerSite(ApplicationFolder() & "\Reseller.xml")
        Dim p As Process = Process.Start("http://" & url)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmActivate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Shutdown Then Application.Exit()
    End Sub

    Private Sub frmActivate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSettings()
    End Sub

    Private Sub frmActivate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        LoadFormSettings()

        LoadLicenseDetails()

    End Sub

    Private Sub SaveFormSettings()
        ' Geometry is stored only in the Normal state, so minimized or maximized bounds are not
        ' kept; width is never saved.
        If Me.WindowState = FormWindowState.Normal Then
            SetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Top", Me.Top.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Left", Me.Left.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Height", Me.Height.ToString)
        End If

    End Sub

    Private Sub LoadFormSettings()
        Dim Val As String
        Dim y As Integer

        Val = GetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Top")
        If Val <> "" Then
            ' CType throws if the stored value is not numeric, which makes the form load fail.
            y = CType(Val, Integer)
            Me.Top = y
        End If

        Val = GetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Left")
        If Val <> "" Then
            y = CType(Val, Integer)
            Me.Left = y
        End If

        Val = GetUserReg("Software\AlraTro\Explorer\Forms\Activation", "Height")
        If Val <> "" Then
            y = CType(Val, Integer)
            Me.Height = y
        End If

    End Sub

    Private Sub LoadLicenseDetails()

        xActivate = New clsActivate
        xActivate.Load()

        Me.txtLicenseName.Text = xActivate.LicenseName

        Dim Pro As Integer = xActivate.ProductUserCount("KS")
        Dim Bus As Integer = xActivate.ProductUserCount("KB")
        ' Each product's count includes the counts of the products listed after it, e.g. KS=3 and
        ' KB=2 give KV 5, KB 3 and KS 0.
        Me.lInfo.Text = xActivate.StatusMessage & _
                        xActivate.ProductUserCountMessage("KV", Pro + Bus) & _
                        xActivate.ProductUserCountMessage("KB", Pro) & _
                        xActivate.ProductUserCountMessage("KS", 0)

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' The trimmed text is written back so the checks and the stored code use the same value.
        Me.txtActivateCode.Text = Me.txtActivateCode.Text.Trim
        If xActivate.FailCheckDigits(Me.txtActivateCode.Text) Then
            MsgBox("Invalid or Expired Activation Code", MsgBoxStyle.OkOnly, "Check Activation Code")
            Exit Sub
        End If

        If xActivate.isDuplicateCode(Me.txtActivateCode.Text) Then
            MsgBox("Activation Code is already being used", MsgBoxStyle.OkOnly, "Duplicate Activation Code")
            Exit Sub
        End If

        xActivate.LicenseName = Me.txtLicenseName.Text
        xActivate.ApplyCode(Me.txtActivateCode.Text)

        ' Creates a fresh clsActivate from the file, so the status text shows the code just
        ' applied.
        LoadLicenseDetails()

    End Sub

    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        ' File names are appended directly to SharedFolder(), so the paths are right only if it
        ' ends with a separator.
        If File.Exists(SharedFolder() & "saved_activate.xml") = False Then
            MsgBox("Warning - Backup Not Found", MsgBoxStyle.OkOnly, "Restore Activation Details")
        Else
            Try
                ' File.Copy here does not overwrite, so the target is deleted first; File.Delete
                ' on a missing file does not throw.
                File.Delete(SharedFolder() & "activate.xml")
                File.Copy(SharedFolder() & "saved_activate.xml", SharedFolder() & "activate.xml")
                MsgBox("Activation Information restored")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If File.Exists(SharedFolder() & "saved_activate.xml") Then
            ' Yes falls through to the copy; any other answer leaves the existing backup
            ' untouched.
            If MsgBox("Warning - Backup Already Exists" & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo, "Save Activation Details") = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        End If

        Try
            File.Delete(SharedFolder() & "saved_activate.xml")
            File.Copy(SharedFolder() & "activate.xml", SharedFolder() & "saved_activate.xml")
            MsgBox("Activation Information saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        ' Reloads from the file so that the cleared code is saved over the stored state; the
        ' status label is not refreshed afterwards.
        xActivate = New clsActivate
        xActivate.Load()

        If xActivate.ActivationCode = "" Then
            MsgBox("No Activation Code Found")
        Else
            xActivate.ActivationCode = ""
            xActivate.SaveFile(xActivate.ActivateFile)
        End If

    End Sub
End Class
