<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleFilter))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCreated = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblModified = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRecordSelection = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnParameters = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnOLE = New System.Windows.Forms.Button
        Me.chkRPTR = New System.Windows.Forms.CheckBox
        Me.txtGroupSelection = New System.Windows.Forms.TextBox
        Me.txtDataSelection = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lApplication = New System.Windows.Forms.Label
        Me.chkRecordSelection = New System.Windows.Forms.CheckBox
        Me.chkGroupSelection = New System.Windows.Forms.CheckBox
        Me.chkDataSelection = New System.Windows.Forms.CheckBox
        Me.cmbWizard = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.lScheduleID = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report File"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(85, 21)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(440, 20)
        Me.txtFileName.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(542, 19)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(33, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Created"
        '
        'lblCreated
        '
        Me.lblCreated.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreated.Location = New System.Drawing.Point(91, 54)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(119, 13)
        Me.lblCreated.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(229, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Modified"
        '
        'lblModified
        '
        Me.lblModified.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModified.Location = New System.Drawing.Point(279, 53)
        Me.lblModified.Name = "lblModified"
        Me.lblModified.Size = New System.Drawing.Size(119, 13)
        Me.lblModified.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Comments"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(91, 81)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(711, 111)
        Me.txtComments.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 26)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Record" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selection"
        '
        'txtRecordSelection
        '
        Me.txtRecordSelection.Location = New System.Drawing.Point(91, 198)
        Me.txtRecordSelection.Multiline = True
        Me.txtRecordSelection.Name = "txtRecordSelection"
        Me.txtRecordSelection.Size = New System.Drawing.Size(711, 71)
        Me.txtRecordSelection.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 437)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 26)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Database" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tables"
        '
        'lblDatabase
        '
        Me.lblDatabase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabase.Location = New System.Drawing.Point(91, 437)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(711, 65)
        Me.lblDatabase.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(811, 443)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnParameters
        '
        Me.btnParameters.Location = New System.Drawing.Point(811, 107)
        Me.btnParameters.Name = "btnParameters"
        Me.btnParameters.Size = New System.Drawing.Size(75, 23)
        Me.btnParameters.TabIndex = 6
        Me.btnParameters.Text = "Parameters"
        Me.btnParameters.UseVisualStyleBackColor = True
        Me.btnParameters.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(811, 472)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOLE
        '
        Me.btnOLE.Location = New System.Drawing.Point(811, 136)
        Me.btnOLE.Name = "btnOLE"
        Me.btnOLE.Size = New System.Drawing.Size(75, 23)
        Me.btnOLE.TabIndex = 8
        Me.btnOLE.Text = "OLE Objects"
        Me.btnOLE.UseVisualStyleBackColor = True
        Me.btnOLE.Visible = False
        '
        'chkRPTR
        '
        Me.chkRPTR.AutoSize = True
        Me.chkRPTR.Enabled = False
        Me.chkRPTR.Location = New System.Drawing.Point(445, 50)
        Me.chkRPTR.Name = "chkRPTR"
        Me.chkRPTR.Size = New System.Drawing.Size(115, 17)
        Me.chkRPTR.TabIndex = 9
        Me.chkRPTR.Text = "RPTR (Read Only)"
        Me.chkRPTR.UseVisualStyleBackColor = True
        '
        'txtGroupSelection
        '
        Me.txtGroupSelection.Location = New System.Drawing.Point(91, 275)
        Me.txtGroupSelection.Multiline = True
        Me.txtGroupSelection.Name = "txtGroupSelection"
        Me.txtGroupSelection.Size = New System.Drawing.Size(711, 76)
        Me.txtGroupSelection.TabIndex = 4
        '
        'txtDataSelection
        '
        Me.txtDataSelection.Location = New System.Drawing.Point(91, 357)
        Me.txtDataSelection.Multiline = True
        Me.txtDataSelection.Name = "txtDataSelection"
        Me.txtDataSelection.Size = New System.Drawing.Size(711, 76)
        Me.txtDataSelection.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 278)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 26)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Group " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selection"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Saved Data"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(581, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "ScheduleID"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(659, 44)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 11
        Me.lApplication.Text = " "
        '
        'chkRecordSelection
        '
        Me.chkRecordSelection.AutoSize = True
        Me.chkRecordSelection.Location = New System.Drawing.Point(811, 201)
        Me.chkRecordSelection.Name = "chkRecordSelection"
        Me.chkRecordSelection.Size = New System.Drawing.Size(57, 17)
        Me.chkRecordSelection.TabIndex = 12
        Me.chkRecordSelection.Text = "Modify"
        Me.chkRecordSelection.UseVisualStyleBackColor = True
        '
        'chkGroupSelection
        '
        Me.chkGroupSelection.AutoSize = True
        Me.chkGroupSelection.Location = New System.Drawing.Point(811, 278)
        Me.chkGroupSelection.Name = "chkGroupSelection"
        Me.chkGroupSelection.Size = New System.Drawing.Size(57, 17)
        Me.chkGroupSelection.TabIndex = 12
        Me.chkGroupSelection.Text = "Modify"
        Me.chkGroupSelection.UseVisualStyleBackColor = True
        '
        'chkDataSelection
        '
        Me.chkDataSelection.AutoSize = True
        Me.chkDataSelection.Location = New System.Drawing.Point(811, 357)
        Me.chkDataSelection.Name = "chkDataSelection"
        Me.chkDataSelection.Size = New System.Drawing.Size(57, 17)
        Me.chkDataSelection.TabIndex = 12
        Me.chkDataSelection.Text = "Modify"
        Me.chkDataSelection.UseVisualStyleBackColor = True
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(811, 20)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 25
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(938, 20)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 26
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(581, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Application"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(659, 18)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(143, 23)
        Me.lScheduleID.TabIndex = 11
        Me.lScheduleID.Text = " "
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(811, 81)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 27
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'frmScheduleFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 511)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.chkDataSelection)
        Me.Controls.Add(Me.chkGroupSelection)
        Me.Controls.Add(Me.chkRecordSelection)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkRPTR)
        Me.Controls.Add(Me.btnOLE)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnParameters)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtDataSelection)
        Me.Controls.Add(Me.txtGroupSelection)
        Me.Controls.Add(Me.txtRecordSelection)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.lblModified)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.lblCreated)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScheduleFilter"
        Me.Text = "Schedule Filters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblModified As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRecordSelection As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnParameters As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOLE As System.Windows.Forms.Button
    Friend WithEvents chkRPTR As System.Windows.Forms.CheckBox
    Friend WithEvents txtGroupSelection As System.Windows.Forms.TextBox
    Friend WithEvents txtDataSelection As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents chkRecordSelection As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupSelection As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataSelection As System.Windows.Forms.CheckBox
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
End Class
