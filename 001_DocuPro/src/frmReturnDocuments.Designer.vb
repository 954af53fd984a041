<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReturnDocuments
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDocNumber = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.grdDocs = New System.Windows.Forms.DataGridView()
        Me.chkReturned = New System.Windows.Forms.CheckBox()
        Me.chkValidated = New System.Windows.Forms.CheckBox()
        Me.chkGroup = New System.Windows.Forms.CheckBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grdDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Dim lbl As New Label With {.Text = "Document number:", .Location = New System.Drawing.Point(12, 15), .AutoSize = True}
        Me.txtDocNumber.Location = New System.Drawing.Point(118, 12)
        Me.txtDocNumber.Size = New System.Drawing.Size(160, 20)
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Location = New System.Drawing.Point(284, 10)
        Me.btnAdd.Size = New System.Drawing.Size(70, 24)
        Me.grdDocs.Location = New System.Drawing.Point(12, 42)
        Me.grdDocs.Size = New System.Drawing.Size(736, 330)
        Me.grdDocs.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.grdDocs.ReadOnly = True
        Me.grdDocs.AllowUserToAddRows = False
        Me.grdDocs.AllowUserToDeleteRows = False
        Me.grdDocs.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.grdDocs.RowHeadersVisible = False
        Me.grdDocs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Dim bottom As AnchorStyles = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.chkReturned.Text = "Mark returned today"
        Me.chkReturned.Checked = True
        Me.chkReturned.Location = New System.Drawing.Point(12, 384)
        Me.chkReturned.AutoSize = True
        Me.chkReturned.Anchor = bottom
        Me.chkValidated.Text = "Mark validated today"
        Me.chkValidated.Checked = True
        Me.chkValidated.Location = New System.Drawing.Point(160, 384)
        Me.chkValidated.AutoSize = True
        Me.chkValidated.Anchor = bottom
        Me.chkGroup.Text = "Group the report by return-to"
        Me.chkGroup.Location = New System.Drawing.Point(310, 384)
        Me.chkGroup.AutoSize = True
        Me.chkGroup.Anchor = bottom
        Dim right As AnchorStyles = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnRemove.Text = "Re&move"
        Me.btnRemove.Location = New System.Drawing.Point(412, 412)
        Me.btnRemove.Size = New System.Drawing.Size(80, 26)
        Me.btnRemove.Anchor = right
        Me.btnSave.Text = "&Save"
        Me.btnSave.Location = New System.Drawing.Point(498, 412)
        Me.btnSave.Size = New System.Drawing.Size(80, 26)
        Me.btnSave.Anchor = right
        Me.btnPrint.Text = "&Print..."
        Me.btnPrint.Location = New System.Drawing.Point(584, 412)
        Me.btnPrint.Size = New System.Drawing.Size(80, 26)
        Me.btnPrint.Anchor = right
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(670, 412)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Anchor = right
        Me.Controls.AddRange(New Control() {lbl, Me.txtDocNumber, Me.btnAdd, Me.grdDocs, Me.chkReturned, Me.chkValidated, Me.chkGroup, Me.btnRemove, Me.btnSave, Me.btnPrint, Me.btnClose})
        Me.AcceptButton = Me.btnAdd
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 450)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmReturnDocuments"
        Me.Text = "Return and Validate Documents"
        CType(Me.grdDocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtDocNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdDocs As System.Windows.Forms.DataGridView
    Friend WithEvents chkReturned As System.Windows.Forms.CheckBox
    Friend WithEvents chkValidated As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroup As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
