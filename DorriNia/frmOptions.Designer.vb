<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lScheduleID = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lApplication = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lScheduleName = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lWorkGroup = New System.Windows.Forms.Label
        Me.cmbWizard = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.btnWorkGroup = New System.Windows.Forms.Button
        Me.btnSaveClipboard = New System.Windows.Forms.Button
        Me.btnPasteClipboard = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lNoRecords = New System.Windows.Forms.Label
        Me.cmbNoRecords = New System.Windows.Forms.ComboBox
        Me.lEmail = New System.Windows.Forms.Label
        Me.cmbEmail = New System.Windows.Forms.ComboBox
        Me.lHTML = New System.Windows.Forms.Label
        Me.cmbHTML = New System.Windows.Forms.ComboBox
        Me.lNotifyTo = New System.Windows.Forms.Label
        Me.txtNotifyTo = New System.Windows.Forms.TextBox
        Me.lMsg = New System.Windows.Forms.Label
        Me.txtMsg = New System.Windows.Forms.TextBox
        Me.chkRetainData = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Schedule ID"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(84, 13)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 18
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(382, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(456, 9)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 22
        Me.lApplication.Text = " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Name"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(84, 61)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(270, 23)
        Me.lScheduleName.TabIndex = 28
        Me.lScheduleName.Text = " "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(382, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "WorkGroup"
        '
        'lWorkGroup
        '
        Me.lWorkGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lWorkGroup.Location = New System.Drawing.Point(456, 61)
        Me.lWorkGroup.Name = "lWorkGroup"
        Me.lWorkGroup.Size = New System.Drawing.Size(143, 23)
        Me.lWorkGroup.TabIndex = 51
        Me.lWorkGroup.Text = " "
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(623, 12)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 53
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(752, 13)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 54
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'btnWorkGroup
        '
        Me.btnWorkGroup.Location = New System.Drawing.Point(669, 51)
        Me.btnWorkGroup.Name = "btnWorkGroup"
        Me.btnWorkGroup.Size = New System.Drawing.Size(75, 35)
        Me.btnWorkGroup.TabIndex = 55
        Me.btnWorkGroup.Text = "Apply to WorkGroup"
        Me.btnWorkGroup.UseVisualStyleBackColor = True
        '
        'btnSaveClipboard
        '
        Me.btnSaveClipboard.Location = New System.Drawing.Point(669, 102)
        Me.btnSaveClipboard.Name = "btnSaveClipboard"
        Me.btnSaveClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnSaveClipboard.TabIndex = 56
        Me.btnSaveClipboard.Text = "Copy to Clipboard"
        Me.btnSaveClipboard.UseVisualStyleBackColor = True
        '
        'btnPasteClipboard
        '
        Me.btnPasteClipboard.Location = New System.Drawing.Point(669, 160)
        Me.btnPasteClipboard.Name = "btnPasteClipboard"
        Me.btnPasteClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnPasteClipboard.TabIndex = 57
        Me.btnPasteClipboard.Text = "Paste from Clipboard"
        Me.btnPasteClipboard.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(669, 227)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 58
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(669, 268)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 59
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lNoRecords
        '
        Me.lNoRecords.AutoSize = True
        Me.lNoRecords.Location = New System.Drawing.Point(12, 119)
        Me.lNoRecords.Name = "lNoRecords"
        Me.lNoRecords.Size = New System.Drawing.Size(64, 13)
        Me.lNoRecords.TabIndex = 60
        Me.lNoRecords.Text = "No Records"
        '
        'cmbNoRecords
        '
        Me.cmbNoRecords.FormattingEnabled = True
        Me.cmbNoRecords.Location = New System.Drawing.Point(84, 116)
        Me.cmbNoRecords.Name = "cmbNoRecords"
        Me.cmbNoRecords.Size = New System.Drawing.Size(167, 21)
        Me.cmbNoRecords.TabIndex = 61
        '
        'lEmail
        '
        Me.lEmail.AutoSize = True
        Me.lEmail.Location = New System.Drawing.Point(12, 171)
        Me.lEmail.Name = "lEmail"
        Me.lEmail.Size = New System.Drawing.Size(32, 13)
        Me.lEmail.TabIndex = 62
        Me.lEmail.Text = "Email"
        '
        'cmbEmail
        '
        Me.cmbEmail.FormattingEnabled = True
        Me.cmbEmail.Location = New System.Drawing.Point(84, 171)
        Me.cmbEmail.Name = "cmbEmail"
        Me.cmbEmail.Size = New System.Drawing.Size(167, 21)
        Me.cmbEmail.TabIndex = 63
        '
        'lHTML
        '
        Me.lHTML.AutoSize = True
        Me.lHTML.Location = New System.Drawing.Point(15, 217)
        Me.lHTML.Name = "lHTML"
        Me.lHTML.Size = New System.Drawing.Size(37, 13)
        Me.lHTML.TabIndex = 64
        Me.lHTML.Text = "HTML"
        '
        'cmbHTML
        '
        Me.cmbHTML.FormattingEnabled = True
        Me.cmbHTML.Location = New System.Drawing.Point(84, 208)
        Me.cmbHTML.Name = "cmbHTML"
        Me.cmbHTML.Size = New System.Drawing.Size(167, 21)
        Me.cmbHTML.TabIndex = 65
        '
        'lNotifyTo
        '
        Me.lNotifyTo.AutoSize = True
        Me.lNotifyTo.Location = New System.Drawing.Point(288, 119)
        Me.lNotifyTo.Name = "lNotifyTo"
        Me.lNotifyTo.Size = New System.Drawing.Size(20, 13)
        Me.lNotifyTo.TabIndex = 66
        Me.lNotifyTo.Text = "To"
        '
        'txtNotifyTo
        '
        Me.txtNotifyTo.Location = New System.Drawing.Point(327, 116)
        Me.txtNotifyTo.Name = "txtNotifyTo"
        Me.txtNotifyTo.Size = New System.Drawing.Size(272, 20)
        Me.txtNotifyTo.TabIndex = 67
        '
        'lMsg
        '
        Me.lMsg.AutoSize = True
        Me.lMsg.Location = New System.Drawing.Point(258, 147)
        Me.lMsg.Name = "lMsg"
        Me.lMsg.Size = New System.Drawing.Size(50, 13)
        Me.lMsg.TabIndex = 68
        Me.lMsg.Text = "Message"
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(327, 142)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(272, 88)
        Me.txtMsg.TabIndex = 69
        '
        'chkRetainData
        '
        Me.chkRetainData.AutoSize = True
        Me.chkRetainData.Location = New System.Drawing.Point(84, 255)
        Me.chkRetainData.Name = "chkRetainData"
        Me.chkRetainData.Size = New System.Drawing.Size(117, 17)
        Me.chkRetainData.TabIndex = 70
        Me.chkRetainData.Text = "Retain Saved Data"
        Me.chkRetainData.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 303)
        Me.Controls.Add(Me.chkRetainData)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.lMsg)
        Me.Controls.Add(Me.txtNotifyTo)
        Me.Controls.Add(Me.lNotifyTo)
        Me.Controls.Add(Me.cmbHTML)
        Me.Controls.Add(Me.lHTML)
        Me.Controls.Add(Me.cmbEmail)
        Me.Controls.Add(Me.lEmail)
        Me.Controls.Add(Me.cmbNoRecords)
        Me.Controls.Add(Me.lNoRecords)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnPasteClipboard)
        Me.Controls.Add(Me.btnSaveClipboard)
        Me.Controls.Add(Me.btnWorkGroup)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.lWorkGroup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOptions"
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lWorkGroup As System.Windows.Forms.Label
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents btnWorkGroup As System.Windows.Forms.Button
    Friend WithEvents btnSaveClipboard As System.Windows.Forms.Button
    Friend WithEvents btnPasteClipboard As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lNoRecords As System.Windows.Forms.Label
    Friend WithEvents cmbNoRecords As System.Windows.Forms.ComboBox
    Friend WithEvents lEmail As System.Windows.Forms.Label
    Friend WithEvents cmbEmail As System.Windows.Forms.ComboBox
    Friend WithEvents lHTML As System.Windows.Forms.Label
    Friend WithEvents cmbHTML As System.Windows.Forms.ComboBox
    Friend WithEvents lNotifyTo As System.Windows.Forms.Label
    Friend WithEvents txtNotifyTo As System.Windows.Forms.TextBox
    Friend WithEvents lMsg As System.Windows.Forms.Label
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents chkRetainData As System.Windows.Forms.CheckBox
End Class
