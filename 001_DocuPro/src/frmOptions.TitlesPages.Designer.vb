Partial Class frmOptions
    Inherits DocuproFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.GrantorGranteeNameFormatControl.TabIndex = 5
        '
        'OptionHeader16
        '
        OptionHeader16.Caption = "eRejection reasons"
        OptionHeader16.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader16.Location = New Point(9, 313)
        Me.OptionHeader16.Name = "OptionHeader16"
        Me.OptionHeader16.Size = New Size(640, 24)
        Me.OptionHeader16.TabIndex = 8
        '
        'OptionHeader15
        '
        OptionHeader15.Caption = "eReceipt options"
        OptionHeader15.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader15.Location = New Point(9, 22)
        Me.OptionHeader15.Name = "OptionHeader15"
        Me.OptionHeader15.Size = New Size(640, 24)
        Me.OptionHeader15.TabIndex = 0
        '
        'cboCashDrawers
        '
        Me.cboCashDrawers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCashDrawers.FormattingEnabled = True
        Me.cboCashDrawers.Location = New Point(113, 59)
        Me.cboCashDrawers.Name = "cboCashDrawers"
        Me.cboCashDrawers.Size = New Size(178, 21)
        Me.cboCashDrawers.TabIndex = 2
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New Point(35, 62)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New Size(72, 13)
        Me.Label84.TabIndex = 1
        Me.Label84.Text = "Cash drawer:"
        '
        'tpAutoIndexing
        '
        Me.tpAutoIndexing.Controls.Add(Me.AutoValidateCheckBox)
        Me.tpAutoIndexing.Controls.Add(Me.AutoIndexLegalDescriptionCheckBox)
        Me.tpAutoIndexing.Controls.Add(Me.OptionHeader27)
        Me.tpAutoIndexing.Controls.Add(Me.OptionHeader18)
        Me.tpAutoIndexing.Controls.Add(Me.OptionHeader17)
        Me.tpAutoIndexing.Controls.Add(Me.btnAIPathBrowse)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartyRelation)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartySuffix)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartyTitle)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartyLast)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartyMiddle)
        Me.tpAutoIndexing.Controls.Add(Me.lblAIPartyFirst)
        Me.tpAutoIndexing.Controls.Add(Me.txtAIPartyNameFormat)
        Me.tpAutoIndexing.Controls.Add(Me.Label87)
        Me.tpAutoIndexing.Controls.Add(Me.Label86)
        Me.tpAutoIndexing.Controls.Add(Me.radAIUpperCase)
        Me.tpAutoIndexing.Controls.Add(Me.radAIPreserveCase)
        Me.tpAutoIndexing.Controls.Add(Me.txtAutoIndexImagePath)
        Me.tpAutoIndexing.Controls.Add(Me.Label85)
        Me.tpAutoIndexing.Name = "tpAutoIndexing"
        Me.tpAutoIndexing.Size = New Size(675, 388)
        Me.tpAutoIndexing.Text = "Auto-Indexing"
        '
        'AutoValidateCheckBox
        '
        Me.AutoValidateCheckBox.AutoSize = True
        Me.AutoValidateCheckBox.Location = New Point(38, 169)
        Me.AutoValidateCheckBox.Name = "AutoValidateCheckBox"
        Me.AutoValidateCheckBox.Size = New Size(424, 17)
        Me.AutoValidateCheckBox.TabIndex = 20
        Me.AutoValidateCheckBox.Text = "Automatically move documents to the Validation Queue if required fields are provi" &
    "ded"
        Me.AutoValidateCheckBox.UseVisualStyleBackColor = True
        '
        'AutoIndexLegalDescriptionCheckBox
        '
        Me.AutoIndexLegalDescriptionCheckBox.AutoSize = True
        Me.AutoIndexLegalDescriptionCheckBox.Location = New Point(38, 146)
        Me.AutoIndexLegalDescriptionCheckBox.Name = "AutoIndexLegalDescriptionCheckBox"
        Me.AutoIndexLegalDescriptionCheckBox.Size = New Size(259, 17)
        Me.AutoIndexLegalDescriptionCheckBox.TabIndex = 19
        Me.AutoIndexLegalDescriptionCheckBox.Text = "Index full text of Legal Description as Legal Notes"
        Me.AutoIndexLegalDescriptionCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader27
        '
        Me.OptionHeader27.Caption = "Auto-Indexing Options"
        Me.OptionHeader27.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader27.Location = New Point(9, 106)
        Me.OptionHeader27.Name = "OptionHeader27"
        Me.OptionHeader27.Size = New Size(656, 24)
        Me.OptionHeader27.TabIndex = 18
        '
        'OptionHeader18
        '
        Me.OptionHeader18.Caption = "Index data formatting"
        Me.OptionHeader18.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader18.Location = New Point(9, 204)
        Me.OptionHeader18.Name = "OptionHeader18"
        Me.OptionHeader18.Size = New Size(656, 24)
        Me.OptionHeader18.TabIndex = 17
        '
        'OptionHeader17
        '
        Me.OptionHeader17.Caption = "Auto-index setup"
        Me.OptionHeader17.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader17.Location = New Point(9, 22)
        Me.OptionHeader17.Name = "OptionHeader17"
        Me.OptionHeader17.Size = New Size(656, 24)
        Me.OptionHeader17.TabIndex = 16
        '
        'btnAIPathBrowse
        '
        Me.btnAIPathBrowse.Location = New Point(446, 58)
        Me.btnAIPathBrowse.Name = "btnAIPathBrowse"
        Me.btnAIPathBrowse.Size = New Size(26, 22)
        Me.btnAIPathBrowse.TabIndex = 3
        Me.btnAIPathBrowse.Text = "..."
        Me.btnAIPathBrowse.UseVisualStyleBackColor = True
        '
        'lblAIPartyRelation
        '
        Me.lblAIPartyRelation.AutoSize = True
        Me.lblAIPartyRelation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyRelation.Location = New Point(343, 345)
        Me.lblAIPartyRelation.Name = "lblAIPartyRelation"
        Me.lblAIPartyRelation.Size = New Size(49, 15)
        Me.lblAIPartyRelation.TabIndex = 15
        Me.lblAIPartyRelation.Text = "[relation]"
        Me.lblAIPartyRelation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAIPartySuffix
        '
        Me.lblAIPartySuffix.AutoSize = True
        Me.lblAIPartySuffix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartySuffix.Location = New Point(298, 345)
        Me.lblAIPartySuffix.Name = "lblAIPartySuffix"
        Me.lblAIPartySuffix.Size = New Size(39, 15)
        Me.lblAIPartySuffix.TabIndex = 14
        Me.lblAIPartySuffix.Text = "[suffix]"
        Me.lblAIPartySuffix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAIPartyTitle
        '
        Me.lblAIPartyTitle.AutoSize = True
        Me.lblAIPartyTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyTitle.Location = New Point(261, 345)
        Me.lblAIPartyTitle.Name = "lblAIPartyTitle"
        Me.lblAIPartyTitle.Size = New Size(31, 15)
        Me.lblAIPartyTitle.TabIndex = 13
        Me.lblAIPartyTitle.Text = "[title]"
        Me.lblAIPartyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAIPartyLast
        '
        Me.lblAIPartyLast.AutoSize = True
        Me.lblAIPartyLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyLast.Location = New Point(224, 345)
        Me.lblAIPartyLast.Name = "lblAIPartyLast"
        Me.lblAIPartyLast.Size = New Size(31, 15)
        Me.lblAIPartyLast.TabIndex = 12
        Me.lblAIPartyLast.Text = "[last]"
        Me.lblAIPartyLast.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAIPartyMiddle
        '
        Me.lblAIPartyMiddle.AutoSize = True
        Me.lblAIPartyMiddle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyMiddle.Location = New Point(173, 345)
        Me.lblAIPartyMiddle.Name = "lblAIPartyMiddle"
        Me.lblAIPartyMiddle.Size = New Size(45, 15)
        Me.lblAIPartyMiddle.TabIndex = 11
        Me.lblAIPartyMiddle.Text = "[middle]"
        Me.lblAIPartyMiddle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAIPartyFirst
        '
        Me.lblAIPartyFirst.AutoSize = True
        Me.lblAIPartyFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAIPartyFirst.Location = New Point(136, 345)
        Me.lblAIPartyFirst.Name = "lblAIPartyFirst"
        Me.lblAIPartyFirst.Size = New Size(31, 15)
        Me.lblAIPartyFirst.TabIndex = 10
        Me.lblAIPartyFirst.Text = "[first]"
        Me.lblAIPartyFirst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAIPartyNameFormat
        '
        Me.txtAIPartyNameFormat.Location = New Point(136, 322)
        Me.txtAIPartyNameFormat.Name = "txtAIPartyNameFormat"
        Me.txtAIPartyNameFormat.Size = New Size(309, 20)
        Me.txtAIPartyNameFormat.TabIndex = 9
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New Point(35, 325)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New Size(95, 13)
        Me.Label87.TabIndex = 8
        Me.Label87.Text = "Party name format:"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New Point(35, 241)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New Size(160, 13)
        Me.Label86.TabIndex = 5
        Me.Label86.Text = "When auto-indexing documents:"
        '
        'radAIUpperCase
        '
        Me.radAIUpperCase.AutoSize = True
        Me.radAIUpperCase.Checked = True
        Me.radAIUpperCase.Location = New Point(59, 280)
        Me.radAIUpperCase.Name = "radAIUpperCase"
        Me.radAIUpperCase.Size = New Size(130, 17)
        Me.radAIUpperCase.TabIndex = 7
        Me.radAIUpperCase.TabStop = True
        Me.radAIUpperCase.Text = "Convert to upper case"
        Me.radAIUpperCase.UseVisualStyleBackColor = True
        '
        'radAIPreserveCase
        '
        Me.radAIPreserveCase.AutoSize = True
        Me.radAIPreserveCase.Location = New Point(59, 257)
        Me.radAIPreserveCase.Name = "radAIPreserveCase"
        Me.radAIPreserveCase.Size = New Size(183, 17)
        Me.radAIPreserveCase.TabIndex = 6
        Me.radAIPreserveCase.Text = "Preserve case as found on image"
        Me.radAIPreserveCase.UseVisualStyleBackColor = True
        '
        'txtAutoIndexImagePath
        '
        Me.txtAutoIndexImagePath.Location = New Point(136, 59)
        Me.txtAutoIndexImagePath.Name = "txtAutoIndexImagePath"
        Me.txtAutoIndexImagePath.Size = New Size(309, 20)
        Me.txtAutoIndexImagePath.TabIndex = 2
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New Point(35, 62)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New Size(95, 13)
        Me.Label85.TabIndex = 1
        Me.Label85.Text = "Image export path:"
        '
        'tpTitles
        '
        Me.tpTitles.AutoScroll = True
        Me.tpTitles.AutoScrollMargin = New Size(0, 20)
        Me.tpTitles.Controls.Add(Me.TitlesSameAsOwnerCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesPriorStateComboBox)
        Me.tpTitles.Controls.Add(Me.Label109)
        Me.tpTitles.Controls.Add(Me.TitlesFtpOptionGroupBox)
        Me.tpTitles.Controls.Add(Me.Panel3)
        Me.tpTitles.Controls.Add(Me.TitlesWarnTransferOdometerCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesAllowFuturePurchaseCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesWarnHINUnder12CheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesApplyNextNumberCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireOdometerReadingCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireVehicleYearCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesLienHolderAsDebtorCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesPrintLabelsForOldTitlesCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesWarnPurchaseDateMonthsTextBox)
        Me.tpTitles.Controls.Add(Me.TitlesWarnOldPurchaseDateCheckBox)
        Me.tpTitles.Controls.Add(Me.Label103)
        Me.tpTitles.Controls.Add(Me.TitlesRequirePurchaseDateCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireVinCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireVesselLengthCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireSellerNameCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireBodyTypeCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireUsedPriorStateCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesRequireOdometerFlagCheckBox)
        Me.tpTitles.Controls.Add(Me.OptionHeader26)
        Me.tpTitles.Controls.Add(Me.Label101)
        Me.tpTitles.Controls.Add(Me.TitlesLienLine4FormatText)
        Me.tpTitles.Controls.Add(Me.TitlesIndexPriorTitleCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesIndexLienDocumentCheckBox)
        Me.tpTitles.Controls.Add(Me.TitlesAutoReleaseLiensCheckbox)
        Me.tpTitles.Controls.Add(Me.Label98)
        Me.tpTitles.Controls.Add(Me.Label97)
        Me.tpTitles.Controls.Add(Me.TitlesLienLine3FormatText)
        Me.tpTitles.Controls.Add(Me.Label96)
        Me.tpTitles.Controls.Add(Me.TitlesLienLine2FormatText)
        Me.tpTitles.Controls.Add(Me.Label95)
        Me.tpTitles.Controls.Add(Me.TitlesLienLine1FormatText)
        Me.tpTitles.Controls.Add(Me.OptionHeader24)
        Me.tpTitles.Controls.Add(Me.TitlesDefaultPagesText)
        Me.tpTitles.Controls.Add(Me.Label94)
        Me.tpTitles.Controls.Add(Me.TitlesRecordSalesTaxCheckbox)
        Me.tpTitles.Controls.Add(Me.TitlesRecordSellerCheckbox)
        Me.tpTitles.Controls.Add(Me.OptionHeader23)
        Me.tpTitles.Controls.Add(Me.OptionHeader22)
        Me.tpTitles.Controls.Add(Me.Label63)
        Me.tpTitles.Controls.Add(Me.TitlesAutoNumberFormatText)
        Me.tpTitles.Controls.Add(Me.OptionHeader21)
        Me.tpTitles.Controls.Add(Me.Label64)
        Me.tpTitles.Controls.Add(Me.TitlesNextAvailableNumberText)
        Me.tpTitles.Controls.Add(Me.TitleCopiesText)
        Me.tpTitles.Controls.Add(Me.Label89)
        Me.tpTitles.Controls.Add(Me.TitlesCashDrawerCombo)
        Me.tpTitles.Controls.Add(Me.Label88)
        Me.tpTitles.Controls.Add(Me.TitlesLienDepartmentCombo)
        Me.tpTitles.Controls.Add(Me.Label75)
        Me.tpTitles.Controls.Add(Me.TitlesTitleDepartmentCombo)
        Me.tpTitles.Controls.Add(Me.Label71)
        Me.tpTitles.Controls.Add(Me.TitleGrantorName)
        Me.tpTitles.Controls.Add(Me.TitleLienDocTypeCombo)
        Me.tpTitles.Controls.Add(Me.TitleDocTypeCombo)
        Me.tpTitles.Controls.Add(Me.Label68)
        Me.tpTitles.Controls.Add(Me.Label66)
        Me.tpTitles.Controls.Add(Me.Label65)
        Me.tpTitles.Controls.Add(Me.OptionHeader20)
        Me.tpTitles.Name = "tpTitles"
        Me.tpTitles.Size = New Size(675, 388)
        Me.tpTitles.Text = "Titles"
        '
        'TitlesSameAsOwnerCheckBox
        '
        Me.TitlesSameAsOwnerCheckBox.AutoSize = True
        Me.TitlesSameAsOwnerCheckBox.Location = New Point(25, 267)
        Me.TitlesSameAsOwnerCheckBox.Name = "TitlesSameAsOwnerCheckBox"
        Me.TitlesSameAsOwnerCheckBox.Size = New Size(202, 17)
        Me.TitlesSameAsOwnerCheckBox.TabIndex = 17
        Me.TitlesSameAsOwnerCheckBox.Text = "Default Return To Same as Customer"
        Me.TitlesSameAsOwnerCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesPriorStateComboBox
        '
        Me.TitlesPriorStateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TitlesPriorStateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TitlesPriorStateComboBox.FormattingEnabled = True
        Me.TitlesPriorStateComboBox.Location = New Point(197, 321)
        Me.TitlesPriorStateComboBox.MaxLength = 2
        Me.TitlesPriorStateComboBox.Name = "TitlesPriorStateComboBox"
        Me.TitlesPriorStateComboBox.Size = New Size(85, 21)
        Me.TitlesPriorStateComboBox.TabIndex = 19
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New Point(22, 324)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New Size(161, 13)
        Me.Label109.TabIndex = 477
        Me.Label109.Text = "Default Prior State on used titles:"
        '
        'TitlesFtpOptionGroupBox
        '
        Me.TitlesFtpOptionGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPServerText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesExportFTPTest)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label90)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPPasswordText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label93)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label91)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPUsernameText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPDirectoryText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label92)
        Me.TitlesFtpOptionGroupBox.Location = New Point(25, 822)
        Me.TitlesFtpOptionGroupBox.Name = "TitlesFtpOptionGroupBox"
        Me.TitlesFtpOptionGroupBox.Size = New Size(323, 159)
        Me.TitlesFtpOptionGroupBox.TabIndex = 400
        Me.TitlesFtpOptionGroupBox.TabStop = False
        '
        'TitlesFTPServerText
        '
        Me.TitlesFTPServerText.Location = New Point(102, 21)
        Me.TitlesFTPServerText.Name = "TitlesFTPServerText"
        Me.TitlesFTPServerText.Size = New Size(205, 20)
        Me.TitlesFTPServerText.TabIndex = 411
        '
        'TitlesExportFTPTest
        '
        Me.TitlesExportFTPTest.AutoSize = True
        Me.TitlesExportFTPTest.Location = New Point(99, 130)
        Me.TitlesExportFTPTest.Name = "TitlesExportFTPTest"
        Me.TitlesExportFTPTest.Size = New Size(84, 13)
        Me.TitlesExportFTPTest.TabIndex = 450
        Me.TitlesExportFTPTest.TabStop = True
        Me.TitlesExportFTPTest.Text = "Test connection"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New Point(15, 24)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New Size(64, 13)
        Me.Label90.TabIndex = 410
        Me.Label90.Text = "FTP Server:"
        '
        'TitlesFTPPasswordText
        '
        Me.TitlesFTPPasswordText.Location = New Point(102, 99)
        Me.TitlesFTPPasswordText.Name = "TitlesFTPPasswordText"
        Me.TitlesFTPPasswordText.Size = New Size(205, 20)
        Me.TitlesFTPPasswordText.TabIndex = 441
        Me.TitlesFTPPasswordText.UseSystemPasswordChar = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New Point(15, 102)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New Size(56, 13)
        Me.Label93.TabIndex = 440
        Me.Label93.Text = "Password:"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New Point(15, 50)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New Size(65, 13)
        Me.Label91.TabIndex = 420
        Me.Label91.Text = "Export Path:"
        '
        'TitlesFTPUsernameText
        '
        Me.TitlesFTPUsernameText.Location = New Point(102, 73)
        Me.TitlesFTPUsernameText.Name = "TitlesFTPUsernameText"
        Me.TitlesFTPUsernameText.Size = New Size(205, 20)
        Me.TitlesFTPUsernameText.TabIndex = 431
        '
        'TitlesFTPDirectoryText
        '
        Me.TitlesFTPDirectoryText.Location = New Point(102, 47)
        Me.TitlesFTPDirectoryText.Name = "TitlesFTPDirectoryText"
        Me.TitlesFTPDirectoryText.Size = New Size(205, 20)
        Me.TitlesFTPDirectoryText.TabIndex = 421
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New Point(15, 76)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New Size(58, 13)
        Me.Label92.TabIndex = 430
        Me.Label92.Text = "Username:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label106)
        Me.Panel3.Controls.Add(Me.TitlesExportFileRadioButton)
        Me.Panel3.Controls.Add(Me.TitlesExportFtpRadioButton)
        Me.Panel3.Location = New Point(354, 829)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(97, 82)
        Me.Panel3.TabIndex = 475
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New Point(3, 14)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New Size(52, 13)
        Me.Label106.TabIndex = 472
        Me.Label106.Text = "Export to:"
        '
        'TitlesExportFileRadioButton
        '
        Me.TitlesExportFileRadioButton.AutoSize = True
        Me.TitlesExportFileRadioButton.Location = New Point(21, 47)
        Me.TitlesExportFileRadioButton.Name = "TitlesExportFileRadioButton"
        Me.TitlesExportFileRadioButton.Size = New Size(70, 17)
        Me.TitlesExportFileRadioButton.TabIndex = 474
        Me.TitlesExportFileRadioButton.Text = "Local File"
        Me.TitlesExportFileRadioButton.UseVisualStyleBackColor = True
        '
        'TitlesExportFtpRadioButton
        '
        Me.TitlesExportFtpRadioButton.AutoSize = True
        Me.TitlesExportFtpRadioButton.Checked = True
        Me.TitlesExportFtpRadioButton.Location = New Point(21, 30)
        Me.TitlesExportFtpRadioButton.Name = "TitlesExportFtpRadioButton"
        Me.TitlesExportFtpRadioButton.Size = New Size(45, 17)
        Me.TitlesExportFtpRadioButton.TabIndex = 473
        Me.TitlesExportFtpRadioButton.TabStop = True
        Me.TitlesExportFtpRadioButton.Text = "FTP"
        Me.TitlesExportFtpRadioButton.UseVisualStyleBackColor = True
        '
        'TitlesWarnTransferOdometerCheckBox
        '
        Me.TitlesWarnTransferOdometerCheckBox.AutoSize = True
        Me.TitlesWarnTransferOdometerCheckBox.Location = New Point(25, 1113)
        Me.TitlesWarnTransferOdometerCheckBox.Name = "TitlesWarnTransferOdometerCheckBox"
        Me.TitlesWarnTransferOdometerCheckBox.Size = New Size(307, 17)
        Me.TitlesWarnTransferOdometerCheckBox.TabIndex = 469
        Me.TitlesWarnTransferOdometerCheckBox.Text = "Warn if odometer reading on transfer is less than the original"
        Me.TitlesWarnTransferOdometerCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesAllowFuturePurchaseCheckBox
        '
        Me.TitlesAllowFuturePurchaseCheckBox.AutoSize = True
        Me.TitlesAllowFuturePurchaseCheckBox.Location = New Point(279, 244)
        Me.TitlesAllowFuturePurchaseCheckBox.Name = "TitlesAllowFuturePurchaseCheckBox"
        Me.TitlesAllowFuturePurchaseCheckBox.Size = New Size(115, 17)
        Me.TitlesAllowFuturePurchaseCheckBox.TabIndex = 16
        Me.TitlesAllowFuturePurchaseCheckBox.Text = "Allow Future Dates"
        Me.TitlesAllowFuturePurchaseCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesWarnHINUnder12CheckBox
        '
        Me.TitlesWarnHINUnder12CheckBox.AutoSize = True
        Me.TitlesWarnHINUnder12CheckBox.Location = New Point(419, 1090)
        Me.TitlesWarnHINUnder12CheckBox.Name = "TitlesWarnHINUnder12CheckBox"
        Me.TitlesWarnHINUnder12CheckBox.Size = New Size(205, 17)
        Me.TitlesWarnHINUnder12CheckBox.TabIndex = 468
        Me.TitlesWarnHINUnder12CheckBox.Text = "Warn if HIN is less than 12 characters"
        Me.TitlesWarnHINUnder12CheckBox.UseVisualStyleBackColor = True
        '
        'TitlesApplyNextNumberCheckBox
        '
        Me.TitlesApplyNextNumberCheckBox.AutoSize = True
        Me.TitlesApplyNextNumberCheckBox.Location = New Point(371, 531)
        Me.TitlesApplyNextNumberCheckBox.Name = "TitlesApplyNextNumberCheckBox"
        Me.TitlesApplyNextNumberCheckBox.Size = New Size(92, 17)
        Me.TitlesApplyNextNumberCheckBox.TabIndex = 231
        Me.TitlesApplyNextNumberCheckBox.Text = "Apply Number"
        Me.TitlesApplyNextNumberCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireOdometerReadingCheckBox
        '
        Me.TitlesRequireOdometerReadingCheckBox.AutoSize = True
        Me.TitlesRequireOdometerReadingCheckBox.Location = New Point(419, 1066)
        Me.TitlesRequireOdometerReadingCheckBox.Name = "TitlesRequireOdometerReadingCheckBox"
        Me.TitlesRequireOdometerReadingCheckBox.Size = New Size(155, 17)
        Me.TitlesRequireOdometerReadingCheckBox.TabIndex = 461
        Me.TitlesRequireOdometerReadingCheckBox.Text = "Require Odometer Reading"
        Me.TitlesRequireOdometerReadingCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVehicleYearCheckBox
        '
        Me.TitlesRequireVehicleYearCheckBox.AutoSize = True
        Me.TitlesRequireVehicleYearCheckBox.Location = New Point(190, 1066)
        Me.TitlesRequireVehicleYearCheckBox.Name = "TitlesRequireVehicleYearCheckBox"
        Me.TitlesRequireVehicleYearCheckBox.Size = New Size(126, 17)
        Me.TitlesRequireVehicleYearCheckBox.TabIndex = 460
        Me.TitlesRequireVehicleYearCheckBox.Text = "Require Vehicle Year"
        Me.TitlesRequireVehicleYearCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesLienHolderAsDebtorCheckBox
        '
        Me.TitlesLienHolderAsDebtorCheckBox.AutoSize = True
        Me.TitlesLienHolderAsDebtorCheckBox.Location = New Point(25, 757)
        Me.TitlesLienHolderAsDebtorCheckBox.Name = "TitlesLienHolderAsDebtorCheckBox"
        Me.TitlesLienHolderAsDebtorCheckBox.Size = New Size(167, 17)
        Me.TitlesLienHolderAsDebtorCheckBox.TabIndex = 464
        Me.TitlesLienHolderAsDebtorCheckBox.Text = "Record Lien Holder as Debtor"
        Me.TitlesLienHolderAsDebtorCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesPrintLabelsForOldTitlesCheckBox
        '
        Me.TitlesPrintLabelsForOldTitlesCheckBox.AutoSize = True
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Location = New Point(25, 433)
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Name = "TitlesPrintLabelsForOldTitlesCheckBox"
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Size = New Size(229, 17)
        Me.TitlesPrintLabelsForOldTitlesCheckBox.TabIndex = 101
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Text = "Print document labels upon saving old titles"
        Me.TitlesPrintLabelsForOldTitlesCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesWarnPurchaseDateMonthsTextBox
        '
        Me.TitlesWarnPurchaseDateMonthsTextBox.Enabled = False
        Me.TitlesWarnPurchaseDateMonthsTextBox.Location = New Point(225, 1088)
        Me.TitlesWarnPurchaseDateMonthsTextBox.Name = "TitlesWarnPurchaseDateMonthsTextBox"
        Me.TitlesWarnPurchaseDateMonthsTextBox.Size = New Size(26, 20)
        Me.TitlesWarnPurchaseDateMonthsTextBox.TabIndex = 463
        Me.TitlesWarnPurchaseDateMonthsTextBox.Text = "6"
        '
        'TitlesWarnOldPurchaseDateCheckBox
        '
        Me.TitlesWarnOldPurchaseDateCheckBox.AutoSize = True
        Me.TitlesWarnOldPurchaseDateCheckBox.Location = New Point(25, 1089)
        Me.TitlesWarnOldPurchaseDateCheckBox.Name = "TitlesWarnOldPurchaseDateCheckBox"
        Me.TitlesWarnOldPurchaseDateCheckBox.Size = New Size(194, 17)
        Me.TitlesWarnOldPurchaseDateCheckBox.TabIndex = 462
        Me.TitlesWarnOldPurchaseDateCheckBox.Text = "Warn if Purchase Date is older than"
        Me.TitlesWarnOldPurchaseDateCheckBox.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New Point(257, 1090)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New Size(41, 13)
        Me.Label103.TabIndex = 462
        Me.Label103.Text = "months"
        '
        'TitlesRequirePurchaseDateCheckBox
        '
        Me.TitlesRequirePurchaseDateCheckBox.AutoSize = True
        Me.TitlesRequirePurchaseDateCheckBox.Location = New Point(25, 1066)
        Me.TitlesRequirePurchaseDateCheckBox.Name = "TitlesRequirePurchaseDateCheckBox"
        Me.TitlesRequirePurchaseDateCheckBox.Size = New Size(137, 17)
        Me.TitlesRequirePurchaseDateCheckBox.TabIndex = 459
        Me.TitlesRequirePurchaseDateCheckBox.Text = "Require Purchase Date"
        Me.TitlesRequirePurchaseDateCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVinCheckBox
        '
        Me.TitlesRequireVinCheckBox.AutoSize = True
        Me.TitlesRequireVinCheckBox.Location = New Point(419, 1043)
        Me.TitlesRequireVinCheckBox.Name = "TitlesRequireVinCheckBox"
        Me.TitlesRequireVinCheckBox.Size = New Size(142, 17)
        Me.TitlesRequireVinCheckBox.TabIndex = 458
        Me.TitlesRequireVinCheckBox.Text = "Require VIN for Vehicles"
        Me.TitlesRequireVinCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVesselLengthCheckBox
        '
        Me.TitlesRequireVesselLengthCheckBox.AutoSize = True
        Me.TitlesRequireVesselLengthCheckBox.Location = New Point(190, 1043)
        Me.TitlesRequireVesselLengthCheckBox.Name = "TitlesRequireVesselLengthCheckBox"
        Me.TitlesRequireVesselLengthCheckBox.Size = New Size(201, 17)
        Me.TitlesRequireVesselLengthCheckBox.TabIndex = 457
        Me.TitlesRequireVesselLengthCheckBox.Text = "Require Vessel Length for Watercraft"
        Me.TitlesRequireVesselLengthCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireSellerNameCheckBox
        '
        Me.TitlesRequireSellerNameCheckBox.AutoSize = True
        Me.TitlesRequireSellerNameCheckBox.Location = New Point(25, 1043)
        Me.TitlesRequireSellerNameCheckBox.Name = "TitlesRequireSellerNameCheckBox"
        Me.TitlesRequireSellerNameCheckBox.Size = New Size(123, 17)
        Me.TitlesRequireSellerNameCheckBox.TabIndex = 456
        Me.TitlesRequireSellerNameCheckBox.Text = "Require Seller Name"
        Me.TitlesRequireSellerNameCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireBodyTypeCheckBox
        '
        Me.TitlesRequireBodyTypeCheckBox.AutoSize = True
        Me.TitlesRequireBodyTypeCheckBox.Location = New Point(419, 1020)
        Me.TitlesRequireBodyTypeCheckBox.Name = "TitlesRequireBodyTypeCheckBox"
        Me.TitlesRequireBodyTypeCheckBox.Size = New Size(117, 17)
        Me.TitlesRequireBodyTypeCheckBox.TabIndex = 455
        Me.TitlesRequireBodyTypeCheckBox.Text = "Require Body Type"
        Me.TitlesRequireBodyTypeCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireUsedPriorStateCheckBox
        '
        Me.TitlesRequireUsedPriorStateCheckBox.AutoSize = True
        Me.TitlesRequireUsedPriorStateCheckBox.Checked = True
        Me.TitlesRequireUsedPriorStateCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitlesRequireUsedPriorStateCheckBox.Location = New Point(190, 1020)
        Me.TitlesRequireUsedPriorStateCheckBox.Name = "TitlesRequireUsedPriorStateCheckBox"
        Me.TitlesRequireUsedPriorStateCheckBox.Size = New Size(200, 17)
        Me.TitlesRequireUsedPriorStateCheckBox.TabIndex = 454
        Me.TitlesRequireUsedPriorStateCheckBox.Text = "Require Prior State for Used Property"
        Me.TitlesRequireUsedPriorStateCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireOdometerFlagCheckBox
        '
        Me.TitlesRequireOdometerFlagCheckBox.AutoSize = True
        Me.TitlesRequireOdometerFlagCheckBox.Checked = True
        Me.TitlesRequireOdometerFlagCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitlesRequireOdometerFlagCheckBox.Location = New Point(25, 1020)
        Me.TitlesRequireOdometerFlagCheckBox.Name = "TitlesRequireOdometerFlagCheckBox"
        Me.TitlesRequireOdometerFlagCheckBox.Size = New Size(135, 17)
        Me.TitlesRequireOdometerFlagCheckBox.TabIndex = 453
        Me.TitlesRequireOdometerFlagCheckBox.Text = "Require Odometer Flag"
        Me.TitlesRequireOdometerFlagCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader26
        '
        Me.OptionHeader26.Caption = "Data Validation"
        Me.OptionHeader26.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader26.Location = New Point(9, 987)
        Me.OptionHeader26.Name = "OptionHeader26"
        Me.OptionHeader26.Size = New Size(642, 24)
        Me.OptionHeader26.TabIndex = 452
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New Point(22, 685)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New Size(74, 13)
        Me.Label101.TabIndex = 451
        Me.Label101.Text = "Line 4 Format:"
        '
        'TitlesLienLine4FormatText
        '
        Me.TitlesLienLine4FormatText.Location = New Point(159, 682)
        Me.TitlesLienLine4FormatText.Name = "TitlesLienLine4FormatText"
        Me.TitlesLienLine4FormatText.Size = New Size(205, 20)
        Me.TitlesLienLine4FormatText.TabIndex = 336
        '
        'TitlesIndexPriorTitleCheckBox
        '
        Me.TitlesIndexPriorTitleCheckBox.AutoSize = True
        Me.TitlesIndexPriorTitleCheckBox.Location = New Point(25, 244)
        Me.TitlesIndexPriorTitleCheckBox.Name = "TitlesIndexPriorTitleCheckBox"
        Me.TitlesIndexPriorTitleCheckBox.Size = New Size(231, 17)
        Me.TitlesIndexPriorTitleCheckBox.TabIndex = 15
        Me.TitlesIndexPriorTitleCheckBox.Text = "Relate Title Document to Prior Title Number"
        Me.TitlesIndexPriorTitleCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesIndexLienDocumentCheckBox
        '
        Me.TitlesIndexLienDocumentCheckBox.AutoSize = True
        Me.TitlesIndexLienDocumentCheckBox.Location = New Point(25, 734)
        Me.TitlesIndexLienDocumentCheckBox.Name = "TitlesIndexLienDocumentCheckBox"
        Me.TitlesIndexLienDocumentCheckBox.Size = New Size(207, 17)
        Me.TitlesIndexLienDocumentCheckBox.TabIndex = 341
        Me.TitlesIndexLienDocumentCheckBox.Text = "Relate lien document to title document"
        Me.TitlesIndexLienDocumentCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesAutoReleaseLiensCheckbox
        '
        Me.TitlesAutoReleaseLiensCheckbox.AutoSize = True
        Me.TitlesAutoReleaseLiensCheckbox.Location = New Point(25, 710)
        Me.TitlesAutoReleaseLiensCheckbox.Name = "TitlesAutoReleaseLiensCheckbox"
        Me.TitlesAutoReleaseLiensCheckbox.Size = New Size(238, 17)
        Me.TitlesAutoReleaseLiensCheckbox.TabIndex = 340
        Me.TitlesAutoReleaseLiensCheckbox.Text = "Auto-release liens when releasing documents"
        Me.TitlesAutoReleaseLiensCheckbox.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.Location = New Point(396, 607)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New Size(132, 65)
        Me.Label98.TabIndex = 42
        Me.Label98.Text = "Available tags include: [docnumber] [recdate] [amount] [lienholder] [clerk]"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New Point(22, 659)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New Size(74, 13)
        Me.Label97.TabIndex = 330
        Me.Label97.Text = "Line 3 Format:"
        '
        'TitlesLienLine3FormatText
        '
        Me.TitlesLienLine3FormatText.Location = New Point(159, 656)
        Me.TitlesLienLine3FormatText.Name = "TitlesLienLine3FormatText"
        Me.TitlesLienLine3FormatText.Size = New Size(205, 20)
        Me.TitlesLienLine3FormatText.TabIndex = 331
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New Point(22, 633)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New Size(74, 13)
        Me.Label96.TabIndex = 320
        Me.Label96.Text = "Line 2 Format:"
        '
        'TitlesLienLine2FormatText
        '
        Me.TitlesLienLine2FormatText.Location = New Point(159, 630)
        Me.TitlesLienLine2FormatText.Name = "TitlesLienLine2FormatText"
        Me.TitlesLienLine2FormatText.Size = New Size(205, 20)
        Me.TitlesLienLine2FormatText.TabIndex = 321
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New Point(22, 607)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New Size(74, 13)
        Me.Label95.TabIndex = 310
        Me.Label95.Text = "Line 1 Format:"
        '
        'TitlesLienLine1FormatText
        '
        Me.TitlesLienLine1FormatText.Location = New Point(159, 604)
        Me.TitlesLienLine1FormatText.Name = "TitlesLienLine1FormatText"
        Me.TitlesLienLine1FormatText.Size = New Size(205, 20)
        Me.TitlesLienLine1FormatText.TabIndex = 311
        '
        'OptionHeader24
        '
        Me.OptionHeader24.Caption = "Lien Options"
        Me.OptionHeader24.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader24.Location = New Point(9, 570)
        Me.OptionHeader24.Name = "OptionHeader24"
        Me.OptionHeader24.Size = New Size(642, 24)
        Me.OptionHeader24.TabIndex = 300
        '
        'TitlesDefaultPagesText
        '
        Me.TitlesDefaultPagesText.Location = New Point(197, 295)
        Me.TitlesDefaultPagesText.Name = "TitlesDefaultPagesText"
        Me.TitlesDefaultPagesText.Size = New Size(85, 20)
        Me.TitlesDefaultPagesText.TabIndex = 18
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New Point(22, 298)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New Size(126, 13)
        Me.Label94.TabIndex = 15
        Me.Label94.Text = "Default number of pages:"
        '
        'TitlesRecordSalesTaxCheckbox
        '
        Me.TitlesRecordSalesTaxCheckbox.AutoSize = True
        Me.TitlesRecordSalesTaxCheckbox.Location = New Point(279, 221)
        Me.TitlesRecordSalesTaxCheckbox.Name = "TitlesRecordSalesTaxCheckbox"
        Me.TitlesRecordSalesTaxCheckbox.Size = New Size(184, 17)
        Me.TitlesRecordSalesTaxCheckbox.TabIndex = 14
        Me.TitlesRecordSalesTaxCheckbox.Text = "Record Sales Tax as File Number"
        Me.TitlesRecordSalesTaxCheckbox.UseVisualStyleBackColor = True
        '
        'TitlesRecordSellerCheckbox
        '
        Me.TitlesRecordSellerCheckbox.AutoSize = True
        Me.TitlesRecordSellerCheckbox.Location = New Point(25, 221)
        Me.TitlesRecordSellerCheckbox.Name = "TitlesRecordSellerCheckbox"
        Me.TitlesRecordSellerCheckbox.Size = New Size(142, 17)
        Me.TitlesRecordSellerCheckbox.TabIndex = 13
        Me.TitlesRecordSellerCheckbox.Text = "Record Seller as Grantor"
        Me.TitlesRecordSellerCheckbox.UseVisualStyleBackColor = True
        '
        'OptionHeader23
        '
        Me.OptionHeader23.Caption = "State export options"
        Me.OptionHeader23.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader23.Location = New Point(9, 792)
        Me.OptionHeader23.Name = "OptionHeader23"
        Me.OptionHeader23.Size = New Size(642, 24)
        Me.OptionHeader23.TabIndex = 400
        '
        'OptionHeader22
        '
        Me.OptionHeader22.Caption = "Auto-numbering"
        Me.OptionHeader22.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader22.Location = New Point(9, 468)
        Me.OptionHeader22.Name = "OptionHeader22"
        Me.OptionHeader22.Size = New Size(642, 24)
        Me.OptionHeader22.TabIndex = 200
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New Point(22, 505)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New Size(102, 13)
        Me.Label63.TabIndex = 210
        Me.Label63.Text = "Auto-number format:"
        '
        'TitlesAutoNumberFormatText
        '
        Me.TitlesAutoNumberFormatText.Location = New Point(159, 502)
        Me.TitlesAutoNumberFormatText.Name = "TitlesAutoNumberFormatText"
        Me.TitlesAutoNumberFormatText.Size = New Size(205, 20)
        Me.TitlesAutoNumberFormatText.TabIndex = 211
        '
        'OptionHeader21
        '
        Me.OptionHeader21.Caption = "Printing"
        Me.OptionHeader21.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader21.Location = New Point(9, 371)
        Me.OptionHeader21.Name = "OptionHeader21"
        Me.OptionHeader21.Size = New Size(642, 24)
        Me.OptionHeader21.TabIndex = 100
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New Point(22, 531)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New Size(115, 13)
        Me.Label64.TabIndex = 220
        Me.Label64.Text = "Next available number:"
        '
        'TitlesNextAvailableNumberText
        '
        Me.TitlesNextAvailableNumberText.Location = New Point(159, 528)
        Me.TitlesNextAvailableNumberText.Name = "TitlesNextAvailableNumberText"
        Me.TitlesNextAvailableNumberText.Size = New Size(205, 20)
        Me.TitlesNextAvailableNumberText.TabIndex = 221
        '
        'TitleCopiesText
        '
        Me.TitleCopiesText.Location = New Point(159, 405)
        Me.TitleCopiesText.Name = "TitleCopiesText"
        Me.TitleCopiesText.Size = New Size(85, 20)
        Me.TitleCopiesText.TabIndex = 100
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New Point(22, 408)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New Size(108, 13)
        Me.Label89.TabIndex = 110
        Me.Label89.Text = "Copies of title to print:"
        '
        'TitlesCashDrawerCombo
        '
        Me.TitlesCashDrawerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesCashDrawerCombo.FormattingEnabled = True
        Me.TitlesCashDrawerCombo.Location = New Point(159, 190)
        Me.TitlesCashDrawerCombo.Name = "TitlesCashDrawerCombo"
        Me.TitlesCashDrawerCombo.Size = New Size(205, 21)
        Me.TitlesCashDrawerCombo.TabIndex = 12
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New Point(22, 193)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New Size(69, 13)
        Me.Label88.TabIndex = 11
        Me.Label88.Text = "Cash drawer:"
        '
        'TitlesLienDepartmentCombo
        '
        Me.TitlesLienDepartmentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesLienDepartmentCombo.FormattingEnabled = True
        Me.TitlesLienDepartmentCombo.Location = New Point(159, 163)
        Me.TitlesLienDepartmentCombo.Name = "TitlesLienDepartmentCombo"
        Me.TitlesLienDepartmentCombo.Size = New Size(205, 21)
        Me.TitlesLienDepartmentCombo.TabIndex = 10
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New Point(22, 166)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New Size(86, 13)
        Me.Label75.TabIndex = 9
        Me.Label75.Text = "Lien department:"
        '
        'TitlesTitleDepartmentCombo
        '
        Me.TitlesTitleDepartmentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesTitleDepartmentCombo.FormattingEnabled = True
        Me.TitlesTitleDepartmentCombo.Location = New Point(159, 83)
        Me.TitlesTitleDepartmentCombo.Name = "TitlesTitleDepartmentCombo"
        Me.TitlesTitleDepartmentCombo.Size = New Size(205, 21)
        Me.TitlesTitleDepartmentCombo.TabIndex = 4
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New Point(22, 86)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New Size(86, 13)
        Me.Label71.TabIndex = 3
        Me.Label71.Text = "Title department:"
        '
        'TitleGrantorName
        '
        Me.TitleGrantorName.Location = New Point(159, 110)
        Me.TitleGrantorName.Name = "TitleGrantorName"
        Me.TitleGrantorName.Size = New Size(205, 20)
        Me.TitleGrantorName.TabIndex = 6
        '
        'TitleLienDocTypeCombo
        '
        Me.TitleLienDocTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitleLienDocTypeCombo.FormattingEnabled = True
        Me.TitleLienDocTypeCombo.Location = New Point(159, 136)
        Me.TitleLienDocTypeCombo.Name = "TitleLienDocTypeCombo"
        Me.TitleLienDocTypeCombo.Size = New Size(205, 21)
        Me.TitleLienDocTypeCombo.TabIndex = 8
        '
        'TitleDocTypeCombo
        '
        Me.TitleDocTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitleDocTypeCombo.FormattingEnabled = True
        Me.TitleDocTypeCombo.Location = New Point(159, 56)
        Me.TitleDocTypeCombo.Name = "TitleDocTypeCombo"
        Me.TitleDocTypeCombo.Size = New Size(205, 21)
        Me.TitleDocTypeCombo.TabIndex = 2
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New Point(22, 113)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New Size(95, 13)
        Me.Label68.TabIndex = 5
        Me.Label68.Text = "Title grantor name:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New Point(22, 139)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New Size(103, 13)
        Me.Label66.TabIndex = 7
        Me.Label66.Text = "Lien document type:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True

    End Sub


End Class
