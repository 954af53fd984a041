<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailCustomerStatementsForm
    Inherits DocuPro.DocuproFormTemplate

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailCustomerStatementsForm))
        Me.CustomerListView = New System.Windows.Forms.ListView
        Me.MissingEmailColumn = New System.Windows.Forms.ColumnHeader
        Me.NameHeader = New System.Windows.Forms.ColumnHeader
        Me.components = New System.ComponentModel.Container
        Me.EmailCustomerImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BccButton = New System.Windows.Forms.Button
        Me.BccTextBox = New System.Windows.Forms.TextBox
        Me.CcButton = New System.Windows.Forms.Button
        Me.CcTextBox = New System.Windows.Forms.TextBox
        Me.BodyTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SubjectTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SendProgress = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SendButton = New System.Windows.Forms.Button
        Me.EditLinkLabel = New System.Windows.Forms.LinkLabel
        Me.RemoveLinkLabel = New System.Windows.Forms.LinkLabel
        Me.ChangeCriteriaLinkLabel = New System.Windows.Forms.LinkLabel
        Me.WarningKeyPictureBox = New System.Windows.Forms.PictureBox
        Me.WarningKeyLabel = New System.Windows.Forms.Label
        Me.ReportPreviewViewer = New DataDynamics.ActiveReports.Viewer.Viewer
        CType(Me.WarningKeyPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomerListView
        '
        Me.CustomerListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CustomerListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MissingEmailColumn, Me.NameHeader})
        Me.CustomerListView.FullRowSelect = True
        Me.CustomerListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.CustomerListView.Location = New System.Drawing.Point(12, 12)
        Me.CustomerListView.MultiSelect = False
        Me.CustomerListView.Name = "CustomerListView"
        Me.CustomerListView.Size = New System.Drawing.Size(391, 313)
        Me.CustomerListView.SmallImageList = Me.EmailCustomerImageList
        Me.CustomerListView.TabIndex = 0
        Me.CustomerListView.UseCompatibleStateImageBehavior = False
        Me.CustomerListView.View = System.Windows.Forms.View.Details
        '
        'MissingEmailColumn
        '
        Me.MissingEmailColumn.Text = ""
        Me.MissingEmailColumn.Width = 25
        '
        'NameHeader
        '
        Me.NameHeader.Text = "Name"
        Me.NameHeader.Width = 334
        '
        'EmailCustomerImageList
        '
        Me.EmailCustomerImageList.ImageStream = CType(resources.GetObject("EmailCustomerImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.EmailCustomerImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.EmailCustomerImageList.Images.SetKeyName(0, "RedExclamationBall.png")
        '
        'BccButton
        '
        Me.BccButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BccButton.Location = New System.Drawing.Point(12, 384)
        Me.BccButton.Name = "BccButton"
        Me.BccButton.Size = New System.Drawing.Size(59, 23)
        Me.BccButton.TabIndex = 9
        Me.BccButton.Text = "Bcc..."
        Me.BccButton.UseVisualStyleBackColor = True
        '
        'BccTextBox
        '
        Me.BccTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BccTextBox.Location = New System.Drawing.Point(77, 386)
        Me.BccTextBox.Name = "BccTextBox"
        Me.BccTextBox.Size = New System.Drawing.Size(326, 20)
        Me.BccTextBox.TabIndex = 2
        '
        'CcButton
        '
        Me.CcButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CcButton.Location = New System.Drawing.Point(12, 355)
        Me.CcButton.Name = "CcButton"
        Me.CcButton.Size = New System.Drawing.Size(59, 23)
        Me.CcButton.TabIndex = 8
        Me.CcButton.Text = "Cc..."
        Me.CcButton.UseVisualStyleBackColor = True
        '
        'CcTextBox
        '
        Me.CcTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CcTextBox.Location = New System.Drawing.Point(77, 357)
        Me.CcTextBox.Name = "CcTextBox"
        Me.CcTextBox.Size = New System.Drawing.Size(326, 20)
        Me.CcTextBox.TabIndex = 1
        '
        'BodyTextBox
        '
        Me.BodyTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BodyTextBox.Location = New System.Drawing.Point(77, 446)
        Me.BodyTextBox.Multiline = True
        Me.BodyTextBox.Name = "BodyTextBox"
        Me.BodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.BodyTextBox.Size = New System.Drawing.Size(326, 84)
        Me.BodyTextBox.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 449)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Body:"
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SubjectTextBox.Location = New System.Drawing.Point(77, 416)
        Me.SubjectTextBox.Name = "SubjectTextBox"
        Me.SubjectTextBox.Size = New System.Drawing.Size(326, 20)
        Me.SubjectTextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 419)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Subject:"
        '
        'SendProgress
        '
        Me.SendProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendProgress.Location = New System.Drawing.Point(542, 541)
        Me.SendProgress.Name = "SendProgress"
        Me.SendProgress.Size = New System.Drawing.Size(262, 23)
        Me.SendProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.SendProgress.TabIndex = 22
        Me.SendProgress.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(418, 546)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(105, 13)
        Me.lblStatus.TabIndex = 21
        Me.lblStatus.Text = "Sending messages..."
        Me.lblStatus.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(903, 541)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.Location = New System.Drawing.Point(822, 541)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.TabIndex = 6
        Me.SendButton.Text = "Send"
        Me.SendButton.UseVisualStyleBackColor = True
        '
        'EditLinkLabel
        '
        Me.EditLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EditLinkLabel.AutoSize = True
        Me.EditLinkLabel.Enabled = False
        Me.EditLinkLabel.Location = New System.Drawing.Point(378, 328)
        Me.EditLinkLabel.Name = "EditLinkLabel"
        Me.EditLinkLabel.Size = New System.Drawing.Size(25, 13)
        Me.EditLinkLabel.TabIndex = 25
        Me.EditLinkLabel.TabStop = True
        Me.EditLinkLabel.Text = "Edit"
        '
        'RemoveLinkLabel
        '
        Me.RemoveLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RemoveLinkLabel.AutoSize = True
        Me.RemoveLinkLabel.Enabled = False
        Me.RemoveLinkLabel.Location = New System.Drawing.Point(325, 328)
        Me.RemoveLinkLabel.Name = "RemoveLinkLabel"
        Me.RemoveLinkLabel.Size = New System.Drawing.Size(47, 13)
        Me.RemoveLinkLabel.TabIndex = 26
        Me.RemoveLinkLabel.TabStop = True
        Me.RemoveLinkLabel.Text = "Remove"
        '
        'ChangeCriteriaLinkLabel
        '
        Me.ChangeCriteriaLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChangeCriteriaLinkLabel.AutoSize = True
        Me.ChangeCriteriaLinkLabel.Location = New System.Drawing.Point(231, 328)
        Me.ChangeCriteriaLinkLabel.Name = "ChangeCriteriaLinkLabel"
        Me.ChangeCriteriaLinkLabel.Size = New System.Drawing.Size(79, 13)
        Me.ChangeCriteriaLinkLabel.TabIndex = 27
        Me.ChangeCriteriaLinkLabel.TabStop = True
        Me.ChangeCriteriaLinkLabel.Text = "Change Criteria"
        Me.ChangeCriteriaLinkLabel.Visible = False
        '
        'WarningKeyPictureBox
        '
        Me.WarningKeyPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WarningKeyPictureBox.Image = My.Resources.Resources.RedExclamationBall
        Me.WarningKeyPictureBox.Location = New System.Drawing.Point(13, 328)
        Me.WarningKeyPictureBox.Name = "WarningKeyPictureBox"
        Me.WarningKeyPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.WarningKeyPictureBox.TabIndex = 28
        Me.WarningKeyPictureBox.TabStop = False
        '
        'WarningKeyLabel
        '
        Me.WarningKeyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WarningKeyLabel.AutoSize = True
        Me.WarningKeyLabel.Location = New System.Drawing.Point(30, 330)
        Me.WarningKeyLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.WarningKeyLabel.Name = "WarningKeyLabel"
        Me.WarningKeyLabel.Size = New System.Drawing.Size(145, 13)
        Me.WarningKeyLabel.TabIndex = 29
        Me.WarningKeyLabel.Text = "Invalid/Missing email address"
        '
        'ReportPreviewViewer
        '
        Me.ReportPreviewViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportPreviewViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ReportPreviewViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReportPreviewViewer.ColorTheme = DataDynamics.ActiveReports.Toolbar.ColorTheme.Office2007
        Me.ReportPreviewViewer.Document = New DataDynamics.ActiveReports.Document.Document("ARNet Document")
        Me.ReportPreviewViewer.Location = New System.Drawing.Point(421, 12)
        Me.ReportPreviewViewer.Name = "ReportPreviewViewer"
        Me.ReportPreviewViewer.ReportViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ReportPreviewViewer.ReportViewer.CurrentPage = 0
        Me.ReportPreviewViewer.ReportViewer.MultiplePageCols = 3
        Me.ReportPreviewViewer.ReportViewer.MultiplePageRows = 2
        Me.ReportPreviewViewer.ReportViewer.RulerVisible = False
        Me.ReportPreviewViewer.ReportViewer.ViewType = DataDynamics.ActiveReports.Viewer.ViewType.Normal
        Me.ReportPreviewViewer.Size = New System.Drawing.Size(557, 518)
        Me.ReportPreviewViewer.TabIndex = 30
        Me.ReportPreviewViewer.TableOfContents.Text = "Contents"
        Me.ReportPreviewViewer.TableOfContents.Width = 200
        Me.ReportPreviewViewer.TabTitleLength = 35
        Me.ReportPreviewViewer.Toolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'EmailCustomerStatementsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 576)
        Me.Controls.Add(Me.ReportPreviewViewer)
        Me.Controls.Add(Me.WarningKeyPictureBox)
        Me.Controls.Add(Me.ChangeCriteriaLinkLabel)
        Me.Controls.Add(Me.RemoveLinkLabel)
        Me.Controls.Add(Me.EditLinkLabel)
        Me.Controls.Add(Me.SendProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.BccButton)
        Me.Controls.Add(Me.BccTextBox)
        Me.Controls.Add(Me.CcButton)
        Me.Controls.Add(Me.CcTextBox)
        Me.Controls.Add(Me.BodyTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SubjectTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CustomerListView)
        Me.Controls.Add(Me.WarningKeyLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EmailCustomerStatementsForm"
        Me.Text = "Email Customer Statements"
        CType(Me.WarningKeyPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CustomerListView As System.Windows.Forms.ListView
    Friend WithEvents MissingEmailColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EmailCustomerImageList As System.Windows.Forms.ImageList
    Friend WithEvents BccButton As System.Windows.Forms.Button
    Friend WithEvents BccTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CcButton As System.Windows.Forms.Button
    Friend WithEvents CcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BodyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SendProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents EditLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents RemoveLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ChangeCriteriaLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents WarningKeyPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents WarningKeyLabel As System.Windows.Forms.Label
    Friend WithEvents ReportPreviewViewer As DataDynamics.ActiveReports.Viewer.Viewer
End Class
