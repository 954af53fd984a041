<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelDefinition
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstLabels = New System.Windows.Forms.ListBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.txtDisplayName = New System.Windows.Forms.TextBox()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.cboLabelType = New System.Windows.Forms.ComboBox()
        Me.chkOnePerPage = New System.Windows.Forms.CheckBox()
        Me.radPrimary = New System.Windows.Forms.RadioButton()
        Me.radSecondary = New System.Windows.Forms.RadioButton()
        Me.lstItems = New System.Windows.Forms.ListBox()
        Me.cboNewItem = New System.Windows.Forms.ComboBox()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.btnRemoveItem = New System.Windows.Forms.Button()
        Me.pgItem = New System.Windows.Forms.PropertyGrid()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lstLabels.Location = New System.Drawing.Point(12, 12)
        Me.lstLabels.Size = New System.Drawing.Size(170, 470)
        Me.lstLabels.IntegralHeight = False
        Me.btnNew.Text = "&New"
        Me.btnNew.Location = New System.Drawing.Point(12, 488)
        Me.btnNew.Size = New System.Drawing.Size(82, 26)
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Location = New System.Drawing.Point(100, 488)
        Me.btnDelete.Size = New System.Drawing.Size(82, 26)
        Dim x As Integer = 194
        Me.Controls.Add(New Label With {.Text = "Name:", .Location = New System.Drawing.Point(x, 15), .AutoSize = True})
        Me.txtDisplayName.Location = New System.Drawing.Point(x + 84, 12)
        Me.txtDisplayName.Size = New System.Drawing.Size(200, 20)
        Me.Controls.Add(New Label With {.Text = "Type:", .Location = New System.Drawing.Point(x + 300, 15), .AutoSize = True})
        Me.cboLabelType.Location = New System.Drawing.Point(x + 340, 12)
        Me.cboLabelType.Size = New System.Drawing.Size(180, 21)
        Me.cboLabelType.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Controls.Add(New Label With {.Text = "Size (inches):", .Location = New System.Drawing.Point(x, 43), .AutoSize = True})
        Me.txtWidth.Location = New System.Drawing.Point(x + 84, 40)
        Me.txtWidth.Size = New System.Drawing.Size(50, 20)
        Me.Controls.Add(New Label With {.Text = "x", .Location = New System.Drawing.Point(x + 138, 43), .AutoSize = True})
        Me.txtHeight.Location = New System.Drawing.Point(x + 152, 40)
        Me.txtHeight.Size = New System.Drawing.Size(50, 20)
        Me.chkOnePerPage.Text = "One label per page"
        Me.chkOnePerPage.Location = New System.Drawing.Point(x + 220, 42)
        Me.chkOnePerPage.AutoSize = True
        Me.radPrimary.Text = "First page items"
        Me.radPrimary.Checked = True
        Me.radPrimary.Location = New System.Drawing.Point(x, 72)
        Me.radPrimary.AutoSize = True
        Me.radSecondary.Text = "Other pages items"
        Me.radSecondary.Location = New System.Drawing.Point(x + 120, 72)
        Me.radSecondary.AutoSize = True
        Me.lstItems.Location = New System.Drawing.Point(x, 96)
        Me.lstItems.Size = New System.Drawing.Size(240, 150)
        Me.lstItems.IntegralHeight = False
        Me.cboNewItem.Location = New System.Drawing.Point(x, 252)
        Me.cboNewItem.Size = New System.Drawing.Size(90, 21)
        Me.cboNewItem.DropDownStyle = ComboBoxStyle.DropDownList
        Me.btnAddItem.Text = "&Add"
        Me.btnAddItem.Location = New System.Drawing.Point(x + 96, 250)
        Me.btnAddItem.Size = New System.Drawing.Size(68, 24)
        Me.btnRemoveItem.Text = "&Remove"
        Me.btnRemoveItem.Location = New System.Drawing.Point(x + 170, 250)
        Me.btnRemoveItem.Size = New System.Drawing.Size(70, 24)
        Me.pgItem.Location = New System.Drawing.Point(x + 250, 72)
        Me.pgItem.Size = New System.Drawing.Size(270, 202)
        Me.pgItem.ToolbarVisible = False
        Me.picPreview.Location = New System.Drawing.Point(x, 284)
        Me.picPreview.Size = New System.Drawing.Size(520, 198)
        Me.picPreview.BorderStyle = BorderStyle.FixedSingle
        Me.picPreview.BackColor = System.Drawing.Color.Gray
        Me.picPreview.SizeMode = PictureBoxSizeMode.Zoom
        Me.btnSave.Text = "&Save"
        Me.btnSave.Location = New System.Drawing.Point(548, 488)
        Me.btnSave.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(634, 488)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.Controls.AddRange(New Control() {Me.lstLabels, Me.btnNew, Me.btnDelete, Me.txtDisplayName, Me.cboLabelType, Me.txtWidth, Me.txtHeight, Me.chkOnePerPage,
                                            Me.radPrimary, Me.radSecondary, Me.lstItems, Me.cboNewItem, Me.btnAddItem, Me.btnRemoveItem, Me.pgItem, Me.picPreview, Me.btnSave, Me.btnClose})
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 524)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmLabelDefinition"
        Me.Text = "Label Designer"
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstLabels As System.Windows.Forms.ListBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents cboLabelType As System.Windows.Forms.ComboBox
    Friend WithEvents chkOnePerPage As System.Windows.Forms.CheckBox
    Friend WithEvents radPrimary As System.Windows.Forms.RadioButton
    Friend WithEvents radSecondary As System.Windows.Forms.RadioButton
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents cboNewItem As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents btnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents pgItem As System.Windows.Forms.PropertyGrid
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
