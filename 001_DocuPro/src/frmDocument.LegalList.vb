' Partial frmDocument code that drives the legal-description list: it fills the legal edit fields
' from the selected list item, keeps an optional "held" copy of the fields when legals are held
' between entries, reorders legal and related-document rows by their 1-based Sort values, and
' reformats township, range and section text as the user leaves each box. Selecting a legal also
' redraws the auto-indexing highlights and tooltips for it, after the edit status and the position
' text are refreshed. The file also reacts to form activation and thumbnail clicks, and updates
' the current-image caption and its image-type markers.
Imports DocuPro.frmMain
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls.Moov
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.Metadata.Xmp

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Global Vars "

#End Region

    ''' <summary>
    ''' Abort changes to the current record and return the form to an unedited state.
    ''' </summary>
    Public Sub CancelCurrentLegal()
        ' Empty fallback record, so a list item with no Tag still yields a LegalID for
        ' auto-indexing.
        Dim LegalData As New LegalInfo
        Dim selectedLegal As LegalInfo

        ' While legals are held, the field values come from the held snapshot rather than from the
        ' selected list item.
        If chkHoldLegals.Checked Then
            RestoreHeldLegal()
        Else
            DisplaySelectedLegal()
        End If

        SetListViewSelection(lvwLegals)

        ' Update Indexing
        If lvwLegals.SelectedItems IsNot Nothing AndAlso lvwLegals.SelectedItems.Count Then
            ' SelectedItems.Count is used as a Boolean in the condition above, so any non-zero
            ' count reaches here; the selected item's LegalID is passed both to select it for
            ' auto-indexing and to redraw its backgrounds and tooltips.
            AutoIndex_Selected(lvwLegals.Name, (CType(If(lvwLegals.SelectedItems(0).Tag Is Nothing, LegalData, lvwLegals.SelectedItems(0).Tag), LegalInfo)).LegalID)
            AddAutoIndexingBackgroundsAndTooltips((CType(If(lvwLegals.SelectedItems(0).Tag Is Nothing, LegalData, lvwLegals.SelectedItems(0).Tag), LegalInfo)).LegalID, "lvwLegals")
        End If

        ' If an insertion was canceled, go ahead and delete the temp record.
        If legalInsertMode Then
            DeleteLegal()
        End If

        ' All three mode flags are reset before UpdateLegalEditStatus, so the edit status reflects
        ' an unedited form.
        bLegalAddMode = False
        bLegalEditMode = False
        legalInsertMode = False

        UpdateLegalEditStatus()

    End Sub

#Region "Legal ListView"

    Private Sub lvwLegals_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwLegals.ColumnClick
        Dim test As Boolean = True
        Dim _ColumnClicked As Integer
        _ColumnClicked = e.Column

        ' The direction comes from the type of the sorter already in place, not from which column
        ' was clicked. A ListViewItemComparer is replaced by a descending comparer; any other
        ' sorter, or none, gets an ascending one.
        If TypeOf lvwLegals.ListViewItemSorter Is ListViewItemComparer Then
            test = False

        Else
            test = True

        End If

        If test = True Then
            lvwLegals.ListViewItemSorter = New ListViewItemComparer(e.Column)
        Else
            lvwLegals.ListViewItemSorter = New ListViewItemComparerDesc(e.Column)
        End If

    End Sub

    Private Sub Container_LostFocus(sender As Object, e As EventArgs) Handles lvwRelateTo.LostFocus, lvwLegals.LostFocus, lvwAssessors.LostFocus
        ' Handles all three list views; it does nothing unless auto-indexing entries exist.
        If _autoIndexing.Count = 0 Then
            Exit Sub
        End If
        SetListViewSelection(DirectCast(sender, ListView))
        AutoIndex_Deselected()
    End Sub

    Private Sub ListView_MouseLeave(sender As Object, e As EventArgs) Handles lvwRelateTo.MouseLeave, lvwLegals.MouseLeave, lvwAssessors.MouseLeave
        ' Clearing the cached view and item lets the next MouseMove set the tooltip again, even
        ' over the same item.
        handledItem = 0
        handledView = ""
    End Sub

    Private Sub ListView_MouseMove(sender As Object, e As MouseEventArgs) Handles lvwRelateTo.MouseMove, lvwLegals.MouseMove, lvwAssessors.MouseMove
        If _autoIndexing.Count = 0 Then
            Exit Sub
        End If
        Dim listView As ListView = DirectCast(sender, ListView)
        Dim tipItem As ListViewItem = listView.GetItemAt(e.X, e.Y)
        If tipItem Is Nothing Then
            autoIndexTooltip.SetToolTip(listView, "")
        Else
            ' The tooltip is reset only when the pointer reaches a different item or view, not on
            ' every mouse move within the same row.
            If (handledView = listView.Name) And (handledItem = tipItem.Index) Then
                Exit Sub
            End If
            If tipItem IsNot Nothing Then
                autoIndexTooltip.SetToolTip(listView, tipItem.ToolTipText)
            Else
                autoIndexTooltip.SetToolTip(listView, "")
            End If
            handledView = listView.Name
            handledItem = tipItem.Index
        End If
    End Sub

    Private Sub lvwLegals_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwLegals.MouseUp

        ' The context menu opens only on a right-click in edit mode with at least one legal
        ' selected.
        If e.Button = Windows.Forms.MouseButtons.Right And bEditMode Then
            If lvwLegals.SelectedItems.Count < 1 Then Exit Sub
            LegalContextMenu.Show(lvwLegals, New Point(e.X, e.Y))
        End If

    End Sub

    Private Sub lvwLegals_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLegals.SelectedIndexChanged
        ' Page recall is on unless the option is exactly "no"; any other value, including an empty
        ' one, turns it on.
        SelectLegal(If(GetOption("use_legal_page_recall") = "no", False, True))
    End Sub

    Public Sub SelectLegal(ByVal setPage As Boolean)

        ' Get the item to select
        DisplaySelectedLegal(setPage)
        UpdateLegalEditStatus()
        UpdateLegalCount()

        Dim LegalData As New LegalInfo

        If lvwLegals.SelectedItems.Count Then
            ' Update Indexing
            RemoveChildFormatting("lvwLegals")
            SetListViewSelection(lvwLegals)
            AutoIndex_Selected(lvwLegals.Name, (CType(If(lvwLegals.SelectedItems(0).Tag Is Nothing, LegalData, lvwLegals.SelectedItems(0).Tag), LegalInfo)).LegalID)
            AddAutoIndexingBackgroundsAndTooltips((CType(If(lvwLegals.SelectedItems(0).Tag Is Nothing, LegalData, lvwLegals.SelectedItems(0).Tag), LegalInfo)).LegalID, "lvwLegals")
        End If
    End Sub

    Public Sub UpdateLegalCount()

        Dim TotalItems As Integer
        Dim SelCount As Integer
        Dim iCurrentSelection As Integer = 0
        TotalItems = 0
        SelCount = 0
        iCurrentSelection = 0

        TotalItems = lvwLegals.Items.Count
        SelCount = lvwLegals.SelectedItems.Count

        ' Buttons(0) is enabled only when the selection is past the first row, and Buttons(1) only
        ' before the last. Example: with 3 items and row index 0 selected, the position is 1, so
        ' Buttons(0) is off and Buttons(1) is on.
        If SelCount = 1 Then
            iCurrentSelection = (lvwLegals.SelectedItems(0).Index) + 1
            txtSelectedLegal.Properties.Buttons(0).Enabled = iCurrentSelection > 1
            txtSelectedLegal.Properties.Buttons(1).Enabled = iCurrentSelection < TotalItems
        Else
            txtSelectedLegal.Properties.Buttons(0).Enabled = False
            txtSelectedLegal.Properties.Buttons(1).Enabled = False
        End If

        ' Examples with 3 items: no selection shows "3 entries", row index 1 shows "2/3", and two
        ' rows show "2 selected (3 total)".
        If SelCount = 0 Then
            txtSelectedLegal.Text = TotalItems & " entries"
        ElseIf SelCount = 1 Then
            txtSelectedLegal.Text = iCurrentSelection & "/" & TotalItems
        Else
            txtSelectedLegal.Text = SelCount & " selected (" & TotalItems & " total)"
        End If

    End Sub

    Public Sub DisplaySelectedLegal(Optional ByVal setPage As Boolean = True)

        Dim LegalData As New LegalInfo

        If lvwLegals.SelectedItems.Count = 1 Then
            ' The lot-end box is cleared even when the early exit below is taken.
            txtLotEnd.Text = ""
            ' While adding or inserting with hold on, the held values stay in the fields and the
            ' selected record is not shown.
            If (bLegalAddMode Or legalInsertMode) And chkHoldLegals.Checked Then Exit Sub
            With (DirectCast(If(lvwLegals.SelectedItems(0).Tag Is Nothing, LegalData, lvwLegals.SelectedItems(0).Tag), LegalInfo))
                ' Set values to fields
                cboCity.Text = .City
                LegalCityReadOnlyTextBox.Text = .City
                cboSubdiv.Text = .Subdivision
                LegalSubdivisionReadOnlyTextBox.Text = .Subdivision
                txtLot.Text = .Lot
                txtBlock.Text = .Block
                txtLegal.Text = .Legal
                txtCustom1.Text = .Custom1
                txtCustom2.Text = .Custom2
                txtCustom3.Text = .Custom3
                txtLegalNotes.Text = .Notes
                AbstractNumberTextBox.Text = .Abstract
                SurveyNameTextBox.Text = .Survey
                ' Metes mode shows the abstract and survey boxes; otherwise it shows the township,
                ' range, section and legal boxes.
                txtTwp.Visible = Not bMetesMode
                txtRge.Visible = Not bMetesMode
                txtSec.Visible = Not bMetesMode
                lblTRS3.Visible = Not bMetesMode
                LegalLabel.Visible = Not bMetesMode
                txtLegal.Visible = Not bMetesMode
                AbstractNumberTextBox.Visible = bMetesMode
                SurveyNameTextBox.Visible = bMetesMode

                ' In STR order the boxes rotate: the first box shows Sec, the second Twp and the
                ' third Rge. The Leave handlers below format each box to match this order.
                If bUseSTR Then
                    txtTwp.Text = .Sec
                    txtRge.Text = .Twp
                    txtSec.Text = .Rge
                Else
                    txtTwp.Text = .Twp
                    txtRge.Text = .Rge
                    txtSec.Text = .Sec
                End If

                ' A page is loaded only when page recall is requested, the record has a page above
                ' 0, and that page is not already displayed.
                If setPage And .Page > 0 And .Page <> iCurrentImage Then
                    LoadImage(.Page, False, True)
                End If

            End With
        Else
            ' With no selection or with several selected rows, the fields are cleared unless hold
            ' is on. With hold on, the fields the current mode hides are blanked and the rest are
            ' stored as the held legal.
            If Not chkHoldLegals.Checked Then
                ClearLegal()
            Else
                EnsureMetesBoundsOnHold()
                SetHeldLegal()
            End If
        End If
    End Sub

    Public Sub ClearLegal()

        cboCity.Text = ""
        cboSubdiv.Text = ""
        LegalCityReadOnlyTextBox.Text = ""
        LegalSubdivisionReadOnlyTextBox.Text = ""
        ' The subdivision info button is disabled along with the cleared fields.
        btnSubdivisionInfo.Enabled = False
        txtLot.Text = ""
        txtLotEnd.Text = ""
        txtBlock.Text = ""
        txtTwp.Text = ""
        txtRge.Text = ""
        txtSec.Text = ""
        AbstractNumberTextBox.Text = ""
        SurveyNameTextBox.Text = ""
        txtLegal.Text = ""
        txtCustom1.Text = ""
        txtCustom2.Text = ""
        txtCustom3.Text = ""
        txtLegalNotes.Text = ""

    End Sub

    Public Sub EnsureMetesBoundsOnHold()
        ' Blanks the fields the current mode hides, so the held snapshot carries only the fields
        ' that mode shows.
        If bMetesMode Then
            txtTwp.Text = ""
            txtRge.Text = ""
            txtSec.Text = ""
            txtLegal.Text = ""
        Else
            AbstractNumberTextBox.Text = ""
            SurveyNameTextBox.Text = ""
        End If
    End Sub

    Private Sub SetHeldLegal()
        ' IDs are stored only when the combo boxes have a real value; a blank city value or a
        ' DBNull subdivision value is stored as Nothing.
        _heldLegal.CityID = If(Not String.IsNullOrWhiteSpace(cboCity.SelectedValue), CType(CInt(cboCity.SelectedValue), Integer?), Nothing)
        _heldLegal.SubdivsionID = If(Not IsDBNull(cboSubdiv.SelectedValue), CType(cboSubdiv.SelectedValue, Integer?), Nothing)
        _heldLegal.LotStart = txtLot.Text
        _heldLegal.LotEnd = txtLotEnd.Text
        _heldLegal.AbstractNumber = AbstractNumberTextBox.Text
        _heldLegal.Block = txtBlock.Text
        _heldLegal.Custom1 = txtCustom1.Text
        _heldLegal.Custom2 = txtCustom2.Text
        _heldLegal.Custom3 = txtCustom3.Text
        _heldLegal.Legal = txtLegal.Text
        _heldLegal.Notes = txtLegalNotes.Text
        ' Values are read by box position (txtRge as Range, txtSec as Section, txtTwp as Township)
        ' regardless of STR order; RestoreHeldLegal writes them back into the same boxes.
        _heldLegal.Range = txtRge.Text
        _heldLegal.Section = txtSec.Text
        _heldLegal.Survey = SurveyNameTextBox.Text
        _heldLegal.Township = txtTwp.Text
    End Sub

    Private Sub RestoreHeldLegal()
        ' A missing stored ID selects -1 in the combo box.
        cboCity.SelectedValue = If(Not IsNothing(_heldLegal.CityID), _heldLegal.CityID, -1)
        cboSubdiv.SelectedValue = If(Not IsNothing(_heldLegal.SubdivsionID), _heldLegal.SubdivsionID, -1)
        txtLot.Text = _heldLegal.LotStart
        txtLotEnd.Text = _heldLegal.LotEnd
        AbstractNumberTextBox.Text = _heldLegal.AbstractNumber
        txtBlock.Text = _heldLegal.Block
        txtCustom1.Text = _heldLegal.Custom1
        txtCustom2.Text = _heldLegal.Custom2
        txtCustom3.Text = _heldLegal.Custom3
        txtLegal.Text = _heldLegal.Legal
        txtLegalNotes.Text = _heldLegal.Notes
        txtRge.Text = _heldLegal.Range
        txtSec.Text = _heldLegal.Section
        SurveyNameTextBox.Text = _heldLegal.Survey
        txtTwp.Text = _heldLegal.Township
    End Sub

    Public Sub MoveLegal(Direction As MoveDirection)

        ' Reordering needs exactly one selected row. Sort is a 1-based position: moving up needs
        ' Sort above 1, and moving down needs Sort below the item count.
        If lvwLegals.SelectedItems.Count <> 1 Then
            Exit Sub
        End If

        Dim ThisItm As ListViewItem = lvwLegals.SelectedItems(0)
        Dim ThisInfo As LegalInfo = CType(ThisItm.Tag, LegalInfo)
        Dim ThisSort As Long = ThisInfo.Sort

        Dim OtherItm As ListViewItem = Nothing
        Dim OtherInfo As New LegalInfo
        Dim OtherSort As Long = ThisSort

        Dim bgo As Boolean = False
        If Direction = MoveDirection.MoveUp Then
            If ThisSort > 1 Then
                bgo = True
                OtherSort -= 1
            End If
        Else
            If ThisSort < lvwLegals.Items.Count Then
                bgo = True
                OtherSort += 1
            End If
        End If

        If bgo Then
            ' Finds the neighbour whose Sort equals the target position.
            For Each LItm In lvwLegals.Items
                OtherInfo = CType(LItm.tag, LegalInfo)
                If OtherInfo.Sort = OtherSort Then
                    OtherItm = LItm
                    Exit For
                End If
            Next

            ' Should never happen
            If OtherItm Is Nothing Then Exit Sub

            ' Perform Sort switch
            OtherInfo.Sort = ThisSort
            ' The Sort values are swapped, and each record is written into the other's row, so the
            ' rows keep their screen positions and their contents trade places. Example: moving
            ' Sort 3 up puts the Sort-2 record, now Sort 3, into the selected row, and the moved
            ' record, now Sort 2, into the row above.
            ThisInfo.Sort = OtherSort

            UpdateLegal(OtherInfo, ThisItm, False)
            UpdateLegal(ThisInfo, OtherItm, True)

            ' The moved record now sits in OtherItm, so that row is scrolled into view.
            OtherItm.EnsureVisible()
        End If

        UpdateLegalEditStatus()
    End Sub

    Public Sub MoveRelated(Direction As MoveDirection)

        If lvwRelateTo.SelectedItems.Count <> 1 Then Exit Sub
        ' Get the item to move
        Dim ThisItem As ListViewItem = lvwRelateTo.SelectedItems(0)
        Dim otherItem As ListViewItem = Nothing

        Dim BaseInfo As RelatedDocInfo = CType(ThisItem.Tag, RelatedDocInfo)
        Dim LookInfo As RelatedDocInfo
        Dim ThisInfo As RelatedDocInfo

        Dim bgo As Boolean
        Dim ThisSort As Long = BaseInfo.Sort
        Dim OtherSort As Long

        ' Uses the same 1-based Sort bounds as MoveLegal.
        If Direction = MoveDirection.MoveUp Then
            ' Check move up
            If ThisSort > 1 Then
                bgo = True
                OtherSort = ThisSort - 1
            End If
        Else
            ' Check move down
            If ThisSort < lvwRelateTo.Items.Count Then
                bgo = True
                OtherSort = ThisSort + 1
            End If
        End If


        ' Execute moves
        If bgo Then
            ' Find the item above/below
            For Each LItm As ListViewItem In lvwRelateTo.Items
                ' The loop has no early exit, so the last row with the target Sort is used.
                LookInfo = CType(LItm.Tag, RelatedDocInfo)
                If LookInfo.Sort = OtherSort Then
                    otherItem = LItm
                    ThisInfo = CType(otherItem.Tag, RelatedDocInfo)
                End If
            Next

            ThisInfo.Sort = ThisSort
            BaseInfo.Sort = OtherSort

            ' Unlike MoveLegal, each row keeps its own record; only the Sort values swap.
            ThisItem.Tag = BaseInfo
            otherItem.Tag = ThisInfo

            ' Column 5 shows the Sort value. Re-sorting on that column with the integer comparer
            ' moves the rows on screen. Example: moving Sort 2 down writes 3 into the selected row
            ' and 2 into the neighbour, then sorting swaps their places.
            otherItem.SubItems(5).Text = ThisSort
            ThisItem.SubItems(5).Text = OtherSort

            lvwRelateTo.ListViewItemSorter = New ListViewItemComparerInt(5)
            lvwRelateTo.Sort()

            ThisItem.EnsureVisible()
        End If

        UpdateRelatedEditStatus()

    End Sub

#End Region

    Private Sub btnLegalMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles btnLegalMoveUp.Click
        MoveLegal(MoveDirection.MoveUp)
        ' The "n/total" position text changes after a move, so it is refreshed.
        UpdateLegalCount()
    End Sub

    Private Sub btnLegalMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles btnLegalMoveDown.Click
        MoveLegal(MoveDirection.MoveDown)
        UpdateLegalCount()
    End Sub

    Private Sub txtTwp_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTwp.EnabledChanged
        ToggleGovernmentLotSearch()
    End Sub

    Private Sub txtTwp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTwp.KeyDown
        ' Enter moves focus from the first box to the second, and Handled stops further handling
        ' of the key.
        If e.KeyCode = Keys.Enter Then
            txtRge.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtTwp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTwp.Leave
        Dim newVal As String

        ' In STR or metes mode the first box holds a section value, so it gets section formatting;
        ' otherwise it gets township formatting.
        If bUseSTR Or bMetesMode Then
            newVal = FormatSection(txtTwp.Text)
        Else
            newVal = FormatTwp(txtTwp.Text)
        End If

        ' An empty formatter result leaves the typed text as it is.
        If newVal <> "" Then txtTwp.Text = newVal
    End Sub

    Private Sub txtRge_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRge.EnabledChanged
        ToggleGovernmentLotSearch()
    End Sub

    Private Sub txtRge_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRge.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSec.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtRge_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRge.Leave
        ' Metes mode skips range formatting. In STR order the second box holds the township, so it
        ' gets township formatting.
        If bMetesMode Then Exit Sub
        Dim newVal As String

        If bUseSTR Then
            newVal = FormatTwp(txtRge.Text).ToString
        Else
            newVal = FormatRge(txtRge.Text).ToString
        End If

        If newVal <> "" Then txtRge.Text = newVal
    End Sub

    Private Sub frmDocument_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        UpdateTools()

        ' The image viewer is attached or detached to match the main form's current setting each
        ' time this form is activated.
        If CType(MainForm, frmMain).DocImageViewerDetached Then
            DetachImageViewer()
        Else
            AttachImageViewer()
        End If

        Select Case OpenedFrom
            Case DocOpenSource.IndexQueue
                IndexingSetFocus()
            Case DocOpenSource.ValidationQueue
                ValidatingSetFocus()

        End Select

        ' Thumbnails load only the first time this form is activated.
        If Not bThumbsLoaded Then LoadThumbs()

        Label12.Text = GetFileNumberLabel(CInt(lDocID))

        ' Refresh Legal list
        If tabSections.SelectedTabPage.Text = "Legal" Then
            ' Redisplaying the selected legal while adding or editing would overwrite the user's
            ' typing, so it is skipped in those modes. With items present and no row or several
            ' rows selected, the first row is selected instead; that selection change runs
            ' SelectLegal through the SelectedIndexChanged handler.
            If lvwLegals.Items.Count = 0 OrElse lvwLegals.SelectedItems.Count = 1 Then
                If Not bLegalAddMode And Not bLegalEditMode Then
                    DisplaySelectedLegal()
                End If

            Else
                ' select the 1st entry
                lvwLegals.SelectedItems.Clear()
                lvwLegals.Items(0).Selected = True
            End If
        End If


    End Sub

    Private Sub tvThumbs_ThumbnailClicked(sender As System.Object, e As Atalasoft.Imaging.WinControls.ThumbnailEventArgs) Handles tvThumbs.ThumbnailClicked
        For Each Row As DataRow In dtImages.Rows
            ' A thumbnail's Tag is matched against the image row's full path, built as
            ' Path\Filename.
            Dim filename As String = Row("Path") & "\" & Row("Filename")
            If filename = e.Thumbnail.Tag Then
                Dim iPage As Integer = Val(Row("Page"))
                LoadImage(iPage, False, True)
                Exit Sub
            End If
        Next
    End Sub

    Public Sub UpdateCurrentImage()
        ' Caption example: page 3 of 10 images reads "3 of 10".
        Dim strTotal As String = "" & iCurrentImage & " of " & iTotalImages
        ImageControl.tstCurrentImage.Text = strTotal

        For Each Row As DataRow In dtImages.Rows
            If Val(Row("Page") & "") = iCurrentImage Then
                Dim iImageType As Integer = Val(Row("ImageTypeID") & "")

                ' Private image types get an orange header with a lock icon. Type 1 hides the
                ' header, and any other type gets a blue header with no icon.
                If IsPrivateType(iImageType) Then
                    ImageControl.ImageTypeHeader.Style.BackColor = Color.FromArgb(255, 192, 128)
                    ImageControl.ImageTypeHeader.Style.FadeColor = Color.FromArgb(255, 128, 0)
                    ImageControl.ImageTypeHeader.Text = " " & GetImageTypeName(iImageType) & " Image"
                    ImageControl.ImageTypeHeader.Image = My.Resources.lock
                    ImageControl.ImageTypeHeader.Visible = True
                Else
                    If iImageType <> 1 Then
                        ImageControl.ImageTypeHeader.Style.BackColor = Color.FromArgb(128, 192, 255)
                        ImageControl.ImageTypeHeader.Style.FadeColor = Color.FromArgb(0, 128, 255)
                        ImageControl.ImageTypeHeader.Text = " " & GetImageTypeName(iImageType) & " Image"
                        ImageControl.ImageTypeHeader.Image = Nothing
                        ImageControl.ImageTypeHeader.Visible = True
                    Else
                        ImageControl.ImageTypeHeader.Visible = False
                    End If
                End If

                ' Both type menus mark only the entry whose Tag matches the current page's image
                ' type.
                For Each tItm As ToolStripItem In ImageControl.miImagePopSetType.DropDownItems
                    If tItm.Tag = Val(Row("ImageTypeID")) Then
                        tItm.Image = My.Resources.green_check
                    Else
                        tItm.Image = Nothing
                    End If
                Next

                For Each tItm As ToolStripItem In tbbThumbSetType.DropDownItems
                    If tItm.Tag = Val(Row("ImageTypeID")) Then
                        tItm.Image = My.Resources.green_check
                    Else
                        tItm.Image = Nothing
                    End If
                Next

                ' Only the first row whose page equals the current image is used.
                Exit For
            End If
        Next

    End Sub

End Class
