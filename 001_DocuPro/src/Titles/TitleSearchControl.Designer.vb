' Layout of the start page's title search bar (TitleSearchControl).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TitleSearchControl
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NumberTextBox = New System.Windows.Forms.TextBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.IssuedFromTextBox = New System.Windows.Forms.TextBox()
        Me.IssuedToTextBox = New System.Windows.Forms.TextBox()
        Me.OwnerSearchTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.OwnerTextBox = New System.Windows.Forms.TextBox()
        Me.SellerSearchTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SellerTextBox = New System.Windows.Forms.TextBox()
        Me.VinSearchTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.VinTextBox = New System.Windows.Forms.TextBox()
        Me.MakeComboBox = New System.Windows.Forms.ComboBox()
        Me.BodyTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.YearTextBox = New System.Windows.Forms.TextBox()
        Me.NumberTextBoxLabel = New System.Windows.Forms.Label()
        Me.TypeComboBoxLabel = New System.Windows.Forms.Label()
        Me.IssuedFromTextBoxLabel = New System.Windows.Forms.Label()
        Me.IssuedToTextBoxLabel = New System.Windows.Forms.Label()
        Me.OwnerSearchTypeComboBoxLabel = New System.Windows.Forms.Label()
        Me.SellerSearchTypeComboBoxLabel = New System.Windows.Forms.Label()
        Me.VinSearchTypeComboBoxLabel = New System.Windows.Forms.Label()
        Me.MakeComboBoxLabel = New System.Windows.Forms.Label()
        Me.BodyTypeComboBoxLabel = New System.Windows.Forms.Label()
        Me.YearTextBoxLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        'NumberTextBox
        Me.NumberTextBox.Location = New System.Drawing.Point(70, 6)
        Me.NumberTextBox.Name = "NumberTextBox"
        Me.NumberTextBox.Size = New System.Drawing.Size(110, 21)
        Me.NumberTextBox.TabIndex = 0
        'TypeComboBox
        Me.TypeComboBox.Location = New System.Drawing.Point(250, 6)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(110, 21)
        Me.TypeComboBox.TabIndex = 1
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Items.AddRange(New Object() {"All", "Regular", "Watercraft"})
        'IssuedFromTextBox
        Me.IssuedFromTextBox.Location = New System.Drawing.Point(70, 32)
        Me.IssuedFromTextBox.Name = "IssuedFromTextBox"
        Me.IssuedFromTextBox.Size = New System.Drawing.Size(110, 21)
        Me.IssuedFromTextBox.TabIndex = 2
        'IssuedToTextBox
        Me.IssuedToTextBox.Location = New System.Drawing.Point(250, 32)
        Me.IssuedToTextBox.Name = "IssuedToTextBox"
        Me.IssuedToTextBox.Size = New System.Drawing.Size(110, 21)
        Me.IssuedToTextBox.TabIndex = 3
        'OwnerSearchTypeComboBox
        Me.OwnerSearchTypeComboBox.Location = New System.Drawing.Point(70, 58)
        Me.OwnerSearchTypeComboBox.Name = "OwnerSearchTypeComboBox"
        Me.OwnerSearchTypeComboBox.Size = New System.Drawing.Size(90, 21)
        Me.OwnerSearchTypeComboBox.TabIndex = 4
        Me.OwnerSearchTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OwnerSearchTypeComboBox.Items.AddRange(New Object() {"Contains", "Equals", "Starts With", "Ends With"})
        'OwnerTextBox
        Me.OwnerTextBox.Location = New System.Drawing.Point(165, 58)
        Me.OwnerTextBox.Name = "OwnerTextBox"
        Me.OwnerTextBox.Size = New System.Drawing.Size(195, 21)
        Me.OwnerTextBox.TabIndex = 5
        'SellerSearchTypeComboBox
        Me.SellerSearchTypeComboBox.Location = New System.Drawing.Point(70, 84)
        Me.SellerSearchTypeComboBox.Name = "SellerSearchTypeComboBox"
        Me.SellerSearchTypeComboBox.Size = New System.Drawing.Size(90, 21)
        Me.SellerSearchTypeComboBox.TabIndex = 6
        Me.SellerSearchTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SellerSearchTypeComboBox.Items.AddRange(New Object() {"Contains", "Equals", "Starts With", "Ends With"})
        'SellerTextBox
        Me.SellerTextBox.Location = New System.Drawing.Point(165, 84)
        Me.SellerTextBox.Name = "SellerTextBox"
        Me.SellerTextBox.Size = New System.Drawing.Size(195, 21)
        Me.SellerTextBox.TabIndex = 7
        'VinSearchTypeComboBox
        Me.VinSearchTypeComboBox.Location = New System.Drawing.Point(70, 110)
        Me.VinSearchTypeComboBox.Name = "VinSearchTypeComboBox"
        Me.VinSearchTypeComboBox.Size = New System.Drawing.Size(90, 21)
        Me.VinSearchTypeComboBox.TabIndex = 8
        Me.VinSearchTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VinSearchTypeComboBox.Items.AddRange(New Object() {"Contains", "Equals", "Starts With", "Ends With"})
        'VinTextBox
        Me.VinTextBox.Location = New System.Drawing.Point(165, 110)
        Me.VinTextBox.Name = "VinTextBox"
        Me.VinTextBox.Size = New System.Drawing.Size(195, 21)
        Me.VinTextBox.TabIndex = 9
        'MakeComboBox
        Me.MakeComboBox.Location = New System.Drawing.Point(440, 6)
        Me.MakeComboBox.Name = "MakeComboBox"
        Me.MakeComboBox.Size = New System.Drawing.Size(90, 21)
        Me.MakeComboBox.TabIndex = 10
        'BodyTypeComboBox
        Me.BodyTypeComboBox.Location = New System.Drawing.Point(440, 32)
        Me.BodyTypeComboBox.Name = "BodyTypeComboBox"
        Me.BodyTypeComboBox.Size = New System.Drawing.Size(90, 21)
        Me.BodyTypeComboBox.TabIndex = 11
        'YearTextBox
        Me.YearTextBox.Location = New System.Drawing.Point(440, 58)
        Me.YearTextBox.Name = "YearTextBox"
        Me.YearTextBox.Size = New System.Drawing.Size(90, 21)
        Me.YearTextBox.TabIndex = 12
        'NumberTextBoxLabel
        Me.NumberTextBoxLabel.AutoSize = True
        Me.NumberTextBoxLabel.Location = New System.Drawing.Point(5, 9)
        Me.NumberTextBoxLabel.Name = "NumberTextBoxLabel"
        Me.NumberTextBoxLabel.Text = "Title #:"
        'TypeComboBoxLabel
        Me.TypeComboBoxLabel.AutoSize = True
        Me.TypeComboBoxLabel.Location = New System.Drawing.Point(210, 9)
        Me.TypeComboBoxLabel.Name = "TypeComboBoxLabel"
        Me.TypeComboBoxLabel.Text = "Type:"
        'IssuedFromTextBoxLabel
        Me.IssuedFromTextBoxLabel.AutoSize = True
        Me.IssuedFromTextBoxLabel.Location = New System.Drawing.Point(5, 35)
        Me.IssuedFromTextBoxLabel.Name = "IssuedFromTextBoxLabel"
        Me.IssuedFromTextBoxLabel.Text = "Issued:"
        'IssuedToTextBoxLabel
        Me.IssuedToTextBoxLabel.AutoSize = True
        Me.IssuedToTextBoxLabel.Location = New System.Drawing.Point(220, 35)
        Me.IssuedToTextBoxLabel.Name = "IssuedToTextBoxLabel"
        Me.IssuedToTextBoxLabel.Text = "To:"
        'OwnerSearchTypeComboBoxLabel
        Me.OwnerSearchTypeComboBoxLabel.AutoSize = True
        Me.OwnerSearchTypeComboBoxLabel.Location = New System.Drawing.Point(5, 61)
        Me.OwnerSearchTypeComboBoxLabel.Name = "OwnerSearchTypeComboBoxLabel"
        Me.OwnerSearchTypeComboBoxLabel.Text = "Owner:"
        'SellerSearchTypeComboBoxLabel
        Me.SellerSearchTypeComboBoxLabel.AutoSize = True
        Me.SellerSearchTypeComboBoxLabel.Location = New System.Drawing.Point(5, 87)
        Me.SellerSearchTypeComboBoxLabel.Name = "SellerSearchTypeComboBoxLabel"
        Me.SellerSearchTypeComboBoxLabel.Text = "Seller:"
        'VinSearchTypeComboBoxLabel
        Me.VinSearchTypeComboBoxLabel.AutoSize = True
        Me.VinSearchTypeComboBoxLabel.Location = New System.Drawing.Point(5, 113)
        Me.VinSearchTypeComboBoxLabel.Name = "VinSearchTypeComboBoxLabel"
        Me.VinSearchTypeComboBoxLabel.Text = "VIN/HIN:"
        'MakeComboBoxLabel
        Me.MakeComboBoxLabel.AutoSize = True
        Me.MakeComboBoxLabel.Location = New System.Drawing.Point(395, 9)
        Me.MakeComboBoxLabel.Name = "MakeComboBoxLabel"
        Me.MakeComboBoxLabel.Text = "Make:"
        'BodyTypeComboBoxLabel
        Me.BodyTypeComboBoxLabel.AutoSize = True
        Me.BodyTypeComboBoxLabel.Location = New System.Drawing.Point(395, 35)
        Me.BodyTypeComboBoxLabel.Name = "BodyTypeComboBoxLabel"
        Me.BodyTypeComboBoxLabel.Text = "Body:"
        'YearTextBoxLabel
        Me.YearTextBoxLabel.AutoSize = True
        Me.YearTextBoxLabel.Location = New System.Drawing.Point(395, 61)
        Me.YearTextBoxLabel.Name = "YearTextBoxLabel"
        Me.YearTextBoxLabel.Text = "Year:"
        'SearchButton
        Me.SearchButton.Location = New System.Drawing.Point(380, 110)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 13
        Me.SearchButton.Text = "&Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        'ClearButton
        Me.ClearButton.Location = New System.Drawing.Point(460, 110)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearButton.TabIndex = 14
        Me.ClearButton.Text = "C&lear"
        Me.ClearButton.UseVisualStyleBackColor = True
        'CloseButton
        Me.CloseButton.Location = New System.Drawing.Point(540, 110)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 15
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        'TitleSearchControl
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Controls.Add(Me.NumberTextBox)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.IssuedFromTextBox)
        Me.Controls.Add(Me.IssuedToTextBox)
        Me.Controls.Add(Me.OwnerSearchTypeComboBox)
        Me.Controls.Add(Me.OwnerTextBox)
        Me.Controls.Add(Me.SellerSearchTypeComboBox)
        Me.Controls.Add(Me.SellerTextBox)
        Me.Controls.Add(Me.VinSearchTypeComboBox)
        Me.Controls.Add(Me.VinTextBox)
        Me.Controls.Add(Me.MakeComboBox)
        Me.Controls.Add(Me.BodyTypeComboBox)
        Me.Controls.Add(Me.YearTextBox)
        Me.Controls.Add(Me.NumberTextBoxLabel)
        Me.Controls.Add(Me.TypeComboBoxLabel)
        Me.Controls.Add(Me.IssuedFromTextBoxLabel)
        Me.Controls.Add(Me.IssuedToTextBoxLabel)
        Me.Controls.Add(Me.OwnerSearchTypeComboBoxLabel)
        Me.Controls.Add(Me.SellerSearchTypeComboBoxLabel)
        Me.Controls.Add(Me.VinSearchTypeComboBoxLabel)
        Me.Controls.Add(Me.MakeComboBoxLabel)
        Me.Controls.Add(Me.BodyTypeComboBoxLabel)
        Me.Controls.Add(Me.YearTextBoxLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Name = "TitleSearchControl"
        Me.Size = New System.Drawing.Size(620, 150)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents NumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IssuedFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IssuedToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnerSearchTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OwnerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SellerSearchTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SellerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VinSearchTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents VinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MakeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BodyTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents YearTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NumberTextBoxLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents IssuedFromTextBoxLabel As System.Windows.Forms.Label
    Friend WithEvents IssuedToTextBoxLabel As System.Windows.Forms.Label
    Friend WithEvents OwnerSearchTypeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents SellerSearchTypeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents VinSearchTypeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents MakeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents BodyTypeComboBoxLabel As System.Windows.Forms.Label
    Friend WithEvents YearTextBoxLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button

End Class
