' Loads a stored document into the form, starts a new birth or death record, and prepares an
' opened document for validation rekeying. OpenDoc reads the document row joined to its department
' and fills the header controls and the state the rest of the form reads (lDocID, iDeptID,
' eRecorded, ExportedToNDRIN). It then closes the reader, runs the table and list loaders, and
' branches on the selected instrument. Birth and death instruments show only their own tab and
' hand the record to OpenBirthDeathDoc. Any other instrument loads classes, legals, fees and
' images, and a document opened from the validation queue also gets ResetValidationFields followed
' by LoadValidation.
Imports System.Data.OleDb
Imports Tyler.BirthAndDeath.Data

Partial Public Class frmDocument : Inherits DocuproFormTemplate


#Region "Methods"

#Region "File Methods"

    ''' <summary>
    ''' Reads at most one row for DocID. When no row matches, the header controls are left as they
    ''' were, but the loaders after the reader still run using the current lDocID.
    ''' </summary>
    Public Sub OpenDoc(ByVal DocID As String)
        Dim cm As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim dateRecDate As Date
        Dim dateDocDate As Date
        Dim strSQL As String
        Dim strTime As String = String.Empty

        Dim bIsExported As Boolean = False
        bIsExported = False

        'Reset BirthDeath. Is set when opening a b&d doc.
        _birthDeath = Nothing
        bWorkflowRowRemoved = False

        ' Each option must equal the exact lower-case string "yes" to turn its mode on; any other
        ' stored value leaves the mode off.
        bMetesMode = IIf(GetOption("use_metes") = "yes", True, False)
        bSubdivisionOnlyMode = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)
        ' A fresh collection keeps instruments from a previously opened document from carrying
        ' over into this one.
        colInstruments = New Collection

        ' The LEFT JOIN still returns documents whose department row is missing. ExportToNDRIN is
        ' then DBNull, and the export check below treats that as not exported.
        strSQL = "SELECT Documents.*, Departments.ExportToNDRIN" &
                " FROM Documents" &
                    " LEFT JOIN Departments ON Documents.DepartmentID =" &
                    " Departments.DeptID" &
                    " WHERE Documents.DocID = ?"

        'Open the document
        cm.Connection = SharedConnection
        cm.CommandText = SQLCompat(strSQL)
        ' OleDb binds "?" placeholders by position, so only the order of added parameters matters,
        ' not the "@DocID" name.
        cm.Parameters.AddWithValue("@DocID", DocID)
        rs = cm.ExecuteReader

        ' The Finally block closes the reader even if filling a control throws, and the close
        ' happens before any of the loaders below run.
        Try
        If rs.Read = True Then
            ' Images are shown when the document has a validation date or the user holds the right
            ' to view unvalidated images. Otherwise a placeholder picture replaces the viewer, and
            ' print, email, thumbnails and detach are disabled.
            If IsDate(rs("ValidatedDate")) Or _
            CurrentUser.HasRights("view_nonvalidated_images") Then
                ImageControl.Visible = True
                NonValidatedPictureBox.Visible = False

                tbbPrint.Enabled = True
                tbbEmail.Enabled = True
                tbbThumbnails.Enabled = True
                tbbDetachViewer.Enabled = True
                _viewValidatedImage = True
            Else
                ImageControl.Visible = False
                NonValidatedPictureBox.Visible = True

                tbbPrint.Enabled = False
                tbbEmail.Enabled = False
                tbbThumbnails.Enabled = False
                tbbDetachViewer.Enabled = False
                _viewValidatedImage = False
            End If

            ' Appending "" turns DBNull into an empty string. Val then turns an empty value into
            ' 0, so a missing DocID or DepartmentID becomes 0.
            DocNumber = rs("DocNumber") & ""
            lDocID = Val(rs("DocID") & "")
            iDeptID = Val(rs("DepartmentID") & "")
            _documentOpened = Now

            ' When RecordDateTime is not a date, dateRecDate keeps the default Date value.
            If IsDate(rs("RecordDateTime") & "") Then
                dateRecDate = Date.Parse(rs("RecordDateTime") & "")
            End If

            ' A DBNull column is not a Boolean, so a null eRecorded falls into the False branch.
            If rs("eRecorded") Is Nothing OrElse TypeOf rs("eRecorded") IsNot Boolean Then
                eRecorded = False
            Else
                eRecorded = CType(rs("eRecorded"), Boolean)
            End If
            UpdateTabIcon()


            ' The DBNull test must come first, because comparing DBNull with SQL_TRUE would throw.
            ' AndAlso stops before that comparison is reached.
            If Not IsDBNull(rs("ExportToNDRIN")) AndAlso rs("ExportToNDRIN") = SQL_TRUE Then
                bIsExported = True
            End If

            txtDocID.Text = DocNumber.Trim
            txtPages.Text = rs("Pages") & ""

            ' dateRecDate is a Date, so this test passes even when no record time was read. The
            ' default value then formats as midnight and is blanked below.
            If IsDate(dateRecDate) Then
                If GetOption("use_long_time_format") = "yes" Then
                    strTime = Format(dateRecDate, "hh:mm:ss tt")
                Else
                    strTime = Format(dateRecDate, "hh:mm tt")
                End If

                ' Midnight is treated as "no time entered". For example, 00:00 formats as "12:00
                ' AM" (or "12:00:00 AM" with the long format) and leaves the box empty, while
                ' 14:05 shows as "02:05 PM".
                If strTime = "12:00:00 AM" Or strTime = "12:00 AM" Then
                    txtRecordTime.Text = String.Empty
                Else
                    txtRecordTime.Text = strTime
                End If
            End If

            ' The stored value is reduced to its date part through DateValue. The result is then
            ' round-tripped through its short-date string before it is shown.
            If rs("DocumentDate") IsNot Convert.DBNull Then
                dateDocDate = DateValue(CStr(rs("DocumentDate")))
                Dim strDocDate As String = dateDocDate.ToShortDateString
                ' Only the default Date.MinValue is replaced, and it is replaced by the fixed date
                ' literal rather than shown as is.
                If CDate(strDocDate) <> Date.MinValue Then
                    If IsDate(strDocDate) Then
                        DocumentDatePicker.Text = Format(DateValue(strDocDate), "Short Date")
                    Else
                        DocumentDatePicker.Text = ""
                    End If
                Else
                    DocumentDatePicker.Text = DateValue("12/30/1899").ToShortDateString
                End If
            Else
                DocumentDatePicker.Text = String.Empty
            End If

            ' The record date box is filled only when RecordDateTime parses; otherwise it keeps
            ' whatever text it had.
            If IsDate(rs("RecordDateTime")) Then
                Dim dtDocDate As Date = DateValue(CStr(rs("RecordDateTime")))
                Dim strDocDate As String = dtDocDate.ToShortDateString
                If CDate(strDocDate) <> Date.MinValue Then
                    If IsDate(strDocDate) Then
                        RecordDatePicker.Text = Format(dateRecDate, "Short Date")
                    Else
                        RecordDatePicker.Text = ""
                    End If
                Else
                    RecordDatePicker.Text = DateValue("12/30/1899").ToShortDateString
                End If
            End If

            txtFileNumber.Text = rs("FileNumber") & ""
            txtConsideration.Text = Format(rs("Consideration") & "", "Currency")
            txtDescription.Text = rs("UCCDesc") & ""
            txtNotes.Text = rs("Notes") & ""
            mReturnTo.Name = rs("ReturnTo") & ""
            mReturnTo.Address1 = rs("ReturnAdd1") & ""
            mReturnTo.Address2 = rs("ReturnAdd2") & ""
            mReturnTo.City = rs("ReturnCity") & ""
            mReturnTo.State = rs("ReturnState") & ""
            mReturnTo.Zip = rs("ReturnZip") & ""

            lblReturnTo.Text = FormatAddress(mReturnTo)
            ' A null PrintReturnLabel unchecks the batch box; otherwise the stored Boolean is
            ' used.
            ReturnLabelsBatchCheckBox.Checked = If(IsDBNull(rs("PrintReturnLabel")), False, rs("PrintReturnLabel"))

            txtReceivedFrom.Text = rs("ReceivedFrom") & ""
            sReturnedDate = rs("DateReturned") & ""
            ReturnedDatePicker.Text = sReturnedDate
            sValidatedDate = rs("ValidatedDate") & ""
            ValidatedDatePicker.Text = sValidatedDate
            sReleasedBy = rs("ReleasedBy") & ""
            txtReleasedBy.Text = sReleasedBy
            ' Val of an empty or null ReceiptID gives 0, which disables the receipt link.
            iReceiptID = Val(rs("ReceiptID") & "")
            If iReceiptID > 0 Then
                linkViewReceipt.Enabled = True
            Else
                linkViewReceipt.Enabled = False
            End If

            ' A document in an exporting department counts as exported unless it changed after the
            ' last export. For example, if the last export ran at 10:00 and the row was modified
            ' at 11:00, ExportedToNDRIN is set back to False.
            If bIsExported Then
                ExportedToNDRIN = True
                Dim strLastExport As String = GetOption("last_ndrin_export")
                If IsDate(strLastExport) Then
                    Dim dLastExport As Date = Date.Parse(strLastExport)

                    If IsDate(rs("CreateDateTime") & "") Then
                        If Date.Parse(rs("CreateDateTime") & "") > dLastExport Then ExportedToNDRIN = False
                    End If
                    If IsDate(rs("LastModDateTime") & "") Then
                        If Date.Parse(rs("LastModDateTime") & "") > dLastExport Then ExportedToNDRIN = False
                    End If

                    ' UpdateNDRINDisplay runs only when the last-export option holds a parseable
                    ' date. With no valid option, ExportedToNDRIN stays True and the display is
                    ' not refreshed here.
                    UpdateNDRINDisplay()
                End If
            Else
                ExportedToNDRIN = False
            End If
        End If

        Finally
            rs.Close()
        End Try
        ' InitTables runs before the party and instrument loaders, which fill the tables it
        ' prepares.
        InitTables()
        LoadParties(PartyType.GrantorType)
        LoadParties(PartyType.GranteeType)
        LoadInstruments()
        ' Subdivision-only mode loads subdivisions in place of cities.
        If bSubdivisionOnlyMode = True Then
            LoadSubdivisions()
        Else
            LoadCities()
        End If

        LoadDocInstruments()

        ' Appending "" turns a Nothing SelectedValue into an empty string, so a document with no
        ' selected instrument takes the general branch.
        Select Case cboInstrument.SelectedValue & ""

            Case BirthInstrument
                HideAllTabs()
                tabBirth.PageVisible = True
                InitializeBirthDeath()
                ' Birth and death documents take their data from the repository record tied to
                ' lDocID, not from the legal, fee and image loaders.
                Dim repo As New Repository()
                OpenBirthDeathDoc(repo.BirthsAndDeaths.GetBirthAndDeathByDocument(lDocID))

            Case DeathInstrument
                HideAllTabs()
                tabDeath.PageVisible = True
                InitializeBirthDeath()
                Dim repo As New Repository()
                OpenBirthDeathDoc(repo.BirthsAndDeaths.GetBirthAndDeathByDocument(lDocID))

            Case Else
                LoadDocClasses()
                LoadRelated()
                LoadCustomer()
                LoadFees()

                ClearLegal()
                LoadLegals()
                If IsLicensedFor("XF") Then
                    LoadCustomFields()
                    LoadCustomFieldValues()
                Else
                    tabExtended.PageVisible = False
                End If
                btnMap.Enabled = False
                btnDeleteAssessor.Enabled = False
                LoadAssessorNumbers()

                LoadCollateral()

                ' Adds a layer when none exists, so the current-layer settings further down have a
                ' layer to act on.
                If ImageControl.imgMain.Annotations.Layers.Count = 0 Then
                    ImageControl.imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
                End If

                LoadImages()
                ' Thumbnails are built only while the form is visible; otherwise bThumbsLoaded
                ' stays False to record that they are still pending.
                If Me.Visible = True Then
                    LoadThumbs()
                Else
                    bThumbsLoaded = False
                End If

                'Make sure annotations visible and show button is down.
                ImageControl.imgMain.Annotations.CurrentLayer.Visible = True
                tbbShowAnnotations.Down = True

                ' Opened documents start with controls in the locked state, whereas new records
                ' call this with False.
                SetControlLockState(True)

                ' Filling the controls above can raise change events, so the dirty flag is cleared
                ' only after every loader has run.
                bDirty = False
                SetFormCaption()

                ' Fields are reset before LoadValidation so that highlight colours and hidden grid
                ' buttons from an earlier document do not linger.
                If OpenedFrom = DocOpenSource.ValidationQueue Then
                    ResetValidationFields()
                    LoadValidation()
                End If

                If FromWorkflow = True Then
                    ' A document already checked out to this user is unlocked directly. Otherwise
                    ' it is unlocked only when the checkout succeeds.
                    If DocCheckedOutToMe(lDocID) Then
                        'ignore the checkout denied as we have already checked this doc into this user
                        UnlockDoc()
                    Else
                        If CheckoutDoc(lDocID, Nothing, -1) Then UnlockDoc()
                    End If
                End If

                Me.Label12.Text = GetFileNumberLabel(lDocID)
        End Select

    End Sub


