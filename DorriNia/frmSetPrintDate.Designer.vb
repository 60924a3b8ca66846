<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetPrintDate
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
        Me.dtpSetDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDateOption = New System.Windows.Forms.ComboBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.dtpSetTime = New System.Windows.Forms.DateTimePicker
        Me.btnZero = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dtpSetDate
        '
        Me.dtpSetDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSetDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSetDate.Location = New System.Drawing.Point(127, 72)
        Me.dtpSetDate.Name = "dtpSetDate"
        Me.dtpSetDate.Size = New System.Drawing.Size(112, 20)
        Me.dtpSetDate.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Set Print Date To"
        '
        'cmbDateOption
        '
        Me.cmbDateOption.FormattingEnabled = True
        Me.cmbDateOption.Location = New System.Drawing.Point(127, 21)
        Me.cmbDateOption.Name = "cmbDateOption"
        Me.cmbDateOption.Size = New System.Drawing.Size(221, 21)
        Me.cmbDateOption.TabIndex = 2
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(377, 114)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(377, 152)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dtpSetTime
        '
        Me.dtpSetTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpSetTime.Location = New System.Drawing.Point(245, 71)
        Me.dtpSetTime.Name = "dtpSetTime"
        Me.dtpSetTime.Size = New System.Drawing.Size(103, 20)
        Me.dtpSetTime.TabIndex = 5
        '
        'btnZero
        '
        Me.btnZero.Location = New System.Drawing.Point(377, 72)
        Me.btnZero.Name = "btnZero"
        Me.btnZero.Size = New System.Drawing.Size(75, 23)
        Me.btnZero.TabIndex = 6
        Me.btnZero.Text = "Set to 00:00"
        Me.btnZero.UseVisualStyleBackColor = True
        '
        'frmSetPrintDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 203)
        Me.Controls.Add(Me.btnZero)
        Me.Controls.Add(Me.dtpSetTime)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.cmbDateOption)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpSetDate)
        Me.Name = "frmSetPrintDate"
        Me.Text = "frmSetPrintDate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpSetDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDateOption As System.Windows.Forms.ComboBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dtpSetTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnZero As System.Windows.Forms.Button
End Class
