<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailImage
    Inherits DocuproFormTemplate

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
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMaxMessageSize = New System.Windows.Forms.ComboBox()
        Me.lblMaxMessageSize = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.SendProgress = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.SinglePdfCheckBox = New System.Windows.Forms.CheckBox()
        Me.ImageRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.PageRangeTextBox = New System.Windows.Forms.TextBox()
        Me.ImageRangeLabel = New System.Windows.Forms.Label()
        Me.PageRangeRadioButton = New System.Windows.Forms.RadioButton()
        Me.CurrentPageRadioButton = New System.Windows.Forms.RadioButton()
        Me.AllPagesRadioButton = New System.Windows.Forms.RadioButton()
        Me.MailOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.CcButton = New System.Windows.Forms.Button()
        Me.CcTextBox = New System.Windows.Forms.TextBox()
        Me.BccButton = New System.Windows.Forms.Button()
        Me.BccTextBox = New System.Windows.Forms.TextBox()
        Me.ImageRangeGroupBox.SuspendLayout()
        Me.MailOptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(327, 389)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(408, 389)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(77, 14)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(406, 20)
        Me.txtTo.TabIndex = 0
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(77, 102)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(406, 20)
        Me.txtSubject.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Subject:"
        '
        'btnTo
        '
        Me.btnTo.Location = New System.Drawing.Point(12, 12)
        Me.btnTo.Name = "btnTo"
        Me.btnTo.Size = New System.Drawing.Size(59, 23)
        Me.btnTo.TabIndex = 9
        Me.btnTo.Text = "To..."
        Me.btnTo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Body:"
        '
        'cboMaxMessageSize
        '
        Me.cboMaxMessageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxMessageSize.FormattingEnabled = True
        Me.cboMaxMessageSize.Location = New System.Drawing.Point(20, 38)
        Me.cboMaxMessageSize.Name = "cboMaxMessageSize"
        Me.cboMaxMessageSize.Size = New System.Drawing.Size(187, 21)
        Me.cboMaxMessageSize.TabIndex = 0
        '
        'lblMaxMessageSize
        '
        Me.lblMaxMessageSize.AutoSize = True
        Me.lblMaxMessageSize.Location = New System.Drawing.Point(17, 22)
        Me.lblMaxMessageSize.Name = "lblMaxMessageSize"
        Me.lblMaxMessageSize.Size = New System.Drawing.Size(177, 13)
        Me.lblMaxMessageSize.TabIndex = 3
        Me.lblMaxMessageSize.Text = "Send multiple emails if size exceeds:"
        '
        'txtBody
        '
        Me.txtBody.Location = New System.Drawing.Point(77, 132)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBody.Size = New System.Drawing.Size(406, 84)
        Me.txtBody.TabIndex = 4
        '
        'SendProgress
        '
        Me.SendProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SendProgress.Location = New System.Drawing.Point(147, 389)
        Me.SendProgress.Name = "SendProgress"
        Me.SendProgress.Size = New System.Drawing.Size(150, 23)
        Me.SendProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.SendProgress.TabIndex = 6
        Me.SendProgress.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(12, 394)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(100, 13)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "Sending message..."
        Me.lblStatus.Visible = False
        '
        'SinglePdfCheckBox
        '
        Me.SinglePdfCheckBox.AutoSize = True
        Me.SinglePdfCheckBox.Location = New System.Drawing.Point(21, 70)
        Me.SinglePdfCheckBox.Name = "SinglePdfCheckBox"
        Me.SinglePdfCheckBox.Size = New System.Drawing.Size(174, 17)
        Me.SinglePdfCheckBox.TabIndex = 1
        Me.SinglePdfCheckBox.Text = "Send documents as single PDF"
        Me.SinglePdfCheckBox.UseVisualStyleBackColor = True
        '
        'ImageRangeGroupBox
        '
        Me.ImageRangeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageRangeGroupBox.Controls.Add(Me.PageRangeTextBox)
        Me.ImageRangeGroupBox.Controls.Add(Me.ImageRangeLabel)
        Me.ImageRangeGroupBox.Controls.Add(Me.PageRangeRadioButton)
        Me.ImageRangeGroupBox.Controls.Add(Me.CurrentPageRadioButton)
        Me.ImageRangeGroupBox.Controls.Add(Me.AllPagesRadioButton)
        Me.ImageRangeGroupBox.Location = New System.Drawing.Point(253, 228)
        Me.ImageRangeGroupBox.Name = "ImageRangeGroupBox"
        Me.ImageRangeGroupBox.Size = New System.Drawing.Size(230, 150)
        Me.ImageRangeGroupBox.TabIndex = 6
        Me.ImageRangeGroupBox.TabStop = False
        Me.ImageRangeGroupBox.Text = "Image Range"
        '
        'PageRangeTextBox
        '
        Me.PageRangeTextBox.Location = New System.Drawing.Point(74, 64)
        Me.PageRangeTextBox.Name = "PageRangeTextBox"
        Me.PageRangeTextBox.Size = New System.Drawing.Size(136, 20)
        Me.PageRangeTextBox.TabIndex = 3
        '
        'ImageRangeLabel
        '
        Me.ImageRangeLabel.AutoSize = True
        Me.ImageRangeLabel.Location = New System.Drawing.Point(7, 90)
        Me.ImageRangeLabel.MaximumSize = New System.Drawing.Size(220, 0)
        Me.ImageRangeLabel.Name = "ImageRangeLabel"
        Me.ImageRangeLabel.Size = New System.Drawing.Size(218, 39)
        Me.ImageRangeLabel.TabIndex = 4
        Me.ImageRangeLabel.Text = "Type page numbers and/or page ranges separated by commas counting from the start " & _
            "of the images.  For example, type 1, 3, 5-12"
        '
        'PageRangeRadioButton
        '
        Me.PageRangeRadioButton.AutoSize = True
        Me.PageRangeRadioButton.Location = New System.Drawing.Point(19, 65)
        Me.PageRangeRadioButton.Name = "PageRangeRadioButton"
        Me.PageRangeRadioButton.Size = New System.Drawing.Size(58, 17)
        Me.PageRangeRadioButton.TabIndex = 2
        Me.PageRangeRadioButton.Text = "Pa&ges:"
        Me.PageRangeRadioButton.UseVisualStyleBackColor = True
        '
        'CurrentPageRadioButton
        '
        Me.CurrentPageRadioButton.AutoSize = True
        Me.CurrentPageRadioButton.Location = New System.Drawing.Point(19, 42)
        Me.CurrentPageRadioButton.Name = "CurrentPageRadioButton"
        Me.CurrentPageRadioButton.Size = New System.Drawing.Size(86, 17)
        Me.CurrentPageRadioButton.TabIndex = 1
        Me.CurrentPageRadioButton.Text = "Curr&ent page"
        Me.CurrentPageRadioButton.UseVisualStyleBackColor = True
        '
        'AllPagesRadioButton
        '
        Me.AllPagesRadioButton.AutoSize = True
        Me.AllPagesRadioButton.Checked = True
        Me.AllPagesRadioButton.Location = New System.Drawing.Point(19, 20)
        Me.AllPagesRadioButton.Name = "AllPagesRadioButton"
        Me.AllPagesRadioButton.Size = New System.Drawing.Size(36, 17)
        Me.AllPagesRadioButton.TabIndex = 0
        Me.AllPagesRadioButton.TabStop = True
        Me.AllPagesRadioButton.Text = "&All"
        Me.AllPagesRadioButton.UseVisualStyleBackColor = True
        '
        'MailOptionsGroupBox
        '
        Me.MailOptionsGroupBox.Controls.Add(Me.SinglePdfCheckBox)
        Me.MailOptionsGroupBox.Controls.Add(Me.cboMaxMessageSize)
        Me.MailOptionsGroupBox.Controls.Add(Me.lblMaxMessageSize)
        Me.MailOptionsGroupBox.Location = New System.Drawing.Point(15, 228)
        Me.MailOptionsGroupBox.Name = "MailOptionsGroupBox"
        Me.MailOptionsGroupBox.Size = New System.Drawing.Size(230, 150)
        Me.MailOptionsGroupBox.TabIndex = 5
        Me.MailOptionsGroupBox.TabStop = False
        Me.MailOptionsGroupBox.Text = "Mail Options"
        '
        'CcButton
        '
        Me.CcButton.Location = New System.Drawing.Point(12, 41)
        Me.CcButton.Name = "CcButton"
        Me.CcButton.Size = New System.Drawing.Size(59, 23)
        Me.CcButton.TabIndex = 10
        Me.CcButton.Text = "Cc..."
        Me.CcButton.UseVisualStyleBackColor = True
        '
        'CcTextBox
        '
        Me.CcTextBox.Location = New System.Drawing.Point(77, 43)
        Me.CcTextBox.Name = "CcTextBox"
        Me.CcTextBox.Size = New System.Drawing.Size(406, 20)
        Me.CcTextBox.TabIndex = 1
        '
        'BccButton
        '
        Me.BccButton.Location = New System.Drawing.Point(12, 70)
        Me.BccButton.Name = "BccButton"
        Me.BccButton.Size = New System.Drawing.Size(59, 23)
        Me.BccButton.TabIndex = 11
        Me.BccButton.Text = "Bcc..."
        Me.BccButton.UseVisualStyleBackColor = True
        '
        'BccTextBox
        '
        Me.BccTextBox.Location = New System.Drawing.Point(77, 72)
        Me.BccTextBox.Name = "BccTextBox"
        Me.BccTextBox.Size = New System.Drawing.Size(406, 20)
        Me.BccTextBox.TabIndex = 2
        '
        'frmEmailImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 424)
        Me.Controls.Add(Me.BccButton)
        Me.Controls.Add(Me.BccTextBox)
        Me.Controls.Add(Me.CcButton)
        Me.Controls.Add(Me.CcTextBox)
        Me.Controls.Add(Me.MailOptionsGroupBox)
        Me.Controls.Add(Me.ImageRangeGroupBox)
        Me.Controls.Add(Me.SendProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtBody)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnTo)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmailImage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email"
        Me.ImageRangeGroupBox.ResumeLayout(False)
        Me.ImageRangeGroupBox.PerformLayout()
        Me.MailOptionsGroupBox.ResumeLayout(False)
        Me.MailOptionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMaxMessageSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaxMessageSize As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents SendProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents SinglePdfCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ImageRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PageRangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImageRangeLabel As System.Windows.Forms.Label
    Friend WithEvents PageRangeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CurrentPageRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AllPagesRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MailOptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CcButton As System.Windows.Forms.Button
    Friend WithEvents CcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BccButton As System.Windows.Forms.Button
    Friend WithEvents BccTextBox As System.Windows.Forms.TextBox
End Class
