' Handles the document form's toolbar buttons, its related-document and assessor lists, the
' embedded image control, and the auto-indexing highlights that link form fields to marked regions
' on the page image. Toolbar clicks mostly hand off to the form's own save, unlock, print, scan
' and navigation routines. Image-control events update page status in dtImages and keep the
' auto-index selection rectangles in line with page rotation. The image viewer can move between
' the split panel and a separate window, with _viewerDetached and _viewerForm tracking where it
' is. Party-list and list-view selection events share _autoIndexing, _currentAutoIndexField and
' _currentAutoIndexId to decide which highlights to show.
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Tyler.BirthAndDeath

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Doc toolbar events"
    Private Sub tbbUnlock_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUnlock.ItemClick
        UnlockDoc()
    End Sub

    Private Sub tbbSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSave.ItemClick
        ' In back-index mode, and for documents opened from a workflow, a successful save closes
        ' the form. Otherwise the form stays open and the legal, assessor-number and related lists
        ' are reloaded. If SaveDoc returns False, nothing else happens.
        If BackIndexMode Then
            If SaveDoc() Then Close()
        ElseIf FromWorkflow Then
            If SaveDoc() Then Close()
        Else
            If SaveDoc() Then
                LoadLegals()
                LoadAssessorNumbers()
                LoadRelated()
            End If
        End If
    End Sub

    Private Sub tbbSaveAndNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSaveAndNew.ItemClick
        ' Only a successful save moves on. A birth/death record is followed by a fresh record of
        ' the same Type instead of a plain NewDoc. Auto-indexing is cleared in both cases.
        If SaveDoc() Then
            If _birthDeath Is Nothing Then
                NewDoc()
            Else
                CreateBirthDeathDoc(New Domain.BirthAndDeath(_birthDeath.Type))
            End If
            ClearAutoIndexing()
        End If
    End Sub

    Private Sub tbbCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCancel.ItemClick
        CancelDoc()
    End Sub

    Private Sub tbbPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        ' Printing is gated on the user's "print_images" right. Users without it get the rights
        ' message instead.
        If CurrentUser.HasRights("print_images") Then
            PrintPage()
        Else
            InsRightsMessage()
        End If
    End Sub

    Private Sub tbbEmail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEmail.ItemClick
        SendEmail()
    End Sub

    Private Sub tbbLabels_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbLabels.ItemClick
        Dim lDefinition As New LabelDefinition
        ' When id is zero or negative, nothing is printed and no message is shown.
        Dim id As Integer = CInt(lDocID)

        If id > 0 Then
            Dim labelPath As String = LabelController.GetDocumentLabelPath()
            ' An empty label path means no default label is set, so a 4000 ms toast is shown and
            ' nothing is printed.
            If labelPath = "" Then
                ShowToast("No default label specified.", 4000)
                Return
            End If
            lDefinition.Open(labelPath)
            lDefinition.PrintDocLabels(id, False, False, Nothing)
        End If
    End Sub

    Private Sub tbbScan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbScan.ItemClick
        ' Any scan failure is reported in a message box instead of escaping the click handler.
        Try
            ScanPage()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub tbbChangeDepartment_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbChangeDepartment.ItemClick
        Dim docDeptForm As New frmChangeDocDepartment(lDocID, DocNumber)
        docDeptForm.ShowDialog(Me)
    End Sub

    Private Sub tbbCopyFields_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCopyFields.ItemClick
        ' Copying fields does nothing for documents opened from the validation queue.
        If OpenedFrom = DocOpenSource.ValidationQueue Then
        Else
            Dim copy As New frmCopyDoc
            copy.VolCertDisplay = _volCertDisplay
            ' Appending "" turns a Nothing text into an empty string before it is passed to the
            ' copy form.
            copy.sDocNumber = txtDocID.Text & ""
            copy.Owner = Me
            copy.ShowDialog()
        End If
    End Sub

    Private Sub tbbDeleteDoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDeleteDoc.ItemClick
        If RecycleDocument(lDocID, True, Nothing, Nothing, True) Then
        End If
    End Sub

    Private Sub tbbScanMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbScanMenu.ItemClick
        Try
            ' The menu entry scans the same way as tbbScan, including the message-box error
            ' handling.
            ScanPage()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tbbViewDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDetails.ItemClick
        Dim docInfo As frmDocInfo = New frmDocInfo(EventLogItemType.Document, lDocID, Nothing)
        docInfo.ShowDialog(Me)
    End Sub

    Private Sub tbbShowAnnotations_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbShowAnnotations.ItemClick
        Dim annotationLayer As Atalasoft.Annotate.UI.AnnotationUI = ImageControl.imgMain.Annotations.CurrentLayer
        ' Visibility of the current annotation layer follows the toggle button's Down state.
        annotationLayer.Visible = tbbShowAnnotations.Down
    End Sub

    Private Sub tbbDIIncrementDocNum_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDIIncrementDocNum.ItemClick
        ' Stored per user as the string "yes" or "no" under "di_incdoc", taken from the toggle's
        ' state after the click. The next handler stores "di_saverec" the same way.
        SetOptionByUser("di_incdoc", CurrentUser.UserID, IIf(tbbDIIncrementDocNum.Down, "yes", "no"))
    End Sub

    Private Sub tbbDIRememberRecDate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDIRememberRecDate.ItemClick
        SetOptionByUser("di_saverec", CurrentUser.UserID, IIf(tbbDIRememberRecDate.Down, "yes", "no"))
    End Sub

    Private Sub tbbThumbnails_DownChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbThumbnails.DownChanged
        ' Panel2 of splitImaging is shown only while the thumbnails button is down.
        splitImaging.Panel2Collapsed = Not tbbThumbnails.Down
    End Sub

    Private Sub tbbNavFirst_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNavFirst.ItemClick
        ' DoNav is keyed by the strings "NavFirst", "NavPrevious", "NavNext" and "NavLast".
        DoNav("NavFirst")
    End Sub

    Private Sub tbbNavPrev_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNavPrev.ItemClick
        DoNav("NavPrevious")
    End Sub

    Private Sub tbbNavNext_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNavNext.ItemClick
        DoNav("NavNext")
    End Sub

    Private Sub tbbNavLast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNavLast.ItemClick
        DoNav("NavLast")
    End Sub

    Private Sub tbbSaveAndNext_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSaveAndNext.ItemClick
        ' The order matters. The old document's auto-indexing is cleared before the next item
        ' loads. LoadAutoIndexing then reads lDocID as LoadNextWorkflowItem left it. Unlocking,
        ' deselecting the legal, clearing highlights and selecting the main tab all happen before
        ' focus is placed.
        If SaveDoc() Then
            ClearAutoIndexing()
            If LoadNextWorkflowItem() Then
                LoadAutoIndexing(lDocID)
                UnlockDoc()
                SelectLegal(False)
                AutoIndex_Deselected()

                tabSections.SelectedTabPage = tabMain

                ' Focus goes to the field set for the queue the document came from. Any other
                ' source focuses the date picker.
                If OpenedFrom = DocOpenSource.ValidationQueue Then
                    ValidatingSetFocus()

                ElseIf OpenedFrom = DocOpenSource.IndexQueue Then
                    IndexingSetFocus()

                Else
                    ScrollToDate()

                End If
            Else
                ' When there is no next workflow item, the user is told the queue is finished and
                ' the form closes.
                ShowToast("You have reached the end of the queue", 4000)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub ScrollToDate()
        DocumentDatePicker.Focus()
        ' The page and scroll position are reset to page 1, top-left, only when there is no
        ' auto-indexing data. With auto-indexing present, the current view is kept.
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then
            If iCurrentImage <> 1 Then ImageControl_LoadPage(1)
            ImageControl.imgMain.ScrollPosition = New System.Drawing.Point(0, 0)
        End If

    End Sub

    Private Sub cboNavType_EditValueChanged(sender As Object, e As EventArgs) Handles cboNavType.EditValueChanged
        ' The selected navigation type is stored per user under "doc_nav".
        SetOptionByUser("doc_nav", CurrentUser.UserID, cboNavType.EditValue)
    End Sub

    Public Sub LoadLabels()

        ' The list is cleared first, so repeated calls do not add duplicate entries. mLabels is
        ' kept so the click handler can look up the label file by its displayed name.
        blLabels.Strings.Clear()

        mLabels = GetLabelList()
        For Each lbl As NameValuePair In mLabels
            blLabels.Strings.Add(lbl.Name)
        Next

    End Sub

    Private Sub blLabels_ListItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles blLabels.ListItemClick
        Dim lDefinition As New LabelDefinition
        Dim id As Integer = CInt(lDocID)
        If id > 0 Then
            ' The displayed string is also the key into mLabels. Its Value is the label definition
            ' path that gets opened.
            Dim labelName As String = blLabels.Strings(e.Index)
            Dim lbl As NameValuePair = mLabels(labelName)
            lDefinition.Open(lbl.Value)
            lDefinition.PrintDocLabels(id, False, False, Nothing)
        End If
    End Sub

