<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMTPSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMTPSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udPort = New System.Windows.Forms.NumericUpDown()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.chkAuthentication = New System.Windows.Forms.CheckBox()
        Me.gbCredentials = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConfirm = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbProcessing = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTestAddress = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtErrorAddress = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtShadowCopy = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.udMessagePause = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbCredentials.SuspendLayout()
        CType(Me.udPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMessagePause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SMTP Server"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(130, 12)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(250, 20)
        Me.txtServer.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Port"
        '
        'udPort
        '
        Me.udPort.Location = New System.Drawing.Point(130, 38)
        Me.udPort.Name = "udPort"
        Me.udPort.Size = New System.Drawing.Size(80, 20)
        Me.udPort.TabIndex = 3
        Me.udPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.udPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkSSL
        '
        Me.chkSSL.Location = New System.Drawing.Point(230, 39)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(100, 17)
        Me.chkSSL.TabIndex = 4
        Me.chkSSL.Text = "Use SSL"
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "From Address"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(130, 64)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(250, 20)
        Me.txtFrom.TabIndex = 6
        '
        'chkAuthentication
        '
        Me.chkAuthentication.Location = New System.Drawing.Point(130, 92)
        Me.chkAuthentication.Name = "chkAuthentication"
        Me.chkAuthentication.Size = New System.Drawing.Size(200, 17)
        Me.chkAuthentication.TabIndex = 7
        Me.chkAuthentication.Text = "Server needs Authentication"
        Me.chkAuthentication.UseVisualStyleBackColor = True
        '
        'gbCredentials
        '
        Me.gbCredentials.Controls.Add(Me.Label4)
        Me.gbCredentials.Controls.Add(Me.txtUser)
        Me.gbCredentials.Controls.Add(Me.Label5)
        Me.gbCredentials.Controls.Add(Me.txtPassword)
        Me.gbCredentials.Controls.Add(Me.Label6)
        Me.gbCredentials.Controls.Add(Me.txtConfirm)
        Me.gbCredentials.Location = New System.Drawing.Point(12, 114)
        Me.gbCredentials.Name = "gbCredentials"
        Me.gbCredentials.Size = New System.Drawing.Size(368, 100)
        Me.gbCredentials.TabIndex = 8
        Me.gbCredentials.Text = "Credentials"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "User"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(118, 20)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(240, 20)
        Me.txtUser.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(118, 46)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(240, 20)
        Me.txtPassword.TabIndex = 12
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Confirm Password"
        '
        'txtConfirm
        '
        Me.txtConfirm.Location = New System.Drawing.Point(118, 72)
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.Size = New System.Drawing.Size(240, 20)
        Me.txtConfirm.TabIndex = 14
        Me.txtConfirm.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Processing"
        '
        'cmbProcessing
        '
        Me.cmbProcessing.Location = New System.Drawing.Point(130, 224)
        Me.cmbProcessing.Name = "cmbProcessing"
        Me.cmbProcessing.Size = New System.Drawing.Size(250, 21)
        Me.cmbProcessing.TabIndex = 16
        Me.cmbProcessing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 253)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Test Address"
        '
        'txtTestAddress
        '
        Me.txtTestAddress.Location = New System.Drawing.Point(130, 250)
        Me.txtTestAddress.Name = "txtTestAddress"
        Me.txtTestAddress.Size = New System.Drawing.Size(250, 20)
        Me.txtTestAddress.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 279)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Error Address"
        '
        'txtErrorAddress
        '
        Me.txtErrorAddress.Location = New System.Drawing.Point(130, 276)
        Me.txtErrorAddress.Name = "txtErrorAddress"
        Me.txtErrorAddress.Size = New System.Drawing.Size(250, 20)
        Me.txtErrorAddress.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 305)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Shadow Copy To"
        '
        'txtShadowCopy
        '
        Me.txtShadowCopy.Location = New System.Drawing.Point(130, 302)
        Me.txtShadowCopy.Name = "txtShadowCopy"
        Me.txtShadowCopy.Size = New System.Drawing.Size(250, 20)
        Me.txtShadowCopy.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(142, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Message Pause (x 100ms)"
        '
        'udMessagePause
        '
        Me.udMessagePause.Location = New System.Drawing.Point(160, 328)
        Me.udMessagePause.Name = "udMessagePause"
        Me.udMessagePause.Size = New System.Drawing.Size(80, 20)
        Me.udMessagePause.TabIndex = 24
        Me.udMessagePause.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(400, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 23)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(400, 41)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(95, 23)
        Me.btnClose.TabIndex = 26
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmSMTPSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 362)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.udMessagePause)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtShadowCopy)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtErrorAddress)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTestAddress)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbProcessing)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.gbCredentials)
        Me.Controls.Add(Me.chkAuthentication)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSSL)
        Me.Controls.Add(Me.udPort)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSMTPSettings"
        Me.Text = "Email Settings"
        CType(Me.udPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMessagePause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCredentials.ResumeLayout(False)
        Me.gbCredentials.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents chkAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents gbCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbProcessing As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTestAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtErrorAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtShadowCopy As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents udMessagePause As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
