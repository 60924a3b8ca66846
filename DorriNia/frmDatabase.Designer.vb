<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabase))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbSource = New System.Windows.Forms.ComboBox
        Me.lFileName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.chkTrusted = New System.Windows.Forms.CheckBox
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbCredentials = New System.Windows.Forms.GroupBox
        Me.chkViewPasswords = New System.Windows.Forms.CheckBox
        Me.chkEncryptPassword = New System.Windows.Forms.CheckBox
        Me.txtConfirm = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.chkSetLocation = New System.Windows.Forms.CheckBox
        Me.txtNewServer = New System.Windows.Forms.TextBox
        Me.txtNewDatabase = New System.Windows.Forms.TextBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbCredentials.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Setings File"
        '
        'cmbSource
        '
        Me.cmbSource.FormattingEnabled = True
        Me.cmbSource.Location = New System.Drawing.Point(127, 10)
        Me.cmbSource.Name = "cmbSource"
        Me.cmbSource.Size = New System.Drawing.Size(154, 21)
        Me.cmbSource.TabIndex = 1
        '
        'lFileName
        '
        Me.lFileName.Location = New System.Drawing.Point(86, 34)
        Me.lFileName.Name = "lFileName"
        Me.lFileName.Size = New System.Drawing.Size(424, 23)
        Me.lFileName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Server"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(126, 60)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(173, 20)
        Me.txtServer.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Database"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(125, 95)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(173, 20)
        Me.txtDatabase.TabIndex = 6
        '
        'chkTrusted
        '
        Me.chkTrusted.AutoSize = True
        Me.chkTrusted.Location = New System.Drawing.Point(125, 144)
        Me.chkTrusted.Name = "chkTrusted"
        Me.chkTrusted.Size = New System.Drawing.Size(141, 17)
        Me.chkTrusted.TabIndex = 7
        Me.chkTrusted.Text = "Use Trusted Connection"
        Me.chkTrusted.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(15, 329)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevious.TabIndex = 15
        Me.btnPrevious.Text = "Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(191, 329)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(435, 296)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(435, 325)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbCredentials
        '
        Me.gbCredentials.Controls.Add(Me.chkViewPasswords)
        Me.gbCredentials.Controls.Add(Me.chkEncryptPassword)
        Me.gbCredentials.Controls.Add(Me.txtConfirm)
        Me.gbCredentials.Controls.Add(Me.Label6)
        Me.gbCredentials.Controls.Add(Me.txtPassword)
        Me.gbCredentials.Controls.Add(Me.Label5)
        Me.gbCredentials.Controls.Add(Me.txtUser)
        Me.gbCredentials.Controls.Add(Me.Label4)
        Me.gbCredentials.Location = New System.Drawing.Point(15, 167)
        Me.gbCredentials.Name = "gbCredentials"
        Me.gbCredentials.Size = New System.Drawing.Size(312, 135)
        Me.gbCredentials.TabIndex = 19
        Me.gbCredentials.TabStop = False
        Me.gbCredentials.Text = "Security"
        '
        'chkViewPasswords
        '
        Me.chkViewPasswords.AutoSize = True
        Me.chkViewPasswords.Location = New System.Drawing.Point(188, 112)
        Me.chkViewPasswords.Name = "chkViewPasswords"
        Me.chkViewPasswords.Size = New System.Drawing.Size(98, 17)
        Me.chkViewPasswords.TabIndex = 19
        Me.chkViewPasswords.Text = "View Password"
        Me.chkViewPasswords.UseVisualStyleBackColor = True
        '
        'chkEncryptPassword
        '
        Me.chkEncryptPassword.AutoSize = True
        Me.chkEncryptPassword.Location = New System.Drawing.Point(114, 112)
        Me.chkEncryptPassword.Name = "chkEncryptPassword"
        Me.chkEncryptPassword.Size = New System.Drawing.Size(62, 17)
        Me.chkEncryptPassword.TabIndex = 17
        Me.chkEncryptPassword.Text = "Encrypt"
        Me.chkEncryptPassword.UseVisualStyleBackColor = True
        '
        'txtConfirm
        '
        Me.txtConfirm.Location = New System.Drawing.Point(114, 77)
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirm.Size = New System.Drawing.Size(172, 20)
        Me.txtConfirm.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Confirm Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(113, 46)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(173, 20)
        Me.txtPassword.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Password"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(113, 19)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(173, 20)
        Me.txtUser.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "User"
        '
        'lblID
        '
        Me.lblID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblID.Location = New System.Drawing.Point(136, 329)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(32, 23)
        Me.lblID.TabIndex = 20
        '
        'chkSetLocation
        '
        Me.chkSetLocation.AutoSize = True
        Me.chkSetLocation.Location = New System.Drawing.Point(337, 33)
        Me.chkSetLocation.Name = "chkSetLocation"
        Me.chkSetLocation.Size = New System.Drawing.Size(131, 17)
        Me.chkSetLocation.TabIndex = 21
        Me.chkSetLocation.Text = "Set Alternate Location"
        Me.chkSetLocation.UseVisualStyleBackColor = True
        '
        'txtNewServer
        '
        Me.txtNewServer.Location = New System.Drawing.Point(337, 60)
        Me.txtNewServer.Name = "txtNewServer"
        Me.txtNewServer.Size = New System.Drawing.Size(173, 20)
        Me.txtNewServer.TabIndex = 22
        '
        'txtNewDatabase
        '
        Me.txtNewDatabase.Location = New System.Drawing.Point(337, 92)
        Me.txtNewDatabase.Name = "txtNewDatabase"
        Me.txtNewDatabase.Size = New System.Drawing.Size(173, 20)
        Me.txtNewDatabase.TabIndex = 23
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(435, 118)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 24
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'frmDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 364)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.txtNewDatabase)
        Me.Controls.Add(Me.txtNewServer)
        Me.Controls.Add(Me.chkSetLocation)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.gbCredentials)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.chkTrusted)
        Me.Controls.Add(Me.txtDatabase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lFileName)
        Me.Controls.Add(Me.cmbSource)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDatabase"
        Me.Text = "Database Settings"
        Me.gbCredentials.ResumeLayout(False)
        Me.gbCredentials.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSource As System.Windows.Forms.ComboBox
    Friend WithEvents lFileName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents chkTrusted As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gbCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents chkSetLocation As System.Windows.Forms.CheckBox
    Friend WithEvents txtNewServer As System.Windows.Forms.TextBox
    Friend WithEvents txtNewDatabase As System.Windows.Forms.TextBox
    Friend WithEvents chkEncryptPassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
End Class
