Namespace AlraTro
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmSplash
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
            Me.lTitle = New System.Windows.Forms.Label()
            Me.lMessage = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'lTitle
            '
            Me.lTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
            Me.lTitle.Location = New System.Drawing.Point(12, 12)
            Me.lTitle.Name = "lTitle"
            Me.lTitle.Size = New System.Drawing.Size(376, 24)
            Me.lTitle.TabIndex = 0
            Me.lTitle.Text = "AlraTro Explorer"
            '
            'lMessage
            '
            Me.lMessage.Location = New System.Drawing.Point(12, 48)
            Me.lMessage.Name = "lMessage"
            Me.lMessage.Size = New System.Drawing.Size(376, 52)
            Me.lMessage.TabIndex = 1
            '
            'frmSplash
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(400, 112)
            Me.ControlBox = False
            Me.Controls.Add(Me.lMessage)
            Me.Controls.Add(Me.lTitle)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "frmSplash"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "AlraTro Explorer"
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents lTitle As System.Windows.Forms.Label
        Friend WithEvents lMessage As System.Windows.Forms.Label
    End Class
End Namespace
