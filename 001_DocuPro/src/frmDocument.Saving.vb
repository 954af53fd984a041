Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Save and unlock"
    ''' <summary>
    ''' Unlocks the document for editing: a saved document is checked out to the current user
    ''' first (refused when someone else holds it), then the fields are unlocked.
    ''' </summary>
    Public Sub UnlockDoc()
        If Not bIsNewDoc AndAlso lDocID > 0 AndAlso Not DocCheckedOutToMe(lDocID) Then
            If DocCheckedOutToOther(lDocID, True) Then Exit Sub
            If Not CheckoutDoc(lDocID, Nothing, -1) Then Exit Sub
        End If
        bEditMode = Not bIsNewDoc
        _documentOpened = Now
        SetControlLockState(False)
        UpdateTools()
        UpdateLegalEditStatus()
        UpdateRelatedEditStatus()
    End Sub

    ''' <summary>
    ''' Validates and saves the whole document in one transaction: the Documents row (a new one
    ''' gets its number and auto book/page here), its parties, classes, instruments, related
    ''' documents, legals, assessor numbers, collateral, extended fields or birth/death record,
    ''' images, the workflow step and the event log. Nothing is kept when a step fails. Afterwards
    ''' the document is locked and checked in.
    ''' </summary>
    Public Function SaveDoc() As Boolean
        ' _isSaving blocks a second save while one is running; the flag is reset on both the
        ' failure path and the success path, so an exception cannot leave it stuck on.
        If _isSaving Then Return False
        If Not ValidateDoc() Then Return False
        ' A new document needs a chosen instrument unless it came from the validation queue, where
        ' a missing instrument is let through.
        If bIsNewDoc AndAlso OpenedFrom <> DocOpenSource.ValidationQueue AndAlso cboInstrument.SelectedValue Is Nothing Then
            MessageBox.Show("Please select an instrument.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        _isSaving = True
        ' bIsNewDoc only turns False after a successful save, so this copy is what every later
        ' step tests. It is still true in the Catch block, which lets a failed new document be
        ' saved again as new.
        Dim wasNew As Boolean = bIsNewDoc
        Try
            ' The party grids push any row still being edited into their data before the save
            ' reads it.
            pleGrantors.SaveCurrentRow()
            pleGrantees.SaveCurrentRow()
            ' The connection and transaction are kept in form fields and also passed as con and
            ' trans to every write below, so all of them share one transaction.
            _connectionReference = New OleDb.OleDbConnection(DBConStr)
            _connectionReference.Open()
            _transactionReference = _connectionReference.BeginTransaction
            Dim con As OleDb.OleDbConnection = _connectionReference, trans As OleDb.OleDbTransaction = _transactionReference
            ' Appending "" turns Nothing into an empty string. Val turns that into 0, so a missing
            ' instrument gives ID 0.
            Dim instrumentID As Integer = CInt(Val(cboInstrument.SelectedValue & ""))
            Dim pages As Integer = CInt(Val(txtPages.Text))
            If wasNew Then
                iDeptID = If(iDeptID > 0, iDeptID, CurrentUser.CurrentDeptID)
                ' A number is generated only when the box is blank or shows the "<- auto ->"
                ' placeholder. It is drawn inside the same transaction as the rest of the save.
                If txtDocID.Text.Trim = "" OrElse txtDocID.Text = "<- auto ->" Then
                    Dim ab As New AutoBookInfo
                    txtDocID.Text = GetNextDocNumber(con, trans, iDeptID, instrumentID, pages, ab, True, 0)
                End If
            End If
            ' This runs for existing documents too. The placeholder is replaced with a book and
            ' page from GetAutoBook. When auto-numbering is on, the book type's next page is
            ' written back in the same transaction.
            If txtPage.Text = "<- auto ->" Then
                Dim ab As AutoBookInfo = GetAutoBook(instrumentID, pages, con, trans)
                txtBook.Text = ab.Book
                txtPage.Text = ab.Page & ""
                If ab.AutoEnabled Then
                    Using cmd As New OleDb.OleDbCommand("UPDATE BookTypes SET NextAvailPage = ? WHERE BookTypeID = ?", con, trans)
                        cmd.Parameters.AddWithValue("@NextAvailPage", ab.NextAvailPage)
                        cmd.Parameters.AddWithValue("@BookTypeID", ab.BookTypeID)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            End If
            ' A document saved from the validation queue with no validated date gets today's date.
            If OpenedFrom = DocOpenSource.ValidationQueue AndAlso ValidatedDatePicker.Text = "" Then ValidatedDatePicker.Text = Today.ToShortDateString
            ' DocNumber must be set here because the INSERT, SaveDocumentRow and the log entry all
            ' read it.
            DocNumber = txtDocID.Text.Trim

            If wasNew Then
                ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue order
                ' must match the column order. The INSERT writes only a bare row, and
                ' SaveDocumentRow fills in the rest.
                Using cmd As New OleDb.OleDbCommand("INSERT INTO Documents (DocNumber, DepartmentID, ReceiptID, CustomerID, CreatorID) VALUES (?, ?, 0, 0, ?)", con, trans)
                    cmd.Parameters.AddWithValue("@DocNumber", DocNumber)
                    cmd.Parameters.AddWithValue("@DepartmentID", iDeptID)
                    cmd.Parameters.AddWithValue("@CreatorID", CurrentUser.UserID)
                    cmd.ExecuteNonQuery()
                    ' @@IDENTITY is read on the same connection right after the INSERT, so it
                    ' returns the new DocID, which the later steps use as lDocID.
                    cmd.CommandText = "SELECT @@IDENTITY"
                    cmd.Parameters.Clear()
                    lDocID = CLng(cmd.ExecuteScalar)
                End Using
            End If
            ' This must come after the INSERT because its UPDATE finds the row by lDocID.
            SaveDocumentRow(con, trans)
            If wasNew Then SaveDocCreator(con, trans)
            SaveDocLastModifiedBy(con, trans)
            ' A birth/death document saves only its types and its birth/death record. Parties,
            ' classes, related documents, legals, assessor numbers and collateral are skipped.
            If _birthDeath IsNot Nothing Then
                SaveDocTypes(con, trans)
                SaveBirthDeath(con, trans)
            Else
                SaveParties(PartyType.GrantorType, con, trans)
                SaveParties(PartyType.GranteeType, con, trans)
                SaveDocClasses(con, trans)
                SaveDocTypes(con, trans)
                SaveRelated(con, trans)
                SaveLegals(con, trans)
                SaveAssessorNumbers(con, trans)
                SaveCollateral(con, trans)
                If IsLicensedFor("XF") Then SaveCustomFieldValues(con, trans)
            End If
            If Not bSkipImageSave Then
                ' The page on screen keeps what was drawn on it since it was loaded.
                If iCurrentImage > 0 Then CacheCurrentAnnotations(iCurrentImage)
                SaveImages(con, trans)
            End If

            ' A new document maps to Grid, which matches no case, so only the Created task below
            ' is completed. For example, a new document opened from the index queue is not marked
            ' Indexed. An existing document completes the task of the queue it was opened from.
            Select Case If(wasNew, DocOpenSource.Grid, OpenedFrom)
                Case DocOpenSource.IndexQueue
                    WorkflowTaskComplete(CInt(lDocID), WorkflowTaskKeys.Indexed, con, trans)
                Case DocOpenSource.ValidationQueue
                    WorkflowTaskComplete(CInt(lDocID), WorkflowTaskKeys.Validated, con, trans)
                Case DocOpenSource.ReturnQueue
                    WorkflowTaskComplete(CInt(lDocID), WorkflowTaskKeys.Returned, con, trans)
            End Select
            If wasNew Then WorkflowTaskComplete(CInt(lDocID), WorkflowTaskKeys.Created, con, trans)
            LogEvent(If(wasNew, "Document Created", "Document Saved"), "Document " & DocNumber & If(wasNew, " was created.", " was saved."), EventItemType.Document, CInt(lDocID), con, trans)

            trans.Commit()
            _transactionReference.Dispose()
            _transactionReference = Nothing
        Catch ex As Exception
            ' On any exception the transaction is never committed. A new document's lDocID goes
            ' back to 0, and because bIsNewDoc is still true the next attempt inserts again.
            ClearData()
            If wasNew Then lDocID = 0
            _isSaving = False
            MessageBox.Show("The document could not be saved: " & ex.Message, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        ClearData()
        _isSaving = False

        ' Queued messages are logged only after the commit, outside the transaction, through the
        ' list overload of LogEvent.
        If _logMessages.Count > 0 Then
            LogEvent(_logMessages)
            _logMessages.Clear()
        End If
        If FromWorkflow Then UpdateWorkflowGrid(CInt(lDocID))
        ' An existing document is always checked in. A new one is checked in only when it is
        ' checked out to this user.
        If Not wasNew OrElse DocCheckedOutToMe(lDocID) Then CheckInDoc(CInt(lDocID))
        GetReceiptID()
        ' These resets and the re-lock undo what UnlockDoc set up, leaving the form in view mode.
        bIsNewDoc = False
        bEditMode = False
        bDirty = False
        SetControlLockState(True)
        UpdateTools()
        SetFormCaption()
        Return True
    End Function

    ''' <summary>Writes the header fields of the window into the document's Documents row.</summary>
    Private Sub SaveDocumentRow(ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction)
        ' Only the date part of the picker is kept, and a valid time is then added. For example,
        ' "5/2/2011" and "2:30 PM" give 5/2/2011 14:30. An invalid time gives midnight, and an
        ' invalid date gives NULL whatever the time says.
        Dim recorded As Object = DBNull.Value
        If IsDate(RecordDatePicker.Text) Then
            recorded = CDate(RecordDatePicker.Text).Date
            If IsDate(txtRecordTime.Text) Then recorded = CDate(recorded).Add(CDate(txtRecordTime.Text).TimeOfDay)
        End If
        ' Empty or unparsable text becomes DBNull. Any time part in the text is dropped.
        Dim dateOrNull = Function(s As String) As Object
                             Return If(IsDate(s), CObj(CDate(s).Date), DBNull.Value)
                         End Function
        Dim consideration As Object = DBNull.Value
        ' A non-numeric or empty amount is stored as NULL, not 0.
        If IsNumeric(txtConsideration.Text) Then consideration = CDec(txtConsideration.Text)
        ' The parameters below must follow this SET list in order, with DocID last, because OleDb
        ' binds them by position.
        Using cmd As New OleDb.OleDbCommand("UPDATE Documents SET DocNumber = ?, DocumentDate = ?, DepartmentID = ?, RecordDateTime = ?, ReceivedFrom = ?, ReturnTo = ?, ReturnAdd1 = ?, ReturnAdd2 = ?," &
                                      " ReturnCity = ?, ReturnState = ?, ReturnZip = ?, Pages = ?, Consideration = ?, FileNumber = ?, PrintReturnLabel = ?, DateReturned = ?, Notes = ?," &
                                      " UCCDesc = ?, ValidatedDate = ? WHERE DocID = ?", con, trans)
            With cmd.Parameters
                .AddWithValue("@DocNumber", DocNumber)
                .AddWithValue("@DocumentDate", dateOrNull(DocumentDatePicker.Text))
                .AddWithValue("@DepartmentID", iDeptID)
                .AddWithValue("@RecordDateTime", recorded)
                .AddWithValue("@ReceivedFrom", txtReceivedFrom.Text & "")
                .AddWithValue("@ReturnTo", mReturnTo.Name & "")
                .AddWithValue("@ReturnAdd1", mReturnTo.Address1 & "")
                .AddWithValue("@ReturnAdd2", mReturnTo.Address2 & "")
                .AddWithValue("@ReturnCity", mReturnTo.City & "")
                .AddWithValue("@ReturnState", mReturnTo.State & "")
                .AddWithValue("@ReturnZip", mReturnTo.Zip & "")
                ' Val turns empty or non-numeric page text into 0.
                .AddWithValue("@Pages", CInt(Val(txtPages.Text)))
                .AddWithValue("@Consideration", consideration)
                .AddWithValue("@FileNumber", txtFileNumber.Text & "")
                .AddWithValue("@PrintReturnLabel", ReturnLabelsBatchCheckBox.Checked)
                .AddWithValue("@DateReturned", dateOrNull(ReturnedDatePicker.Text))
                .AddWithValue("@Notes", txtNotes.Text & "")
                .AddWithValue("@UCCDesc", txtDescription.Text & "")
                .AddWithValue("@ValidatedDate", dateOrNull(ValidatedDatePicker.Text))
                .AddWithValue("@DocID", lDocID)
            End With
            cmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Legal entry"
    ''' <summary>
    ''' Takes the legal being added or edited from the legal fields into the list: checks the
    ''' township and range lengths, adds an unknown township/range/section to the TRS look-up
    ''' (or refuses it when that is not allowed), and makes one legal per lot of a lot range.
    ''' </summary>
    Public Sub SaveCurrentLegal()
        ' Without add or edit mode active there is no legal being entered, so nothing is changed.
        If Not (bLegalAddMode Or bLegalEditMode) Then Exit Sub
        Dim twp, rge, sec As String
        ' With bUseSTR the boxes are laid out section, township, range. txtTwp then holds the
        ' section, txtRge the township and txtSec the range, and they are mapped back here.
        If bUseSTR Then
            sec = txtTwp.Text.Trim : twp = txtRge.Text.Trim : rge = txtSec.Text.Trim
        Else
            twp = txtTwp.Text.Trim : rge = txtRge.Text.Trim : sec = txtSec.Text.Trim
        End If
        ' Metes mode drops TRS entirely and skips ValidateLegal. A failed validation keeps add or
        ' edit mode on so the user can correct the entry.
        If bMetesMode Then
            twp = "" : rge = "" : sec = ""
        ElseIf Not ValidateLegal() Then
            bTwpOrRgeInvalid = True
            Exit Sub
        End If
        ' The TRS lookup is checked only when all three parts are filled in. A partial
        ' township/range/section is stored without this check.
        If twp <> "" AndAlso rge <> "" AndAlso sec <> "" AndAlso Not TRSExists(twp, rge, sec) Then
            If Not bCanAddTRS Then
                MessageBox.Show("Township " & twp & ", range " & rge & ", section " & sec & " is not in the TRS list.", "Legal", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                bTwpOrRgeInvalid = True
                Exit Sub
            End If
            AddTRSToLookup(twp, rge, sec)
        End If
        bTwpOrRgeInvalid = False

        Dim lgl As New LegalInfo
        ' Subdivision-only mode stores no city name and city ID 0.
        lgl.City = If(bSubdivisionOnlyMode, "", cboCity.Text.Trim)
        lgl.CityID = If(bSubdivisionOnlyMode, 0, CInt(Val(cboCity.SelectedValue & "")))
        lgl.Subdivision = cboSubdiv.Text.Trim
        ' An empty subdivision text forces ID 0 even if the combo still has a selected value.
        lgl.SubdivisionID = If(cboSubdiv.Text.Trim = "", 0, CInt(Val(cboSubdiv.SelectedValue & "")))
        lgl.Block = txtBlock.Text.Trim
        lgl.Twp = twp : lgl.Rge = rge : lgl.Sec = sec
        lgl.Abstract = If(bMetesMode, AbstractNumberTextBox.Text.Trim, "")
        lgl.Survey = If(bMetesMode, SurveyNameTextBox.Text.Trim, "")
        lgl.Legal = If(bMetesMode, "", txtLegal.Text.Trim)
        ' The comparison key is computed from the legal text at sixty-fourths or sixteenths
        ' resolution, depending on the grid setting.
        lgl.LegalCompare = New LegalUtil.PatternProvider(If(lglGrid.UseSixtyFourthsSections, LegalUtil.ResolutionModes.SixtyFourths, LegalUtil.ResolutionModes.Sixteenths)).GetPattern(lgl.Legal).ToInt64
        lgl.Custom1 = txtCustom1.Text.Trim : lgl.Custom2 = txtCustom2.Text.Trim : lgl.Custom3 = txtCustom3.Text.Trim
        lgl.Notes = txtLegalNotes.Text.Trim
        lgl.Page = iCurrentImage

        Dim lots As New List(Of String)
        Dim util As New LegalUtil.Util
        ' The range is expanded only when an end lot is given and the range is valid. Otherwise
        ' only the start lot is used, even if it is empty.
        If txtLotEnd.Text.Trim <> "" AndAlso util.RangeIsValid(txtLot.Text.Trim, txtLotEnd.Text.Trim) Then
            lots.AddRange(util.GetLotRange(txtLot.Text.Trim, txtLotEnd.Text.Trim))
        Else
            lots.Add(txtLot.Text.Trim)
        End If

        ' Edit mode without exactly one selected item falls back to adding.
        Dim editing As ListViewItem = If(bLegalEditMode AndAlso lvwLegals.SelectedItems.Count = 1, lvwLegals.SelectedItems(0), Nothing)
        Dim last As ListViewItem = Nothing
        ' One LegalInfo object is reused and changed on each pass. When editing lots 3 to 5, lot 3
        ' replaces the selected item, and lots 4 and 5 are added as new entries.
        For Each lot As String In lots
            lgl.Lot = lot
            If editing IsNot Nothing Then
                Dim old As LegalInfo = CType(editing.Tag, LegalInfo)
                lgl.LegalID = old.LegalID
                lgl.Sort = old.Sort
                If old.Page > 0 Then lgl.Page = old.Page
                UpdateLegal(lgl, editing)
                last = editing
                editing = Nothing
            ElseIf bExcludeDupesOnCopy AndAlso IsLegalDuplicated(lgl) Then
                Continue For
            Else
                ' New entries get LegalID -1 and the next sort position; with 4 legals listed, the
                ' new one gets Sort 5.
                lgl.LegalID = -1
                lgl.Sort = lvwLegals.Items.Count + 1
                last = AddLegalToList(lgl)
            End If
        Next

        ' Modes are cleared and the form is marked dirty even when every lot was skipped as a
        ' duplicate.
        bLegalAddMode = False
        bLegalEditMode = False
        legalInsertMode = False
        bDirty = True
        SetFormCaption()
        If chkHoldLegals.Checked Then SetHeldLegal()
        ' The last item added or updated becomes the only selection.
        If last IsNot Nothing Then
            lvwLegals.SelectedItems.Clear()
            last.Selected = True
        End If
        UpdateLegalCount()
        UpdateLegalEditStatus()
    End Sub
#End Region

#Region "Auto-index highlights"
    Private Shared ReadOnly AutoIndexColor As Color = Color.FromArgb(255, 255, 150)

    ''' <summary>Bytes that can stand in stored annotation XML (printable text, tab and line ends).</summary>
    Private Shared Function IsAnnotationByte(ByVal b As Byte) As Boolean
        ' Byte values 32 and above pass, as do tab (9), line feed (10) and carriage return (13).
        ' All other control bytes fail.
        Return b >= 32 OrElse b = 9 OrElse b = 10 OrElse b = 13
    End Function

    ''' <summary>
    ''' Draws the auto-index regions found on this page as translucent yellow rectangles on the
    ''' annotation layer (clearing those of another page first when clear is set).
    ''' </summary>
    Private Sub HighlightImage(ByVal page As Integer, ByVal clear As Boolean)
        ' Nothing is drawn without auto-index data or an annotation layer. Rectangles always go on
        ' layer 0.
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Exit Sub
        If ImageControl.imgMain.Annotations.Layers.Count = 0 Then Exit Sub
        If clear Then ClearHighlights()
        For Each aio As AutoIndexObject In _autoIndexing
            Dim entry As AutoIndexFieldEntry = aio.AutoIndexFieldEntry
            ' Entries already in _autoIndexingSelections are not drawn again, so repeated calls
            ' for the same page do not stack rectangles.
            If entry Is Nothing OrElse _autoIndexingSelections.ContainsKey(entry.FieldEntryID) Then Continue For
            Dim rects As New List(Of Atalasoft.Annotate.UI.RectangleAnnotation)
            For Each loc As AutoIndexEntryLocation In entry.AutoIndexEntryLocations
                ' A location with no page number counts as page 1, and missing coordinates become
                ' 0.
                If loc.PageNumber.GetValueOrDefault(1) <> page Then Continue For
                Dim rect As New Atalasoft.Annotate.UI.RectangleAnnotation(New RectangleF(loc.Left.GetValueOrDefault, loc.Top.GetValueOrDefault, loc.Width.GetValueOrDefault, loc.Height.GetValueOrDefault),
                    New Atalasoft.Annotate.AnnotationBrush(Color.FromArgb(128, 255, 255, 0)), New Atalasoft.Annotate.AnnotationPen(Color.FromArgb(128, 255, 255, 0)))
                rect.Translucent = True
                ImageControl.imgMain.Annotations.Layers(0).Items.Add(rect)
                rects.Add(rect)
            Next
            ' Only entries with at least one rectangle on this page are recorded.
            ' HighlightAutoIndex looks them up by FieldEntryID to recolor them.
            If rects.Count > 0 Then _autoIndexingSelections(entry.FieldEntryID) = rects
        Next
        ' This records the page drawn last, so HighlightAutoIndex clears highlights only when the
        ' page changes.
        _autoIndexpageLoaded = page
    End Sub

    ''' <summary>Marks one auto-index entry's regions green, going to its page and scrolling to it.</summary>
    Private Sub HighlightAutoIndex(ByVal fieldEntryID As Integer)
        ' The first matching entry is used, and its first location alone decides the page and the
        ' scroll target.
        Dim aio As AutoIndexObject = _autoIndexing.FirstOrDefault(Function(a) a.AutoIndexFieldEntry IsNot Nothing AndAlso a.AutoIndexFieldEntry.FieldEntryID = fieldEntryID)
        If aio Is Nothing Then Exit Sub
        Dim loc As AutoIndexEntryLocation = aio.AutoIndexFieldEntry.AutoIndexEntryLocations.FirstOrDefault
        If loc Is Nothing Then Exit Sub
        Dim page As Integer = loc.PageNumber.GetValueOrDefault(1)
        ' A page above iTotalImages is not loaded, but HighlightImage still runs for that page
        ' number.
        If page <> iCurrentImage AndAlso page <= iTotalImages Then LoadImage(page, False, False)
        HighlightImage(page, page <> _autoIndexpageLoaded)
        If _autoIndexingSelections.ContainsKey(fieldEntryID) Then
            For Each selection In _autoIndexingSelections(fieldEntryID)
                ' Every rectangle of the entry turns translucent green, with a stronger outline at
                ' alpha 200.
                selection.Fill = New Atalasoft.Annotate.AnnotationBrush(Color.FromArgb(128, 0, 255, 0))
                selection.Outline = New Atalasoft.Annotate.AnnotationPen(Color.FromArgb(200, 0, 160, 0))
                selection.Visible = True
            Next
        End If
        ' The arguments are top, left, bottom, right. For example, Top 100, Left 50, Height 20 and
        ' Width 200 give (100, 50, 120, 250).
        ScrollToAnnotation(loc.Top.GetValueOrDefault, loc.Left.GetValueOrDefault, loc.Top.GetValueOrDefault + loc.Height.GetValueOrDefault, loc.Left.GetValueOrDefault + loc.Width.GetValueOrDefault)
    End Sub

    ''' <summary>
    ''' Shades the fields that auto-indexing filled (pale yellow, the found text as tooltip) and
    ''' makes focusing one highlight its region. Without a parent (Nothing) the document's own
    ''' fields are done; with one (lvwLegals, a party list) the fields of that parent's selected
    ''' item are.
    ''' </summary>
    Private Sub AddAutoIndexingBackgroundsAndTooltips(ByVal itemId As Integer?, ByVal parentName As String)
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Exit Sub
        ' Only the legal list clears earlier child formatting first. Other parent names keep
        ' theirs.
        If parentName = "lvwLegals" Then RemoveChildFormatting(parentName)
        For Each aio As AutoIndexObject In _autoIndexing
            If aio.IsContainer.GetValueOrDefault OrElse aio.AutoIndexFieldEntry Is Nothing Then Continue For
            ' With no parent, only entries without a parent control apply. Otherwise the parent
            ' must match and the ItemID must equal itemId, where Nothing counts as 0.
            If parentName Is Nothing Then
                If aio.ParentControl & "" <> "" Then Continue For
            ElseIf aio.ParentControl <> parentName OrElse aio.AutoIndexFieldEntry.ItemID <> itemId.GetValueOrDefault Then
                Continue For
            End If
            ' The search goes through nested controls, and the first control with the converted
            ' name is used; entries with no such control are skipped.
            Dim target As Control = Me.Controls.Find(ConvertMetesAndRtsValues(aio.ControlName & ""), True).FirstOrDefault
            If target Is Nothing Then Continue For
            target.BackColor = AutoIndexColor
            ' The control's Tag is overwritten with the FieldEntryID, replacing whatever it held
            ' before.
            target.Tag = aio.AutoIndexFieldEntry.FieldEntryID
            autoIndexTooltip.SetToolTip(target, "Auto-indexed " & ConvertMetesAndRtsValues(aio.FieldName & "") & ": " & aio.AutoIndexFieldEntry.FieldValue)
            ' Handlers are tracked by control name, so repeated calls attach GotFocus and Leave
            ' only once per control.
            If Not _handlesAdded.Contains(target.Name) Then
                AddHandler target.GotFocus, AddressOf AutoIndex_Selected
                AddHandler target.Leave, AddressOf AutoIndex_Deselected
                _handlesAdded.Add(target.Name)
            End If
            If Not _controlsIndexed.Contains(target.Name) Then _controlsIndexed.Add(target.Name)
        Next
    End Sub
#End Region
End Class
