Partial Public Class frmOptions
    Inherits DocuproFormTemplate

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = _
            New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.txtCustom3Label.Name = "txtCustom3Label"
        Me.txtCustom3Label.Properties.MaxLength = 12
        Me.txtCustom3Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom3Label.TabIndex = 5
        Me.txtCustom2Label.Location = New System.Drawing.Point(16, 84)
        Me.txtCustom2Label.Name = "txtCustom2Label"
        Me.txtCustom2Label.Properties.MaxLength = 12
        Me.txtCustom2Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom2Label.TabIndex = 3
        Me.txtCustom1Label.Location = New System.Drawing.Point(16, 40)
        Me.txtCustom1Label.Name = "txtCustom1Label"
        Me.txtCustom1Label.Properties.MaxLength = 12
        Me.txtCustom1Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom1Label.TabIndex = 1
        Me.GroupControl2.Controls.Add(Me.chkAllowQQQDescriptions)
        Me.GroupControl2.Controls.Add(Me.chkAllowAddingTRS)
        Me.GroupControl2.Controls.Add(Me.radLegalModeMetes)
        Me.GroupControl2.Controls.Add(Me.radLegalModeTRS)
        Me.GroupControl2.Controls.Add(Me.chkUseSTR)
        Me.GroupControl2.Controls.Add(Me.chkUseTRSPrefix)
        Me.GroupControl2.Controls.Add(Me.chkUseTRSSuffix)
        Me.GroupControl2.Location = New System.Drawing.Point(19, 573)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(296, 187)
        Me.GroupControl2.TabIndex = 44
        Me.GroupControl2.Text = "Options"
        '
        'chkAllowQQQDescriptions
        '
        Me.chkAllowQQQDescriptions.AutoSize = True
        Me.chkAllowQQQDescriptions.Location = New System.Drawing.Point(34, 133)
        Me.chkAllowQQQDescriptions.Name = "chkAllowQQQDescriptions"
        Me.chkAllowQQQDescriptions.Size = New System.Drawing.Size(228, 17)
        Me.chkAllowQQQDescriptions.TabIndex = 5
        Me.chkAllowQQQDescriptions.Text = "Allow Quarter/Quarter/Quarter descriptions"
        Me.chkAllowQQQDescriptions.UseVisualStyleBackColor = True
        '
        'chkAllowAddingTRS
        '
        Me.chkAllowAddingTRS.AutoSize = True
        Me.chkAllowAddingTRS.Location = New System.Drawing.Point(34, 110)
        Me.chkAllowAddingTRS.Name = "chkAllowAddingTRS"
        Me.chkAllowAddingTRS.Size = New System.Drawing.Size(184, 17)
        Me.chkAllowAddingTRS.TabIndex = 4
        Me.chkAllowAddingTRS.Text = "Allow adding TRS to lookup table"
        Me.chkAllowAddingTRS.UseVisualStyleBackColor = True
        '
        'radLegalModeMetes
        '
        Me.radLegalModeMetes.AutoSize = True
        Me.radLegalModeMetes.Location = New System.Drawing.Point(16, 156)
        Me.radLegalModeMetes.Name = "radLegalModeMetes"
        Me.radLegalModeMetes.Size = New System.Drawing.Size(148, 17)
        Me.radLegalModeMetes.TabIndex = 6
        Me.radLegalModeMetes.TabStop = True
        Me.radLegalModeMetes.Text = "Metes and Bounds Legals"
        Me.radLegalModeMetes.UseVisualStyleBackColor = True
        '
        'radLegalModeTRS
        '
        Me.radLegalModeTRS.AutoSize = True
        Me.radLegalModeTRS.Location = New System.Drawing.Point(16, 20)
        Me.radLegalModeTRS.Name = "radLegalModeTRS"
        Me.radLegalModeTRS.Size = New System.Drawing.Size(142, 17)
        Me.radLegalModeTRS.TabIndex = 0
        Me.radLegalModeTRS.TabStop = True
        Me.radLegalModeTRS.Text = "Township/Range Legals"
        Me.radLegalModeTRS.UseVisualStyleBackColor = True
        '
        'chkUseSTR
        '
        Me.chkUseSTR.AutoSize = True
        Me.chkUseSTR.Location = New System.Drawing.Point(34, 87)
        Me.chkUseSTR.Name = "chkUseSTR"
        Me.chkUseSTR.Size = New System.Drawing.Size(209, 17)
        Me.chkUseSTR.TabIndex = 3
        Me.chkUseSTR.Text = "Use ""Section/Township/Range"" order"
        Me.chkUseSTR.UseVisualStyleBackColor = True
        '
        'chkUseTRSPrefix
        '
        Me.chkUseTRSPrefix.AutoSize = True
        Me.chkUseTRSPrefix.Location = New System.Drawing.Point(34, 43)
        Me.chkUseTRSPrefix.Name = "chkUseTRSPrefix"
        Me.chkUseTRSPrefix.Size = New System.Drawing.Size(187, 17)
        Me.chkUseTRSPrefix.TabIndex = 1
        Me.chkUseTRSPrefix.Text = "Use prefix for township and range."
        '
        'chkUseTRSSuffix
        '
        Me.chkUseTRSSuffix.AutoSize = True
        Me.chkUseTRSSuffix.Location = New System.Drawing.Point(34, 66)
        Me.chkUseTRSSuffix.Name = "chkUseTRSSuffix"
        Me.chkUseTRSSuffix.Size = New System.Drawing.Size(229, 17)
        Me.chkUseTRSSuffix.TabIndex = 2
        Me.chkUseTRSSuffix.Text = "Use direction suffix for township and range."
        '
        'chkAutoEnterPartiesFromCodes
        '
        Me.chkAutoEnterPartiesFromCodes.AutoSize = True
        Me.chkAutoEnterPartiesFromCodes.Location = New System.Drawing.Point(35, 368)
        Me.chkAutoEnterPartiesFromCodes.Name = "chkAutoEnterPartiesFromCodes"
        Me.chkAutoEnterPartiesFromCodes.Size = New System.Drawing.Size(190, 17)
        Me.chkAutoEnterPartiesFromCodes.TabIndex = 6
        Me.chkAutoEnterPartiesFromCodes.Text = "Auto-enter parties from party codes"
        Me.chkAutoEnterPartiesFromCodes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkAllowDuplicateDirectIndexTimes)
        Me.GroupBox7.Controls.Add(Me.lstInstrumentExceptions)
        Me.GroupBox7.Controls.Add(Me.linkEditInstrumentExceptions)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateRecordTime)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateLegal)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateRelating)
        Me.GroupBox7.Location = New System.Drawing.Point(19, 175)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(378, 183)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Critical Warnings"
        '
        'chkAllowDuplicateDirectIndexTimes
        '
        Me.chkAllowDuplicateDirectIndexTimes.AutoSize = True
        Me.chkAllowDuplicateDirectIndexTimes.Location = New System.Drawing.Point(39, 88)
        Me.chkAllowDuplicateDirectIndexTimes.Name = "chkAllowDuplicateDirectIndexTimes"
        Me.chkAllowDuplicateDirectIndexTimes.Size = New System.Drawing.Size(282, 17)
        Me.chkAllowDuplicateDirectIndexTimes.TabIndex = 7
        Me.chkAllowDuplicateDirectIndexTimes.Text = "Allow duplicate values for documents without a receipt"
        Me.chkAllowDuplicateDirectIndexTimes.UseVisualStyleBackColor = True
        '
        'lstInstrumentExceptions
        '
        Me.lstInstrumentExceptions.FormattingEnabled = True
        Me.lstInstrumentExceptions.Location = New System.Drawing.Point(74, 127)
        Me.lstInstrumentExceptions.Name = "lstInstrumentExceptions"
        Me.lstInstrumentExceptions.Size = New System.Drawing.Size(244, 43)
        Me.lstInstrumentExceptions.TabIndex = 6
        '
        'linkEditInstrumentExceptions
        '
        Me.linkEditInstrumentExceptions.AutoSize = True
        Me.linkEditInstrumentExceptions.Location = New System.Drawing.Point(324, 110)
        Me.linkEditInstrumentExceptions.Name = "linkEditInstrumentExceptions"
        Me.linkEditInstrumentExceptions.Size = New System.Drawing.Size(34, 13)
        Me.linkEditInstrumentExceptions.TabIndex = 5
        Me.linkEditInstrumentExceptions.TabStop = True
        Me.linkEditInstrumentExceptions.Text = "Edit..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(215, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Allow duplicate values for these instruments:"
        '
        'chkWarnDuplicateRecordTime
        '
        Me.chkWarnDuplicateRecordTime.AutoSize = True
        Me.chkWarnDuplicateRecordTime.Location = New System.Drawing.Point(16, 65)
        Me.chkWarnDuplicateRecordTime.Name = "chkWarnDuplicateRecordTime"
        Me.chkWarnDuplicateRecordTime.Size = New System.Drawing.Size(272, 17)
        Me.chkWarnDuplicateRecordTime.TabIndex = 2
        Me.chkWarnDuplicateRecordTime.Text = "Warn when record date/time has already been used"
        Me.chkWarnDuplicateRecordTime.UseVisualStyleBackColor = True
        '
        'chkWarnDuplicateLegal
        '
        Me.chkWarnDuplicateLegal.AutoSize = True
        Me.chkWarnDuplicateLegal.Location = New System.Drawing.Point(16, 21)
        Me.chkWarnDuplicateLegal.Name = "chkWarnDuplicateLegal"
        Me.chkWarnDuplicateLegal.Size = New System.Drawing.Size(264, 17)
        Me.chkWarnDuplicateLegal.TabIndex = 0
        Me.chkWarnDuplicateLegal.Text = "Warn when a duplicate legal description is entered"
        Me.chkWarnDuplicateLegal.UseVisualStyleBackColor = True
        '
        'chkWarnDuplicateRelating
        '
        Me.chkWarnDuplicateRelating.AutoSize = True
        Me.chkWarnDuplicateRelating.Location = New System.Drawing.Point(16, 43)
        Me.chkWarnDuplicateRelating.Name = "chkWarnDuplicateRelating"
        Me.chkWarnDuplicateRelating.Size = New System.Drawing.Size(255, 17)
        Me.chkWarnDuplicateRelating.TabIndex = 1
        Me.chkWarnDuplicateRelating.Text = "Warn when a duplicate relating record is entered"
        Me.chkWarnDuplicateRelating.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkWarnNoCityTRS)
        Me.GroupBox6.Controls.Add(Me.chkWarnSubdivision)
        Me.GroupBox6.Controls.Add(Me.chkWarnPageCountMismatch)
        Me.GroupBox6.Controls.Add(Me.chkWarnOnNoDocDate)
        Me.GroupBox6.Location = New System.Drawing.Point(19, 53)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(378, 116)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Non-critical Warnings"
        '
        'chkWarnNoCityTRS
        '
        Me.chkWarnNoCityTRS.AutoSize = True
        Me.chkWarnNoCityTRS.Location = New System.Drawing.Point(16, 91)
        Me.chkWarnNoCityTRS.Name = "chkWarnNoCityTRS"
        Me.chkWarnNoCityTRS.Size = New System.Drawing.Size(258, 17)
        Me.chkWarnNoCityTRS.TabIndex = 3
        Me.chkWarnNoCityTRS.Text = "Warn when no city/subdivision or TRS is entered"
        Me.chkWarnNoCityTRS.UseVisualStyleBackColor = True
        '
        'chkWarnSubdivision
        '
        Me.chkWarnSubdivision.AutoSize = True
        Me.chkWarnSubdivision.Location = New System.Drawing.Point(16, 68)
        Me.chkWarnSubdivision.Name = "chkWarnSubdivision"
        Me.chkWarnSubdivision.Size = New System.Drawing.Size(250, 17)
        Me.chkWarnSubdivision.TabIndex = 2
        Me.chkWarnSubdivision.Text = "Warn when a city with no subdivision is entered"
        Me.chkWarnSubdivision.UseVisualStyleBackColor = True
        '
        'chkWarnPageCountMismatch
        '
        Me.chkWarnPageCountMismatch.AutoSize = True
        Me.chkWarnPageCountMismatch.Location = New System.Drawing.Point(16, 22)
        Me.chkWarnPageCountMismatch.Name = "chkWarnPageCountMismatch"
        Me.chkWarnPageCountMismatch.Size = New System.Drawing.Size(355, 17)
        Me.chkWarnPageCountMismatch.TabIndex = 0
        Me.chkWarnPageCountMismatch.Text = "Warn when number of pages scanned does not match pages indexed"
        Me.chkWarnPageCountMismatch.UseVisualStyleBackColor = True
        '
        'chkWarnOnNoDocDate
        '
        Me.chkWarnOnNoDocDate.AutoSize = True
        Me.chkWarnOnNoDocDate.Location = New System.Drawing.Point(16, 45)
        Me.chkWarnOnNoDocDate.Name = "chkWarnOnNoDocDate"
        Me.chkWarnOnNoDocDate.Size = New System.Drawing.Size(209, 17)
        Me.chkWarnOnNoDocDate.TabIndex = 1
        Me.chkWarnOnNoDocDate.Text = "Warn when no document date entered"
        Me.chkWarnOnNoDocDate.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtWebfusionURL)
        Me.GroupBox3.Controls.Add(Me.lblWebfusion)
        Me.GroupBox3.Controls.Add(Me.txtPadLength)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.chkPadAssessorNumber)
        Me.GroupBox3.Controls.Add(Me.txtAssessorTabLabel)
        Me.GroupBox3.Controls.Add(Me.txtAssessorNumberMaskTest)
        Me.GroupBox3.Controls.Add(Me.txtAssessorNumberMask)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Location = New System.Drawing.Point(403, 53)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(214, 283)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Assessor # Tab"
        '
        'txtWebfusionURL
        '
        Me.txtWebfusionURL.Location = New System.Drawing.Point(22, 242)
        Me.txtWebfusionURL.Name = "txtWebfusionURL"
        Me.txtWebfusionURL.Size = New System.Drawing.Size(172, 20)
        Me.txtWebfusionURL.TabIndex = 10
        '
        'lblWebfusion
        '
        Me.lblWebfusion.AutoSize = True
        Me.lblWebfusion.Location = New System.Drawing.Point(19, 226)
        Me.lblWebfusion.Name = "lblWebfusion"
        Me.lblWebfusion.Size = New System.Drawing.Size(53, 13)
        Me.lblWebfusion.TabIndex = 9
        Me.lblWebfusion.Text = "GIS URL:"
        '
        'txtPadLength
        '
        Me.txtPadLength.Location = New System.Drawing.Point(22, 200)
        Me.txtPadLength.Name = "txtPadLength"
        Me.txtPadLength.Size = New System.Drawing.Size(172, 20)
        Me.txtPadLength.TabIndex = 8
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(19, 184)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(170, 13)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "Length of Assessor # with padding"
        '
        'chkPadAssessorNumber
        '
        Me.chkPadAssessorNumber.AutoSize = True
        Me.chkPadAssessorNumber.Location = New System.Drawing.Point(22, 159)
        Me.chkPadAssessorNumber.Name = "chkPadAssessorNumber"
        Me.chkPadAssessorNumber.Size = New System.Drawing.Size(175, 17)
        Me.chkPadAssessorNumber.TabIndex = 6
        Me.chkPadAssessorNumber.Text = "Pad Assessor # with leading 0's"
        Me.chkPadAssessorNumber.UseVisualStyleBackColor = True
        '
        'txtAssessorTabLabel
        '
        Me.txtAssessorTabLabel.Location = New System.Drawing.Point(22, 39)
        Me.txtAssessorTabLabel.MaxLength = 15
        Me.txtAssessorTabLabel.Name = "txtAssessorTabLabel"
        Me.txtAssessorTabLabel.Size = New System.Drawing.Size(172, 20)
        Me.txtAssessorTabLabel.TabIndex = 1
        '
        'txtAssessorNumberMaskTest
        '
        Me.txtAssessorNumberMaskTest.Location = New System.Drawing.Point(22, 126)
        Me.txtAssessorNumberMaskTest.Name = "txtAssessorNumberMaskTest"
        Me.txtAssessorNumberMaskTest.Size = New System.Drawing.Size(172, 20)
        Me.txtAssessorNumberMaskTest.TabIndex = 5
        '
        'txtAssessorNumberMask
        '
        Me.txtAssessorNumberMask.Location = New System.Drawing.Point(22, 83)
        Me.txtAssessorNumberMask.Name = "txtAssessorNumberMask"
        Me.txtAssessorNumberMask.Size = New System.Drawing.Size(172, 20)
        Me.txtAssessorNumberMask.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(19, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(58, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Tab Label:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 110)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Test Mask:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(19, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Input Mask:"
        '
        'tpHolidays
        '
        Me.tpHolidays.AutoScroll = True
        Me.tpHolidays.Controls.Add(Me.OptionHeader9)
        Me.tpHolidays.Controls.Add(Me.btnDeleteHoliday)
        Me.tpHolidays.Controls.Add(Me.btnAddHoliday)
        Me.tpHolidays.Controls.Add(Me.lvwHolidays)
        Me.tpHolidays.Name = "tpHolidays"
        Me.tpHolidays.Size = New System.Drawing.Size(675, 388)
        Me.tpHolidays.Tag = "GradientNavigationButton6"
        Me.tpHolidays.Text = "Holidays"
        '
        'OptionHeader9
        '
        Me.OptionHeader9.Caption = "Holidays"
        Me.OptionHeader9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader9.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader9.Name = "OptionHeader9"
        Me.OptionHeader9.Size = New System.Drawing.Size(656, 24)
        Me.OptionHeader9.TabIndex = 6
        '
        'btnDeleteHoliday
        '
        Me.btnDeleteHoliday.Location = New System.Drawing.Point(571, 346)
        Me.btnDeleteHoliday.Name = "btnDeleteHoliday"
        Me.btnDeleteHoliday.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteHoliday.TabIndex = 5
        Me.btnDeleteHoliday.Text = "Delete"
        Me.btnDeleteHoliday.UseVisualStyleBackColor = True
        '
        'btnAddHoliday
        '
        Me.btnAddHoliday.Location = New System.Drawing.Point(490, 346)
        Me.btnAddHoliday.Name = "btnAddHoliday"
        Me.btnAddHoliday.Size = New System.Drawing.Size(75, 23)
        Me.btnAddHoliday.TabIndex = 4
        Me.btnAddHoliday.Text = "Add..."
        Me.btnAddHoliday.UseVisualStyleBackColor = True
        '
        'lvwHolidays
        '
        Me.lvwHolidays.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwHolidays.FullRowSelect = True
        Me.lvwHolidays.HideSelection = False
        Me.lvwHolidays.Location = New System.Drawing.Point(21, 52)
        Me.lvwHolidays.Name = "lvwHolidays"
        Me.lvwHolidays.Size = New System.Drawing.Size(625, 288)
        Me.lvwHolidays.TabIndex = 3
        Me.lvwHolidays.UseCompatibleStateImageBehavior = False
        Me.lvwHolidays.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 168
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Occurs"
        Me.ColumnHeader2.Width = 367
        '
        'tpPT55
        '
        Me.tpPT55.AutoScroll = True
        Me.tpPT55.Controls.Add(Me.Pt55ApplyNextIncrementalCheckBox)
        Me.tpPT55.Controls.Add(Me.OptionHeader10)
        Me.tpPT55.Controls.Add(Me.txtFormat)
        Me.tpPT55.Controls.Add(Me.chkDocNotes)
        Me.tpPT55.Controls.Add(Me.gbHeadings)
        Me.tpPT55.Controls.Add(Me.gbLegal)
        Me.tpPT55.Controls.Add(Me.txtSequence)
        Me.tpPT55.Controls.Add(Me.Label7)
        Me.tpPT55.Controls.Add(Me.Label3)
        Me.tpPT55.Name = "tpPT55"
        Me.tpPT55.Size = New System.Drawing.Size(675, 388)
        Me.tpPT55.Tag = "GradientNavigationButton7"
        Me.tpPT55.Text = "PT-55"
        '
        'Pt55ApplyNextIncrementalCheckBox
        '
        Me.Pt55ApplyNextIncrementalCheckBox.AutoSize = True
        Me.Pt55ApplyNextIncrementalCheckBox.Location = New System.Drawing.Point(283, 140)
        Me.Pt55ApplyNextIncrementalCheckBox.Name = "Pt55ApplyNextIncrementalCheckBox"
        Me.Pt55ApplyNextIncrementalCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.Pt55ApplyNextIncrementalCheckBox.TabIndex = 469
        Me.Pt55ApplyNextIncrementalCheckBox.Text = "Apply Number"
        Me.Pt55ApplyNextIncrementalCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader10
        '
        Me.OptionHeader10.Caption = "PT-55 options"
        Me.OptionHeader10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader10.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader10.Name = "OptionHeader10"
        Me.OptionHeader10.Size = New System.Drawing.Size(656, 24)
        Me.OptionHeader10.TabIndex = 16
        '
        'txtFormat
        '
        Me.txtFormat.Location = New System.Drawing.Point(25, 69)
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.Size = New System.Drawing.Size(350, 20)
        Me.txtFormat.TabIndex = 9
        '
        'chkDocNotes
        '
        Me.chkDocNotes.AutoSize = True
        Me.chkDocNotes.Location = New System.Drawing.Point(25, 158)
        Me.chkDocNotes.Name = "chkDocNotes"
        Me.chkDocNotes.Size = New System.Drawing.Size(170, 17)
        Me.chkDocNotes.TabIndex = 13
        Me.chkDocNotes.Text = "Use document notes for memo"
        Me.chkDocNotes.UseVisualStyleBackColor = True
        '
        'gbHeadings
        '
        Me.gbHeadings.Controls.Add(Me.txtCustom3Header)
        Me.gbHeadings.Controls.Add(Me.Label113)
        Me.gbHeadings.Controls.Add(Me.txtCustom2Header)
        Me.gbHeadings.Controls.Add(Me.Label112)
        Me.gbHeadings.Controls.Add(Me.txtCustom1Header)
        Me.gbHeadings.Controls.Add(Me.Label111)
        Me.gbHeadings.Controls.Add(Me.txtNotesHeader)
        Me.gbHeadings.Controls.Add(Me.Label36)
        Me.gbHeadings.Controls.Add(Me.Label35)
        Me.gbHeadings.Controls.Add(Me.txtLegalHeader)
        Me.gbHeadings.Controls.Add(Me.txtSecHeader)
        Me.gbHeadings.Controls.Add(Me.Label34)
        Me.gbHeadings.Controls.Add(Me.Label33)
        Me.gbHeadings.Controls.Add(Me.txtRgeHeader)
        Me.gbHeadings.Controls.Add(Me.txtTwpHeader)
        Me.gbHeadings.Controls.Add(Me.Label29)
        Me.gbHeadings.Controls.Add(Me.Label27)
        Me.gbHeadings.Controls.Add(Me.txtSubHeader)
        Me.gbHeadings.Controls.Add(Me.txtCityHeader)
        Me.gbHeadings.Controls.Add(Me.Label21)
        Me.gbHeadings.Controls.Add(Me.Label13)
        Me.gbHeadings.Controls.Add(Me.txtBlockHeader)
        Me.gbHeadings.Controls.Add(Me.txtLotHeader)
        Me.gbHeadings.Controls.Add(Me.Label8)
        Me.gbHeadings.Location = New System.Drawing.Point(422, 53)
        Me.gbHeadings.Name = "gbHeadings"
        Me.gbHeadings.Size = New System.Drawing.Size(215, 332)
        Me.gbHeadings.TabIndex = 15
        Me.gbHeadings.TabStop = False
        Me.gbHeadings.Text = "Legal Description Field Headings"
        '
        'txtCustom3Header
        '
        Me.txtCustom3Header.Location = New System.Drawing.Point(74, 305)
        Me.txtCustom3Header.Name = "txtCustom3Header"
        Me.txtCustom3Header.Size = New System.Drawing.Size(124, 20)
        Me.txtCustom3Header.TabIndex = 23
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(9, 309)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(51, 13)
        Me.Label113.TabIndex = 22
        Me.Label113.Text = "Custom3:"
        '
        'txtCustom2Header
        '
        Me.txtCustom2Header.Location = New System.Drawing.Point(74, 279)
        Me.txtCustom2Header.Name = "txtCustom2Header"
        Me.txtCustom2Header.Size = New System.Drawing.Size(124, 20)
        Me.txtCustom2Header.TabIndex = 21
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(9, 283)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(51, 13)
        Me.Label112.TabIndex = 20
        Me.Label112.Text = "Custom2:"
        '
        'txtCustom1Header
        '
        Me.txtCustom1Header.Location = New System.Drawing.Point(74, 253)
        Me.txtCustom1Header.Name = "txtCustom1Header"
        Me.txtCustom1Header.Size = New System.Drawing.Size(124, 20)
        Me.txtCustom1Header.TabIndex = 19
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(9, 257)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(51, 13)
        Me.Label111.TabIndex = 18
        Me.Label111.Text = "Custom1:"
        '
        'txtNotesHeader
        '
        Me.txtNotesHeader.Location = New System.Drawing.Point(74, 227)
        Me.txtNotesHeader.Name = "txtNotesHeader"
        Me.txtNotesHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtNotesHeader.TabIndex = 17
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(22, 230)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Notes:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(24, 204)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 13)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Legal:"
        '
        'txtLegalHeader
        '
        Me.txtLegalHeader.Location = New System.Drawing.Point(74, 201)
        Me.txtLegalHeader.Name = "txtLegalHeader"
        Me.txtLegalHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtLegalHeader.TabIndex = 14
        '
        'txtSecHeader
        '
        Me.txtSecHeader.Location = New System.Drawing.Point(74, 175)
        Me.txtSecHeader.Name = "txtSecHeader"
        Me.txtSecHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtSecHeader.TabIndex = 13
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(31, 178)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 13)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "Sec:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(30, 152)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 13)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Rge:"
        '
        'txtRgeHeader
        '
        Me.txtRgeHeader.Location = New System.Drawing.Point(74, 149)
        Me.txtRgeHeader.Name = "txtRgeHeader"
        Me.txtRgeHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtRgeHeader.TabIndex = 10
        '
        'txtTwpHeader
        '
        Me.txtTwpHeader.Location = New System.Drawing.Point(74, 123)
        Me.txtTwpHeader.Name = "txtTwpHeader"
        Me.txtTwpHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtTwpHeader.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(29, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Twp:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(31, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Sub:"
        '
        'txtSubHeader
        '
        Me.txtSubHeader.Location = New System.Drawing.Point(74, 97)
        Me.txtSubHeader.Name = "txtSubHeader"
        Me.txtSubHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtSubHeader.TabIndex = 6
        '
        'txtCityHeader
        '
        Me.txtCityHeader.Location = New System.Drawing.Point(74, 71)
        Me.txtCityHeader.Name = "txtCityHeader"
        Me.txtCityHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtCityHeader.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(29, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "City:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Block:"
        '
        'txtBlockHeader
        '
        Me.txtBlockHeader.Location = New System.Drawing.Point(74, 45)
        Me.txtBlockHeader.Name = "txtBlockHeader"
        Me.txtBlockHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBlockHeader.TabIndex = 2
        '
        'txtLotHeader
        '
        Me.txtLotHeader.Location = New System.Drawing.Point(74, 19)
        Me.txtLotHeader.Name = "txtLotHeader"
        Me.txtLotHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtLotHeader.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Lot:"
        '
        'gbLegal
        '
        Me.gbLegal.Controls.Add(Me.lblPTCustom3)
        Me.gbLegal.Controls.Add(Me.lblPTCustom2)
        Me.gbLegal.Controls.Add(Me.lblPTCustom1)
        Me.gbLegal.Controls.Add(Me.lblNotes)
        Me.gbLegal.Controls.Add(Me.lblLegal)
        Me.gbLegal.Controls.Add(Me.lblSec)
        Me.gbLegal.Controls.Add(Me.lblRge)
        Me.gbLegal.Controls.Add(Me.lblTwp)
        Me.gbLegal.Controls.Add(Me.lblSub)
        Me.gbLegal.Controls.Add(Me.lblCity)
        Me.gbLegal.Controls.Add(Me.lblBlock)
        Me.gbLegal.Controls.Add(Me.lblLot)
        Me.gbLegal.Controls.Add(Me.Label9)
        Me.gbLegal.Controls.Add(Me.txtLegalFormat)
        Me.gbLegal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbLegal.Location = New System.Drawing.Point(25, 189)
        Me.gbLegal.Name = "gbLegal"
        Me.gbLegal.Size = New System.Drawing.Size(372, 161)
        Me.gbLegal.TabIndex = 14
        Me.gbLegal.TabStop = False
        Me.gbLegal.Text = "Legal Format"
        '
        'lblPTCustom3
        '
        Me.lblPTCustom3.AutoSize = True
        Me.lblPTCustom3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom3.Location = New System.Drawing.Point(134, 74)
        Me.lblPTCustom3.Name = "lblPTCustom3"
        Me.lblPTCustom3.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom3.TabIndex = 20
        Me.lblPTCustom3.Text = "[custom3]"
        Me.lblPTCustom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPTCustom2
        '
        Me.lblPTCustom2.AutoSize = True
        Me.lblPTCustom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom2.Location = New System.Drawing.Point(73, 74)
        Me.lblPTCustom2.Name = "lblPTCustom2"
        Me.lblPTCustom2.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom2.TabIndex = 19
        Me.lblPTCustom2.Text = "[custom2]"
        Me.lblPTCustom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPTCustom1
        '
        Me.lblPTCustom1.AutoSize = True
        Me.lblPTCustom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom1.Location = New System.Drawing.Point(12, 74)
        Me.lblPTCustom1.Name = "lblPTCustom1"
        Me.lblPTCustom1.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom1.TabIndex = 18
        Me.lblPTCustom1.Text = "[custom1]"
        Me.lblPTCustom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNotes.Location = New System.Drawing.Point(321, 52)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(41, 15)
        Me.lblNotes.TabIndex = 17
        Me.lblNotes.Text = "[notes]"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLegal
        '
        Me.lblLegal.AutoSize = True
        Me.lblLegal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLegal.Location = New System.Drawing.Point(278, 52)
        Me.lblLegal.Name = "lblLegal"
        Me.lblLegal.Size = New System.Drawing.Size(37, 15)
        Me.lblLegal.TabIndex = 16
        Me.lblLegal.Text = "[legal]"
        Me.lblLegal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec
        '
        Me.lblSec.AutoSize = True
        Me.lblSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSec.Location = New System.Drawing.Point(240, 52)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.Size = New System.Drawing.Size(32, 15)
        Me.lblSec.TabIndex = 15
        Me.lblSec.Text = "[sec]"
        Me.lblSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRge
        '
        Me.lblRge.AutoSize = True
        Me.lblRge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRge.Location = New System.Drawing.Point(204, 52)
        Me.lblRge.Name = "lblRge"
        Me.lblRge.Size = New System.Drawing.Size(30, 15)
        Me.lblRge.TabIndex = 14
        Me.lblRge.Text = "[rge]"
        Me.lblRge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTwp
        '
        Me.lblTwp.AutoSize = True
        Me.lblTwp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTwp.Location = New System.Drawing.Point(166, 52)
        Me.lblTwp.Name = "lblTwp"
        Me.lblTwp.Size = New System.Drawing.Size(32, 15)
        Me.lblTwp.TabIndex = 13
        Me.lblTwp.Text = "[twp]"
        Me.lblTwp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSub.Location = New System.Drawing.Point(128, 52)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(32, 15)
        Me.lblSub.TabIndex = 12
        Me.lblSub.Text = "[sub]"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCity.Location = New System.Drawing.Point(91, 52)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(31, 15)
        Me.lblCity.TabIndex = 11
        Me.lblCity.Text = "[city]"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBlock
        '
        Me.lblBlock.AutoSize = True
        Me.lblBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBlock.Location = New System.Drawing.Point(44, 52)
        Me.lblBlock.Name = "lblBlock"
        Me.lblBlock.Size = New System.Drawing.Size(41, 15)
        Me.lblBlock.TabIndex = 10
        Me.lblBlock.Text = "[block]"
        Me.lblBlock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLot
        '
        Me.lblLot.AutoSize = True
        Me.lblLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLot.Location = New System.Drawing.Point(12, 52)
        Me.lblLot.Name = "lblLot"
        Me.lblLot.Size = New System.Drawing.Size(26, 15)
        Me.lblLot.TabIndex = 9
        Me.lblLot.Text = "[lot]"
        Me.lblLot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(355, 59)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'txtLegalFormat
        '
        Me.txtLegalFormat.Location = New System.Drawing.Point(12, 19)
        Me.txtLegalFormat.Name = "txtLegalFormat"
        Me.txtLegalFormat.Size = New System.Drawing.Size(350, 20)
        Me.txtLegalFormat.TabIndex = 7
        '
        'txtSequence
        '
        Me.txtSequence.Location = New System.Drawing.Point(25, 114)
        Me.txtSequence.Name = "txtSequence"
        Me.txtSequence.Size = New System.Drawing.Size(350, 20)
        Me.txtSequence.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Next available incremental:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Format:"
        '
        'tpDeedClasses
        '
        Me.tpDeedClasses.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpDeedClasses.Controls.Add(Me.OptionHeader11)
        Me.tpDeedClasses.Controls.Add(Me.Label83)
        Me.tpDeedClasses.Controls.Add(Me.Label82)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleBmh)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleAmh)
        Me.tpDeedClasses.Controls.Add(Me.cboFullConsiderationMh)
        Me.tpDeedClasses.Controls.Add(Me.cboExemptMh)
        Me.tpDeedClasses.Controls.Add(Me.txtBxAdditionalDesc)
        Me.tpDeedClasses.Controls.Add(Me.Label12)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleBx)
        Me.tpDeedClasses.Controls.Add(Me.Label40)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleA)
        Me.tpDeedClasses.Controls.Add(Me.Label39)
        Me.tpDeedClasses.Controls.Add(Me.cboFullConsideration)
        Me.tpDeedClasses.Controls.Add(Me.Label38)
        Me.tpDeedClasses.Controls.Add(Me.cboExempt)
        Me.tpDeedClasses.Controls.Add(Me.Label37)
        Me.tpDeedClasses.Controls.Add(Me.gbBxHeadings)
        Me.tpDeedClasses.Controls.Add(Me.gbBxLegal)
        Me.tpDeedClasses.Name = "tpDeedClasses"
        Me.tpDeedClasses.Size = New System.Drawing.Size(675, 388)
        Me.tpDeedClasses.Tag = "GradientNavigationButton8"
        Me.tpDeedClasses.Text = "Deed Classes"
        '
        'OptionHeader11
        '
        Me.OptionHeader11.Caption = "Deed Classes"
        Me.OptionHeader11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader11.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader11.Name = "OptionHeader11"
        Me.OptionHeader11.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader11.TabIndex = 47
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(117, 54)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 13)
        Me.Label83.TabIndex = 46
        Me.Label83.Text = "Manufactured Homes"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(24, 53)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(38, 13)
        Me.Label82.TabIndex = 45
        Me.Label82.Text = "Deeds"
        '
        'cboScheduleBmh
        '
        Me.cboScheduleBmh.FormattingEnabled = True
        Me.cboScheduleBmh.Location = New System.Drawing.Point(125, 156)
        Me.cboScheduleBmh.Name = "cboScheduleBmh"
        Me.cboScheduleBmh.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleBmh.TabIndex = 23
        '
        'cboScheduleAmh
        '
        Me.cboScheduleAmh.FormattingEnabled = True
        Me.cboScheduleAmh.Location = New System.Drawing.Point(125, 127)
        Me.cboScheduleAmh.Name = "cboScheduleAmh"
        Me.cboScheduleAmh.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleAmh.TabIndex = 20
        '
        'cboFullConsiderationMh
        '
        Me.cboFullConsiderationMh.FormattingEnabled = True
        Me.cboFullConsiderationMh.Location = New System.Drawing.Point(125, 99)
        Me.cboFullConsiderationMh.Name = "cboFullConsiderationMh"
        Me.cboFullConsiderationMh.Size = New System.Drawing.Size(94, 21)
        Me.cboFullConsiderationMh.TabIndex = 17
        '
        'cboExemptMh
        '
        Me.cboExemptMh.FormattingEnabled = True
        Me.cboExemptMh.Location = New System.Drawing.Point(125, 73)
        Me.cboExemptMh.Name = "cboExemptMh"
        Me.cboExemptMh.Size = New System.Drawing.Size(94, 21)
        Me.cboExemptMh.TabIndex = 14
        '
        'txtBxAdditionalDesc
        '
        Me.txtBxAdditionalDesc.Location = New System.Drawing.Point(25, 201)
        Me.txtBxAdditionalDesc.MaxLength = 60
        Me.txtBxAdditionalDesc.Name = "txtBxAdditionalDesc"
        Me.txtBxAdditionalDesc.Size = New System.Drawing.Size(350, 20)
        Me.txtBxAdditionalDesc.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 185)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(183, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Additional land descriptions message:"
        '
        'cboScheduleBx
        '
        Me.cboScheduleBx.FormattingEnabled = True
        Me.cboScheduleBx.Location = New System.Drawing.Point(25, 155)
        Me.cboScheduleBx.Name = "cboScheduleBx"
        Me.cboScheduleBx.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleBx.TabIndex = 22
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(225, 158)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 13)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "= Schedule Bx/Bmh"
        '
        'cboScheduleA
        '
        Me.cboScheduleA.FormattingEnabled = True
        Me.cboScheduleA.Location = New System.Drawing.Point(25, 127)
        Me.cboScheduleA.Name = "cboScheduleA"
        Me.cboScheduleA.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleA.TabIndex = 19
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(225, 130)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(97, 13)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "= Schedule A/Amh"
        '
        'cboFullConsideration
        '
        Me.cboFullConsideration.FormattingEnabled = True
        Me.cboFullConsideration.Location = New System.Drawing.Point(25, 99)
        Me.cboFullConsideration.Name = "cboFullConsideration"
        Me.cboFullConsideration.Size = New System.Drawing.Size(94, 21)
        Me.cboFullConsideration.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(225, 102)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(99, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "= Full Consideration"
        '
        'cboExempt
        '
        Me.cboExempt.FormattingEnabled = True
        Me.cboExempt.Location = New System.Drawing.Point(25, 72)
        Me.cboExempt.Name = "cboExempt"
        Me.cboExempt.Size = New System.Drawing.Size(94, 21)
        Me.cboExempt.TabIndex = 13
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(225, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(172, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "= Exempted from Full Consideration"
        '
        'gbBxHeadings
        '
        Me.gbBxHeadings.Controls.Add(Me.txtBxNotesHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label50)
        Me.gbBxHeadings.Controls.Add(Me.txtBxLegalHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label49)
        Me.gbBxHeadings.Controls.Add(Me.txtBxSecHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label48)
        Me.gbBxHeadings.Controls.Add(Me.txtBxRgeHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label47)
        Me.gbBxHeadings.Controls.Add(Me.txtBxTwpHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label46)
        Me.gbBxHeadings.Controls.Add(Me.txtBxSubHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label45)
        Me.gbBxHeadings.Controls.Add(Me.txtBxCityHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label44)
        Me.gbBxHeadings.Controls.Add(Me.txtBxBlockHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label43)
        Me.gbBxHeadings.Controls.Add(Me.txtBxLotHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label42)
        Me.gbBxHeadings.Location = New System.Drawing.Point(419, 53)
        Me.gbBxHeadings.Name = "gbBxHeadings"
        Me.gbBxHeadings.Size = New System.Drawing.Size(190, 261)
        Me.gbBxHeadings.TabIndex = 24
        Me.gbBxHeadings.TabStop = False
        Me.gbBxHeadings.Text = "Legal Description Field Headings"
        '
        'txtBxNotesHeader
        '
        Me.txtBxNotesHeader.Location = New System.Drawing.Point(55, 227)
        Me.txtBxNotesHeader.Name = "txtBxNotesHeader"
    End Sub

End Class
