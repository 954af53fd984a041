<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmePackageFeesAndTaxesReport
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
        Me.gbDate = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbFormat = New System.Windows.Forms.GroupBox
        Me.radTotals = New System.Windows.Forms.RadioButton
        Me.radDetail = New System.Windows.Forms.RadioButton
        Me.radSummary = New System.Windows.Forms.RadioButton
        Me.StartDatePicker = New DocuPro.CustomDatePicker
        Me.EndDatePicker = New DocuPro.CustomDatePicker
        Me.gbOptions = New System.Windows.Forms.GroupBox
        Me.radTrustTax = New System.Windows.Forms.RadioButton
        Me.radMortgageDeed = New System.Windows.Forms.RadioButton
        Me.radRecordingFees = New System.Windows.Forms.RadioButton
        Me.gbDate.SuspendLayout()
        Me.gbFormat.SuspendLayout()
        Me.gbOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.EndDatePicker)
        Me.gbDate.Controls.Add(Me.StartDatePicker)
        Me.gbDate.Controls.Add(Me.Label2)
        Me.gbDate.Controls.Add(Me.Label1)
        Me.gbDate.Location = New System.Drawing.Point(12, 12)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(250, 83)
        Me.gbDate.TabIndex = 0
        Me.gbDate.TabStop = False
        Me.gbDate.Text = "Date Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(134, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "End:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start:"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(100, 330)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 23)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(187, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbFormat
        '
        Me.gbFormat.Controls.Add(Me.radTotals)
        Me.gbFormat.Controls.Add(Me.radDetail)
        Me.gbFormat.Controls.Add(Me.radSummary)
        Me.gbFormat.Location = New System.Drawing.Point(12, 107)
        Me.gbFormat.Name = "gbFormat"
        Me.gbFormat.Size = New System.Drawing.Size(250, 103)
        Me.gbFormat.TabIndex = 2
        Me.gbFormat.TabStop = False
        Me.gbFormat.Text = "Report Format"
        '
        'radTotals
        '
        Me.radTotals.AutoSize = True
        Me.radTotals.Location = New System.Drawing.Point(20, 76)
        Me.radTotals.Name = "radTotals"
        Me.radTotals.Size = New System.Drawing.Size(90, 17)
        Me.radTotals.TabIndex = 5
        Me.radTotals.TabStop = True
        Me.radTotals.Text = "Totals by Day"
        Me.radTotals.UseVisualStyleBackColor = True
        '
        'radDetail
        '
        Me.radDetail.AutoSize = True
        Me.radDetail.Location = New System.Drawing.Point(20, 49)
        Me.radDetail.Name = "radDetail"
        Me.radDetail.Size = New System.Drawing.Size(52, 17)
        Me.radDetail.TabIndex = 4
        Me.radDetail.Text = "Detail"
        Me.radDetail.UseVisualStyleBackColor = True
        '
        'radSummary
        '
        Me.radSummary.AutoSize = True
        Me.radSummary.Checked = True
        Me.radSummary.Location = New System.Drawing.Point(20, 22)
        Me.radSummary.Name = "radSummary"
        Me.radSummary.Size = New System.Drawing.Size(68, 17)
        Me.radSummary.TabIndex = 4
        Me.radSummary.TabStop = True
        Me.radSummary.Text = "Summary"
        Me.radSummary.UseVisualStyleBackColor = True
        '
        'StartDatePicker
        '
        Me.StartDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StartDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDatePicker.Location = New System.Drawing.Point(20, 41)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.StartDatePicker.TabIndex = 0
        '
        'EndDatePicker
        '
        Me.EndDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.EndDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDatePicker.Location = New System.Drawing.Point(137, 41)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.EndDatePicker.TabIndex = 1
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.radRecordingFees)
        Me.gbOptions.Controls.Add(Me.radTrustTax)
        Me.gbOptions.Controls.Add(Me.radMortgageDeed)
        Me.gbOptions.Location = New System.Drawing.Point(12, 216)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(250, 103)
        Me.gbOptions.TabIndex = 3
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "Report Options"
        '
        'radTrustTax
        '
        Me.radTrustTax.AutoSize = True
        Me.radTrustTax.Location = New System.Drawing.Point(20, 47)
        Me.radTrustTax.Name = "radTrustTax"
        Me.radTrustTax.Size = New System.Drawing.Size(132, 17)
        Me.radTrustTax.TabIndex = 5
        Me.radTrustTax.Text = "Show Public Trust Tax"
        Me.radTrustTax.UseVisualStyleBackColor = True
        '
        'radMortgageDeed
        '
        Me.radMortgageDeed.AutoSize = True
        Me.radMortgageDeed.Checked = True
        Me.radMortgageDeed.Location = New System.Drawing.Point(20, 22)
        Me.radMortgageDeed.Name = "radMortgageDeed"
        Me.radMortgageDeed.Size = New System.Drawing.Size(152, 17)
        Me.radMortgageDeed.TabIndex = 5
        Me.radMortgageDeed.TabStop = True
        Me.radMortgageDeed.Text = "Show Deed/Mortgage Tax"
        Me.radMortgageDeed.UseVisualStyleBackColor = True
        '
        'radRecordingFees
        '
        Me.radRecordingFees.AutoSize = True
        Me.radRecordingFees.Location = New System.Drawing.Point(20, 72)
        Me.radRecordingFees.Name = "radRecordingFees"
        Me.radRecordingFees.Size = New System.Drawing.Size(154, 17)
        Me.radRecordingFees.TabIndex = 6
        Me.radRecordingFees.TabStop = True
        Me.radRecordingFees.Text = "Show Recording Fees Only"
        Me.radRecordingFees.UseVisualStyleBackColor = True
        '
        'frmePackageFeesAndTaxesReport
        '
        Me.AcceptButton = Me.btnPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(276, 365)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.gbFormat)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmePackageFeesAndTaxesReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eRecording Fees Report"
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        Me.gbFormat.ResumeLayout(False)
        Me.gbFormat.PerformLayout()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDate As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbFormat As System.Windows.Forms.GroupBox
    Friend WithEvents radDetail As System.Windows.Forms.RadioButton
    Friend WithEvents radSummary As System.Windows.Forms.RadioButton
    Friend WithEvents radTotals As System.Windows.Forms.RadioButton
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents radMortgageDeed As System.Windows.Forms.RadioButton
    Friend WithEvents radTrustTax As System.Windows.Forms.RadioButton
    Friend WithEvents radRecordingFees As System.Windows.Forms.RadioButton
    Friend WithEvents EndDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents StartDatePicker As DocuPro.CustomDatePicker
End Class
