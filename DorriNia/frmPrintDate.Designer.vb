<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDate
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
        Me.chkSetDate = New System.Windows.Forms.CheckBox
        Me.cmbPrintDate = New System.Windows.Forms.ComboBox
        Me.dtPrintDate = New System.Windows.Forms.DateTimePicker
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkSetDate
        '
        Me.chkSetDate.AutoSize = True
        Me.chkSetDate.Location = New System.Drawing.Point(26, 13)
        Me.chkSetDate.Name = "chkSetDate"
        Me.chkSetDate.Size = New System.Drawing.Size(155, 17)
        Me.chkSetDate.TabIndex = 0
        Me.chkSetDate.Text = "Use Current Date and Time"
        Me.chkSetDate.UseVisualStyleBackColor = True
        '
        'cmbPrintDate
        '
        Me.cmbPrintDate.FormattingEnabled = True
        Me.cmbPrintDate.Location = New System.Drawing.Point(26, 45)
        Me.cmbPrintDate.Name = "cmbPrintDate"
        Me.cmbPrintDate.Size = New System.Drawing.Size(155, 21)
        Me.cmbPrintDate.TabIndex = 1
        '
        'dtPrintDate
        '
        Me.dtPrintDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtPrintDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPrintDate.Location = New System.Drawing.Point(26, 81)
        Me.dtPrintDate.Name = "dtPrintDate"
        Me.dtPrintDate.Size = New System.Drawing.Size(155, 20)
        Me.dtPrintDate.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(214, 45)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(214, 82)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmPrintDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 136)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dtPrintDate)
        Me.Controls.Add(Me.cmbPrintDate)
        Me.Controls.Add(Me.chkSetDate)
        Me.Name = "frmPrintDate"
        Me.Text = "PrintDate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSetDate As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPrintDate As System.Windows.Forms.ComboBox
    Friend WithEvents dtPrintDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
