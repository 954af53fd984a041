<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayoutDesigner
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstLayouts = New System.Windows.Forms.ListBox()
        Me.txtLayout = New System.Windows.Forms.TextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.lstLayouts.Location = New System.Drawing.Point(12, 12)
        Me.lstLayouts.Size = New System.Drawing.Size(180, 400)
        Me.lstLayouts.IntegralHeight = False
        Me.lstLayouts.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lblFile.Location = New System.Drawing.Point(200, 12)
        Me.lblFile.Size = New System.Drawing.Size(480, 18)
        Me.lblFile.AutoEllipsis = True
        Me.lblFile.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.txtLayout.Location = New System.Drawing.Point(200, 32)
        Me.txtLayout.Size = New System.Drawing.Size(480, 380)
        Me.txtLayout.Multiline = True
        Me.txtLayout.ScrollBars = ScrollBars.Both
        Me.txtLayout.WordWrap = False
        Me.txtLayout.AcceptsReturn = True
        Me.txtLayout.AcceptsTab = True
        Me.txtLayout.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtLayout.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Dim bottomLeft As AnchorStyles = AnchorStyles.Bottom Or AnchorStyles.Left
        Dim bottomRight As AnchorStyles = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnNew.Text = "&New"
        Me.btnNew.Location = New System.Drawing.Point(12, 420)
        Me.btnNew.Size = New System.Drawing.Size(86, 26)
        Me.btnNew.Anchor = bottomLeft
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Location = New System.Drawing.Point(106, 420)
        Me.btnDelete.Size = New System.Drawing.Size(86, 26)
        Me.btnDelete.Anchor = bottomLeft
        Me.btnPreview.Text = "&Preview..."
        Me.btnPreview.Location = New System.Drawing.Point(428, 420)
        Me.btnPreview.Size = New System.Drawing.Size(80, 26)
        Me.btnPreview.Anchor = bottomRight
        Me.btnSave.Text = "&Save"
        Me.btnSave.Location = New System.Drawing.Point(514, 420)
        Me.btnSave.Size = New System.Drawing.Size(80, 26)
        Me.btnSave.Anchor = bottomRight
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(600, 420)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Anchor = bottomRight
        Me.Controls.AddRange(New Control() {Me.lstLayouts, Me.lblFile, Me.txtLayout, Me.btnNew, Me.btnDelete, Me.btnPreview, Me.btnSave, Me.btnClose})
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 456)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmLayoutDesigner"
        Me.Text = "Layout Designer"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstLayouts As System.Windows.Forms.ListBox
    Friend WithEvents txtLayout As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
End Class