#End Region

#Region "Birth and death"

    ''' <summary>
    ''' Builds a blank, unlocked form for the birth or death record passed in, and binds the
    ''' record's single instrument. When that binding fails, the user is sent to the options dialog,
    ''' and the method calls itself again after OK or closes the form after cancel.
    ''' </summary>
    Public Sub CreateBirthDeathDoc(ByRef birthDeathRecord As Tyler.BirthAndDeath.Domain.BirthAndDeath)

        InitializeBirthDeath()
        Dim strDocNumber As String
        Dim strRecordDate As String
        Dim strRecordTime As String
        Dim bIncDocNum As Boolean = False
        Dim bSaveRecDate As Boolean = False
        ' Sets the record's ObjectState to 0 before any of its fields are filled in.
        birthDeathRecord.ObjectState = 0

        ImageControl.Visible = True

        If GetOption("di_record_time_now") = "yes" Then
            ' DateValue keeps only today's date; the time part is added further down.
            birthDeathRecord.Document.RecordDateTime = DateValue(Now)
        End If

        ' With automatic document numbers, the per-user increment option is ignored.
        If UseAutoDocNumber() Then
            bIncDocNum = False
        Else
            bIncDocNum = If(GetOptionByUser("di_incdoc", CurrentUser.UserID) = "yes", True, False)
        End If

        bSaveRecDate = IIf(GetOptionByUser("di_saverec", CurrentUser.UserID) = "yes", True, False)

        ' Saves the user's current department in iOriginalDeptID, then switches iDeptID to the
        ' department set in the birth-and-death options.
        iOriginalDeptID = CurrentUser.CurrentDeptID
        iDeptID = Val(GetOption(Tyler.BirthAndDeath.Options.Keys.Department))
        lDocID = 0
        ClearDocFields()

        If UseAutoDocNumber() Then
            txtDocID.Text = "<- auto ->"
        End If

        If strDocNumber <> "" And bIncDocNum = True Then
            birthDeathRecord.Document.DocNumber = IncrementDocNum(strDocNumber).Trim
            txtDocID.Text = birthDeathRecord.Document.DocNumber
        End If

        If strRecordDate <> "" And bSaveRecDate = True Then
            RecordDatePicker.Text = strRecordDate
            birthDeathRecord.Document.RecordDateTime = CDate(strRecordDate)
        End If
        ' A "record time now" setting overrides the default record time, because it is checked
        ' second.
        If GetOption("di_default_record_time") = "yes" Then strRecordTime = GetOption("di_record_time")
        If GetOption("di_record_time_now") = "yes" Then
            RecordDatePicker.Text = DateValue(Now)
            If GetOption("use_long_time_format") = "yes" Then
                strRecordTime = Format(TimeValue(Now), "Long time")
            Else
                strRecordTime = Format(TimeValue(Now), "Short time")
            End If
        End If

        ' A midnight time is shown as an empty box and leaves the record's RecordDateTime
        ' unchanged.
        If strRecordTime = "12:00:00 AM" Or strRecordTime = "12:00 AM" Then
            txtRecordTime.Text = String.Empty
        Else
            txtRecordTime.Text = strRecordTime
            ' When RecordDateTime holds a date, its short-date string is joined with the time and
            ' parsed again. For example, a date with "09:30 AM" becomes that date at 09:30. A
            ' value that is not a date is passed through unchanged.
            birthDeathRecord.Document.RecordDateTime = CDate(If(Not IsDate(birthDeathRecord.Document.RecordDateTime), CObj(birthDeathRecord.Document.RecordDateTime), CDate(birthDeathRecord.Document.RecordDateTime).ToShortDateString() & " " & strRecordTime))
        End If

        ' New records start dirty and unlocked so they can be saved without further edits.
        bIsNewDoc = True
        bDirty = True
        SetControlLockState(False)
        UpdateTools()

        iiPrimary = Nothing
        iiPrimary.Primary = True

        colInstruments = New Collection

        InitTables()

        'Get the main instrument for this document.
        Try
            ' The combo is bound to a one-item list, so the record's instrument is the only
            ' choice, and the combo is then disabled.
            Dim instrumentsList As New List(Of Tyler.BirthAndDeath.Domain.Instrument)
            instrumentsList.Add(birthDeathRecord.Document.Instrument)
            cboInstrument.DataSource = instrumentsList
            cboInstrument.DisplayMember = "Name"
            cboInstrument.ValueMember = "InstrumentID"
            cboInstrument.SelectedValue = birthDeathRecord.Document.Instrument.InstrumentID
            cboInstrument.Enabled = False

            'Also disable add/select additional instruments
            btnMoreInstruments.Enabled = False
        Catch ex As Exception
            ' Any exception while binding the instrument is treated as no instrument being
            ' configured for this record type.
            MessageBox.Show("You must select an instrument for " & birthDeathRecord.Type.ToString() & " records before proceding.", "No Instrument", MessageBoxButtons.OK)
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            Dim optionsForm As New frmOptions
            optionsForm.DefaultNavPage = optionsForm.navIndexing
            ' Opens the options dialog on the indexing page, with focus on the combo for the
            ' record's type; any type other than Birth gets the death combo.
            optionsForm.DefaultControl = If(birthDeathRecord.Type <> Tyler.BirthAndDeath.Enums.Types.Birth, optionsForm.DeathInstrumentComboBox, optionsForm.BirthInstrumentComboBox)
            Dim dr As System.Windows.Forms.DialogResult = optionsForm.ShowDialog(Me)
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            If dr = System.Windows.Forms.DialogResult.OK Then
                birthDeathRecord.Document.LoadInstrument()
                ' The record's instrument is reloaded after the options are saved, and the whole
                ' setup is retried from the top.
                CreateBirthDeathDoc(birthDeathRecord)
            Else
                ' The closing handler is removed first, so closing here skips the form's normal
                ' closing logic.
                RemoveHandler FormClosing, AddressOf frmDocument_Closing
                Me.Close()
            End If
            Exit Sub
        End Try

        ' Only the tab that matches the record type stays visible.
        Select Case birthDeathRecord.Type
            Case Tyler.BirthAndDeath.Enums.Types.Birth
                HideAllTabs()
                tabBirth.PageVisible = True
            Case Tyler.BirthAndDeath.Enums.Types.Death
                HideAllTabs()
                tabDeath.PageVisible = True
        End Select

        If ImageControl.imgMain.Annotations.Layers.Count = 0 Then
            ImageControl.imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
        End If

        ' Clears images, annotations, thumbnails and undo history, so nothing from a previous
        ' document remains in the viewer.
        dtImages.Rows.Clear()
        If Not ImageControl.imgMain.Annotations.CurrentLayer Is Nothing Then
            ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
        End If
        iCurrentImage = 0
        iTotalImages = 0
        tvThumbs.Items.Clear()
        ImageControl.imgMain.Images.Clear()
        ImageControl.imgMain.Undos.Clear()
        ImageControl.imgMain.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Full

        ' A zoom saved for this workstation is reapplied; without one, the viewer fits the page
        ' width.
        Dim strZoom As String = GetOptionByWorkstation("default_zoom")
        'Set to zoom of last doc close/save.
        If strZoom <> "" Then
            ImageControl.tscZoom.Text = strZoom
            ImageControl.ZoomImage()
        Else
            'Starting zoom.
            ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            ImageControl.tscZoom.Text = "Page Width"
        End If

        ImageControl.imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
        CountImages()
        ImageControl.tstCurrentImage.Text = ""
        linkViewReceipt.Enabled = False
        txtDocID.Focus()
        Me.Text = "New " & birthDeathRecord.Type.ToString() & " Record *"
        ' The record is stored only at the end, so the failure path exits before reaching this
        ' line, and a retried call stores it itself.
        _birthDeath = birthDeathRecord
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Assigning Nothing to a Color gives Color.Empty, which restores the default colours. The move
    ''' and delete buttons that LoadValidation may hide are shown again.
    ''' </summary>
    Public Sub ResetValidationFields()
        Dim resetColor As System.Drawing.Color

        ' Reset all formatting
        resetColor = Nothing
        cboInstrument.BackColor = resetColor

        pleGrantors.GridView1.Appearance.Row.BackColor = resetColor
        pleGrantors.GridView1.Appearance.FocusedCell.BackColor = resetColor
        pleGrantors.btnMoveUp.Visible = True
        pleGrantors.btnMoveDown.Visible = True
        pleGrantors.btnDelete.Visible = True

        pleGrantees.GridView1.Appearance.Row.BackColor = resetColor
        pleGrantees.GridView1.Appearance.FocusedCell.BackColor = resetColor
        pleGrantees.btnMoveUp.Visible = True
        pleGrantees.btnMoveDown.Visible = True
        pleGrantees.btnDelete.Visible = True

        txtConsideration.BackColor = resetColor
    End Sub

    ''' <summary>
    ''' Asks a new DocValidator which fields of this document must be keyed in again, then clears
    ''' and highlights each one. Address rekeys only set flags here for other code to read.
    ''' </summary>
    Public Sub LoadValidation()
        Dim enumerator As Dictionary(Of String, DocValidator.ValidationInfo).Enumerator
        Dim field As KeyValuePair(Of String, DocValidator.ValidationInfo)
        Dim dt As DataTable
        Dim iRows As Integer
        ' The ARGB highlight colour marks every field the user must key in again.
        Dim rekeyColor As System.Drawing.Color = Color.FromArgb(255, 255, 211, 156)
        bRekeyGrantorAddress = False
        bRekeyGranteeAddress = False

        mValidator = New DocValidator()
        mValidator.Open(lDocID)

        Try
            enumerator = mValidator.RekeyFields.GetEnumerator()

            While enumerator.MoveNext
                field = enumerator.Current
                ' Keys are lowered before matching, so their case does not matter; unknown keys
                ' are ignored.
                Select Case field.Key.ToLower
                    Case "docnum"
                        txtDocID.Text = ""
                    Case "inst"
                        cboInstrument.Text = ""
                        cboInstrument.SelectedIndex = -1
                        cboInstrument.SelectedItem = Nothing
                        cboInstrument.BackColor = rekeyColor
                    Case "docdate"
                    ' The date, time and pages keys are matched but change nothing on the form.
                    Case "recdate"
                    Case "rectime"
                    Case "pages"
                    Case "grantors"

                        ' The grid is refilled with empty parties only when it already has rows.
                        ' Hiding move and delete keeps the rekeyed rows in place.
                        dt = pleGrantors.gridParty.DataSource
                        iRows = dt.Rows.Count
                        If iRows > 0 Then
                            LoadEmptyParties(PartyType.GrantorType)

                            pleGrantors.GridView1.Appearance.Row.BackColor = rekeyColor
                            pleGrantors.GridView1.Appearance.FocusedCell.BackColor = rekeyColor

                            pleGrantors.btnMoveUp.Visible = False
                            pleGrantors.btnMoveDown.Visible = False
                            pleGrantors.btnDelete.Visible = False

                            ApplyGridStyle(pleGrantors)
                        End If
                    Case "grantees"
                        dt = pleGrantees.gridParty.DataSource
                        iRows = dt.Rows.Count
                        If iRows > 0 Then

                            LoadEmptyParties(PartyType.GranteeType)

                            pleGrantees.GridView1.Appearance.Row.BackColor = rekeyColor
                            pleGrantees.GridView1.Appearance.FocusedCell.BackColor = rekeyColor

                            pleGrantees.btnMoveUp.Visible = False
                            pleGrantees.btnMoveDown.Visible = False
                            pleGrantees.btnDelete.Visible = False

                            ApplyGridStyle(pleGrantees)
                        End If
                    Case "consider"
                        txtConsideration.Text = ""
                        txtConsideration.BackColor = rekeyColor
                    ' The address flags start False on every call, so flags from an earlier
                    ' validation do not carry over.
                    Case "grantoradd"
                        bRekeyGrantorAddress = True
                    Case "granteeadd"
                        bRekeyGranteeAddress = True
                End Select
            End While
        Finally
            ' The dictionary enumerator is disposed even when handling a field throws.
            enumerator.Dispose()
        End Try
    End Sub

#End Region

#End Region

End Class
