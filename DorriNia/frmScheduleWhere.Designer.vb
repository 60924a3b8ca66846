<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleWhere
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleWhere))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.lScheduleID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lApplication = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lScheduleName = New System.Windows.Forms.Label()
        Me.lFileName = New System.Windows.Forms.Label()
        Me.btnSaveClipboard = New System.Windows.Forms.Button()
        Me.btnPasteClipboard = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDestination = New System.Windows.Forms.ComboBox()
        Me.cmbPrinters = New System.Windows.Forms.ComboBox()
        Me.lFormat = New System.Windows.Forms.Label()
        Me.cmbFormat = New System.Windows.Forms.ComboBox()
        Me.lOutput = New System.Windows.Forms.Label()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.gbEmail = New System.Windows.Forms.GroupBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lMessage = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lSubject = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.lFrom = New System.Windows.Forms.Label()
        Me.txtBCC = New System.Windows.Forms.TextBox()
        Me.lBCC = New System.Windows.Forms.Label()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.lCC = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.lTo = New System.Windows.Forms.Label()
        Me.btnEditBurst = New System.Windows.Forms.Button()
        Me.btnWorkGroup = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lWorkGroup = New System.Windows.Forms.Label()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.cmbWizard = New System.Windows.Forms.ComboBox()
        Me.cmbEncryption = New System.Windows.Forms.ComboBox()
        Me.lEncryption = New System.Windows.Forms.Label()
        Me.gbEmail.SuspendLayout()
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
        'btnFind
        '
        Me.btnFind.Image = CType(resources.GetObject("btnFind.Image"), System.Drawing.Image)
        Me.btnFind.Location = New System.Drawing.Point(190, 19)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(37, 23)
        Me.btnFind.TabIndex = 15
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(84, 19)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 17
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(344, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(409, 20)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 21
        Me.lApplication.Text = " "
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(601, 249)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(601, 290)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 23
        Me.btnExit.Text = "Close"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "FileName"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(84, 58)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(241, 23)
        Me.lScheduleName.TabIndex = 26
        Me.lScheduleName.Text = " "
        '
        'lFileName
        '
        Me.lFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lFileName.Location = New System.Drawing.Point(84, 92)
        Me.lFileName.Name = "lFileName"
        Me.lFileName.Size = New System.Drawing.Size(468, 23)
        Me.lFileName.TabIndex = 27
        Me.lFileName.Text = " "
        '
        'btnSaveClipboard
        '
        Me.btnSaveClipboard.Location = New System.Drawing.Point(601, 98)
        Me.btnSaveClipboard.Name = "btnSaveClipboard"
        Me.btnSaveClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnSaveClipboard.TabIndex = 40
        Me.btnSaveClipboard.Text = "Copy to Clipboard"
        Me.btnSaveClipboard.UseVisualStyleBackColor = True
        '
        'btnPasteClipboard
        '
        Me.btnPasteClipboard.Location = New System.Drawing.Point(601, 139)
        Me.btnPasteClipboard.Name = "btnPasteClipboard"
        Me.btnPasteClipboard.Size = New System.Drawing.Size(75, 35)
        Me.btnPasteClipboard.TabIndex = 41
        Me.btnPasteClipboard.Text = "Paste from Clipboard"
        Me.btnPasteClipboard.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Destination"
        '
        'cmbDestination
        '
        Me.cmbDestination.FormattingEnabled = True
        Me.cmbDestination.Location = New System.Drawing.Point(84, 126)
        Me.cmbDestination.Name = "cmbDestination"
        Me.cmbDestination.Size = New System.Drawing.Size(143, 21)
        Me.cmbDestination.TabIndex = 43
        '
        'cmbPrinters
        '
        Me.cmbPrinters.FormattingEnabled = True
        Me.cmbPrinters.Location = New System.Drawing.Point(233, 129)
        Me.cmbPrinters.Name = "cmbPrinters"
        Me.cmbPrinters.Size = New System.Drawing.Size(225, 21)
        Me.cmbPrinters.TabIndex = 44
        '
        'lFormat
        '
        Me.lFormat.AutoSize = True
        Me.lFormat.Location = New System.Drawing.Point(12, 159)
        Me.lFormat.Name = "lFormat"
        Me.lFormat.Size = New System.Drawing.Size(39, 13)
        Me.lFormat.TabIndex = 45
        Me.lFormat.Text = "Format"
        '
        'cmbFormat
        '
        Me.cmbFormat.FormattingEnabled = True
        Me.cmbFormat.Location = New System.Drawing.Point(84, 159)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(143, 21)
        Me.cmbFormat.TabIndex = 46
        '
        'lOutput
        '
        Me.lOutput.AutoSize = True
        Me.lOutput.Location = New System.Drawing.Point(12, 188)
        Me.lOutput.Name = "lOutput"
        Me.lOutput.Size = New System.Drawing.Size(39, 13)
        Me.lOutput.TabIndex = 47
        Me.lOutput.Text = "Output"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(84, 190)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(468, 20)
        Me.txtOutput.TabIndex = 48
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(558, 188)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowse.TabIndex = 49
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'gbEmail
        '
        Me.gbEmail.Controls.Add(Me.txtMessage)
        Me.gbEmail.Controls.Add(Me.lMessage)
        Me.gbEmail.Controls.Add(Me.txtSubject)
        Me.gbEmail.Controls.Add(Me.lSubject)
        Me.gbEmail.Controls.Add(Me.txtFrom)
        Me.gbEmail.Controls.Add(Me.lFrom)
        Me.gbEmail.Controls.Add(Me.txtBCC)
        Me.gbEmail.Controls.Add(Me.lBCC)
        Me.gbEmail.Controls.Add(Me.txtCC)
        Me.gbEmail.Controls.Add(Me.lCC)
        Me.gbEmail.Controls.Add(Me.txtTo)
        Me.gbEmail.Controls.Add(Me.lTo)
        Me.gbEmail.Location = New System.Drawing.Point(12, 249)
        Me.gbEmail.Name = "gbEmail"
        Me.gbEmail.Size = New System.Drawing.Size(556, 313)
        Me.gbEmail.TabIndex = 62
        Me.gbEmail.TabStop = False
        Me.gbEmail.Text = "Email Settings"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(72, 155)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(468, 137)
        Me.txtMessage.TabIndex = 62
        '
        'lMessage
        '
        Me.lMessage.AutoSize = True
        Me.lMessage.Location = New System.Drawing.Point(16, 158)
        Me.lMessage.Name = "lMessage"
        Me.lMessage.Size = New System.Drawing.Size(50, 13)
        Me.lMessage.TabIndex = 61
        Me.lMessage.Text = "Message"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(72, 122)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(468, 20)
        Me.txtSubject.TabIndex = 60
        '
        'lSubject
        '
        Me.lSubject.AutoSize = True
        Me.lSubject.Location = New System.Drawing.Point(16, 122)
        Me.lSubject.Name = "lSubject"
        Me.lSubject.Size = New System.Drawing.Size(43, 13)
        Me.lSubject.TabIndex = 59
        Me.lSubject.Text = "Subject"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(72, 96)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(468, 20)
        Me.txtFrom.TabIndex = 58
        '
        'lFrom
        '
        Me.lFrom.AutoSize = True
        Me.lFrom.Location = New System.Drawing.Point(16, 96)
        Me.lFrom.Name = "lFrom"
        Me.lFrom.Size = New System.Drawing.Size(30, 13)
        Me.lFrom.TabIndex = 57
        Me.lFrom.Text = "From"
        '
        'txtBCC
        '
        Me.txtBCC.Location = New System.Drawing.Point(72, 69)
        Me.txtBCC.Name = "txtBCC"
        Me.txtBCC.Size = New System.Drawing.Size(468, 20)
        Me.txtBCC.TabIndex = 56
        '
        'lBCC
        '
        Me.lBCC.AutoSize = True
        Me.lBCC.Location = New System.Drawing.Point(16, 77)
        Me.lBCC.Name = "lBCC"
        Me.lBCC.Size = New System.Drawing.Size(28, 13)
        Me.lBCC.TabIndex = 55
        Me.lBCC.Text = "BCC"
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(72, 43)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(468, 20)
        Me.txtCC.TabIndex = 54
        '
        'lCC
        '
        Me.lCC.AutoSize = True
        Me.lCC.Location = New System.Drawing.Point(16, 46)
        Me.lCC.Name = "lCC"
        Me.lCC.Size = New System.Drawing.Size(21, 13)
        Me.lCC.TabIndex = 53
        Me.lCC.Text = "CC"
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(72, 18)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(468, 20)
        Me.txtTo.TabIndex = 52
        '
        'lTo
        '
        Me.lTo.AutoSize = True
        Me.lTo.Location = New System.Drawing.Point(16, 21)
        Me.lTo.Name = "lTo"
        Me.lTo.Size = New System.Drawing.Size(20, 13)
        Me.lTo.TabIndex = 51
        Me.lTo.Text = "To"
        '
        'btnEditBurst
        '
        Me.btnEditBurst.Location = New System.Drawing.Point(466, 129)
        Me.btnEditBurst.Name = "btnEditBurst"
        Me.btnEditBurst.Size = New System.Drawing.Size(86, 23)
        Me.btnEditBurst.TabIndex = 63
        Me.btnEditBurst.Text = "Edit Bursting"
        Me.btnEditBurst.UseVisualStyleBackColor = True
        '
        'btnWorkGroup
        '
        Me.btnWorkGroup.Location = New System.Drawing.Point(601, 57)
        Me.btnWorkGroup.Name = "btnWorkGroup"
        Me.btnWorkGroup.Size = New System.Drawing.Size(75, 35)
        Me.btnWorkGroup.TabIndex = 64
        Me.btnWorkGroup.Text = "Apply to WorkGroup"
        Me.btnWorkGroup.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(344, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "WorkGroup"
        '
        'lWorkGroup
        '
        Me.lWorkGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lWorkGroup.Location = New System.Drawing.Point(409, 57)
        Me.lWorkGroup.Name = "lWorkGroup"
        Me.lWorkGroup.Size = New System.Drawing.Size(143, 23)
        Me.lWorkGroup.TabIndex = 66
        Me.lWorkGroup.Text = " "
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(685, 22)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 67
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(558, 22)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 68
        '
        'cmbEncryption
        '
        Me.cmbEncryption.FormattingEnabled = True
        Me.cmbEncryption.Location = New System.Drawing.Point(87, 216)
        Me.cmbEncryption.Name = "cmbEncryption"
        Me.cmbEncryption.Size = New System.Drawing.Size(205, 21)
        Me.cmbEncryption.TabIndex = 70
        '
        'lEncryption
        '
        Me.lEncryption.AutoSize = True
        Me.lEncryption.Location = New System.Drawing.Point(15, 221)
        Me.lEncryption.Name = "lEncryption"
        Me.lEncryption.Size = New System.Drawing.Size(57, 13)
        Me.lEncryption.TabIndex = 69
        Me.lEncryption.Text = "Encryption"
        '
        'frmScheduleWhere
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(711, 593)
        Me.Controls.Add(Me.cmbEncryption)
        Me.Controls.Add(Me.lEncryption)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.lWorkGroup)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnWorkGroup)
        Me.Controls.Add(Me.btnEditBurst)
        Me.Controls.Add(Me.gbEmail)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.lOutput)
        Me.Controls.Add(Me.cmbFormat)
        Me.Controls.Add(Me.lFormat)
        Me.Controls.Add(Me.cmbPrinters)
        Me.Controls.Add(Me.cmbDestination)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnPasteClipboard)
        Me.Controls.Add(Me.btnSaveClipboard)
        Me.Controls.Add(Me.lFileName)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScheduleWhere"
        Me.Text = "ScheduleWhere"
        Me.gbEmail.ResumeLayout(False)
        Me.gbEmail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents lFileName As System.Windows.Forms.Label
    Friend WithEvents btnSaveClipboard As System.Windows.Forms.Button
    Friend WithEvents btnPasteClipboard As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDestination As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents lFormat As System.Windows.Forms.Label
    Friend WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lOutput As System.Windows.Forms.Label
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents gbEmail As System.Windows.Forms.GroupBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents lSubject As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lFrom As System.Windows.Forms.Label
    Friend WithEvents txtBCC As System.Windows.Forms.TextBox
    Friend WithEvents lBCC As System.Windows.Forms.Label
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents lCC As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents lTo As System.Windows.Forms.Label
    Friend WithEvents btnEditBurst As System.Windows.Forms.Button
    Friend WithEvents btnWorkGroup As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lWorkGroup As System.Windows.Forms.Label
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEncryption As System.Windows.Forms.ComboBox
    Friend WithEvents lEncryption As System.Windows.Forms.Label
End Class
