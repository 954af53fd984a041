<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTRSGovtLots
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
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.LotsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LegalDescriptionTextbox = New System.Windows.Forms.TextBox()
        Me.LotNameTextbox = New System.Windows.Forms.TextBox()
        Me.LotNameLabel = New System.Windows.Forms.Label()
        Me.LegalGrid = New DocuPro.ctlLegalGrid()
        Me.NothingSelectedLabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(424, 414)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(505, 414)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'LotsListView
        '
        Me.LotsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.LotsListView.FullRowSelect = True
        Me.LotsListView.HideSelection = False
        Me.LotsListView.Location = New System.Drawing.Point(12, 12)
        Me.LotsListView.MultiSelect = False
        Me.LotsListView.Name = "LotsListView"
        Me.LotsListView.Size = New System.Drawing.Size(236, 345)
        Me.LotsListView.TabIndex = 0
        Me.LotsListView.UseCompatibleStateImageBehavior = False
        Me.LotsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Government Lot"
        Me.ColumnHeader1.Width = 200
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(12, 363)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(115, 23)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "&Add"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(133, 363)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(115, 23)
        Me.DeleteButton.TabIndex = 2
        Me.DeleteButton.Text = "&Delete..."
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LegalDescriptionTextbox)
        Me.Panel1.Controls.Add(Me.LotNameTextbox)
        Me.Panel1.Controls.Add(Me.LotNameLabel)
        Me.Panel1.Controls.Add(Me.LegalGrid)
        Me.Panel1.Controls.Add(Me.NothingSelectedLabel)
        Me.Panel1.Location = New System.Drawing.Point(254, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(327, 374)
        Me.Panel1.TabIndex = 3
        '
        'LegalDescriptionTextbox
        '
        Me.LegalDescriptionTextbox.Location = New System.Drawing.Point(40, 330)
        Me.LegalDescriptionTextbox.Name = "LegalDescriptionTextbox"
        Me.LegalDescriptionTextbox.ReadOnly = True
        Me.LegalDescriptionTextbox.Size = New System.Drawing.Size(240, 20)
        Me.LegalDescriptionTextbox.TabIndex = 3
        '
        'LotNameTextbox
        '
        Me.LotNameTextbox.Location = New System.Drawing.Point(40, 41)
        Me.LotNameTextbox.MaxLength = 20
        Me.LotNameTextbox.Name = "LotNameTextbox"
        Me.LotNameTextbox.Size = New System.Drawing.Size(240, 20)
        Me.LotNameTextbox.TabIndex = 1
        '
        'LotNameLabel
        '
        Me.LotNameLabel.AutoSize = True
        Me.LotNameLabel.Location = New System.Drawing.Point(37, 25)
        Me.LotNameLabel.Name = "LotNameLabel"
        Me.LotNameLabel.Size = New System.Drawing.Size(56, 13)
        Me.LotNameLabel.TabIndex = 0
        Me.LotNameLabel.Text = "Lot Name:"
        '
        'LegalGrid
        '
        Me.LegalGrid.ActiveColor1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LegalGrid.ActiveColor2 = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LegalGrid.Color1 = System.Drawing.Color.White
        Me.LegalGrid.Color2 = System.Drawing.Color.Gainsboro
        Me.LegalGrid.GutterWidth = CType(6, Long)
        Me.LegalGrid.Location = New System.Drawing.Point(40, 84)
        Me.LegalGrid.Name = "LegalGrid"
        Me.LegalGrid.SelectorColor = System.Drawing.Color.LightGray
        Me.LegalGrid.SelectorSize = CType(60, Long)
        Me.LegalGrid.Size = New System.Drawing.Size(240, 240)
        Me.LegalGrid.TabIndex = 2
        Me.LegalGrid.UseSixtyFourthsSections = True
        Me.LegalGrid.Value = Nothing
        '
        'NothingSelectedLabel
        '
        Me.NothingSelectedLabel.AutoSize = True
        Me.NothingSelectedLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.NothingSelectedLabel.Location = New System.Drawing.Point(81, 185)
        Me.NothingSelectedLabel.Name = "NothingSelectedLabel"
        Me.NothingSelectedLabel.Size = New System.Drawing.Size(157, 13)
        Me.NothingSelectedLabel.TabIndex = 0
        Me.NothingSelectedLabel.Text = "Select a Government Lot to edit"
        Me.NothingSelectedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTRSGovtLots
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 449)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.LotsListView)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTRSGovtLots"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Government Lot Details"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents LotsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LegalGrid As DocuPro.ctlLegalGrid
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LotNameTextbox As System.Windows.Forms.TextBox
    Friend WithEvents LotNameLabel As System.Windows.Forms.Label
    Friend WithEvents NothingSelectedLabel As System.Windows.Forms.Label
    Friend WithEvents LegalDescriptionTextbox As System.Windows.Forms.TextBox
End Class
