<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleProperties))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lScheduleID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtScheduleName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnBrowseFileName = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lApplication = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTagFile = New System.Windows.Forms.TextBox
        Me.btnBrowseTag = New System.Windows.Forms.Button
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lWorkGroup = New System.Windows.Forms.Label
        Me.cmbWorkGroup = New System.Windows.Forms.ComboBox
        Me.lTimeZone = New System.Windows.Forms.Label
        Me.cmbTimeZone = New System.Windows.Forms.ComboBox
        Me.cmbWizard = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Schedule ID"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(176, 17)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 1
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'txtScheduleName
        '
        Me.txtScheduleName.Location = New System.Drawing.Point(109, 51)
        Me.txtScheduleName.Name = "txtScheduleName"
        Me.txtScheduleName.Size = New System.Drawing.Size(565, 20)
        Me.txtScheduleName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "FileName"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(109, 79)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(565, 20)
        Me.txtFileName.TabIndex = 5
        '
        'btnBrowseFileName
        '
        Me.btnBrowseFileName.Location = New System.Drawing.Point(680, 79)
        Me.btnBrowseFileName.Name = "btnBrowseFileName"
        Me.btnBrowseFileName.Size = New System.Drawing.Size(33, 23)
        Me.btnBrowseFileName.TabIndex = 6
        Me.btnBrowseFileName.Text = "..."
        Me.btnBrowseFileName.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(364, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(429, 18)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 8
        Me.lApplication.Text = " "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 219)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(111, 216)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(565, 125)
        Me.txtDescription.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Tag File"
        '
        'txtTagFile
        '
        Me.txtTagFile.Location = New System.Drawing.Point(109, 112)
        Me.txtTagFile.Name = "txtTagFile"
        Me.txtTagFile.Size = New System.Drawing.Size(565, 20)
        Me.txtTagFile.TabIndex = 12
        '
        'btnBrowseTag
        '
        Me.btnBrowseTag.Location = New System.Drawing.Point(680, 110)
        Me.btnBrowseTag.Name = "btnBrowseTag"
        Me.btnBrowseTag.Size = New System.Drawing.Size(33, 23)
        Me.btnBrowseTag.TabIndex = 13
        Me.btnBrowseTag.Text = "..."
        Me.btnBrowseTag.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(109, 17)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(33, 23)
        Me.btnFirst.TabIndex = 14
        Me.btnFirst.Text = "|<"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(145, 17)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(25, 23)
        Me.btnPrevious.TabIndex = 15
        Me.btnPrevious.Text = "<"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(282, 18)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(32, 23)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(320, 18)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(28, 23)
        Me.btnLast.TabIndex = 17
        Me.btnLast.Text = ">|"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(728, 270)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(726, 318)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 19
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lWorkGroup
        '
        Me.lWorkGroup.AutoSize = True
        Me.lWorkGroup.Location = New System.Drawing.Point(28, 148)
        Me.lWorkGroup.Name = "lWorkGroup"
        Me.lWorkGroup.Size = New System.Drawing.Size(62, 13)
        Me.lWorkGroup.TabIndex = 20
        Me.lWorkGroup.Text = "WorkGroup"
        '
        'cmbWorkGroup
        '
        Me.cmbWorkGroup.FormattingEnabled = True
        Me.cmbWorkGroup.Location = New System.Drawing.Point(109, 145)
        Me.cmbWorkGroup.Name = "cmbWorkGroup"
        Me.cmbWorkGroup.Size = New System.Drawing.Size(205, 21)
        Me.cmbWorkGroup.TabIndex = 21
        '
        'lTimeZone
        '
        Me.lTimeZone.AutoSize = True
        Me.lTimeZone.Location = New System.Drawing.Point(28, 183)
        Me.lTimeZone.Name = "lTimeZone"
        Me.lTimeZone.Size = New System.Drawing.Size(55, 13)
        Me.lTimeZone.TabIndex = 22
        Me.lTimeZone.Text = "TimeZone"
        '
        'cmbTimeZone
        '
        Me.cmbTimeZone.FormattingEnabled = True
        Me.cmbTimeZone.Location = New System.Drawing.Point(109, 180)
        Me.cmbTimeZone.Name = "cmbTimeZone"
        Me.cmbTimeZone.Size = New System.Drawing.Size(205, 21)
        Me.cmbTimeZone.TabIndex = 23
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(680, 16)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 24
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(811, 17)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 25
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'frmScheduleProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 408)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.cmbTimeZone)
        Me.Controls.Add(Me.lTimeZone)
        Me.Controls.Add(Me.cmbWorkGroup)
        Me.Controls.Add(Me.lWorkGroup)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.btnBrowseTag)
        Me.Controls.Add(Me.txtTagFile)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnBrowseFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScheduleProperties"
        Me.Text = "Schedule Item Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFileName As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTagFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTag As System.Windows.Forms.Button
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lWorkGroup As System.Windows.Forms.Label
    Friend WithEvents cmbWorkGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lTimeZone As System.Windows.Forms.Label
    Friend WithEvents cmbTimeZone As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
End Class
