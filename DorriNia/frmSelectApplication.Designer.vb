<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectApplication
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectApplication))
        Me.btnViewer = New System.Windows.Forms.Button()
        Me.btnBurst = New System.Windows.Forms.Button()
        Me.btnSchedule = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnViewer
        '
        Me.btnViewer.Location = New System.Drawing.Point(96, 30)
        Me.btnViewer.Name = "btnViewer"
        Me.btnViewer.Size = New System.Drawing.Size(75, 23)
        Me.btnViewer.TabIndex = 0
        Me.btnViewer.Text = "Viewer"
        Me.btnViewer.UseVisualStyleBackColor = True
        '
        'btnBurst
        '
        Me.btnBurst.Location = New System.Drawing.Point(96, 76)
        Me.btnBurst.Name = "btnBurst"
        Me.btnBurst.Size = New System.Drawing.Size(75, 23)
        Me.btnBurst.TabIndex = 0
        Me.btnBurst.Text = "Bursting"
        Me.btnBurst.UseVisualStyleBackColor = True
        '
        'btnSchedule
        '
        Me.btnSchedule.Location = New System.Drawing.Point(96, 119)
        Me.btnSchedule.Name = "btnSchedule"
        Me.btnSchedule.Size = New System.Drawing.Size(75, 23)
        Me.btnSchedule.TabIndex = 0
        Me.btnSchedule.Text = "Scheduler"
        Me.btnSchedule.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(96, 212)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close All"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(96, 167)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(75, 23)
        Me.btnActivate.TabIndex = 0
        Me.btnActivate.Text = "Activation"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'frmSelectApplication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 267)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSchedule)
        Me.Controls.Add(Me.btnBurst)
        Me.Controls.Add(Me.btnViewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelectApplication"
        Me.Text = "Select Application"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnViewer As System.Windows.Forms.Button
    Friend WithEvents btnBurst As System.Windows.Forms.Button
    Friend WithEvents btnSchedule As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
End Class