#End Region

#Region "PT55 Report"

    Private Sub tbbPT55Report_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPT55Report.ItemClick
        ' Pending window messages are processed before the options form is shown modelessly.
        System.Windows.Forms.Application.DoEvents()

        Dim RptOptions As New frmPT55ReportOptions
        RptOptions.Show()

    End Sub

    Public Sub OpenPT55()


        Dim RptOptions As New frmPT55Report
        ' Unlike the toolbar handler, this shows the report form modally.
        RptOptions.ShowDialog()

    End Sub
#End Region

#Region "Related Documents"

    Private Sub btnRelatedNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRelatedNew.Click
        ' The related count is refreshed after every add or delete.
        AddRelated()
        ShowRelatedToCount()
    End Sub

    Private Sub btnRelatedDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRelatedDelete.Click
        DeleteRelateTo()
        ShowRelatedToCount()
    End Sub

    Private Sub lvwRelateTo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwRelateTo.SelectedIndexChanged
        ' The edit status and count are always updated. Auto-index highlighting happens only when
        ' auto-indexing data exists and a related item is selected, whose Tag holds a
        ' RelatedDocInfo.
        UpdateRelatedEditStatus()
        ShowRelatedToCount()
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return
        If lvwRelateTo.SelectedItems.Count > 0 Then
            SetListViewSelection(sender)
            AutoIndex_Selected(CType(sender, ListView).Name, CType(lvwRelateTo.SelectedItems(0).Tag, RelatedDocInfo).PrimaryID)
        End If
    End Sub

    Private Sub SetListViewSelection(currentListView As ListView)
        ' The Tag type depends on the list: LegalInfo for lvwLegals, RelatedDocInfo for
        ' lvwRelateTo, and an integer for lvwAssessors. Any other list exits at once and leaves
        ' its colours unchanged. _autoIndexing must not be Nothing here, and the caller shown
        ' returns early when it is.
        For Each item As ListViewItem In currentListView.Items
            Dim id As Integer = 0
            Select Case currentListView.Name
                Case "lvwLegals"
                    Dim info As LegalInfo = item.Tag
                    id = info.LegalID
                Case "lvwRelateTo"
                    Dim info As RelatedDocInfo = item.Tag
                    id = info.PrimaryID
                Case "lvwAssessors"
                    id = CInt(item.Tag)
                Case Else
                    Exit For
            End Select

            ' Items that have an auto-index entry are lime when selected in the focused list, and
            ' light yellow otherwise. Items without an entry are reset to white with black text.
            If _autoIndexing.Any(Function(w) w.AutoIndexFieldEntry.FieldEntryID = id) Then
                If item.Selected And currentListView.Focused Then
                    item.BackColor = Color.Lime
                Else
                    item.BackColor = Color.FromArgb(255, 255, 150)
                End If
            Else
                item.BackColor = Color.White
                item.ForeColor = Color.Black
            End If

        Next
    End Sub

    Private Sub btnMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMap.Click
        Dim parcelNum As String
        Dim strBuildURL As String = Trim(GetOption("prowest_url"))
        ' An empty "prowest_url" option stops the action with a warning.
        If Trim(strBuildURL & "") = "" Then
            MessageBox.Show("No GIS URL path has been set up in global options.", "URL path not set", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The map opens only when exactly one assessor number is selected. Every "[parcelNumber]"
        ' in the template is replaced with the trimmed item text. For example, a selected item "
        ' 123-45 " turns "…id=[parcelNumber]" into "…id=123-45", which Process.Start hands to the
        ' system's default handler.
        If lvwAssessors.SelectedItems.Count = 1 Then
            For Each item As ListViewItem In lvwAssessors.SelectedItems
                parcelNum = Trim(item.Text)
                strBuildURL = strBuildURL.Replace("[parcelNumber]", parcelNum)
                Exit For
            Next
            Process.Start(strBuildURL)
        End If
    End Sub

    Private Sub txtClasses_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClasses.MouseHover
        ' The tooltip shows the box's full text, refreshed on each hover.
        txtClasses.Enabled = True
        autoIndexTooltip.SetToolTip(Me.txtClasses, txtClasses.Text)
    End Sub

    Private Sub btnRelatedEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedEdit.Click
        EditSelectedRelated()
    End Sub
#End Region

    Private Sub cboCity_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCity.KeyDown
        ' Enter moves focus to the next field. Setting Handled stops the control's own Enter
        ' handling.
        If e.KeyCode = Keys.Enter Then
            cboSubdiv.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCustom1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Hidden custom fields are skipped, and focus jumps straight to the legal notes.
            If txtCustom2.Visible Then
                txtCustom2.Focus()
            Else
                txtLegalNotes.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCustom2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCustom3.Visible Then
                txtCustom3.Focus()
            Else
                txtLegalNotes.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCustom3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLegalNotes.Focus()
            e.Handled = True
        End If
    End Sub

#Region "Image Control Events"

    ''' <summary>
    ''' Annotations changed the current image, so update the status accordingly.
    ''' </summary>
    Private Sub ImageControl_AnnotationsChanged() Handles ImageControl.AnnotationsChanged

        ' The page row is matched with Val on the string form of "Page", so a null cell reads as
        ' 0. Only the first matching row changes. A row already marked "new" keeps that status
        ' rather than becoming "changed".
        For Each row As DataRow In Me.dtImages.Rows
            If Val(row("Page") & "") = Me.iCurrentImage Then
                If row("Status") <> "new" Then
                    row("Status") = "changed"
                End If
                Exit For
            End If
        Next

    End Sub

    Private Sub ImageControl_DeletePage() Handles ImageControl.DeletePage
        DeleteImage(Me.iCurrentImage)
    End Sub

    Private Sub ImageControl_DocNumberRequest(ByRef docNumber As String) Handles ImageControl.DocNumberRequest
        ' The value is returned through the ByRef parameter, read from the document ID box at the
        ' moment of the request.
        docNumber = txtDocID.Text
    End Sub

    Private Sub ImageControl_ImageRotated(rotation As Integer, Optional isRedo As Boolean = False) Handles ImageControl.ImageRotated
        ' _imageRotated keeps each page's total turn modulo 360. For example, 270 followed by 180
        ' gives 450 Mod 360 = 90. Nothing is recorded while _subdueAnnotationRotation is set.
        If _subdueAnnotationRotation Then Return
        If Not _imageRotated.ContainsKey(iCurrentImage) Then _imageRotated.Add(iCurrentImage, 0)
        _imageRotated(iCurrentImage) = (_imageRotated(iCurrentImage) + rotation) Mod 360
        Dim oldRec As RectangleAnnotation
        Dim newRec As RectangleAnnotation
        For x As Integer = 0 To _autoIndexingSelections.Values.Count - 1
            For z As Integer = 0 To _autoIndexingSelections.Values(x).Count - 1
                oldRec = _autoIndexingSelections.Values(x)(z)
                ' A rotation of 0 is replaced by the page's stored total. The replacement persists
                ' for every remaining rectangle in the loop.
                If rotation = 0 Then
                    rotation = _imageRotated(Me.iCurrentImage)
                End If
                oldRec.Translucent = False
                oldRec.Rotate(rotation)
                ' Each selection rectangle is rebuilt with width and height swapped, the same
                ' fill, and an outline in the fill colour. Size and location are read after
                ' oldRec.Rotate. For example, a reported location of (100,50) and size 40x20 with
                ' rotation 90 gives size 20x40 at (80,50).
                newRec = New RectangleAnnotation()
                newRec.Fill = oldRec.Fill
                newRec.Outline = New AnnotationPen(oldRec.Fill.Color)
                newRec.Size = New SizeF(oldRec.Size.Height, oldRec.Size.Width)
                If rotation = 90 Then
                    newRec.Location = New PointF(oldRec.Location.X - oldRec.Size.Height, oldRec.Location.Y)
                Else
                    newRec.Location = New PointF(oldRec.Location.X, oldRec.Location.Y - oldRec.Size.Width)
                End If
                newRec.Translucent = True
                ' The new rectangle replaces the old one both in annotation layer 0 and in
                ' _autoIndexingSelections, so later lookups find the rebuilt rectangle.
                ImageControl.imgMain.Annotations.Layers(0).Items.Remove(oldRec)
                ImageControl.imgMain.Annotations.Layers(0).Items().Add(newRec)
                oldRec = Nothing
                _autoIndexingSelections.Values(x)(z) = newRec
            Next
        Next
    End Sub

    Private Sub UndoRotation(rotation As Integer)
        Dim rotate As Atalasoft.Annotate.DocumentRotation = Atalasoft.Annotate.DocumentRotation.Rotate90
        ' The remaining angle 360 - rotation picks the reverse turn. For example, 90 gives 270,
        ' which maps to Rotate270. Any remaining angle other than 180 or 270 falls back to
        ' Rotate90.
        If (360 - rotation) = 180 Then
            rotate = Atalasoft.Annotate.DocumentRotation.Rotate180
        ElseIf (360 - rotation) = 270 Then
            rotate = Atalasoft.Annotate.DocumentRotation.Rotate270
        End If
        ImageControl.imgMain.RotateDocument(rotate)
    End Sub

    Private Sub RedoRotation(rotation As Integer)
        ImageControl.RotateImage(rotation)
    End Sub

    Private Sub ImageControl_InsertAfter() Handles ImageControl.InsertAfter
        InsertAfter()
    End Sub

    Private Sub ImageControl_InsertBefore() Handles ImageControl.InsertBefore
        InsertBefore()
    End Sub

    Private Sub ImageControl_LoadNextPage() Handles ImageControl.LoadNextPage
        LoadImage(iCurrentImage + 1, False, True)
    End Sub

    Private Sub ImageControl_LoadPage(page As Integer) Handles ImageControl.LoadPage
        ' Only pages 1 through iTotalImages are loaded. Out-of-range requests such as 0 or past
        ' the last page just refresh the current image state.
        If page <= Me.iTotalImages And page > 0 Then
            LoadImage(page, False, False)
        Else
            UpdateCurrentImage()
        End If
    End Sub

    Private Sub ImageControl_LoadPreviousPage() Handles ImageControl.LoadPreviousPage
        LoadImage(Me.iCurrentImage - 1, False, True)
    End Sub

    Private Sub ImageControl_ReleasedByRequest(ByRef releasedBy As String) Handles ImageControl.ReleasedByRequest
        releasedBy = txtReleasedBy.Text
    End Sub

    Private Sub ImageControl_ReplacePage() Handles ImageControl.ReplacePage
        ReplaceImage()
    End Sub

    Private Sub ImageControl_SaveTempPage() Handles ImageControl.SaveTempPage
        ' Temporary saves and image-type changes are ignored while the document is locked.
        If IsUnlocked Then
            SaveTempImage(iCurrentImage, True)
        End If
    End Sub

    Private Sub ImageControl_SetImageType(type As Integer) Handles ImageControl.SetImageType
        If IsUnlocked Then
            SetImageType(type)
        End If
    End Sub

#End Region

#Region "Detached image viewer"

    Public Sub DetachImageViewer()
        ' If a detached window already exists, it is shown again with its saved window settings
        ' rather than replaced.
        If _viewerDetached And _viewerForm IsNot Nothing Then
            _viewerForm.Show()
            _viewerForm.MyWindowSaver.LoadSettings()
            Return
        End If
        ' Panel1, which hosts the viewer when attached, is collapsed, and the thumbnails toggle is
        ' disabled while detached. Adding ImageControl to the new form's Controls moves it out of
        ' the split panel. UserClosingForm is wired so closing the window reattaches the viewer.
        splitImaging.Panel2Collapsed = False
        splitImaging.Panel1Collapsed = True
        tbbThumbnails.Enabled = False

        _viewerForm = New frmDetachedImage()
        AddHandler _viewerForm.UserClosingForm, AddressOf UserClosingViewer
        _viewerForm.Controls.Add(ImageControl)
        _viewerForm.Show(Me)
        _viewerDetached = True
        ' The detached state is mirrored on the main form.
        CType(MainForm, frmMain).DocImageViewerDetached = _viewerDetached
    End Sub

    Public Sub UserClosingViewer()
        If _viewerDetached Then
            AttachImageViewer()
        End If
    End Sub

    Public Sub AttachImageViewer()
        ' canViewValidation is always True, so the thumbnails toggle is enabled exactly when
        ' _viewValidatedImage is set.
        Dim canViewValidation As Boolean = True
        splitImaging.Panel1.Controls.Add(ImageControl)
        splitImaging.Panel2Collapsed = True
        splitImaging.Panel1Collapsed = False
        tbbThumbnails.Enabled = (canViewValidation And _viewValidatedImage)
        ' The flag is cleared before the window closes. If closing raises UserClosingForm,
        ' UserClosingViewer then sees False and does not reattach a second time.
        _viewerDetached = False
        CType(MainForm, frmMain).DocImageViewerDetached = _viewerDetached

        If _viewerForm IsNot Nothing Then
            _viewerForm.Close()
        End If
    End Sub

    Public Sub HideDetachedViewer()
        ' The window is hidden, not closed, so DetachImageViewer's first branch can show it again.
        ' _viewerForm must already exist.
        _viewerForm.Visible = False
    End Sub

    Private Sub tbbDetachViewer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDetachViewer.ItemClick
        If _viewerDetached Then
            AttachImageViewer()
        Else
            DetachImageViewer()
        End If
    End Sub

    Private Sub lvwRelateFrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwRelateFrom.SelectedIndexChanged
        ShowRelatedFromCount()
    End Sub

#End Region

    Private Sub btnEditAssessor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditAssessor.Click
        ' The same button switches between starting and cancelling an assessor-number edit.
        If bEditingAssessorNumber Then
            CancelAssessorNumberEdit()
        Else
            EditSelectedAssessorNumber()
        End If
    End Sub

    Private Sub btnSubdivisionInfo_Click(sender As Object, e As EventArgs) Handles btnSubdivisionInfo.Click
        Dim unitForm As New frmSubdivisionUnits
        ' A DBNull selection means no subdivision is chosen. Otherwise the units form opens
        ' modelessly and read-only for that subdivision.
        If Not IsDBNull(cboSubdiv.SelectedValue) Then
            unitForm.SubID = cboSubdiv.SelectedValue
            unitForm.txtSubName.Text = cboSubdiv.Text
            unitForm.EditMode = False
            unitForm.bReadOnly = True
            unitForm.Show()
        Else
            MessageBox.Show("Please select a subdivision")
        End If

    End Sub

    Private Sub pleGrantors_RowSelected(ByVal partyId As Integer) Handles pleGrantors.RowSelected
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return

        ' Selecting the same party row again does nothing. Highlights are redrawn only when the
        ' field or party id differs from the last selection.
        If _currentAutoIndexField <> "pleGrantors" Or _currentAutoIndexId <> partyId.ToString() Then
            _currentAutoIndexField = "pleGrantors"
            _currentAutoIndexId = partyId
            AutoIndex_Selected("pleGrantors", partyId)
        End If
    End Sub

    Private Sub pleGrantors_RowLostFocus() Handles pleGrantors.RowLostFocus
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return
        ' Resetting the field to "" and the id to -1 makes the next row selection redraw the
        ' highlights, even for the same party.
        _currentAutoIndexField = ""
        _currentAutoIndexId = -1
        AutoIndex_Deselected()
    End Sub

    Private Sub pleGrantees_RowLostFocus() Handles pleGrantees.RowLostFocus
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return
        _currentAutoIndexField = ""
        _currentAutoIndexId = -1
        AutoIndex_Deselected()
    End Sub

    Private Sub pleGrantees_RowSelected(ByVal partyId As Integer) Handles pleGrantees.RowSelected
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return

        If _currentAutoIndexField <> "pleGrantees" Or _currentAutoIndexId <> partyId.ToString() Then
            _currentAutoIndexField = "pleGrantees"
            _currentAutoIndexId = partyId
            AutoIndex_Selected("pleGrantees", partyId)
        End If
    End Sub

    Public Sub AutoIndex_Selected(controlName As String, itemId As Integer)
        If _autoIndexing Is Nothing OrElse _autoIndexing.Count = 0 Then Return
        ' Earlier highlights are cleared first. Every entry bound to controlName whose field entry
        ' id equals itemId is then highlighted, before the related backgrounds and tooltips are
        ' added.
        AutoIndex_Deselected()
        Dim lst = _autoIndexing.Where(Function(w) w.AutoIndexFieldEntry.AutoIndexField.BoundControlName = controlName And w.AutoIndexFieldEntry.FieldEntry.FieldEntryID = itemId)
        For Each ee In lst
            HighlightAutoIndex(ee.AutoIndexFieldEntry.FieldEntryID)
        Next
        AddAutoIndexingBackgroundsAndTooltips(itemId, controlName)
    End Sub

    Private Sub AutoIndex_Selected(sender As System.Object, e As System.EventArgs)
        AutoIndex_Deselected()
        ' This overload has an event-handler signature and matches entries by the sender's Tag
        ' converted to an integer. It paints the sender lime, the same colour SetListViewSelection
        ' uses for a focused selection.
        Dim lst = _autoIndexing.Where(Function(w) w.AutoIndexFieldEntry.FieldEntryID = CInt(sender.Tag)).ToList()
        sender.BackColor = Color.Lime
        For Each ee In lst
            HighlightAutoIndex(ee.AutoIndexFieldEntry.FieldEntryID)
        Next
    End Sub

    Private Sub AutoIndex_Deselected(sender As System.Object, e As System.EventArgs)
        Dim stringPrev As String
        ' The DateEdit's text is captured before the parameterless AutoIndex_Deselected runs and
        ' written back afterwards, so that call leaves the date text as it was. The control goes
        ' back to the light yellow used for fields with auto-index entries.
        If TypeOf sender Is DevExpress.XtraEditors.DateEdit Then
            stringPrev = CType(sender, DevExpress.XtraEditors.DateEdit).Text
        End If
        CType(sender, Control).BackColor = Color.FromArgb(255, 255, 150)
        AutoIndex_Deselected()
        If TypeOf sender Is DevExpress.XtraEditors.DateEdit Then
            CType(CType(sender, DevExpress.XtraEditors.DateEdit), DevExpress.XtraEditors.TextEdit).Text = stringPrev
        End If
    End Sub

End Class
