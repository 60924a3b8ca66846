<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMappedDrive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMappedDrive))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lScheduleID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lApplication = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lScheduleName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbMaps = New System.Windows.Forms.ComboBox()
        Me.txtMap = New System.Windows.Forms.TextBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Schedule ID"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(117, 19)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 2
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(328, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(393, 19)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 9
        Me.lApplication.Text = " "
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(550, 98)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(550, 211)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 20
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Name"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(117, 56)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(419, 23)
        Me.lScheduleName.TabIndex = 28
        Me.lScheduleName.Text = " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Current Settings"
        '
        'cmbMaps
        '
        Me.cmbMaps.FormattingEnabled = True
        Me.cmbMaps.Location = New System.Drawing.Point(117, 97)
        Me.cmbMaps.Name = "cmbMaps"
        Me.cmbMaps.Size = New System.Drawing.Size(59, 21)
        Me.cmbMaps.TabIndex = 31
        '
        'txtMap
        '
        Me.txtMap.Location = New System.Drawing.Point(197, 98)
        Me.txtMap.Name = "txtMap"
        Me.txtMap.Size = New System.Drawing.Size(339, 20)
        Me.txtMap.TabIndex = 32
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(550, 127)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 33
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lStatus
        '
        Me.lStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lStatus.Location = New System.Drawing.Point(114, 137)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(422, 116)
        Me.lStatus.TabIndex = 34
        Me.lStatus.Text = "Label5"
        '
        'frmMappedDrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 262)
        Me.Controls.Add(Me.lStatus)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.txtMap)
        Me.Controls.Add(Me.cmbMaps)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMappedDrive"
        Me.Text = "Mapped Drives"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbMaps As System.Windows.Forms.ComboBox
    Friend WithEvents txtMap As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lStatus As System.Windows.Forms.Label
End Class
