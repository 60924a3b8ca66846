<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendReport))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCC = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBCC = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbFormat = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lMsg = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTagFile = New System.Windows.Forms.TextBox
        Me.btnBrowseTag = New System.Windows.Forms.Button
        Me.ChkProcessReport = New System.Windows.Forms.CheckBox
        Me.btnBrowseAttach = New System.Windows.Forms.Button
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkInBody = New System.Windows.Forms.CheckBox
        Me.lEncryption = New System.Windows.Forms.Label
        Me.cmbEncryption = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "To"
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(67, 38)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(503, 20)
        Me.txtTo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CC"
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(67, 61)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(502, 20)
        Me.txtCC.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "BCC"
        '
        'txtBCC
        '
        Me.txtBCC.Location = New System.Drawing.Point(67, 84)
        Me.txtBCC.Name = "txtBCC"
        Me.txtBCC.Size = New System.Drawing.Size(503, 20)
        Me.txtBCC.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Subject"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(67, 107)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(503, 20)
        Me.txtSubject.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Format"
        '
        'cmbFormat
        '
        Me.cmbFormat.FormattingEnabled = True
        Me.cmbFormat.Location = New System.Drawing.Point(67, 151)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(193, 21)
        Me.cmbFormat.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "FileName"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(68, 179)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(501, 20)
        Me.txtFileName.TabIndex = 10
        '
        'lMsg
        '
        Me.lMsg.AutoSize = True
        Me.lMsg.Location = New System.Drawing.Point(7, 238)
        Me.lMsg.Name = "lMsg"
        Me.lMsg.Size = New System.Drawing.Size(50, 13)
        Me.lMsg.TabIndex = 11
        Me.lMsg.Text = "Message"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(67, 235)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(503, 190)
        Me.txtMessage.TabIndex = 12
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(584, 15)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 13
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(584, 61)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Tag File"
        '
        'txtTagFile
        '
        Me.txtTagFile.Location = New System.Drawing.Point(68, 130)
        Me.txtTagFile.Name = "txtTagFile"
        Me.txtTagFile.Size = New System.Drawing.Size(501, 20)
        Me.txtTagFile.TabIndex = 16
        '
        'btnBrowseTag
        '
        Me.btnBrowseTag.Location = New System.Drawing.Point(576, 125)
        Me.btnBrowseTag.Name = "btnBrowseTag"
        Me.btnBrowseTag.Size = New System.Drawing.Size(27, 23)
        Me.btnBrowseTag.TabIndex = 17
        Me.btnBrowseTag.Text = "..."
        Me.btnBrowseTag.UseVisualStyleBackColor = True
        '
        'ChkProcessReport
        '
        Me.ChkProcessReport.AutoSize = True
        Me.ChkProcessReport.Location = New System.Drawing.Point(409, 155)
        Me.ChkProcessReport.Name = "ChkProcessReport"
        Me.ChkProcessReport.Size = New System.Drawing.Size(160, 17)
        Me.ChkProcessReport.TabIndex = 18
        Me.ChkProcessReport.Text = "Process Report From Viewer"
        Me.ChkProcessReport.UseVisualStyleBackColor = True
        '
        'btnBrowseAttach
        '
        Me.btnBrowseAttach.Location = New System.Drawing.Point(576, 177)
        Me.btnBrowseAttach.Name = "btnBrowseAttach"
        Me.btnBrowseAttach.Size = New System.Drawing.Size(27, 23)
        Me.btnBrowseAttach.TabIndex = 17
        Me.btnBrowseAttach.Text = "..."
        Me.btnBrowseAttach.UseVisualStyleBackColor = True
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(67, 17)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(503, 20)
        Me.txtFrom.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "From"
        '
        'chkInBody
        '
        Me.chkInBody.AutoSize = True
        Me.chkInBody.Location = New System.Drawing.Point(275, 154)
        Me.chkInBody.Name = "chkInBody"
        Me.chkInBody.Size = New System.Drawing.Size(84, 17)
        Me.chkInBody.TabIndex = 21
        Me.chkInBody.Text = "As Message"
        Me.chkInBody.UseVisualStyleBackColor = True
        '
        'lEncryption
        '
        Me.lEncryption.AutoSize = True
        Me.lEncryption.Location = New System.Drawing.Point(11, 208)
        Me.lEncryption.Name = "lEncryption"
        Me.lEncryption.Size = New System.Drawing.Size(57, 13)
        Me.lEncryption.TabIndex = 8
        Me.lEncryption.Text = "Endryption"
        '
        'cmbEncryption
        '
        Me.cmbEncryption.FormattingEnabled = True
        Me.cmbEncryption.Location = New System.Drawing.Point(68, 205)
        Me.cmbEncryption.Name = "cmbEncryption"
        Me.cmbEncryption.Size = New System.Drawing.Size(192, 21)
        Me.cmbEncryption.TabIndex = 22
        '
        'frmSendReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 473)
        Me.Controls.Add(Me.cmbEncryption)
        Me.Controls.Add(Me.chkInBody)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.ChkProcessReport)
        Me.Controls.Add(Me.btnBrowseAttach)
        Me.Controls.Add(Me.btnBrowseTag)
        Me.Controls.Add(Me.txtTagFile)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.lMsg)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.cmbFormat)
        Me.Controls.Add(Me.lEncryption)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBCC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendReport"
        Me.Text = "Send Report via Email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBCC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lMsg As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTagFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTag As System.Windows.Forms.Button
    Friend WithEvents ChkProcessReport As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseAttach As System.Windows.Forms.Button
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkInBody As System.Windows.Forms.CheckBox
    Friend WithEvents lEncryption As System.Windows.Forms.Label
    Friend WithEvents cmbEncryption As System.Windows.Forms.ComboBox
End Class
