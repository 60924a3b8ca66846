<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorySettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorySettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udKeepDays = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udProcessDays = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtNextRun = New System.Windows.Forms.DateTimePicker()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.udKeepDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udProcessDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Keep history for (days, 0 = always)"
        '
        'udKeepDays
        '
        Me.udKeepDays.Location = New System.Drawing.Point(230, 12)
        Me.udKeepDays.Name = "udKeepDays"
        Me.udKeepDays.Size = New System.Drawing.Size(80, 20)
        Me.udKeepDays.TabIndex = 1
        Me.udKeepDays.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Clean up every (days)"
        '
        'udProcessDays
        '
        Me.udProcessDays.Location = New System.Drawing.Point(230, 38)
        Me.udProcessDays.Name = "udProcessDays"
        Me.udProcessDays.Size = New System.Drawing.Size(80, 20)
        Me.udProcessDays.TabIndex = 3
        Me.udProcessDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Next clean-up"
        '
        'dtNextRun
        '
        Me.dtNextRun.Location = New System.Drawing.Point(230, 64)
        Me.dtNextRun.Name = "dtNextRun"
        Me.dtNextRun.Size = New System.Drawing.Size(160, 20)
        Me.dtNextRun.TabIndex = 5
        Me.dtNextRun.CustomFormat = "dd-MMM-yyyy HH:mm"
        Me.dtNextRun.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(410, 10)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(410, 39)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(95, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmHistorySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 100)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dtNextRun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.udProcessDays)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.udKeepDays)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHistorySettings"
        Me.Text = "History Settings"
        CType(Me.udKeepDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udProcessDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udKeepDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udProcessDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtNextRun As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
