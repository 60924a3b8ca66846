<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleWhen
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.lScheduleID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lScheduleName = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lApplication = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbFrequency = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtScheduleDays = New System.Windows.Forms.TextBox
        Me.chkScheduled = New System.Windows.Forms.CheckBox
        Me.dtNextRun = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbCalendar = New System.Windows.Forms.ComboBox
        Me.lTimeZone = New System.Windows.Forms.Label
        Me.cmbTimeZone = New System.Windows.Forms.ComboBox
        Me.cmbWizard = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 18)
        Me.Label1.Name = "Label1"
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
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(176, 50)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(300, 23)
        Me.lScheduleName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(176, 83)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(200, 23)
        Me.lApplication.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Frequency"
        '
        'cmbFrequency
        '
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.FormattingEnabled = True
        Me.cmbFrequency.Location = New System.Drawing.Point(176, 117)
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.Size = New System.Drawing.Size(200, 21)
        Me.cmbFrequency.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Days (Mon;Fri; or 1;15)"
        '
        'txtScheduleDays
        '
        Me.txtScheduleDays.Location = New System.Drawing.Point(176, 150)
        Me.txtScheduleDays.Name = "txtScheduleDays"
        Me.txtScheduleDays.Size = New System.Drawing.Size(200, 20)
        Me.txtScheduleDays.TabIndex = 9
        '
        'chkScheduled
        '
        Me.chkScheduled.AutoSize = True
        Me.chkScheduled.Location = New System.Drawing.Point(28, 185)
        Me.chkScheduled.Name = "chkScheduled"
        Me.chkScheduled.TabIndex = 10
        Me.chkScheduled.Text = "Next Run"
        Me.chkScheduled.UseVisualStyleBackColor = True
        '
        'dtNextRun
        '
        Me.dtNextRun.CustomFormat = "dd-MMM-yyyy HH:mm"
        Me.dtNextRun.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNextRun.Location = New System.Drawing.Point(176, 183)
        Me.dtNextRun.Name = "dtNextRun"
        Me.dtNextRun.Size = New System.Drawing.Size(200, 20)
        Me.dtNextRun.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 219)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Custom Calendar"
        '
        'cmbCalendar
        '
        Me.cmbCalendar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalendar.FormattingEnabled = True
        Me.cmbCalendar.Location = New System.Drawing.Point(176, 216)
        Me.cmbCalendar.Name = "cmbCalendar"
        Me.cmbCalendar.Size = New System.Drawing.Size(200, 21)
        Me.cmbCalendar.TabIndex = 13
        '
        'lTimeZone
        '
        Me.lTimeZone.AutoSize = True
        Me.lTimeZone.Location = New System.Drawing.Point(28, 252)
        Me.lTimeZone.Name = "lTimeZone"
        Me.lTimeZone.TabIndex = 14
        Me.lTimeZone.Text = "Time Zone"
        '
        'cmbTimeZone
        '
        Me.cmbTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeZone.FormattingEnabled = True
        Me.cmbTimeZone.Location = New System.Drawing.Point(176, 249)
        Me.cmbTimeZone.Name = "cmbTimeZone"
        Me.cmbTimeZone.Size = New System.Drawing.Size(200, 21)
        Me.cmbTimeZone.TabIndex = 15
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(420, 16)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 16
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(551, 17)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 17
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(420, 280)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(500, 280)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 19
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmScheduleWhen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.cmbTimeZone)
        Me.Controls.Add(Me.lTimeZone)
        Me.Controls.Add(Me.cmbCalendar)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtNextRun)
        Me.Controls.Add(Me.chkScheduled)
        Me.Controls.Add(Me.txtScheduleDays)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbFrequency)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmScheduleWhen"
        Me.Text = "When"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleDays As System.Windows.Forms.TextBox
    Friend WithEvents chkScheduled As System.Windows.Forms.CheckBox
    Friend WithEvents dtNextRun As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbCalendar As System.Windows.Forms.ComboBox
    Friend WithEvents lTimeZone As System.Windows.Forms.Label
    Friend WithEvents cmbTimeZone As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
