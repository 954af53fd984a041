' Copies stored options into the controls of the options form, one settings area after another, by
' reading each key through GetOption and turning its string into a checked state, text, number or
' list selection. Many yes/no options have a built-in default: a box is checked only on the exact
' string "yes", or cleared only on the exact string "no", so a missing or unexpected value falls
' to that default. Coded values such as instrument, class, label, department and cash drawer IDs
' are matched against lists the form already holds, so those lists must be filled before LoadData
' runs. Besides controls, LoadData also replaces the iDoc date store and records the loaded caps
' setting in form fields.
Imports System.IO
Imports Tyler.BirthAndDeath
Imports CSA.Titles
Imports DocuPro.Utilities
Imports Utilities = DocuPro.Utilities

Partial Public Class frmOptions
	Inherits DocuproFormTemplate

#Region "Methods"

	''' <summary>
	''' Fills form values when the form loads
	''' </summary>
	''' <remarks></remarks>
	Public Sub LoadData()
		' tmp is reused as scratch for many option reads below; because it is a String, numeric
		' values assigned to it later are converted back to text.
		Dim tmp As String = ""

		'Main
		If GetOption("use_metes") = "yes" Then
			' Only the exact value "yes" selects metes mode; an empty or any other value falls to
			' the TRS radio in the Else branch.
			Me.radLegalModeMetes.Checked = True
		Else
			Me.radLegalModeTRS.Checked = True
		End If
		' The TRS prefix box defaults to checked: only an explicit "no" clears it, so a missing
		' key shows it on.
		If GetOption("use_trs_prefix") = "no" Then
			Me.chkUseTRSPrefix.Checked = False
		Else
			Me.chkUseTRSPrefix.Checked = True
		End If
		If GetOption("use_trs_suffix") = "no" Then
			Me.chkUseTRSSuffix.Checked = False
		Else
			Me.chkUseTRSSuffix.Checked = True
		End If
		If GetOption("use_trs_suffix") = "no" Then
			Me.chkUseTRSSuffix.Checked = False
		Else
			Me.chkUseTRSSuffix.Checked = True
		End If
		' IIf returns Object, which is converted to Boolean on assignment; any value except "no"
		' leaves adding TRS allowed, while use_str needs an explicit "yes".
		Me.chkAllowAddingTRS.Checked = IIf(GetOption("allow_add_trs") = "no", False, True)
		Me.chkUseSTR.Checked = IIf(GetOption("use_str") = "yes", True, False)

		Me.txtLocDisclaimer.Text = GetOption("locate_disclaimer")
		Me.txtLienDisclaimer.Text = GetOption("lien_disclaimer")

		'Legals
		Me.txtCustom1Label.Text = GetOption("legal_custom1_label")
		Me.txtCustom2Label.Text = GetOption("legal_custom2_label")
		Me.txtCustom3Label.Text = GetOption("legal_custom3_label")

		' Each custom legal field is displayed unless its option is exactly "no".
		Me.chkDisplayLegal1.Checked = IIf(GetOption("show_custom1") = "no", False, True)
		Me.chkDisplayLegal2.Checked = IIf(GetOption("show_custom2") = "no", False, True)
		Me.chkDisplayLegal3.Checked = IIf(GetOption("show_custom3") = "no", False, True)

		' Each label box is editable only while its display check is on; this must run after the
		' checks above are set, since it copies their current state.
		Me.txtCustom1Label.Enabled = Me.chkDisplayLegal1.Checked
		Me.txtCustom2Label.Enabled = Me.chkDisplayLegal2.Checked
		Me.txtCustom3Label.Enabled = Me.chkDisplayLegal3.Checked

		' Val reads the leading number of the text and gives 0 for an empty or non-numeric value,
		' so a missing option becomes 0 and is replaced below.
		Dim i As Integer = Val(GetOption("max_locate_docs"))
		' Values under 50 are replaced by 400, not raised to 50, and values over 5000 are capped
		' at 5000; for example 30 becomes 400, 6000 becomes 5000 and 1200 stays 1200.
		If i < 50 Then
			i = 400
		ElseIf i > 5000 Then
			i = 5000
		End If
		Me.spinMaxDocs.Value = i
		' Only "yes" limits legals to subdivision; any other value selects the city and
		' subdivision radio.
		If GetOption("lgl_subdiv_only") = "yes" Then
			Me.radSubOnly.Checked = True
		Else
			Me.radCitySub.Checked = True
		End If

		Me.chkVerifyLotsAndBlocks.Checked = (GetOption("lgl_verify_block_lot") = "yes")
		Me.txtTwpDigits.Text = GetOption("max_twp_digits")
		Me.txtRgeDigits.Text = GetOption("max_rge_digits")

		' Legal page recall stays on unless the key holds exactly "no".
		Me.LegalPageRecallCheckBox.Checked = GetOption("use_legal_page_recall") <> "no"

		'General
		Me.chkAutoLogin.Checked = IIf(GetOption("use_auto_login") = "yes", 1, 0)
		' The fee structure requirement defaults to on and is cleared only by "no", while each
		' other requirement below needs an explicit "yes".
		Me.chkFeeStructure.Checked = IIf(GetOption("req_fee_structure") = "no", False, True)
		Me.chkInstCode.Checked = IIf(GetOption("req_inst_code") = "yes", True, False)
		Me.chkBookType.Checked = IIf(GetOption("req_book_type") = "yes", True, False)
		Me.chkExtFieldSet.Checked = IIf(GetOption("req_ext_field_set") = "yes", True, False)
		Me.chkWorkflow.Checked = IIf(GetOption("req_workflow_schema") = "yes", True, False)

		' Each default tab is shown only when its option is exactly "yes".
		Me.chkShowFees.Checked = IIf(GetOption("default_fees_tab") = "yes", True, False)
		Me.chkShowMain.Checked = IIf(GetOption("default_main_tab") = "yes", True, False)
		Me.chkShowRelating.Checked = IIf(GetOption("default_relating_tab") = "yes", True, False)
		Me.chkShowLegals.Checked = IIf(GetOption("default_legals_tab") = "yes", True, False)
		Me.chkShowExtended.Checked = IIf(GetOption("default_ext_tab") = "yes", True, False)
		Me.chkShowAssessor.Checked = IIf(GetOption("default_assessor_tab") = "yes", True, False)
		Me.chkShowCollateral.Checked = IIf(GetOption("default_collateral_tab") = "yes", True, False)

		Me.BookLabelTextEdit.Text = GetOption("book_label")
		Me.PageLabelTextEdit.Text = GetOption("page_label")
		IndexVolCertCheckBox.Checked = (GetOption("show_volcert") = "yes")
		VolCertDisplayTextEdit.Text = GetOption("volcert_display")
		Dim departmentValue As String

		' The department option holds a department ID, compared as text with each DeptID in
		' _departments; when found, the combo shows that department's name, and an empty option or
		' an unknown ID leaves the combo as it was.
		departmentValue = GetOption(Tyler.BirthAndDeath.Options.Keys.Department)
		If Not String.IsNullOrEmpty(departmentValue) Then
			Dim matches = From x In _departments Where x.DeptID.ToString = departmentValue
			' Any and First each enumerate the deferred query, and First gives the earliest match
			' if IDs repeat.
			If matches.Any() Then Me.BirthDeathDepartmentComboBox.Text = matches.First().DeptName
		End If

		' The birth and death instrument options hold a number passed through Val to _instruments,
		' whose result becomes the combo text; a blank or whitespace value skips the lookup.
		tmp = GetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			Me.BirthInstrumentComboBox.Text = _instruments(Val(tmp))
		End If

		tmp = GetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			Me.DeathInstrumentComboBox.Text = _instruments(Val(tmp))
		End If

		Me.txtCountyName.Text = GetOption("county_name")
		Me.txtCountySeat.Text = GetOption("county_seat")
		Me.txtClerkName.Text = GetOption("clerk_name")
		Me.txtOfficeName.Text = GetOption("office_name")
		Me.txtCountyNumber.Text = GetOption("county_number")
		Me.txtAddress1.Text = GetOption("office_add1")
		Me.txtAddress2.Text = GetOption("office_add2")
		Me.txtCity.Text = GetOption("office_city")
		Me.txtState.Text = GetOption("office_state")
		Me.txtZip.Text = GetOption("office_zip")
		Me.txtPhone.Text = GetOption("office_phone")
		Me.txtEmail.Text = GetOption("office_email")

		'Forms and Templates
		Me.chkShowUserInTitle.Checked = IIf(GetOption("show_user_title") = "yes", True, False)
		Me.chkShowDeptInTitle.Checked = IIf(GetOption("show_dept_title") = "yes", True, False)

		' iDoc dates are stored as XML; _iDocDates is replaced only when the option has text, so
		' an empty option keeps whatever store the field already held.
		Dim iDocDates = GetOption("iDoc_dates")
		If Not String.IsNullOrEmpty(iDocDates) Then _iDocDates = iDocDatesStore.FromXML(iDocDates)

		' The grid is bound through _iDocDatesSource to the Dates of whichever store is current
		' after the step above.
		_iDocDatesSource.DataSource = _iDocDates.Dates
		iDocDatesGrid.DataSource = _iDocDatesSource

		EmailDisclaimerCheckBox.Checked = (GetOption("use_email_disclaimer") = "yes")
		' The disclaimer text box is editable only while its check box is on.
		EmailDisclaimerTextBox.Enabled = EmailDisclaimerCheckBox.Checked
		EmailDisclaimerTextBox.Text = GetOption("email_disclaimer")

		EmailDefaultSubjectTextBox.Text = GetOption("email_default_subject")
		EmailDefaultBodyTextBox.Text = GetOption("email_default_body")

		Me.HideRuralLotSearchCheckBox.Checked = (GetOption("docsearch_hide_rural_lot") = "yes")

		'eRecording
		tmp = GetOption("resource_path")
		txtResourcePath.Text = tmp
		' Val gives a Double that is stored back into the String tmp, and the comparison with 0
		' converts it to a number again; "30" checks the timeout box and shows 30, while an empty
		' value or 0 unchecks it and disables the text box.
		tmp = Val(GetOption("receipt_session_timeout"))
		If tmp > 0 Then
			chkReceiptSessionTimeout.Checked = True
			txtReceiptSessionTimeout.Text = tmp
		Else
			chkReceiptSessionTimeout.Checked = False
			txtReceiptSessionTimeout.Enabled = False
		End If

		' An empty next receipt number shows as 0 through Val, and the apply box starts unchecked
		' on each load.
		txtNextAvailReceiptNumber.Text = Val(GetOption("next_receipt_number"))
		ReceiptApplyNextReceiptNumberCheckBox.Checked = False

		If GetOption("use_poa_sequence") = "yes" Then
			Me.chkPOASequence.Checked = True
		Else
			Me.chkPOASequence.Checked = False
		End If
		txtNextAvailPOANumber.Text = Val(GetOption("next_poa_number"))
		ReceiptApplyNextPoaNumberCheckBox.Checked = False

		' Concatenating "" turns a Nothing result into an empty string before Val, so the box
		' shows 0 in that case.
		txtNextAvailableTrackingNumber.Text = Val(GetOption("next_receipt_tracking_number") & "")
		ReceiptApplyNextTrackingNumberCheckBox.Checked = False

		If GetOption("use_receipt_tracking_number") = "yes" Then
			chkTrackSuspendedReceipts.Checked = True
		Else
			chkTrackSuspendedReceipts.Checked = False
		End If

		txtStatementMemo.Text = GetOption("cust_statement_memo")
		txtFNRDisclaimer.Text = GetOption("fnr_disclaimer")

		' Only "yes" selects prompting on void; anything else selects the always radio.
		If GetOption("prompt_on_void") = "yes" Then
			Me.radPrompt.Checked = True
		Else
			Me.radAlways.Checked = True
		End If

		' Only "yes" selects changing the instrument; anything else selects the delete radio.
		If GetOption("change_instrument") = "yes" Then
			Me.radChange.Checked = True
		Else
			Me.radDelete.Checked = True
		End If


		' The option stores an instrument value; the loop shows the name of the first entry in
		' colInstruments with that value, and a blank option or no match leaves the combo text
		' unchanged.
		tmp = GetOption("doc_reclassify_instrument")
		If Not tmp = "" Then
			For Each n As NameValuePair In colInstruments
				If n.Value = tmp Then
					Me.cboInstrumentType.Text = n.Name
					Exit For
				End If
			Next
		End If

		' An empty page count shows 0; otherwise the option is read a second time and shown as
		' stored.
		tmp = GetOption("indexed_page_count")
		If Not tmp = "" Then
			txtIndexedPages.Text = GetOption("indexed_page_count")
		Else : txtIndexedPages.Text = 0
		End If

		'store the receipt timestamp into drop down.
		'> set to default_receipttime (yes - ON, no - OFF)
		'> set date to default_receiptdate (yes - ON, no - OFF)
		'> default to timestamp on save (no - OFF, yes - ON, always begin recording receipt with system's current time.)
		If GetOption("default_receipttime") = "yes" Then
			' The first of the three receipt time options that equals "yes" picks the combo text,
			' in this order; for example default_receipttime "no" with default_receiptdate "yes"
			' shows the leave-time-blank choice even if receipttime_on_save is also "yes", and
			' with none set both date and time are left blank.
			cboDateTimeDefaults.Text = "Assign Receipt Date/Time upon opening receipt"
		ElseIf GetOption("default_receiptdate") = "yes" Then
			cboDateTimeDefaults.Text = "Leave Receipt Time blank"
		ElseIf GetOption("receipttime_on_save") = "yes" Then
			cboDateTimeDefaults.Text = "Assign Receipt Date/Time upon saving receipt"
		Else : cboDateTimeDefaults.Text = "Leave Receipt Date/Time blank"
		End If

		txtRecTimeOffset.Text = GetOption("receipting_time_offset")

		' Same value-to-name lookup as for instruments, against the pay order instrument list.
		tmp = GetOption("pay_order_inst")
		If Not tmp = "" Then
			For Each n As NameValuePair In colPayOrderInstruments
				If n.Value = tmp Then
					cboPayOrderInstrument.Text = n.Name
					Exit For
				End If
			Next
		End If

		' Default labels come from LabelController paths, not GetOption; the stored path and each
		' label path in mLabels pass through GetFileNameFromPath with the same arguments, so both
		' are compared in the same reduced form and the first match wins.
		tmp = LabelController.GetFileNameFromPath(LabelController.GetDocumentLabelPath, True)
		If Not tmp = "" Then
			For Each n As NameValuePair In mLabels
				Dim fn As String = LabelController.GetFileNameFromPath(n.Value, True)
				If fn = tmp Then
					cboDefaultDocLabel.Text = n.Name
					Exit For
				End If
			Next
		Else
			' With no stored label, the combo is cleared rather than left as it was.
			cboDefaultDocLabel.Text = ""
		End If

		' The return label repeats the document label lookup against the same mLabels list.
		tmp = LabelController.GetFileNameFromPath(LabelController.GetReturnLabelPath, True)
		If Not tmp = "" Then
			For Each n As NameValuePair In mLabels
				Dim fn As String = LabelController.GetFileNameFromPath(n.Value, True)
				If fn = tmp Then
					cboDefaultReturnLabel.Text = n.Name
					Exit For
				End If
			Next
		Else
			cboDefaultReturnLabel.Text = ""
		End If

		' Each deed class option holds a class value matched against colClasses; the same lookup
		' repeats for every class combo below, and a blank option or unmatched value leaves that
		' combo unchanged.
		tmp = GetOption("deed_class_exempt")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboExempt.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_exemptmh")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboExemptMh.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_full")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboFullConsideration.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_fullmh")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboFullConsiderationMh.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_schedulea")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboScheduleA.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_scheduleamh")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboScheduleAmh.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_bx")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboScheduleBx.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("deed_class_schedulebmh")
		If Not tmp = "" Then
			For Each n As NameValuePair In colClasses
				If n.Value = tmp Then
					Me.cboScheduleBmh.Text = n.Name
					Exit For
				End If
			Next
		End If

		Me.chkSendLabelSize.Checked = IIf(GetOption("send_label_size") = "yes", True, False)

		' Page count and duplicate legal warnings default to on and are cleared only by "no"; the
		' other warnings need "yes".
		Me.chkWarnPageCountMismatch.Checked = IIf(GetOption("warn_pages") = "no", False, True)
		Me.chkWarnOnNoDocDate.Checked = IIf(GetOption("warn_nodocdate") = "yes", True, False)
		Me.chkWarnDuplicateLegal.Checked = IIf(GetOption("warn_duplegal") = "no", False, True)
		Me.chkWarnDuplicateRelating.Checked = IIf(GetOption("warn_duprelating") = "yes", True, False)
		Me.chkWarnDuplicateRecordTime.Checked = IIf(GetOption("warn_duprectime") = "yes", True, False)
		Me.chkAllowDuplicateDirectIndexTimes.Checked = IIf(GetOption("allow_duprectime_di") = "yes", True, False)
		Me.chkWarnSubdivision.Checked = IIf(GetOption("warn_citynosubdivision") = "yes", True, False)
		Me.chkWarnNoCityTRS.Checked = IIf(GetOption("warn_nocitytrs") = "yes", True, False)

		Me.chkWorkflowBypass.Checked = IIf(GetOption("di_bypass_workflow") = "yes", True, False)
		Me.radDIRecTimeNow.Checked = IIf(GetOption("di_record_time_now") = "yes", True, False)
		Me.radDIDefaultRecTime.Checked = IIf(GetOption("di_default_record_time") = "yes", True, False)
		Me.txtDefaultRecTime.Text = GetOption("di_record_time")
		' The no-default radio is the complement of the two record time options: it is checked
		' only when neither is "yes", and because Or does not short-circuit both keys are read.
		Me.radDINoDefault.Checked = IIf(GetOption("di_record_time_now") = "yes" Or GetOption("di_default_record_time") = "yes", False, True)
		Me.chkDIPrintLabels.Checked = IIf(GetOption("di_autoprint_label") = "yes", True, False)

		''Misc
		Me.chkAutoEnterPartiesFromCodes.Checked = IIf(GetOption("auto_party_codes") = "yes", True, False)

		txtAssessorTabLabel.Text = GetOption("assessor_tab_label")
		txtAssessorNumberMask.Text = GetOption("assessor_mask")
		chkPadAssessorNumber.Checked = IIf(GetOption("assessor_pad") = "yes", True, False)
		' The pad length is loaded as raw text with no range check here.
		txtPadLength.Text = GetOption("assessor_pad_length")
		txtWebfusionURL.Text = GetOption("prowest_url")

		' The sixty-fourth sections key comes from the Instance of the global key set rather than
		' from a literal string.
		Me.chkAllowQQQDescriptions.Checked = (GetOption(Utilities.OptionKeys.AKeys(Of Utilities.OptionKeys.GlobalKeys).Instance.UseSixtyFourthSections) = "yes")

		'Pt55
		Me.txtFormat.Text = GetOption("PT55SeqNumberFormat")
		' The next PT55 number is shown as stored, and its apply box starts unchecked on each
		' load.
		Me.txtSequence.Text = GetOption("next_pt55_number")
		Pt55ApplyNextIncrementalCheckBox.Checked = False
		Me.txtLegalFormat.Text = GetOption("PT55LegalFormat")
		Me.chkDocNotes.Checked = IIf(GetOption("PT55_docnotes_memo") = "yes", True, False)
		Me.txtLotHeader.Text = GetOption("PT55_lbl_lot")
		Me.txtBlockHeader.Text = GetOption("PT55_lbl_block")
		Me.txtCityHeader.Text = GetOption("PT55_lbl_city")
		Me.txtSubHeader.Text = GetOption("PT55_lbl_sub")
		Me.txtTwpHeader.Text = GetOption("PT55_lbl_twp")
		Me.txtRgeHeader.Text = GetOption("PT55_lbl_rge")
		Me.txtSecHeader.Text = GetOption("PT55_lbl_sec")
		Me.txtLegalHeader.Text = GetOption("PT55_lbl_legal")
		Me.txtNotesHeader.Text = GetOption("PT55_lbl_notes")
		Me.txtCustom1Header.Text = GetOption("PT55_custom1_label")
		Me.txtCustom2Header.Text = GetOption("PT55_custom2_label")
		Me.txtCustom3Header.Text = GetOption("PT55_custom3_label")

		'BX
		Me.txtBxLegalFormat.Text = GetOption("BxLegalFormat")
		' BX column headers load as raw text, one key per header.
		Me.txtBxLotHeader.Text = GetOption("bx_lbl_lot")
		Me.txtBxBlockHeader.Text = GetOption("bx_lbl_block")
		Me.txtBxCityHeader.Text = GetOption("bx_lbl_city")
		Me.txtBxSubHeader.Text = GetOption("bx_lbl_sub")
		Me.txtBxTwpHeader.Text = GetOption("bx_lbl_twp")
		Me.txtBxRgeHeader.Text = GetOption("bx_lbl_rge")
		Me.txtBxSecHeader.Text = GetOption("bx_lbl_sec")
		Me.txtBxLegalHeader.Text = GetOption("bx_lbl_legal")
		Me.txtBxNotesHeader.Text = GetOption("bx_lbl_notes")
		Me.txtBxAdditionalDesc.Text = GetOption("bxAdditionalLegal")

		'Batch Scanning
		If GetOption("batch_barcode_per") = "document" Then
			' Only "document" selects one label per document; any other value, including empty,
			' selects one label per page.
			radBatchScanningLabelPerDocument.Checked = True
		Else
			radBatchScanningLabelPerPage.Checked = True
		End If

		'Mortgage Reg
		tmp = GetOption("mortgage_reg_fee_inst")
		' The mortgage registration instrument uses the same value-to-name lookup in
		' colInstruments as the reclassify instrument.
		If Not tmp = "" Then
			For Each n As NameValuePair In colInstruments
				If n.Value = tmp Then
					Me.cboMortgageRegInst.Text = n.Name
					Exit For
				End If
			Next
		End If

		tmp = GetOption("mortgage_fee_input")
		If Not tmp = "" Then
			' The fee input option is mapped to its display name through colMortgageFeeInputs.
			For Each n As NameValuePair In colMortgageFeeInputs
				If n.Value = tmp Then
					Me.cboMortgageFeeInput.Text = n.Name
					Exit For
				End If
			Next
		End If

		Me.chkExcludeOptionalMortgagesFromReport.Checked = (GetOption("exclude_optional_mortgages") = "yes")
		Me.cboMortgageRegFeeCode.Text = GetOption("mortgage_reg_fee_code")
		Me.cboHeritageTrustFeeCode.Text = GetOption("heritage_trust_fee_code")
		Me.txtMortgageRegEmail.Text = GetOption("mortgage_reg_email")
		Me.txtMortgageDisclaimer.Text = GetOption("mortgage_disclaimer")

		Me.chkAllowFutureDates.Checked = (GetOption("AllowFutureDates") = "yes")
		Me.chkTimeFormat.Checked = (GetOption("use_long_time_format") = "yes")

		CapitalizeOCRCheckBox.Checked = (GetOption("capitalize_ocr") = "yes")
		SetCapsOnCheckBox.Checked = (GetOption("caps_lock_on") = "yes")

		' _capsSetting keeps the caps state read back from the check box just set, so this line
		' must stay after that assignment.
		_capsSetting = SetCapsOnCheckBox.Checked

		'eRecording
		Dim ch As String
		' The cash drawer option holds an ID compared as text with each item's CashDrawerID; the
		' loop does not stop at a match, so with repeated IDs the last one ends selected.
		ch = GetOption("erecording_cash_drawer")
		If Not String.IsNullOrEmpty(ch) Then
			For Each d As CashDrawer In cboCashDrawers.Items
				Dim x As Integer = d.CashDrawerID
				If x.ToString() = ch Then cboCashDrawers.SelectedItem = d
			Next
		End If

		Dim deptId As String
		deptId = GetOption("erecording_department")
		' Departments use the same scan; the last item whose DeptID text equals the option ends
		' selected.
		If Not String.IsNullOrEmpty(deptId) Then
			For Each d As Department In cboDepartments.Items
				Dim x As Integer = d.DeptID
				If x.ToString() = deptId Then cboDepartments.SelectedItem = d
			Next
		End If

		If GetOption("erecording_partyname_casing") = "yes" Then
			radErecConvertCase.Checked = True
		Else
			radErecConvertCase.Checked = False
		End If
		' Preserve case is set as the opposite of convert case, so exactly one of the pair ends
		' checked.
		radErecPreserveCase.Checked = Not radErecConvertCase.Checked

		If GetOption("eRecording_BlankPageInFrontOrBack") = "front" Then
			AddPageOnTopRadio.Checked = True
		Else
			AddPageOnBottomRadio.Checked = False
		End If
		' Default package time is on unless the key holds exactly "no".
		DefaultPackageTimeCheckBox.Checked = (Not GetOption(Utilities.Keys.eRecording.UseDefaultPackageTime) = "no")
		' Only "yes" takes the department from the package; anything else selects the default
		' department radio.
		If GetOption("eRecording_UsePackageDepartment") = "yes" Then
			eRecordingDepartmentFromPackageRadioButton.Checked = True
		Else
			eRecordingDefaultDepartmentRadioButton.Checked = True
		End If

		'Auto-Indexing
		txtAutoIndexImagePath.Text = GetOption("AutoIndexPath")
		txtAIPartyNameFormat.Text = GetOption("ai_party_format")
		If GetOption("ai_text_case") = "upper" Then
			radAIUpperCase.Checked = True
		Else
			radAIUpperCase.Checked = False
		End If

		AutoIndexLegalDescriptionCheckBox.Checked = (GetOption("AutoIndex_LegalDescription") = "yes")
		' Moving to validation is on unless the key holds exactly "no".
		AutoValidateCheckBox.Checked = (Not GetOption("automatic_move_to_validation") = "no")

		' Preserve case is the opposite of upper case, so any ai_text_case other than "upper"
		' means preserve.
		radAIPreserveCase.Checked = Not radAIUpperCase.Checked

		'Name format
		Me.GrantorGranteeNameFormatControl.CurrentFormat = GetOption(Utilities.Keys.Formatting.eRecordingNameFormat)

		'Taxes
		Me.txtDeedTaxFormula.Text = GetOption(Utilities.Keys.eRecording.DeedTaxFormula)
		' Tax formulas and their descriptions load as raw text under keys from the eRecording key
		' set.
		Me.txtDeedTaxDescription.Text = GetOption(Utilities.Keys.eRecording.DeedTaxPRIADescription)
		Me.txtMortgageTaxFormula.Text = GetOption(Utilities.Keys.eRecording.MortgageTaxFormula)
		Me.txtMortgageTaxDescription.Text = GetOption(Utilities.Keys.eRecording.MortgageTaxPRIADescription)

		Me.PublicTrusteeTaxFormulaTextBox.Text = GetOption(Utilities.Keys.eRecording.PublicTrustTaxFormula)
		Me.PublicTrusteeTaxDescriptionTextBox.Text = GetOption(Utilities.Keys.eRecording.PublicTrustTaxPRIADescription)

		' Only "front" checks the top radio; any other value checks the bottom radio.
		If GetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack) = "front" Then
			AddPageOnTopRadio.Checked = True
		Else
			AddPageOnBottomRadio.Checked = True
		End If

		'Titles
		TitlesAutoNumberFormatText.Text = GetOption(CSA.Titles.Options.Keys.AutoNumberFormat)
		TitlesNextAvailableNumberText.Text = GetOption(CSA.Titles.Options.Keys.NextAutoNumber)
		' The next title number is shown as stored, and its apply box starts unchecked on each
		' load.
		TitlesApplyNextNumberCheckBox.Checked = False

		TitleCopiesText.Text = GetOption(CSA.Titles.Options.Keys.TitlePrintCopies)

		' Title and lien document types use the same Val lookup into _instruments as the birth and
		' death instruments.
		tmp = GetOption(CSA.Titles.Options.Keys.RecordedTitleDocType)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			TitleDocTypeCombo.Text = _instruments(Val(tmp))
		End If

		tmp = GetOption(CSA.Titles.Options.Keys.RecordedLienDocType)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			TitleLienDocTypeCombo.Text = _instruments(Val(tmp))
		End If

		TitleGrantorName.Text = GetOption(CSA.Titles.Options.Keys.RecordedGrantorName)

		' The title cash drawer is found by comparing each CashDrawerID in _cashdrawers as text,
		' and the combo shows that drawer's Name.
		tmp = GetOption(CSA.Titles.Options.Keys.RecordedCashDrawer)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			Dim matches = From x In _cashdrawers Where x.CashDrawerID.ToString = tmp
			If matches.Any() Then Me.TitlesCashDrawerCombo.Text = matches.First().Name
		End If

		' Title and lien departments match DeptID text in _departments the same way as the birth
		' and death department.
		tmp = GetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			Dim matches = From x In _departments Where x.DeptID.ToString = tmp
			If matches.Any() Then Me.TitlesTitleDepartmentCombo.Text = matches.First().DeptName
		End If

		tmp = GetOption(CSA.Titles.Options.Keys.RecordedLienDepartment)
		If Not String.IsNullOrWhiteSpace(tmp) Then
			Dim matches = From x In _departments Where x.DeptID.ToString = tmp
			If matches.Any() Then Me.TitlesLienDepartmentCombo.Text = matches.First().DeptName
		End If

		' Only "file" selects file export; any other value selects the FTP radio.
		If GetOption(CSA.Titles.Options.Keys.ExportDestination) = "file" Then
			TitlesExportFileRadioButton.Checked = True
		Else
			TitlesExportFtpRadioButton.Checked = True
		End If
		TitlesFTPServerText.Text = GetOption(CSA.Titles.Options.Keys.FTPServer)
		TitlesFTPDirectoryText.Text = GetOption(CSA.Titles.Options.Keys.FTPDirectory)
		TitlesFTPUsernameText.Text = GetOption(CSA.Titles.Options.Keys.FTPUsername)
		TitlesFTPPasswordText.Text = GetOption(CSA.Titles.Options.Keys.FTPPassword)

		TitlesRecordSalesTaxCheckbox.Checked = (GetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber) = "yes")
		TitlesRecordSellerCheckbox.Checked = (GetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor) = "yes")

		' Default pages are shown only when Val is positive; "2" shows 2, while an empty value,
		' "0" or non-numeric text leaves the box unchanged.
		tmp = GetOption(CSA.Titles.Options.Keys.DefaultPages)
		If Val(tmp) > 0 Then
			TitlesDefaultPagesText.Text = Val(tmp)
		End If

		TitlesPriorStateComboBox.Text = GetOption(CSA.Titles.Options.Keys.UsedTitlePriorState)

		TitlesLienLine1FormatText.Text = GetOption(CSA.Titles.Options.Keys.LienLine1Format)
		TitlesLienLine2FormatText.Text = GetOption(CSA.Titles.Options.Keys.LienLine2Format)
		TitlesLienLine3FormatText.Text = GetOption(CSA.Titles.Options.Keys.LienLine3Format)
		TitlesLienLine4FormatText.Text = GetOption(CSA.Titles.Options.Keys.LienLine4Format)

		TitlesAutoReleaseLiensCheckbox.Checked = (GetOption(CSA.Titles.Options.Keys.AutoReleaseLiens) = "yes")
		TitlesIndexPriorTitleCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.IndexPriorTitle) = "yes")
		TitlesSameAsOwnerCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.DefaultCheckSameAsOwner) = "yes")
		TitlesIndexLienDocumentCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.IndexLienDocument) = "yes")

		TitlesPrintLabelsForOldTitlesCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.PrintLabelsForOldTitles) = "yes")
		TitlesLienHolderAsDebtorCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor) = "yes")

		TitlesAllowFuturePurchaseCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.AllowFutureDates) = "yes")
		TitlesRequireBodyTypeCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireBody) = "yes")
		' The odometer flag requirement is on unless the key holds exactly "no", unlike most title
		' requirements, which need "yes".
		TitlesRequireOdometerFlagCheckBox.Checked = Not ((GetOption(CSA.Titles.Options.Keys.RequireOdometerFlag) = "no"))
		TitlesRequirePurchaseDateCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequirePurchaseDateTimeFrame) = "yes")
		TitlesRequireSellerNameCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireSeller) = "yes")
		' The used prior state requirement also defaults to on and is cleared only by "no".
		TitlesRequireUsedPriorStateCheckBox.Checked = Not (GetOption(CSA.Titles.Options.Keys.RequireUsedPriorState) = "no")
		TitlesRequireVesselLengthCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireVesselLength) = "yes")
		TitlesRequireVinCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireVin) = "yes")

		TitlesWarnOldPurchaseDateCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld) = "yes")
		' The months box is enabled by reading the same option again rather than from the check
		' box, which gives the same result.
		TitlesWarnPurchaseDateMonthsTextBox.Enabled = (GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateIsOld) = "yes")
		TitlesWarnPurchaseDateMonthsTextBox.Text = GetOption(CSA.Titles.Options.Keys.WarnPurchaseDateMonths)

		TitlesRequireVehicleYearCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireVehicleYear) = "yes")
		TitlesRequireOdometerReadingCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.RequireOdometerReading) = "yes")
		TitlesWarnHINUnder12CheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.WarnHINLessThan12Characters) = "yes")
		TitlesWarnTransferOdometerCheckBox.Checked = (GetOption(CSA.Titles.Options.Keys.WarnOdometerLessOnTransfer) = "yes")

		' A blank or whitespace-only months value becomes 6; this runs last, after the stored
		' value is loaded above.
		If TitlesWarnPurchaseDateMonthsTextBox.Text.Trim() = "" Then
			TitlesWarnPurchaseDateMonthsTextBox.Text = "6"
		End If

	End Sub

#End Region 'Methods

End Class 'frmOptions
