<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleNotify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleNotify))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.lScheduleID = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lApplication = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lScheduleName = New System.Windows.Forms.Label
        Me.lFileName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSuccess = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSuccessMessage = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFail = New System.Windows.Forms.TextBox
        Me.txtFailMessage = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBurst = New System.Windows.Forms.TextBox
        Me.txtBurstMessage = New System.Windows.Forms.TextBox
        Me.btnSaveClipboard = New System.Windows.Forms.Button
        Me.btnPasteClipboard = New System.Windows.Forms.Button
        Me.btnWorkGroup = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.lWorkGroup = New System.Windows.Forms.Label
        Me.cmbWizard = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Schedule ID"
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(93, 20)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(33, 23)
        Me.btnFirst.TabIndex = 15
        Me.btnFirst.Text = "|<"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(132, 20)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(25, 23)
        Me.btnPrevious.TabIndex = 16
        Me.btnPrevious.Text = "<"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(163, 19)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 17
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(269, 20)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(32, 23)
        Me.btnNext.TabIndex = 18
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(307, 19)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(28, 23)
        Me.btnLast.TabIndex = 19
        Me.btnLast.Text = ">|"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(429, 25)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 21
        Me.lApplication.Text = " "
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(624, 407)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(624, 436)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 23
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "FileName"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(93, 59)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(251, 23)
        Me.lScheduleName.TabIndex = 27
        Me.lScheduleName.Text = " "
        '
        'lFileName
        '
        Me.lFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lFileName.Location = New System.Drawing.Point(93, 91)
        Me.lFileName.Name = "lFileName"
        Me.lFileName.Size = New System.Drawing.Size(479, 23)
        Me.lFileName.TabIndex = 28
        Me.lFileName.Text = " "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "On Success"
        '
        'txtSuccess
        '
        Me.txtSuccess.Location = New System.Drawing.Point(93, 130)
        Me.txtSuccess.Name = "txtSuccess"
        Me.txtSuccess.Size = New System.Drawing.Size(479, 20)
        Me.txtSuccess.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Message"
        '
        'txtSuccessMessage
        '
        Me.txtSuccessMessage.Location = New System.Drawing.Point(93, 159)
        Me.txtSuccessMessage.Multiline = True
        Me.txtSuccessMessage.Name = "txtSuccessMessage"
        Me.txtSuccessMessage.Size = New System.Drawing.Size(479, 102)
        Me.txtSuccessMessage.TabIndex = 32
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 274)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "On Fail"
        '
        'txtFail
        '
        Me.txtFail.Location = New System.Drawing.Point(93, 267)
        Me.txtFail.Name = "txtFail"
        Me.txtFail.Size = New System.Drawing.Size(479, 20)
        Me.txtFail.TabIndex = 34
        '
        'txtFailMessage
        '
        Me.txtFailMessage.Location = New System.Drawing.Point(93, 293)
        Me.txtFailMessage.Multiline = True
        Me.txtFailMessage.Name = "txtFailMessage"
        Me.txtFailMessage.Size = New System.Drawing.Size(479, 103)
        Me.txtFailMessage.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 407)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Bursting Item"
        '
        'txtBurst
        '
        Me.txtBurst.Location = New System.Drawing.Point(93, 404)
        Me.txtBurst.Name = "txtBurst"
        Me.txtBurst.Size = New System.Drawing.Size(479, 20)
        Me.txtBurst.TabIndex = 37
        '
        'txtBurstMessage
        '
        Me.txtBurstMessage.Location = New System.Drawing.Point(93, 430)
        Me.txtBurstMessage.Multiline = True
        Me.txtBurstMessage.Name = "txtBurstMessage"
        Me.txtBurstMessage.Size = New System.Drawing.Size(479, 126)
        Me.txtBurstMessage.TabIndex = 38
        '
        'btnSaveClipboard
        '
        Me.btnSaveClipboard.Location = New System.Drawing.Point(624, 110)
        Me.btnSaveClipboard.Name = "btnSaveClipboard"
        Me.btnSaveClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnSaveClipboard.TabIndex = 39
        Me.btnSaveClipboard.Text = "Copy to Clipboard"
        Me.btnSaveClipboard.UseVisualStyleBackColor = True
        '
        'btnPasteClipboard
        '
        Me.btnPasteClipboard.Location = New System.Drawing.Point(624, 151)
        Me.btnPasteClipboard.Name = "btnPasteClipboard"
        Me.btnPasteClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnPasteClipboard.TabIndex = 40
        Me.btnPasteClipboard.Text = "Paste from Clipboard"
        Me.btnPasteClipboard.UseVisualStyleBackColor = True
        '
        'btnWorkGroup
        '
        Me.btnWorkGroup.Location = New System.Drawing.Point(624, 52)
        Me.btnWorkGroup.Name = "btnWorkGroup"
        Me.btnWorkGroup.Size = New System.Drawing.Size(75, 35)
        Me.btnWorkGroup.TabIndex = 52
        Me.btnWorkGroup.Text = "Apply to WorkGroup"
        Me.btnWorkGroup.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(361, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "WorkGroup"
        '
        'lWorkGroup
        '
        Me.lWorkGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lWorkGroup.Location = New System.Drawing.Point(429, 59)
        Me.lWorkGroup.Name = "lWorkGroup"
        Me.lWorkGroup.Size = New System.Drawing.Size(143, 23)
        Me.lWorkGroup.TabIndex = 54
        Me.lWorkGroup.Text = " "
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(578, 25)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 55
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(705, 24)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 56
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'frmScheduleNotify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 564)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.lWorkGroup)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnWorkGroup)
        Me.Controls.Add(Me.btnPasteClipboard)
        Me.Controls.Add(Me.btnSaveClipboard)
        Me.Controls.Add(Me.txtBurstMessage)
        Me.Controls.Add(Me.txtBurst)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtFailMessage)
        Me.Controls.Add(Me.txtFail)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSuccessMessage)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSuccess)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lFileName)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScheduleNotify"
        Me.Text = "ScheduleNotify"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents lFileName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSuccess As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSuccessMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFail As System.Windows.Forms.TextBox
    Friend WithEvents txtFailMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBurst As System.Windows.Forms.TextBox
    Friend WithEvents txtBurstMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveClipboard As System.Windows.Forms.Button
    Friend WithEvents btnPasteClipboard As System.Windows.Forms.Button
    Friend WithEvents btnWorkGroup As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lWorkGroup As System.Windows.Forms.Label
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
End Class
