<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleWhereDisk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScheduleWhereDisk))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lScheduleID = New System.Windows.Forms.Label()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lApplication = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lScheduleName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAction = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFileFrom = New System.Windows.Forms.TextBox()
        Me.lFileTo = New System.Windows.Forms.Label()
        Me.txtFileTo = New System.Windows.Forms.TextBox()
        Me.cmbCopyRule = New System.Windows.Forms.ComboBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnBrowseTo = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Schedule ID"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(93, 17)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 18
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnFind
        '
        Me.btnFind.Image = CType(resources.GetObject("btnFind.Image"), System.Drawing.Image)
        Me.btnFind.Location = New System.Drawing.Point(199, 13)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(37, 23)
        Me.btnFind.TabIndex = 19
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(354, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(419, 18)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 22)
        Me.lApplication.TabIndex = 22
        Me.lApplication.Text = " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Name"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(94, 56)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(468, 23)
        Me.lScheduleName.TabIndex = 44
        Me.lScheduleName.Text = " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Action"
        '
        'cmbAction
        '
        Me.cmbAction.FormattingEnabled = True
        Me.cmbAction.Location = New System.Drawing.Point(93, 88)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(143, 21)
        Me.cmbAction.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "FileName"
        '
        'txtFileFrom
        '
        Me.txtFileFrom.Location = New System.Drawing.Point(93, 121)
        Me.txtFileFrom.Name = "txtFileFrom"
        Me.txtFileFrom.Size = New System.Drawing.Size(469, 20)
        Me.txtFileFrom.TabIndex = 48
        '
        'lFileTo
        '
        Me.lFileTo.AutoSize = True
        Me.lFileTo.Location = New System.Drawing.Point(21, 154)
        Me.lFileTo.Name = "lFileTo"
        Me.lFileTo.Size = New System.Drawing.Size(20, 13)
        Me.lFileTo.TabIndex = 49
        Me.lFileTo.Text = "To"
        '
        'txtFileTo
        '
        Me.txtFileTo.Location = New System.Drawing.Point(93, 147)
        Me.txtFileTo.Name = "txtFileTo"
        Me.txtFileTo.Size = New System.Drawing.Size(469, 20)
        Me.txtFileTo.TabIndex = 50
        '
        'cmbCopyRule
        '
        Me.cmbCopyRule.FormattingEnabled = True
        Me.cmbCopyRule.Location = New System.Drawing.Point(609, 146)
        Me.cmbCopyRule.Name = "cmbCopyRule"
        Me.cmbCopyRule.Size = New System.Drawing.Size(121, 21)
        Me.cmbCopyRule.TabIndex = 51
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(568, 119)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowse.TabIndex = 52
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnBrowseTo
        '
        Me.btnBrowseTo.Location = New System.Drawing.Point(568, 145)
        Me.btnBrowseTo.Name = "btnBrowseTo"
        Me.btnBrowseTo.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowseTo.TabIndex = 53
        Me.btnBrowseTo.Text = "..."
        Me.btnBrowseTo.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(635, 191)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 54
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(635, 227)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 55
        Me.btnExit.Text = "Close"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmScheduleWhereDisk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 262)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnBrowseTo)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.cmbCopyRule)
        Me.Controls.Add(Me.txtFileTo)
        Me.Controls.Add(Me.lFileTo)
        Me.Controls.Add(Me.txtFileFrom)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbAction)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScheduleWhereDisk"
        Me.Text = "frmScheduleWhereDisk"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFileFrom As System.Windows.Forms.TextBox
    Friend WithEvents lFileTo As System.Windows.Forms.Label
    Friend WithEvents txtFileTo As System.Windows.Forms.TextBox
    Friend WithEvents cmbCopyRule As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnBrowseTo As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
