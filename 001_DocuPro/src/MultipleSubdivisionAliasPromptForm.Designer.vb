<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultipleSubdivisionAliasPromptForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FoundValuesListView = New System.Windows.Forms.ListView()
        Me.ValueColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CityComboBox = New System.Windows.Forms.ComboBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.AssignSubdivisionComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectSubdivisionWarningLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ApplyUpdatesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IgnoreCheckBox = New System.Windows.Forms.CheckBox()
        Me.OkayButton = New System.Windows.Forms.Button()
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Values Found:"
        '
        'FoundValuesListView
        '
        Me.FoundValuesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ValueColumn})
        Me.FoundValuesListView.FullRowSelect = True
        Me.FoundValuesListView.GridLines = True
        Me.FoundValuesListView.Location = New System.Drawing.Point(29, 41)
        Me.FoundValuesListView.Name = "FoundValuesListView"
        Me.FoundValuesListView.Size = New System.Drawing.Size(320, 156)
        Me.FoundValuesListView.TabIndex = 2
        Me.FoundValuesListView.UseCompatibleStateImageBehavior = False
        Me.FoundValuesListView.View = System.Windows.Forms.View.List
        '
        'ValueColumn
        '
        Me.ValueColumn.Text = "Value"
        Me.ValueColumn.Width = 300
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "City:"
        '
        'CityComboBox
        '
        Me.CityComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CityComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CityComboBox.FormattingEnabled = True
        Me.CityComboBox.Location = New System.Drawing.Point(55, 213)
        Me.CityComboBox.Name = "CityComboBox"
        Me.CityComboBox.Size = New System.Drawing.Size(294, 21)
        Me.CityComboBox.TabIndex = 4
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.AssignSubdivisionComboBox)
        Me.OptionsGroupBox.Controls.Add(Me.SelectSubdivisionWarningLabel)
        Me.OptionsGroupBox.Controls.Add(Me.ApplyButton)
        Me.OptionsGroupBox.Controls.Add(Me.ApplyUpdatesCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.Label3)
        Me.OptionsGroupBox.ForeColor = System.Drawing.Color.Gray
        Me.OptionsGroupBox.Location = New System.Drawing.Point(25, 240)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(324, 129)
        Me.OptionsGroupBox.TabIndex = 5
        Me.OptionsGroupBox.TabStop = False
        '
        'AssignSubdivisionComboBox
        '
        Me.AssignSubdivisionComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AssignSubdivisionComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AssignSubdivisionComboBox.FormattingEnabled = True
        Me.AssignSubdivisionComboBox.Location = New System.Drawing.Point(18, 42)
        Me.AssignSubdivisionComboBox.Name = "AssignSubdivisionComboBox"
        Me.AssignSubdivisionComboBox.Size = New System.Drawing.Size(292, 21)
        Me.AssignSubdivisionComboBox.TabIndex = 5
        '
        'SelectSubdivisionWarningLabel
        '
        Me.SelectSubdivisionWarningLabel.AutoSize = True
        Me.SelectSubdivisionWarningLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SelectSubdivisionWarningLabel.Location = New System.Drawing.Point(27, 66)
        Me.SelectSubdivisionWarningLabel.Name = "SelectSubdivisionWarningLabel"
        Me.SelectSubdivisionWarningLabel.Size = New System.Drawing.Size(110, 13)
        Me.SelectSubdivisionWarningLabel.TabIndex = 9
        Me.SelectSubdivisionWarningLabel.Text = "* Select a Subdivision"
        Me.SelectSubdivisionWarningLabel.Visible = False
        '
        'ApplyButton
        '
        Me.ApplyButton.ForeColor = System.Drawing.Color.Black
        Me.ApplyButton.Location = New System.Drawing.Point(235, 97)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 8
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ApplyUpdatesCheckBox
        '
        Me.ApplyUpdatesCheckBox.AutoSize = True
        Me.ApplyUpdatesCheckBox.Checked = True
        Me.ApplyUpdatesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ApplyUpdatesCheckBox.ForeColor = System.Drawing.Color.Black
        Me.ApplyUpdatesCheckBox.Location = New System.Drawing.Point(153, 69)
        Me.ApplyUpdatesCheckBox.Name = "ApplyUpdatesCheckBox"
        Me.ApplyUpdatesCheckBox.Size = New System.Drawing.Size(157, 17)
        Me.ApplyUpdatesCheckBox.TabIndex = 7
        Me.ApplyUpdatesCheckBox.Text = "Apply To Current Document"
        Me.ApplyUpdatesCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Alias for Subdivision:"
        '
        'IgnoreCheckBox
        '
        Me.IgnoreCheckBox.AutoSize = True
        Me.IgnoreCheckBox.Location = New System.Drawing.Point(284, 254)
        Me.IgnoreCheckBox.Name = "IgnoreCheckBox"
        Me.IgnoreCheckBox.Size = New System.Drawing.Size(56, 17)
        Me.IgnoreCheckBox.TabIndex = 8
        Me.IgnoreCheckBox.Text = "Ignore"
        Me.IgnoreCheckBox.UseVisualStyleBackColor = True
        '
        'OkayButton
        '
        Me.OkayButton.Location = New System.Drawing.Point(262, 380)
        Me.OkayButton.Name = "OkayButton"
        Me.OkayButton.Size = New System.Drawing.Size(87, 23)
        Me.OkayButton.TabIndex = 9
        Me.OkayButton.Text = "OK"
        Me.OkayButton.UseVisualStyleBackColor = True
        '
        'SubdivisionAliasPromptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.OkayButton)
        Me.Controls.Add(Me.IgnoreCheckBox)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.CityComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FoundValuesListView)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SubdivisionAliasPromptForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign Subdivision Aliases"
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FoundValuesListView As System.Windows.Forms.ListView
    Friend WithEvents ValueColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyUpdatesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AssignSubdivisionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IgnoreCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OkayButton As System.Windows.Forms.Button
    Friend WithEvents SelectSubdivisionWarningLabel As System.Windows.Forms.Label
End Class
