<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubdivisionAliasPromptForm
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
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.CityComboBox = New System.Windows.Forms.ComboBox()
        Me.AliasGroupBox = New System.Windows.Forms.GroupBox()
        Me.AssignSubdivisionComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectSubdivisionWarningLabel = New System.Windows.Forms.Label()
        Me.ApplyUpdatesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IgnoreCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ValueFoundLabel = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.AliasGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Auto Indexing Value Found:"
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(10, 18)
        Me.CityLabel.Name = "CityLabel"
        Me.CityLabel.Size = New System.Drawing.Size(27, 13)
        Me.CityLabel.TabIndex = 3
        Me.CityLabel.Text = "City:"
        '
        'CityComboBox
        '
        Me.CityComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CityComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CityComboBox.FormattingEnabled = True
        Me.CityComboBox.Location = New System.Drawing.Point(13, 34)
        Me.CityComboBox.Name = "CityComboBox"
        Me.CityComboBox.Size = New System.Drawing.Size(322, 21)
        Me.CityComboBox.TabIndex = 4
        '
        'AliasGroupBox
        '
        Me.AliasGroupBox.Controls.Add(Me.AssignSubdivisionComboBox)
        Me.AliasGroupBox.Controls.Add(Me.SelectSubdivisionWarningLabel)
        Me.AliasGroupBox.Controls.Add(Me.ApplyUpdatesCheckBox)
        Me.AliasGroupBox.Controls.Add(Me.CityComboBox)
        Me.AliasGroupBox.Controls.Add(Me.CityLabel)
        Me.AliasGroupBox.Controls.Add(Me.Label3)
        Me.AliasGroupBox.ForeColor = System.Drawing.Color.Black
        Me.AliasGroupBox.Location = New System.Drawing.Point(12, 105)
        Me.AliasGroupBox.Name = "AliasGroupBox"
        Me.AliasGroupBox.Size = New System.Drawing.Size(350, 134)
        Me.AliasGroupBox.TabIndex = 5
        Me.AliasGroupBox.TabStop = False
        '
        'AssignSubdivisionComboBox
        '
        Me.AssignSubdivisionComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AssignSubdivisionComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AssignSubdivisionComboBox.FormattingEnabled = True
        Me.AssignSubdivisionComboBox.Location = New System.Drawing.Point(13, 82)
        Me.AssignSubdivisionComboBox.Name = "AssignSubdivisionComboBox"
        Me.AssignSubdivisionComboBox.Size = New System.Drawing.Size(322, 21)
        Me.AssignSubdivisionComboBox.TabIndex = 5
        '
        'SelectSubdivisionWarningLabel
        '
        Me.SelectSubdivisionWarningLabel.AutoSize = True
        Me.SelectSubdivisionWarningLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SelectSubdivisionWarningLabel.Location = New System.Drawing.Point(13, 106)
        Me.SelectSubdivisionWarningLabel.Name = "SelectSubdivisionWarningLabel"
        Me.SelectSubdivisionWarningLabel.Size = New System.Drawing.Size(110, 13)
        Me.SelectSubdivisionWarningLabel.TabIndex = 9
        Me.SelectSubdivisionWarningLabel.Text = "* Select a Subdivision"
        '
        'ApplyUpdatesCheckBox
        '
        Me.ApplyUpdatesCheckBox.AutoSize = True
        Me.ApplyUpdatesCheckBox.Checked = True
        Me.ApplyUpdatesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ApplyUpdatesCheckBox.ForeColor = System.Drawing.Color.Black
        Me.ApplyUpdatesCheckBox.Location = New System.Drawing.Point(170, 109)
        Me.ApplyUpdatesCheckBox.Name = "ApplyUpdatesCheckBox"
        Me.ApplyUpdatesCheckBox.Size = New System.Drawing.Size(165, 17)
        Me.ApplyUpdatesCheckBox.TabIndex = 7
        Me.ApplyUpdatesCheckBox.Text = "Update Matching Documents"
        Me.ApplyUpdatesCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Subdivision:"
        '
        'IgnoreCheckBox
        '
        Me.IgnoreCheckBox.AutoSize = True
        Me.IgnoreCheckBox.Location = New System.Drawing.Point(232, 91)
        Me.IgnoreCheckBox.Name = "IgnoreCheckBox"
        Me.IgnoreCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.IgnoreCheckBox.TabIndex = 8
        Me.IgnoreCheckBox.Text = "Do not alias this value"
        Me.IgnoreCheckBox.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(182, 245)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(78, 23)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ValueFoundLabel
        '
        Me.ValueFoundLabel.AutoSize = True
        Me.ValueFoundLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueFoundLabel.Location = New System.Drawing.Point(20, 35)
        Me.ValueFoundLabel.MaximumSize = New System.Drawing.Size(335, 0)
        Me.ValueFoundLabel.MinimumSize = New System.Drawing.Size(0, 50)
        Me.ValueFoundLabel.Name = "ValueFoundLabel"
        Me.ValueFoundLabel.Size = New System.Drawing.Size(334, 51)
        Me.ValueFoundLabel.TabIndex = 10
        Me.ValueFoundLabel.Text = "This is an example of an extremely long alias name that might be found.This is an" & _
            " example of an extremely long alias name that"
        Me.ValueFoundLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(276, 245)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(78, 23)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'SubdivisionAliasPromptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 277)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ValueFoundLabel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.IgnoreCheckBox)
        Me.Controls.Add(Me.AliasGroupBox)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SubdivisionAliasPromptForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign Subdivision Aliases"
        Me.AliasGroupBox.ResumeLayout(False)
        Me.AliasGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents CityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AliasGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyUpdatesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AssignSubdivisionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IgnoreCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ValueFoundLabel As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SelectSubdivisionWarningLabel As System.Windows.Forms.Label
End Class
