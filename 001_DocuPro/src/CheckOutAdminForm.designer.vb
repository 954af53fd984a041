<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckOutAdminForm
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ActiveCheckoutListView = New System.Windows.Forms.ListView
        Me.DocNumberHeader = New System.Windows.Forms.ColumnHeader
        Me.FullNameHeader = New System.Windows.Forms.ColumnHeader
        Me.ExpiresColumn = New System.Windows.Forms.ColumnHeader
        Me.WarningKeyLabel = New System.Windows.Forms.Label
        Me.CheckInButton = New System.Windows.Forms.Button
        Me.ResultsLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(391, 292)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Done"
        '
        'ActiveCheckoutListView
        '
        Me.ActiveCheckoutListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DocNumberHeader, Me.FullNameHeader, Me.ExpiresColumn})
        Me.ActiveCheckoutListView.FullRowSelect = True
        Me.ActiveCheckoutListView.GridLines = True
        Me.ActiveCheckoutListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ActiveCheckoutListView.Location = New System.Drawing.Point(12, 33)
        Me.ActiveCheckoutListView.Name = "ActiveCheckoutListView"
        Me.ActiveCheckoutListView.Size = New System.Drawing.Size(466, 245)
        Me.ActiveCheckoutListView.TabIndex = 5
        Me.ActiveCheckoutListView.UseCompatibleStateImageBehavior = False
        Me.ActiveCheckoutListView.View = System.Windows.Forms.View.Details
        '
        'DocNumberHeader
        '
        Me.DocNumberHeader.Text = "Doc #"
        Me.DocNumberHeader.Width = 120
        '
        'FullNameHeader
        '
        Me.FullNameHeader.Text = "User"
        Me.FullNameHeader.Width = 160
        '
        'ExpiresColumn
        '
        Me.ExpiresColumn.Text = "Expires"
        Me.ExpiresColumn.Width = 180
        '
        'WarningKeyLabel
        '
        Me.WarningKeyLabel.AutoSize = True
        Me.WarningKeyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningKeyLabel.Location = New System.Drawing.Point(116, 13)
        Me.WarningKeyLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.WarningKeyLabel.Name = "WarningKeyLabel"
        Me.WarningKeyLabel.Size = New System.Drawing.Size(226, 17)
        Me.WarningKeyLabel.TabIndex = 30
        Me.WarningKeyLabel.Text = "Currently Checked Out Documents"
        '
        'CheckInButton
        '
        Me.CheckInButton.Enabled = False
        Me.CheckInButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckInButton.Location = New System.Drawing.Point(235, 292)
        Me.CheckInButton.Name = "CheckInButton"
        Me.CheckInButton.Size = New System.Drawing.Size(150, 24)
        Me.CheckInButton.TabIndex = 31
        Me.CheckInButton.Text = "Check In Selected Items"
        '
        'ResultsLabel
        '
        Me.ResultsLabel.AutoSize = True
        Me.ResultsLabel.Location = New System.Drawing.Point(13, 285)
        Me.ResultsLabel.Name = "ResultsLabel"
        Me.ResultsLabel.Size = New System.Drawing.Size(126, 13)
        Me.ResultsLabel.TabIndex = 32
        Me.ResultsLabel.Text = "X items were checked-in."
        Me.ResultsLabel.Visible = False
        '
        'CheckOutAdminForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(492, 328)
        Me.Controls.Add(Me.ResultsLabel)
        Me.Controls.Add(Me.CheckInButton)
        Me.Controls.Add(Me.ActiveCheckoutListView)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.WarningKeyLabel)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckOutAdminForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Document Check-Out Admin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ActiveCheckoutListView As System.Windows.Forms.ListView
    Friend WithEvents DocNumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FullNameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExpiresColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents WarningKeyLabel As System.Windows.Forms.Label
    Friend WithEvents CheckInButton As System.Windows.Forms.Button
    Friend WithEvents ResultsLabel As System.Windows.Forms.Label
End Class
