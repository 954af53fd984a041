<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CanceledTitlesReportForm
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
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.CancelFromDatePicker = New DocuPro.CustomDatePicker()
        Me.CancelToDatePicker = New DocuPro.CustomDatePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileTypesGroupBox = New System.Windows.Forms.GroupBox()
        Me.ChangeTitleCheckBox = New System.Windows.Forms.CheckBox()
        Me.CanTitleCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.FileTypesGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(227, 112)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 0
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(308, 112)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'CancelFromDatePicker
        '
        Me.CancelFromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelFromDatePicker.Date = Nothing
        Me.CancelFromDatePicker.DefaultDate = Nothing
        Me.CancelFromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelFromDatePicker.Location = New System.Drawing.Point(55, 22)
        Me.CancelFromDatePicker.Name = "CancelFromDatePicker"
        Me.CancelFromDatePicker.Size = New System.Drawing.Size(150, 20)
        Me.CancelFromDatePicker.TabIndex = 2
        '
        'CancelToDatePicker
        '
        Me.CancelToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelToDatePicker.Date = Nothing
        Me.CancelToDatePicker.DefaultDate = Nothing
        Me.CancelToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelToDatePicker.Location = New System.Drawing.Point(55, 55)
        Me.CancelToDatePicker.Name = "CancelToDatePicker"
        Me.CancelToDatePicker.Size = New System.Drawing.Size(150, 20)
        Me.CancelToDatePicker.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CancelToDatePicker)
        Me.GroupBox1.Controls.Add(Me.CancelFromDatePicker)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(234, 89)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Date Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "From:"
        '
        'FileTypesGroupBox
        '
        Me.FileTypesGroupBox.Controls.Add(Me.ChangeTitleCheckBox)
        Me.FileTypesGroupBox.Controls.Add(Me.CanTitleCheckBox)
        Me.FileTypesGroupBox.Location = New System.Drawing.Point(247, 17)
        Me.FileTypesGroupBox.Name = "FileTypesGroupBox"
        Me.FileTypesGroupBox.Size = New System.Drawing.Size(142, 84)
        Me.FileTypesGroupBox.TabIndex = 6
        Me.FileTypesGroupBox.TabStop = False
        Me.FileTypesGroupBox.Text = "Filter for cancellations by"
        '
        'ChangeTitleCheckBox
        '
        Me.ChangeTitleCheckBox.AutoSize = True
        Me.ChangeTitleCheckBox.Location = New System.Drawing.Point(16, 42)
        Me.ChangeTitleCheckBox.Name = "ChangeTitleCheckBox"
        Me.ChangeTitleCheckBox.Size = New System.Drawing.Size(65, 17)
        Me.ChangeTitleCheckBox.TabIndex = 1
        Me.ChangeTitleCheckBox.Text = "ChgTitle"
        Me.ChangeTitleCheckBox.UseVisualStyleBackColor = True
        '
        'CanTitleCheckBox
        '
        Me.CanTitleCheckBox.AutoSize = True
        Me.CanTitleCheckBox.Location = New System.Drawing.Point(16, 19)
        Me.CanTitleCheckBox.Name = "CanTitleCheckBox"
        Me.CanTitleCheckBox.Size = New System.Drawing.Size(78, 17)
        Me.CanTitleCheckBox.TabIndex = 0
        Me.CanTitleCheckBox.Text = "CANTITLE"
        Me.CanTitleCheckBox.UseVisualStyleBackColor = True
        '
        'CanceledTitlesReportForm
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(406, 144)
        Me.Controls.Add(Me.FileTypesGroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CanceledTitlesReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancelled Titles Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FileTypesGroupBox.ResumeLayout(False)
        Me.FileTypesGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents CancelFromDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents CancelToDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileTypesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChangeTitleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CanTitleCheckBox As System.Windows.Forms.CheckBox
End Class
