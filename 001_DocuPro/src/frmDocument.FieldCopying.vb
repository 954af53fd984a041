' These members belong to the document entry form: they load, copy and lock its index fields, zoom
' its image and back out of an edit. LoadCollateral reads the Collateral rows for lDocID into
' lvwCollateral. CopyFromPrev finds an earlier document, by record date and time or by an explicit
' ID, and pulls one chosen field from it through DocCopyUtil into the form's controls and grid
' tables; bExcludeDupesOnCopy decides whether entries already present are skipped.
' SetControlLockState turns the lock flag and the current user's rights into each control's
' Enabled or ReadOnly state. CancelDoc discards edits and either closes the form or checks the
' document in, reloads it and calls SetControlLockState(True), so control state depends on that
' call coming after OpenDoc.
Imports ImageEnhancer
Imports BrateNo.LegalUtil
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports System.Deployment.Application
Imports ImageExporter
Imports System.ComponentModel

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    '*** BEGIN Collateral Functions and Subs ***'

    ''' <summary>
    ''' Loads any collateral for the current document into the list view box.
    ''' </summary>
    Public Sub LoadCollateral()

        ' The connection, command and reader are declared outside the Try so the Finally block can
        ' close whichever of them was created, even if the query fails partway.
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim sSQL As String
        Dim lstItem As ListViewItem

        'Clear the list view and begin updating screen
        lvwCollateral.BeginUpdate()
        ' BeginUpdate is called before the Try, so the Finally block's EndUpdate always pairs with
        ' it and the list view never stays frozen after an exception.
        Try
            lvwCollateral.Items.Clear()

            'Open connection and set reader
            conn.ConnectionString = DBConStr
            conn.Open()
            cmd.Connection = conn
            ' OleDb binds "?" placeholders by position, not by name, so the "@DocID" label only
            ' documents the value; the single parameter fills the single placeholder.
            sSQL = "SELECT * FROM Collateral WHERE DocID = ?"
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@DocID", lDocID)
            rs = cmd.ExecuteReader()

            'Loop through reader, adding items into the list view control
            Do While rs.Read()
                ' Each reader row becomes one list item: Year is the item text and Make, VIN and
                ' Notes follow as subitems, matching the column order the copy code also uses.
                lstItem = New ListViewItem
                ' Year, like the other columns, uses & "" so DBNull becomes empty text.
                lstItem.Text = rs("Year") & ""
                lstItem.SubItems.Add(rs("Make") & "")
                lstItem.SubItems.Add(rs("VIN") & "")
                lstItem.SubItems.Add(rs("Notes") & "")
                lvwCollateral.Items.Add(lstItem)
            Loop
        Finally
            'Update the screen
            lvwCollateral.EndUpdate()

            'Cleanup ressources
            If rs IsNot Nothing Then rs.Close()
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try

    End Sub

    '*** END Collateral Functions and Subs ***'

    '*** BEGIN Copy Functions and Subs ***'

    ''' <summary>
    ''' Copies the specified field from the previous document.
    ''' </summary>
    ''' <param name="Field">The value to be copied and the field it is assocciated with.</param>
    ''' <param name="DocID">An option parameter for specifying the DocID to copy from. If not provided, the previous document based on the selected record time and date will be used.</param>
    Public Sub CopyFromPrev(ByVal Field As DocCopyUtil.DocFieldEnum, Optional ByVal DocID As Integer = 0, Optional ByVal IncludeAddresses As Boolean = True)
        ' Copies one field from an earlier document into the current form. Text fields are
        ' overwritten, while list and grid fields (parties, legals, parcels, collateral, related
        ' documents) are appended to. DocID = 0 means the previous document is looked up;
        ' IncludeAddresses only affects party copies.
        Dim table, target As DataTable
        Dim dr, drNew As DataRow
        Dim PrevID As Integer
        Dim doCopy As Boolean = True
        Dim util As New DocCopyUtil
        Dim itemCopy As ListViewItem
        Dim legal As LegalInfo
        Dim pattern As LegalUtil.PatternProvider
        Dim relatedLvi As ListViewItem
        Dim relatedInfo As RelatedDocInfo
        Dim relatedAdded As Integer
        Dim testSig As String
        Dim custInfo As CustomerInfo
        Dim newGrantorInfo, newGranteeInfo As DocValidator.PartyInfo

        ' Val tolerates a blank or non-numeric label, so "" gives 0 here rather than an exception.
        relatedAdded = CInt(Val(lblRelatedToCount.Text & ""))

        ' A copy is refused with a beep while a legal is being added, so copied data cannot mix
        ' with the unsaved legal in progress.
        If bLegalAddMode Then
            Beep()
            Exit Sub
        End If

        If DocID = 0 Then
            ' The lookup key is the date picker text and the time text joined by a space, for
            ' example "01/15/2020 10:30 AM", passed with the current document ID and iDeptID to
            ' find the preceding document.
            testSig = RecordDatePicker.Text & " " & txtRecordTime.Text
            PrevID = GetPrevDocID(txtDocID.Text, testSig, iDeptID)
        Else
            PrevID = DocID
        End If

        ' Any pending edit in the two party grids is committed first, so the row counts used for
        ' SortOrder below include it and the duplicate checks compare against it.
        pleGrantors.SaveCurrentRow()
        pleGrantees.SaveCurrentRow()

        'Retrieve data based on chosen field type
        If PrevID > 0 Then
            util.ConnectionString = DBConStr

            Select Case Field
                Case DocCopyUtil.DocFieldEnum.ExamingDeputy
                Case DocCopyUtil.DocFieldEnum.Instrument
                    cboInstrument.Text = util.GetInstrument(PrevID)
                Case DocCopyUtil.DocFieldEnum.Grantors, DocCopyUtil.DocFieldEnum.GrantorSigners
                    table = util.GetParties(PrevID, DocCopyUtil.PartyTypeEnum.Grantors)

                    ' Grantors copies previous grantors into the grantor grid, while
                    ' GrantorSigners copies the same previous grantors into the grantee grid.
                    If Field = DocCopyUtil.DocFieldEnum.Grantors Then
                        target = CType(pleGrantors.DataSource, DataTable)
                    Else
                        target = CType(pleGrantees.DataSource, DataTable)
                    End If

                    For Each dr In table.Rows
                        doCopy = True
                        ' NewRow builds the row against the target table's schema; the row is not
                        ' part of the table until Rows.Add, so a skipped duplicate leaves no
                        ' trace.
                        drNew = target.NewRow
                        drNew("PartyID") = dr("PartyID")
                        drNew("PartyName") = dr("PartyName")

                        ' When addresses are excluded, the address columns keep the new row's
                        ' defaults, typically DBNull. The duplicate check below then sees empty
                        ' strings for them.
                        If IncludeAddresses Then
                            drNew("Address1") = dr("Address1")
                            drNew("Address2") = dr("Address2")
                            drNew("City") = dr("City")
                            drNew("State") = dr("State")
                            drNew("Zip") = dr("Zip")
                        End If

                        If Me.bExcludeDupesOnCopy Then
                            'Check for a duplicate before adding
                            newGrantorInfo.Name = CStr(drNew("PartyName") & String.Empty)
                            newGrantorInfo.Address1 = CStr(drNew("Address1") & String.Empty)
                            newGrantorInfo.Address2 = CStr(drNew("Address2") & String.Empty)
                            newGrantorInfo.City = CStr(drNew("City") & String.Empty)
                            newGrantorInfo.State = CStr(drNew("State") & String.Empty)
                            newGrantorInfo.Zip = CStr(drNew("Zip") & String.Empty)

                            ' IncludeAddresses is passed so the comparison can match the copy
                            ' mode; with addresses off, only the name carries real data.
                            If IsPartyDuplicated(newGrantorInfo, target, IncludeAddresses) Then doCopy = False
                        End If

                        If doCopy Then
                            ' SortOrder continues after the existing rows: a target holding 3 rows
                            ' gives the copied row 4, and the next accepted row 5, since the count
                            ' grows with each Add.
                            drNew("SortOrder") = target.Rows.Count + 1
                            target.Rows.Add(drNew)
                        End If
                    Next
                Case DocCopyUtil.DocFieldEnum.Grantees, DocCopyUtil.DocFieldEnum.GranteeSigners
                    table = util.GetParties(PrevID, DocCopyUtil.PartyTypeEnum.Grantees)

                    ' Mirrors the grantor branch: Grantees copies into the grantee grid, and
                    ' GranteeSigners copies the previous grantees into the grantor grid.
                    If Field = DocCopyUtil.DocFieldEnum.Grantees Then
                        target = CType(pleGrantees.DataSource, DataTable)
                    Else
                        target = CType(pleGrantors.DataSource, DataTable)
                    End If

                    For Each dr In table.Rows
                        doCopy = True
                        drNew = target.NewRow
                        drNew("PartyID") = dr("PartyID")
                        drNew("PartyName") = dr("PartyName")

                        If IncludeAddresses Then
                            drNew("Address1") = dr("Address1")
                            drNew("Address2") = dr("Address2")
                            drNew("City") = dr("City")
                            drNew("State") = dr("State")
                            drNew("Zip") = dr("Zip")
                        End If

                        ' Same duplicate test as the grantor branch, using newGranteeInfo and the
                        ' chosen target table.
                        If Me.bExcludeDupesOnCopy Then
                            'Check for a duplicate before adding
                            newGranteeInfo.Name = CStr(drNew("PartyName") & String.Empty)
                            newGranteeInfo.Address1 = CStr(drNew("Address1") & String.Empty)
                            newGranteeInfo.Address2 = CStr(drNew("Address2") & String.Empty)
                            newGranteeInfo.City = CStr(drNew("City") & String.Empty)
                            newGranteeInfo.State = CStr(drNew("State") & String.Empty)
                            newGranteeInfo.Zip = CStr(drNew("Zip") & String.Empty)

                            If IsPartyDuplicated(newGranteeInfo, target, IncludeAddresses) Then doCopy = False
                        End If

                        If doCopy Then
                            drNew("SortOrder") = target.Rows.Count + 1
                            target.Rows.Add(drNew)
                        End If
                    Next
                Case DocCopyUtil.DocFieldEnum.Consideration
                    ' The "Currency" named format follows the current culture, so a stored 1500
                    ' shows as "$1,500.00" under en-US.
                    txtConsideration.Text = Format(util.GetConsideration(PrevID), "Currency")
                Case DocCopyUtil.DocFieldEnum.Description
                    txtDescription.Text = util.GetUCCDesc(PrevID)
                Case DocCopyUtil.DocFieldEnum.Notes
                    txtNotes.Text = util.GetNotes(PrevID)
                Case DocCopyUtil.DocFieldEnum.ReceivedFrom
                    txtReceivedFrom.Text = util.GetReceivedFrom(PrevID)
                Case DocCopyUtil.DocFieldEnum.ReturnTo
                    ' The copied return-to customer goes into mReturnTo and lblReturnTo is rebuilt
                    ' from it, keeping the stored object and the shown address in step.
                    custInfo = New CustomerInfo
                    custInfo = util.GetReturnTo(PrevID)
                    mReturnTo = custInfo
                    lblReturnTo.Text = FormatAddress(mReturnTo)
                Case DocCopyUtil.DocFieldEnum.Legals
                    ' One pattern provider at sixty-fourth resolution serves every copied legal;
                    ' its output for each legal text becomes LegalCompare, the Int64 value used
                    ' alongside the text.
                    pattern = New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.SixtyFourths)

                    table = util.GetLegals(PrevID)

                    For Each dr In table.Rows
                        doCopy = True
                        legal = New LegalInfo

                        With legal
                            ' A non-numeric or null CityID falls back to 0 instead of failing the
                            ' conversion; City and Subdivision use & "" to turn DBNull into empty
                            ' text.
                            .CityID = CInt(If(IsNumeric(dr("CityID")), dr("CityID"), 0))
                            .City = CStr(dr("City") & "")
                            .SubdivisionID = CInt(dr("SubdivisionID"))
                            .Subdivision = CStr(dr("Subdivision") & "")
                            .Block = CStr(dr("Block"))
                            .Lot = CStr(dr("Lot"))
                            .Twp = CStr(dr("Twp"))
                            .Rge = CStr(dr("Rge"))
                            .Sec = CStr(dr("Sec"))
                            .Legal = CStr(dr("Legal"))
                            .LegalCompare = pattern.GetPattern(.Legal).ToInt64
                            .Notes = CStr(dr("Notes"))
                            .Custom1 = CStr(dr("Custom1"))
                            .Custom2 = CStr(dr("Custom2"))
                            .Custom3 = CStr(dr("Custom3"))
                            ' LegalID is set to -1 rather than taken from the source row, so the
                            ' copy is not tied to the previous document's legal record.
                            .LegalID = -1
                            ' Sort is taken from the current list count on every pass, so a
                            ' skipped duplicate does not leave a gap: with 2 legals listed, the
                            ' next accepted one gets 3.
                            .Sort = Me.lvwLegals.Items.Count + 1
                        End With

                        If bExcludeDupesOnCopy Then
                            If IsLegalDuplicated(legal) Then doCopy = False
                        End If

                        If doCopy Then AddLegalToList(legal)
                    Next
                    ' The first legal is selected after copying, even when nothing new was added
                    ' but the list already had entries.
                    If Me.lvwLegals.Items.Count > 0 Then Me.lvwLegals.Items(0).Selected = True
                Case DocCopyUtil.DocFieldEnum.ParcelNumbers
                    table = util.GetAssessors(PrevID)

                    For Each dr In table.Rows
                        doCopy = True

                        If bExcludeDupesOnCopy Then
                            ' The duplicate flag is also passed to AddAssessorNumber, so that call
                            ' receives the same setting as the check done here.
                            If IsAssessorNumberDuplicated(CStr(dr("AssessorNumber") & String.Empty)) Then doCopy = False
                        End If

                        If doCopy Then AddAssessorNumber(CStr(dr("AssessorNumber") & ""), bExcludeDupesOnCopy)

                    Next
                Case DocCopyUtil.DocFieldEnum.Collateral
                    table = util.GetCollateral(PrevID)
                    For Each dr In table.Rows
                        doCopy = True
                        ' A collateral row is copied only if CollateralExists says no for Year,
                        ' Make and VIN and, when dupes are excluded, IsCollateralDuplicated also
                        ' says no for all four values including Notes.
                        If Not CollateralExists(CStr(dr("Year")), CStr(dr("Make")), CStr(dr("VIN")), bExcludeDupesOnCopy) Then
                            itemCopy = New ListViewItem
                            itemCopy.Text = CStr(dr("Year") & "")
                            itemCopy.SubItems.Add(dr("Make") & "")
                            itemCopy.SubItems.Add(dr("VIN") & "")
                            itemCopy.SubItems.Add(dr("Notes") & "")

                            'Check for a duplicate before adding
                            If bExcludeDupesOnCopy Then
                                If IsCollateralDuplicated(CStr(dr("Year") & String.Empty), CStr(dr("Make") & String.Empty), CStr(dr("VIN") & String.Empty), CStr(dr("Notes") & String.Empty)) Then doCopy = False
                            End If

                            If doCopy Then lvwCollateral.Items.Add(itemCopy)
                        End If
                    Next
                Case DocCopyUtil.DocFieldEnum.Relating
                    table = util.GetRelating(PrevID)
                    For Each dr In table.Rows
                        ' Each related document is built into a RelatedDocInfo first, so the
                        ' duplicate check can run before any list item is filled.
                        doCopy = True
                        relatedLvi = New ListViewItem
                        relatedInfo = New RelatedDocInfo
                        relatedInfo.DocNumber = CStr(dr("DocNumber") & "")
                        relatedInfo.Book = CStr(dr("Book") & "")
                        relatedInfo.Page = CStr(dr("Page") & "")
                        relatedInfo.VolCert = CStr(dr("VolCert") & "")
                        relatedInfo.DocID = CLng(dr("DocID") & "")
                        relatedInfo.InstrumentType = CStr(dr("Instrument") & "")

                        'Check for a duplicate before adding
                        If Me.bExcludeDupesOnCopy Then
                            If IsRelatedDuplicated(relatedInfo) Then doCopy = False
                        End If

                        If doCopy Then
                            ' Sort counts items already in lvwRelateTo, so copied relations
                            ' continue the existing numbering: 4 existing items give the first
                            ' copy 5.
                            relatedInfo.Sort = Me.lvwRelateTo.Items.Count + 1

                            relatedLvi.Text = relatedInfo.DocNumber
                            relatedLvi.SubItems.Add(relatedInfo.VolCert)
                            relatedLvi.SubItems.Add(relatedInfo.Book)
                            relatedLvi.SubItems.Add(relatedInfo.Page)
                            relatedLvi.SubItems.Add(relatedInfo.VolCert)
                            relatedLvi.SubItems.Add(relatedInfo.InstrumentType)
                            relatedLvi.SubItems.Add(relatedInfo.Sort)
                            ' The full RelatedDocInfo is kept in Tag, so later code can read the
                            ' structured values instead of parsing subitem text.
                            relatedLvi.Tag = relatedInfo

                            lvwRelateTo.Items.Add(relatedLvi)
                            relatedAdded += 1
                        End If
                    Next
                    ' The related count label is refreshed once, after all copied relations have
                    ' been added.
                    ShowRelatedToCount()
                Case DocCopyUtil.DocFieldEnum.Volume
                    txtBook.Text = util.GetBook(PrevID)
                Case DocCopyUtil.DocFieldEnum.DocumentDate
                    ' A null document date on the previous document clears the picker rather than
                    ' leaving the old value in place.
                    If util.GetDocDate(PrevID).HasValue Then
                        DocumentDatePicker.Text = CStr(util.GetDocDate(PrevID))
                    Else
                        DocumentDatePicker.Text = String.Empty
                    End If
                Case DocCopyUtil.DocFieldEnum.VolCert
                    VolCertTextBox.Text = util.GetVolCert(PrevID)
            End Select
        End If
    End Sub

    '*** END Copy Functions and Subs ***'

    '*** BEGIN Layout Control Functions and Subs ***'

    ''' <summary>
    ''' Enables or disables document index fields and buttons based on the current user's rights.
    ''' </summary>
    Public Sub SetControlLockState(ByVal bLocked As Boolean)
        ' Sets the Enabled and ReadOnly state of the index fields from bLocked and the user's
        ' rights. The value is stored in mLocked, and the legal and related sections are refreshed
        ' at the end through their own helpers.
        Dim blnEnable As Boolean

        mLocked = bLocked

        If bLocked = True Then
            blnEnable = False
        Else
            blnEnable = True
        End If

        ' In edit mode, instrument, validated and returned dates and the document number are gated
        ' by rights; in new-document mode they follow only the lock flag.
        If Me.bEditMode = True Then
            'Enable if the user has rights
            If CurrentUser.HasRights("doc_mod_inst") Then
                cboInstrument.Enabled = blnEnable
                btnMoreInstruments.Enabled = blnEnable
            Else
                cboInstrument.Enabled = False
                btnMoreInstruments.Enabled = False
            End If
            ' Without the mod_val_date right, a validated date already filled in is locked, but an
            ' empty one can still be entered while the form is unlocked; the returned date below
            ' follows the same rule.
            If CurrentUser.HasRights("mod_val_date") Then
                ValidatedDatePicker.Enabled = blnEnable
            Else
                'If user has existing validate date, lock it down
                If ValidatedDatePicker.Text <> "" Then
                    ValidatedDatePicker.Enabled = False
                Else
                    ValidatedDatePicker.Enabled = blnEnable
                End If
            End If
            If CurrentUser.HasRights("mod_ret_date") Then
                ReturnedDatePicker.Enabled = blnEnable
            Else
                'If user has existing returned date, lock it down
                If ReturnedDatePicker.Text <> "" Then
                    ReturnedDatePicker.Enabled = False
                Else
                    ReturnedDatePicker.Enabled = blnEnable
                End If
            End If
            If CurrentUser.HasRights("doc_mod_num") Then
                txtDocID.Enabled = blnEnable
            Else
                txtDocID.Enabled = False
            End If
        Else
            'Enable regardless of rights
            cboInstrument.Enabled = blnEnable
            btnMoreInstruments.Enabled = blnEnable
            ValidatedDatePicker.Enabled = blnEnable
            ReturnedDatePicker.Enabled = blnEnable
            ' With automatic document numbering the number field stays disabled even when
            ' unlocked, because the number is not typed by the user.
            If UseAutoDocNumber() Then
                txtDocID.Enabled = False
            Else
                txtDocID.Enabled = blnEnable
            End If
        End If

        txtPages.Enabled = blnEnable
        ' The classes text is always read-only; it is changed through btnMoreClasses, which
        ' follows the lock flag.
        txtClasses.ReadOnly = True
        txtConsideration.Enabled = blnEnable
        txtDescription.Enabled = blnEnable
        txtFileNumber.Enabled = (CurrentUser.HasRights("doc_mod_filenum") And blnEnable)
        txtNotes.ReadOnly = Not blnEnable
        ' The parentheses make the right or back-index mode a prerequisite joined with the lock
        ' flag: a user without mod_rec_time can still edit the time in back-index mode, but never
        ' while locked.
        txtRecordTime.Enabled = (CurrentUser.HasRights("mod_rec_time") Or Me.BackIndexMode) And blnEnable
        'Set time and date enabled to value of backindex editing and rights based load
        RecordDatePicker.Enabled = (CurrentUser.HasRights("mod_rec_date") Or BackIndexMode) And blnEnable
        txtBook.Enabled = blnEnable
        txtPage.Enabled = blnEnable
        VolCertTextBox.Enabled = blnEnable
        DocumentDatePicker.Enabled = blnEnable
        btnMoreClasses.Enabled = blnEnable
        pleGrantors.Enabled = blnEnable
        pleGrantees.Enabled = blnEnable
        btnMoveImageDown.Enabled = blnEnable
        btnMoveImageUp.Enabled = blnEnable
        txtReceivedFrom.Enabled = blnEnable
        btnEditReturnTo.Enabled = blnEnable
        ReturnLabelsBatchCheckBox.Enabled = blnEnable
        ' The receipt link is only ever disabled here, never enabled, so its enabled state
        ' otherwise comes from elsewhere.
        If Not CurrentUser.HasRights("rec_access") Then
            linkViewReceipt.Enabled = False
        End If

        'Set the related grid
        btnRelatedNew.Enabled = blnEnable
        btnRelatedDelete.Enabled = blnEnable
        btnRelatedEdit.Enabled = blnEnable
        btnRelatedMoveUp.Enabled = blnEnable
        btnRelatedMoveDown.Enabled = blnEnable
        gvFields.OptionsBehavior.Editable = blnEnable

        'Set the assessors section
        txtAssessorFrom.Enabled = blnEnable
        btnAddAssessor.Enabled = blnEnable
        btnEditAssessor.Enabled = blnEnable
        ' Delete for assessors is available only while unlocked and with a selection; with nothing
        ' selected it is disabled regardless of the lock.
        If lvwAssessors.SelectedItems.Count > 0 Then
            btnDeleteAssessor.Enabled = blnEnable
        Else
            btnDeleteAssessor.Enabled = False
        End If
        linkSelectAllAssessors.Enabled = blnEnable
        linkSelectNoneAssessors.Enabled = blnEnable

        'Set the collateral section
        txtCollateralYear.Enabled = blnEnable
        txtCollateralMake.Enabled = blnEnable
        txtCollateralVIN.Enabled = blnEnable
        txtCollateralNotes.Enabled = blnEnable
        btnAddCollateral.Enabled = blnEnable
        btnDeleteCollateral.Enabled = blnEnable
        linkSelectAllCollateral.Enabled = blnEnable
        linkClearCollateral.Enabled = blnEnable
        ' The edit button is changed only when locking or when exactly one collateral item is
        ' selected; unlocking with zero or several selected leaves its current state alone.
        If Not blnEnable Or lvwCollateral.SelectedItems.Count = 1 Then
            btnEditCollateral.Enabled = blnEnable
        End If

        'Set Birth records section
        BirthNameTextBox.Enabled = blnEnable
        BirthDatePicker.Enabled = blnEnable
        BirthCityTextBox.Enabled = blnEnable
        BirthCountyTextBox.Enabled = blnEnable
        BirthMothersNameTextBox.Enabled = blnEnable
        BirthFathersNameTextBox.Enabled = blnEnable
        BirthMaleRadioButton.Enabled = blnEnable
        BirthFemaleRadioButton.Enabled = blnEnable

        'Set Death records section
        DeathNameTextBox.Enabled = blnEnable
        DeathBirthDatePicker.Enabled = blnEnable
        DeathDeathDatePicker.Enabled = blnEnable
        DeathSSNTextBox.Enabled = blnEnable
        DeathMothersNameTextBox.Enabled = blnEnable
        DeathFathersNameTextBox.Enabled = blnEnable
        DeathMaleRadioButton.Enabled = blnEnable
        DeathFemaleRadioButton.Enabled = blnEnable
        DeathReturnEditButton.Enabled = blnEnable

        'Set legal
        UpdateLegalEditStatus()
        UpdateRelatedEditStatus()

    End Sub

    '*** END Layout Control Functions and Subs ***'

    '*** BEGIN Image Viewing Functions and Subs ***'

    Public Sub ZoomImage(ByVal Zoom As String)

        ' Matching is case-insensitive. "PAGEWIDTH" fits to width, "WHOLEPAGE" shrinks to fit, and
        ' anything else is read as a percentage: "150" gives a zoom of 1.5, and non-numeric text
        ' gives Val 0.
        Select Case Zoom.ToString.ToUpper
            Case "PAGEWIDTH"
                ImageControl.imgMain.AutoZoom = AutoZoomMode.FitToWidth
            Case "WHOLEPAGE"
                ImageControl.imgMain.AutoZoom = AutoZoomMode.BestFitShrinkOnly
            Case Else
                ImageControl.imgMain.AutoZoom = AutoZoomMode.None
                ImageControl.imgMain.Zoom = (Val(Zoom) / 100)
        End Select
    End Sub

    Public Sub EnableAnnotations()

    End Sub

    Public Sub ShowPanWin(ByVal Visible As Boolean)

    End Sub

    '*** END Image Viewing Functions and subs ***'

    ''' <summary>
    ''' Cancels any current editing of the document.
    ''' </summary>
    Public Sub CancelDoc()

        ' Clears the dirty flag first, so the discarded edits are no longer counted as changes
        ' when the form closes or reloads below.
        Me.bDirty = False

        'If it was opened from the validation queue, clear any existing marked validated fields, and remove their lock.
        If Me.OpenedFrom = DocOpenSource.ValidationQueue Then
            ' Dropping the validator discards any fields marked validated while this form was open
            ' from the validation queue.
            mValidator = Nothing
        End If

        ' An open collateral edit is cancelled before anything else, regardless of which close or
        ' reload path follows.
        If Me.bEditingCollateral Then
            CancelCollateralEdit()
        End If

        ' A new document has nothing saved to return to, so it just closes without checking in.
        If Me.bIsNewDoc Then
            Me.Close()
        Else
            If Me.FromWorkflow Then
                ' From a workflow, the document is checked in and _documentOpened is reset to the
                ' current time before closing.
                CheckInDoc(Me.lDocID)
                _documentOpened = Now
                Me.Close()
            Else

                ' Otherwise the document is checked in and the form stays open. Legal, collateral
                ' entry and image state is cleared, the document is reopened from storage, and the
                ' form is left locked in view mode.
                CheckInDoc(Me.lDocID)

                'Kill current legal and images 
                If bLegalAddMode Or bLegalEditMode Then
                    CancelCurrentLegal()
                End If
                ClearLegal()
                txtCollateralYear.Text = ""
                txtCollateralMake.Text = ""
                txtCollateralVIN.Text = ""
                txtCollateralNotes.Text = ""
                ImageControl.imgMain.Images.Clear()
                ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
                ' Temporary image files are removed after the viewer's images and annotations are
                ' cleared.
                DeleteTempImages()
                ' bEditMode is cleared before OpenDoc and SetControlLockState, so the reload and
                ' the lock pass run in view mode rather than using the edit-mode rights branch.
                Me.bEditMode = False
                OpenDoc(CStr(lDocID))
                LoadThumbs()
                SetControlLockState(True)


                'Update tool lists
                UpdateTools()
            End If
        End If

    End Sub

    Public Sub UpdateWorkflowGrid(ByVal DocID As Integer)
        ' The main form is reached through modMain.MainForm; the cast to frmMain throws if it is
        ' another type. The result of removing the task for DocID is stored in
        ' bWorkflowRowRemoved.
        Dim oMain As frmMain = DirectCast(modMain.MainForm, frmMain)
        Me.bWorkflowRowRemoved = oMain.fStart.RemoveWorkflowTask(DocID)
    End Sub
End Class
