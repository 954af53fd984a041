' Reads every control on the options form and hands each setting to SetOption under its key, so
' the whole form is saved in one pass through SaveData. Check boxes and radio buttons become the
' strings "yes"/"no" (or words such as "page"/"document" and "ftp"/"file"). Combo boxes that show
' display names are mapped back to stored values through the form's NameValuePair collections.
' Some keys are written only when an "apply" box is checked or a selection exists, so those stored
' values stay as they were otherwise. A few steps also update live members (BookLabel, PageLabel,
' SetCapsLockOn) alongside the options.
Imports Ascend.FileMerge
Imports DocuPro.MarriageLicense
Imports DocuPro.TitleXON
Imports DocuPro.Owt
Imports Tyler

Partial Public Class frmOptions
    Inherits DocuproFormTemplate

#Region "Options Saving"
    ''' <summary>
    ''' Writes the options in a fixed order, grouped by tab. It never returns False: every path ends
    ''' at the final Return True, so a failure inside any SetOption call or lookup surfaces as an
    ''' exception rather than a False result. Callers that test the result only ever see True.
    ''' </summary>
    Public Function SaveData() As Boolean
        'Legal
        SetOption("use_metes", IIf(radLegalModeMetes.Checked, "yes", "no"))
        SetOption("use_trs_prefix", IIf(chkUseTRSPrefix.Checked, "yes", "no"))
        SetOption("use_trs_suffix", IIf(chkUseTRSSuffix.Checked, "yes", "no"))
        SetOption("allow_add_trs", IIf(chkAllowAddingTRS.Checked, "yes", "no"))
        SetOption("use_str", If(chkUseSTR.Checked, "yes", "no"))
        SetOption("locate_disclaimer", txtLocDisclaimer.Text)
        SetOption("lien_disclaimer", txtLienDisclaimer.Text)
        SetOption("legal_custom1_label", txtCustom1Label.Text)
        SetOption("legal_custom2_label", txtCustom2Label.Text)
        SetOption("legal_custom3_label", txtCustom3Label.Text)
        SetOption("show_custom1", IIf(chkDisplayLegal1.Checked, "yes", "no"))
        SetOption("show_custom2", IIf(chkDisplayLegal2.Checked, "yes", "no"))
        SetOption("show_custom3", IIf(chkDisplayLegal3.Checked, "yes", "no"))
        ' The spin editor's Value is passed as it is, not converted to a "yes"/"no" or text string
        ' like the neighbouring options.
        SetOption("max_locate_docs", spinMaxDocs.Value)
        SetOption("lgl_subdiv_only", IIf(radSubOnly.Checked, "yes", "no"))
        SetOption("lgl_verify_block_lot", IIf(chkVerifyLotsAndBlocks.Checked, "yes", "no"))
        ' The digit limits are stored exactly as typed; nothing here checks that the text is
        ' numeric.
        SetOption("max_twp_digits", txtTwpDigits.Text)
        SetOption("max_rge_digits", txtRgeDigits.Text)
        SetOption("use_legal_page_recall", If(LegalPageRecallCheckBox.Checked, "yes", "no"))
        SetOption("use_auto_login", If(chkAutoLogin.Checked, "yes", "no"))

        'Fees
        SetOption("req_fee_structure", IIf(chkFeeStructure.Checked, "yes", "no"))

        'Recording
        SetOption("req_inst_code", IIf(chkInstCode.Checked, "yes", "no"))
        SetOption("req_book_type", IIf(chkBookType.Checked, "yes", "no"))
        SetOption("req_ext_field_set", IIf(chkExtFieldSet.Checked, "yes", "no"))
        SetOption("req_workflow_schema", IIf(chkWorkflow.Checked, "yes", "no"))

        'Direct Indexing
        SetOption("default_fees_tab", IIf(chkShowFees.Checked, "yes", "no"))
        SetOption("default_main_tab", IIf(chkShowMain.Checked, "yes", "no"))
        SetOption("default_relating_tab", IIf(chkShowRelating.Checked, "yes", "no"))
        SetOption("default_legals_tab", IIf(chkShowLegals.Checked, "yes", "no"))
        SetOption("default_ext_tab", IIf(chkShowExtended.Checked, "yes", "no"))
        SetOption("default_assessor_tab", IIf(chkShowAssessor.Checked, "yes", "no"))
        SetOption("default_collateral_tab", IIf(chkShowCollateral.Checked, "yes", "no"))

        SetOption("book_label", BookLabelTextEdit.Text)
        SetOption("page_label", PageLabelTextEdit.Text)

        ' Besides storing the labels, the new text is assigned to BookLabel and PageLabel, so
        ' those members hold the new values as soon as the save runs.
        BookLabel = BookLabelTextEdit.Text
        PageLabel = PageLabelTextEdit.Text

        SetOption("show_volcert", If(IndexVolCertCheckBox.Checked, "yes", "no"))
        SetOption("volcert_display", VolCertDisplayTextEdit.Text)

        ' SelectedValue is passed unconverted, so an empty selection hands Nothing to SetOption.
        SetOption(Tyler.BirthAndDeath.Options.Keys.Department, BirthDeathDepartmentComboBox.SelectedValue)
        SetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument, BirthInstrumentComboBox.SelectedValue)
        SetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument, DeathInstrumentComboBox.SelectedValue)

        SetOption("use_email_disclaimer", If(EmailDisclaimerCheckBox.Checked, "yes", "no"))
        SetOption("email_disclaimer", EmailDisclaimerTextBox.Text)
        SetOption("email_default_subject", EmailDefaultSubjectTextBox.Text)
        SetOption("email_default_body", EmailDefaultBodyTextBox.Text)

        SetOption("docsearch_hide_rural_lot", If(HideRuralLotSearchCheckBox.Checked, "yes", "no"))

        'Office
        SetOption("county_name", txtCountyName.Text)
        SetOption("county_seat", txtCountySeat.Text)
        SetOption("clerk_name", txtClerkName.Text)
        SetOption("office_name", txtOfficeName.Text)
        SetOption("county_number", txtCountyNumber.Text)
        SetOption("office_add1", txtAddress1.Text)
        SetOption("office_add2", txtAddress2.Text)
        SetOption("office_city", txtCity.Text)
        SetOption("office_state", txtState.Text)
        SetOption("office_zip", txtZip.Text)
        SetOption("office_phone", txtPhone.Text)
        SetOption("office_email", txtEmail.Text)
        SetOption("show_user_title", IIf(chkShowUserInTitle.Checked, "yes", "no"))
        SetOption("show_dept_title", IIf(chkShowDeptInTitle.Checked, "yes", "no"))

        'imported doc dates
        SetOption("iDoc_dates", _iDocDates.ToXML)
        Dim s As String

        ' Only the resource path is trimmed; the other text boxes are saved with any leading or
        ' trailing spaces.
        s = txtResourcePath.Text.Trim
        SetOption("resource_path", s)

        ' Val reads the leading number from the text, so "15 min" gives 15 and "abc" gives 0.
        ' Because s is a String, the result is stored as text such as "15".
        If chkReceiptSessionTimeout.Checked Then
            s = Val(txtReceiptSessionTimeout.Text)
        Else
            ' An unchecked timeout is stored as "-1" rather than being cleared, so readers of this
            ' key see -1 when the timeout is off.
            s = -1
        End If
        SetOption("receipt_session_timeout", s)

        ' The next receipt number is written only when its apply box is checked, so the stored
        ' counter is left untouched unless the user asks to reset it. The POA and tracking numbers
        ' below follow the same rule.
        If ReceiptApplyNextReceiptNumberCheckBox.Checked Then
            SetOption("next_receipt_number", Val(txtNextAvailReceiptNumber.Text))
        End If

        SetOption("use_poa_sequence", IIf(chkPOASequence.Checked, "yes", "no"))

        If ReceiptApplyNextPoaNumberCheckBox.Checked Then
            SetOption("next_poa_number", Val(txtNextAvailPOANumber.Text))
        End If

        SetOption("use_receipt_tracking_number", IIf(chkTrackSuspendedReceipts.Checked, "yes", "no"))

        If ReceiptApplyNextTrackingNumberCheckBox.Checked Then
            SetOption("next_receipt_tracking_number", Val(txtNextAvailableTrackingNumber.Text))
        End If

        SetOption("cust_statement_memo", txtStatementMemo.Text)

        SetOption("fnr_disclaimer", txtFNRDisclaimer.Text)

        'Instrument Confirmation defaults
        SetOption("prompt_on_void", IIf(radPrompt.Checked, "yes", "no"))   'Prompt to void
        SetOption("change_instrument", IIf(radChange.Checked, "yes", "no"))    'Change document code
        ' The combo shows a display name. colInstruments is indexed by that name to get the
        ' NameValuePair, and its Value is what gets stored. A blank combo stores an empty string,
        ' which clears the option.
        s = cboInstrumentType.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colInstruments(s), NameValuePair)
            s = n.Value
            SetOption("doc_reclassify_instrument", s)
        Else
            SetOption("doc_reclassify_instrument", "")
        End If

        'Order confirmation
        s = cboPayOrderInstrument.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colPayOrderInstruments(s), NameValuePair)
            s = n.Value
            SetOption("pay_order_inst", s)
        Else
            SetOption("pay_order_inst", "")
        End If

        ' A blank page count is saved as the number 0 instead of an empty string. Any other text
        ' is saved as typed, without a numeric check.
        Dim txt As String = txtIndexedPages.Text

        If Not txt = "" Then
            SetOption("indexed_page_count", txt)
        Else
            SetOption("indexed_page_count", 0)
        End If

        'Datetime defaults
        SetOption("default_receiptdate", IIf(cboDateTimeDefaults.Text = "Leave Receipt Time blank", "yes", "no"))
        SetOption("default_receipttime", IIf(cboDateTimeDefaults.Text = "Assign Receipt Date/Time upon opening receipt", "yes", "no"))
        SetOption("receipttime_on_save", IIf(cboDateTimeDefaults.Text = "Assign Receipt Date/Time upon saving receipt", "yes", "no"))

        'Doc label defaults
        s = cboDefaultDocLabel.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(mLabels(s), NameValuePair)
            s = LabelController.GetFileNameFromPath(n.Value, True)
        End If
        SetOption("default_doc_label", s)

        s = cboDefaultReturnLabel.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(mLabels(s), NameValuePair)
            s = LabelController.GetFileNameFromPath(n.Value, True)
        End If
        SetOption("default_return_label", s)

        '--------------------------------- Deed classifications -----------------------------------------
        s = cboExempt.Text      'Exempt
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_exempt", s)

        End If
        s = cboExemptMh.Text    'MH Exempt
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_exemptmh", s)
        End If

        s = cboFullConsideration.Text   'Full consideration
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_full", s)
        End If
        ' This combo saves to deed_class_fullmh, the manufactured-home key, not deed_class_full.
        s = cboFullConsiderationMh.Text   'Full consideration
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_fullmh", s)
        End If

        s = cboScheduleA.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_schedulea", s)
        End If
        s = cboScheduleAmh.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_scheduleamh", s)
        End If

        ' The Schedule B combo saves under deed_class_bx, while its manufactured-home partner
        ' below saves under deed_class_schedulebmh.
        s = cboScheduleBx.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_bx", s)
        End If
        s = cboScheduleBmh.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colClasses(s), NameValuePair)
            s = n.Value
            SetOption("deed_class_schedulebmh", s)
        End If

        SetOption("send_label_size", IIf(chkSendLabelSize.Checked, "yes", "no"))

        'Warnings
        SetOption("warn_pages", IIf(chkWarnPageCountMismatch.Checked, "yes", "no"))
        SetOption("warn_nodocdate", IIf(chkWarnOnNoDocDate.Checked, "yes", "no"))
        SetOption("warn_duplegal", IIf(chkWarnDuplicateLegal.Checked, "yes", "no"))
        SetOption("warn_duprelating", IIf(chkWarnDuplicateRelating.Checked, "yes", "no"))
        SetOption("warn_duprectime", IIf(chkWarnDuplicateRecordTime.Checked, "yes", "no"))
        SetOption("allow_duprectime_di", IIf(chkAllowDuplicateDirectIndexTimes.Checked, "yes", "no"))
        SetOption("warn_citynosubdivision", IIf(chkWarnSubdivision.Checked, "yes", "no"))
        SetOption("warn_nocitytrs", IIf(chkWarnNoCityTRS.Checked, "yes", "no"))

        'Timestamps
        SetOption("receipting_time_offset", txtRecTimeOffset.Text)

        'Parties
        SetOption("auto_party_codes", IIf(chkAutoEnterPartiesFromCodes.Checked, "yes", "no"))

        'Assessor
        SetOption("assessor_tab_label", txtAssessorTabLabel.Text)
        SetOption("assessor_mask", txtAssessorNumberMask.Text)
        SetOption("assessor_pad", IIf(chkPadAssessorNumber.Checked, "yes", "no"))
        SetOption("assessor_pad_length", txtPadLength.Text)

        'Collateral
        SetOption("prowest_url", txtWebfusionURL.Text)

        ' The key for this option comes from the GlobalKeys instance, not from a string literal.
        SetOption(DocuPro.Utilities.OptionKeys.AKeys(Of Utilities.OptionKeys.GlobalKeys).Instance.UseSixtyFourthSections, IIf(chkAllowQQQDescriptions.Checked, "yes", "no"))

        SetOption("di_bypass_workflow", IIf(chkWorkflowBypass.Checked, "yes", "no"))
        SetOption("di_record_time_now", IIf(radDIRecTimeNow.Checked, "yes", "no"))
        SetOption("di_default_record_time", IIf(radDIDefaultRecTime.Checked, "yes", "no"))
        SetOption("di_record_time", txtDefaultRecTime.Text)
        SetOption("di_autoprint_label", IIf(chkDIPrintLabels.Checked, "yes", "no"))

        ' As with the receipt counters, the PT55 sequence is written only when its apply box is
        ' checked. It is stored as the raw text, not passed through Val.
        If Pt55ApplyNextIncrementalCheckBox.Checked Then
            SetOption("next_pt55_number", txtSequence.Text)
        End If

        SetOption("PT55SeqNumberFormat", txtFormat.Text)
        SetOption("PT55_docnotes_memo", IIf(chkDocNotes.Checked, "yes", "no"))
        SetOption("PT55_lbl_lot", txtLotHeader.Text)
        SetOption("PT55_lbl_block", txtBlockHeader.Text)
        SetOption("PT55_lbl_city", txtCityHeader.Text)
        SetOption("PT55_lbl_sub", txtSubHeader.Text)
        SetOption("PT55_lbl_twp", txtTwpHeader.Text)
        SetOption("PT55_lbl_rge", txtRgeHeader.Text)
        SetOption("PT55_lbl_sec", txtSecHeader.Text)
        SetOption("PT55_lbl_legal", txtLegalHeader.Text)
        SetOption("PT55_lbl_notes", txtNotesHeader.Text)
        SetOption("PT55LegalFormat", txtLegalFormat.Text)

        SetOption("PT55_custom1_label", txtCustom1Header.Text) 'Custom 1 header
        SetOption("PT55_custom2_label", txtCustom2Header.Text) 'Custom 2 header
        SetOption("PT55_custom3_label", txtCustom3Header.Text) 'Custom 3 header

        SetOption("bx_lbl_lot", txtBxLotHeader.Text) 'Schedule B Lot
        SetOption("bx_lbl_block", txtBxBlockHeader.Text) 'Schedule B Block
        SetOption("bx_lbl_city", txtBxCityHeader.Text) 'Schedule B City
        SetOption("bx_lbl_sub", txtBxSubHeader.Text) 'Schedule B Subdivision
        SetOption("bx_lbl_twp", txtBxTwpHeader.Text) 'Schedule B Township
        SetOption("bx_lbl_rge", txtBxRgeHeader.Text) 'Schedule B Range
        SetOption("bx_lbl_sec", txtBxSecHeader.Text) 'Schedule B Section

        SetOption("bx_lbl_legal", txtBxLegalHeader.Text) 'Schedule B legal Description Label
        SetOption("bx_lbl_notes", txtBxNotesHeader.Text) 'Schedule B Notes Label
        SetOption("bxLegalFormat", txtBxLegalFormat.Text) 'Schedule B legal Description
        SetOption("bxAdditionalLegal", txtBxAdditionalDesc.Text) 'Schedule B Additional Description to Prepend


        'Batch Scanning
        SetOption("batch_barcode_per", IIf(radBatchScanningLabelPerPage.Checked, "page", "document"))

        'iDoc
        s = cboMortgageRegInst.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colMortgageRegInstruments(s), NameValuePair)
            s = n.Value
            SetOption("mortgage_reg_fee_inst", s)
        Else
            SetOption("mortgage_reg_fee_inst", "")
        End If

        s = cboMortgageFeeInput.Text
        If Not s = "" Then
            Dim n As NameValuePair = DirectCast(colMortgageFeeInputs(s), NameValuePair)
            s = n.Value
            SetOption("mortgage_fee_input", s)
        Else
            SetOption("mortgage_fee_input", "")
        End If

        SetOption("exclude_optional_mortgages", IIf(chkExcludeOptionalMortgagesFromReport.Checked, "yes", "no"))

        ' Appending "" makes s a String even if the combo's Text were Nothing, because
        ' concatenating Nothing with "" yields "".
        s = cboMortgageRegFeeCode.Text & ""
        SetOption("mortgage_reg_fee_code", s)

        s = cboHeritageTrustFeeCode.Text & ""
        SetOption("heritage_trust_fee_code", s)

        s = txtMortgageRegEmail.Text & ""
        SetOption("mortgage_reg_email", s)

        SetOption("mortgage_disclaimer", txtMortgageDisclaimer.Text)

        ' This call follows the SetOption for pay_order_inst, so it runs after the pay order
        ' instrument for this save has been passed to SetOption.
        UpdatePayOrderKey()

        SetOption("AllowFutureDates", IIf(chkAllowFutureDates.Checked, "yes", "no"))
        SetOption("use_long_time_format", IIf(chkTimeFormat.Checked, "yes", "no"))

        SetOption("capitalize_ocr", If(CapitalizeOCRCheckBox.Checked, "yes", "no"))
        SetOption("caps_lock_on", If(SetCapsOnCheckBox.Checked, "yes", "no"))

        ' SetCapsLockOn is assigned only when the check box differs from _capsSetting. Saving with
        ' the setting unchanged makes no assignment.
        If SetCapsOnCheckBox.Checked <> _capsSetting Then
            SetCapsLockOn = SetCapsOnCheckBox.Checked
        End If

        Dim d As modMain.Department

        ' SelectedValue is cast to CashDrawer, and the drawer's ID is stored as text. With no
        ' drawer selected, c is Nothing and the existing erecording_cash_drawer value is left
        ' unchanged. The department below works the same way.
        Dim c = DirectCast(cboCashDrawers.SelectedValue, CashDrawer)

        If c IsNot Nothing Then SetOption("erecording_cash_drawer", c.CashDrawerID.ToString)

        d = DirectCast(cboDepartments.SelectedValue, modMain.Department)
        If d IsNot Nothing Then SetOption("erecording_department", d.DeptID.ToString)

        ' When neither casing radio button is checked, no value is written and the stored casing
        ' stays as it was.
        If radErecConvertCase.Checked Then
            SetOption("erecording_partyname_casing", "yes")
        ElseIf radErecPreserveCase.Checked Then
            SetOption("erecording_partyname_casing", "no")
        End If

        ' The stored value is inverted: checking the default-department button saves "no" for
        ' UsePackageDepartment, and the other choice saves "yes".
        SetOption("eRecording_UsePackageDepartment", If(eRecordingDefaultDepartmentRadioButton.Checked, "no", "yes"))

        txt = txtAutoIndexImagePath.Text
        SetOption("AutoIndexPath", txt)

        SetOption("AutoIndex_LegalDescription", If(AutoIndexLegalDescriptionCheckBox.Checked, "yes", "no"))
        SetOption("automatic_move_to_validation", If(AutoValidateCheckBox.Checked, "yes", "no"))

        txt = txtAIPartyNameFormat.Text
        SetOption("ai_party_format", txt)

        ' Same pattern as the eRecording casing. The value is "upper" or "preserve", and nothing
        ' is written when neither button is checked.
        If radAIUpperCase.Checked Then
            SetOption("ai_text_case", "upper")
        ElseIf radAIPreserveCase.Checked Then
            SetOption("ai_text_case", "preserve")
        End If

        ' Store instrument exception definitions.
        If userDefinedInstrumentExceptions IsNot Nothing Then
            InstrumentExceptionDef.StoreInstrumentExceptionDefs(userDefinedInstrumentExceptions)
        End If

        ' eRecording name parsing format
        SetOption(Utilities.Keys.Formatting.eRecordingNameFormat, GrantorGranteeNameFormatControl.CurrentFormat)

        ' eRecording Taxes
        SetOption(Utilities.Keys.eRecording.DeedTaxFormula, txtDeedTaxFormula.Text)
        SetOption(Utilities.Keys.eRecording.DeedTaxPRIADescription, txtDeedTaxDescription.Text)
        SetOption(Utilities.Keys.eRecording.MortgageTaxFormula, txtMortgageTaxFormula.Text)
        SetOption(Utilities.Keys.eRecording.MortgageTaxPRIADescription, txtMortgageTaxDescription.Text)

        ' eRecording package splitting
        SetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack, If(AddPageOnTopRadio.Checked, "front", "back"))

        'eRecording public trustee taxes
        SetOption(Utilities.Keys.eRecording.PublicTrustTaxFormula, PublicTrusteeTaxFormulaTextBox.Text)
        SetOption(Utilities.Keys.eRecording.PublicTrustTaxPRIADescription, PublicTrusteeTaxDescriptionTextBox.Text)

        SetOption(Utilities.Keys.eRecording.UseDefaultPackageTime, If(DefaultPackageTimeCheckBox.Checked, "yes", "no"))

        '--------------------------- Titles -----------------------------------
        SetOption(CSA.Titles.Options.Keys.AutoNumberFormat, TitlesAutoNumberFormatText.Text)
        ' The titles auto-number counter is written only when its apply box is checked, mirroring
        ' the receipt and PT55 counters.
        If TitlesApplyNextNumberCheckBox.Checked Then SetOption(CSA.Titles.Options.Keys.NextAutoNumber, TitlesNextAvailableNumberText.Text)
        ' Val turns the copy count into a number, so blank or non-numeric text is saved as 0.
        SetOption(CSA.Titles.Options.Keys.TitlePrintCopies, Val(TitleCopiesText.Text))
        SetOption(CSA.Titles.Options.Keys.RecordedTitleDocType, TitleDocTypeCombo.SelectedValue)
        SetOption(CSA.Titles.Options.Keys.RecordedLienDocType, TitleLienDocTypeCombo.SelectedValue)
        SetOption(CSA.Titles.Options.Keys.RecordedGrantorName, TitleGrantorName.Text)
        SetOption(CSA.Titles.Options.Keys.RecordedCashDrawer, TitlesCashDrawerCombo.SelectedValue)
        SetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment, TitlesTitleDepartmentCombo.SelectedValue)
        SetOption(CSA.Titles.Options.Keys.RecordedLienDepartment, TitlesLienDepartmentCombo.SelectedValue)
        SetOption(CSA.Titles.Options.Keys.FTPServer, TitlesFTPServerText.Text)
        SetOption(CSA.Titles.Options.Keys.FTPDirectory, TitlesFTPDirectoryText.Text)
        SetOption(CSA.Titles.Options.Keys.FTPUsername, TitlesFTPUsernameText.Text)
        SetOption(CSA.Titles.Options.Keys.FTPPassword, TitlesFTPPasswordText.Text)
        ' This option stores "ftp" when the FTP radio button is checked and "file" otherwise.
        SetOption(CSA.Titles.Options.Keys.ExportDestination, If(TitlesExportFtpRadioButton.Checked, "ftp", "file"))

        SetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber, If(TitlesRecordSalesTaxCheckbox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor, If(TitlesRecordSellerCheckbox.Checked, "yes", "no"))

        ' Val converts the text and the result becomes a string. A zero result, whether from "0",
        ' a blank box or text like "abc", is replaced with an empty string, so no default page
        ' count is kept. For example, "3 pages" gives "3", while "" gives "0" and then "".
        s = Val(TitlesDefaultPagesText.Text)
        If s = "0" Then s = String.Empty
        SetOption(CSA.Titles.Options.Keys.DefaultPages, s)
        SetOption(CSA.Titles.Options.Keys.UsedTitlePriorState, TitlesPriorStateComboBox.Text)
        SetOption(CSA.Titles.Options.Keys.LienLine1Format, TitlesLienLine1FormatText.Text)
        SetOption(CSA.Titles.Options.Keys.LienLine2Format, TitlesLienLine2FormatText.Text)
        SetOption(CSA.Titles.Options.Keys.LienLine3Format, TitlesLienLine3FormatText.Text)
        SetOption(CSA.Titles.Options.Keys.LienLine4Format, TitlesLienLine4FormatText.Text)

        SetOption(CSA.Titles.Options.Keys.AutoReleaseLiens, If(TitlesAutoReleaseLiensCheckbox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.IndexPriorTitle, If(TitlesIndexPriorTitleCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.DefaultCheckSameAsOwner, If(TitlesSameAsOwnerCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.IndexLienDocument, If(TitlesIndexLienDocumentCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor, If(TitlesLienHolderAsDebtorCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.PrintLabelsForOldTitles, If(TitlesPrintLabelsForOldTitlesCheckBox.Checked, "yes", "no"))

        SetOption(CSA.Titles.Options.Keys.AllowFutureDates, If(TitlesAllowFuturePurchaseCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireBody, If(TitlesRequireBodyTypeCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireOdometerFlag, If(TitlesRequireOdometerFlagCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequirePurchaseDateTimeFrame, If(TitlesRequirePurchaseDateCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireSeller, If(TitlesRequireSellerNameCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireUsedPriorState, If(TitlesRequireUsedPriorStateCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireVesselLength, If(TitlesRequireVesselLengthCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireVin, If(TitlesRequireVinCheckBox.Checked, "yes", "no"))

        SetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld, If(TitlesWarnOldPurchaseDateCheckBox.Checked, "yes", "no"))
        ' A blank or all-space box falls back to "6" months. Otherwise the untrimmed text is saved
        ' as typed, so " 12" keeps its leading space.
        SetOption(CSA.Titles.Options.Keys.WarnPurchaseDateMonths, If(TitlesWarnPurchaseDateMonthsTextBox.Text.Trim() = "", "6", TitlesWarnPurchaseDateMonthsTextBox.Text))
        SetOption(CSA.Titles.Options.Keys.RequireVehicleYear, If(TitlesRequireVehicleYearCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.RequireOdometerReading, If(TitlesRequireOdometerReadingCheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.WarnHINLessThan12Characters, If(TitlesWarnHINUnder12CheckBox.Checked, "yes", "no"))
        SetOption(CSA.Titles.Options.Keys.WarnOdometerLessOnTransfer, If(TitlesWarnTransferOdometerCheckBox.Checked, "yes", "no"))
        ' Reached on every path, so SaveData only ever reports success.
        Return True
    End Function

#End Region
End Class
