' Drives the document form's image viewer, legal-description fields, toolbar state and
' related-document release marks. LoadImage finds the page's row in dtImages, loads that file or a
' not-found placeholder, restores annotations kept as XMP text in the row, then syncs the
' thumbnail list and highlights. UpdateTools works out toolbar enablement and visibility from
' IsUnlocked, the new-document and workflow flags and the user's rights, so it needs rerunning
' after any of those change. Field handlers tidy input on Leave and move focus on Enter;
' consideration is also checked against the validator's rekeyed value. Partial and full release
' marks on a related document exclude each other, and each change is written back to the item's
' Tag.
Imports System.IO
Imports System.Windows.Threading
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System.Text
Imports System.Globalization
Imports DevExpress.XtraBars
Imports Atalasoft.Imaging.Barcoding.Reading
Imports BrateNo.LegalUtil
Imports DocuProUtilities

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    Public Sub LoadImage(iPage As Integer, Optional NoCache As Boolean = False, Optional doHighlights As Boolean = True)
        Dim sImagePath As String
        Dim annData() As Byte
        Dim bHasAnnotations As Boolean = False
        Dim enc As New UTF8Encoding
        ClearHighlights()

        ' Caches the outgoing page's annotations under iCurrentImage, which still names the old
        ' page at this point, because the layer is cleared below; NoCache skips this so those
        ' annotations are dropped.
        If ImageControl.imgMain.Annotations.CurrentLayer.Items.Count > 0 And Not NoCache Then
            CacheCurrentAnnotations(iCurrentImage)
        End If

        ' Paging wraps: with 5 pages, a request for page 0 shows page 5 and a request for page 6
        ' shows page 1.
        If iPage = 0 Then
            iPage = iTotalImages
        ElseIf iPage > iTotalImages Then
            iPage = 1
        End If

        ' A page still outside 1 to iTotalImages, as when there are no pages, loads nothing, but
        ' highlighting and the scroll reset below still run.
        If iPage > 0 And iPage <= iTotalImages Then
            For Each dr As DataRow In dtImages.Rows
                ' The first row whose Page column matches wins; Val reads the column as a number.
                If Val(dr("Page")) = iPage Then
                    sImagePath = dr("Path") & "\" & dr("Filename")
                    ' Appending an empty string turns a DBNull XMPData column into an empty
                    ' string, so rows without annotations skip the block.
                    Dim sXmp As String = dr("XMPData") & ""
                    If sXmp <> "" Then
                        ' The header marker is removed and the bytes are filtered through
                        ' IsAnnotationByte before being handed to the XMP loader.
                        sXmp = sXmp.Replace("OTG_ANNOTATIONS_HEAD", "")
                        annData = enc.GetBytes(sXmp)
                        annData = annData.Where(New Func(Of Byte, Boolean)(AddressOf IsAnnotationByte)).ToArray
                        bHasAnnotations = True
                    End If
                    Exit For
                End If
            Next

            ' When no row matched, sImagePath stays Nothing; File.Exists returns False for
            ' Nothing, so the placeholder branch runs.
            If File.Exists(sImagePath) Then
                ImageControl.imgMain.Image = SafeLoadImage(sImagePath)
                iCurrentImage = iPage
                ' Resetting to layer 0 and clearing it stops the previous page's annotations from
                ' showing on a page that has none stored.
                ImageControl.imgMain.Annotations.CurrentLayer = ImageControl.imgMain.Annotations.Layers(0)
                ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
                If bHasAnnotations Then
                    ' Layers are cleared so the loaded XMP replaces them rather than adding to
                    ' them; the checks after the load guarantee a layer and a CurrentLayer, which
                    ' the lines below use.
                    ImageControl.imgMain.Annotations.Layers.Clear()
                    ImageControl.imgMain.Annotations.Load(annData, AnnotationDataFormat.Xmp)
                    If ImageControl.imgMain.Annotations.Layers.Count = 0 Then
                        ImageControl.imgMain.Annotations.Layers.Add(New LayerAnnotation)
                    End If
                    If ImageControl.imgMain.Annotations.CurrentLayer Is Nothing Then
                        ImageControl.imgMain.Annotations.CurrentLayer = ImageControl.imgMain.Annotations.Layers(0)
                    End If
                    ImageControl.SetRedactionViewMode(ImageControl.ShowTransparentRedactions)
                    ImageControl.imgMain.Annotations.CurrentLayer.Visible = tbbShowAnnotations.Down
                End If
                UpdateCurrentImage()
                ImageControl.ZoomImage()
                ' Thumbnails are zero-based, so page 3 is item 2; the count check covers a
                ' thumbnail list shorter than the page count.
                If tvThumbs.Items.Count >= iPage Then
                    tvThumbs.Items(iPage - 1).Selected = True
                    tvThumbs.EnsureVisible(iPage - 1)
                End If
            Else
                ' The placeholder is shown at 100% zoom, centred, and iCurrentImage still moves to
                ' the page so navigation and highlighting continue from it.
                ImageControl.imgMain.Image = AtalaImage.FromBitmap(GetImageNotFound(sImagePath))
                ImageControl.imgMain.AutoZoom = AutoZoomMode.None
                ImageControl.imgMain.Centered = True
                ImageControl.imgMain.Zoom = 1
                iCurrentImage = iPage
                UpdateCurrentImage()
                If tvThumbs.Items.Count >= iPage Then
                    tvThumbs.Items(iPage - 1).Selected = True
                    tvThumbs.EnsureVisible(iPage - 1)
                End If
            End If
        End If

        ' Highlighting uses iCurrentImage, which stays on the previous page when the request was
        ' out of range.
        If doHighlights Then
            HighlightImage(iCurrentImage, True)
        End If
        ImageControl.imgMain.ScrollPosition = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Returns True only when an ImageTypes row with this ID exists and its Private flag is set; an
    ''' unknown ID gives False.
    ''' </summary>
    Public Function IsPrivateType(imageTypeID As Integer) As Boolean
        Dim dc As New ServerDataDC
        Dim q = From t In dc.ImageTypes Where t.ImageTypeID = imageTypeID
        If q.Any AndAlso q.First.[Private] Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Draws on the image passed in and returns that same instance, so the caller's image is
    ''' changed.
    ''' </summary>
    Public Function WatermarkImage(img As AtalaImage) As AtalaImage
        Dim dHeight, dDiagonal, dAngle, dWidth As Decimal
        Dim g As Graphics
        dWidth = img.Width
        dHeight = img.Height
        dDiagonal = Math.Sqrt(dWidth * dWidth + dHeight * dHeight)
        ' The angle is asin(height / diagonal) in degrees; a 3000 x 4000 image gives a diagonal of
        ' 5000 and about 53.13 degrees.
        dAngle = Math.Asin(dHeight / dDiagonal)
        dAngle = dAngle * (180 / Math.PI)
        g = img.GetGraphics()
        ' Moving the origin to the bottom-left corner and rotating counterclockwise by the
        ' diagonal angle makes the text run from that corner toward the top-right.
        g.TranslateTransform(0, CSng(dHeight))
        g.RotateTransform(-CSng(dAngle))
        Using fnt As New Font("Arial", 1, FontStyle.Bold, GraphicsUnit.Inch)
            g.DrawString("TEST WATERMARK", fnt, Brushes.Silver, 0, 0)
        End Using
        g.Dispose()
        Return img
    End Function

    Private Sub linkViewReceipt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkViewReceipt.LinkClicked
        ' A receipt ID of zero or less means the document has no receipt to open.
        If iReceiptID > 0 Then
            OpenReceipt(iReceiptID)
        End If
    End Sub

    Private Sub txtLot_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLot.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLotEnd.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving the lot field with the end field empty copies the lot into sEnd and fills the end
    ''' field with sEnd only when RangeIsValid accepts it; clearing the lot also clears the end.
    ''' </summary>
    Private Sub txtLot_Leave(sender As Object, e As EventArgs) Handles txtLot.Leave
        If Not txtLot.Text = "" Then
            If txtLotEnd.Text = "" Then
                Dim sEnd As String = txtLot.Text
                Dim rangeUtil As New Util
                If rangeUtil.RangeIsValid(txtLot.Text, sEnd) Then
                    txtLotEnd.Text = sEnd
                End If
            End If
        Else
            txtLotEnd.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter skips to the first custom field when it is shown, otherwise to the legal notes.
    ''' </summary>
    Private Sub txtLegal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLegal.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCustom1.Visible Then
                txtCustom1.Focus()
            Else
                txtLegalNotes.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtLegal_TextChanged(sender As Object, e As EventArgs) Handles txtLegal.TextChanged
        ' Keeps lglGrid's value mirrored to the legal text on every keystroke.
        lglGrid.Value = txtLegal.Text
    End Sub

    Public Sub UpdateTools()
        ' bLocked is True while the document is locked;
        ' unlock, department change, delete and the PT55 report depend on it.
        Dim bLocked As Boolean = Not IsUnlocked
        ' BeginUpdate batches the bar changes below; any error from EndUpdate is swallowed so the
        ' image-control tools are still updated.
        BarManager1.BeginUpdate()
        tbbUnlock.Enabled = bLocked
        tbbSave.Enabled = Not bLocked
        tbbSaveAndNew.Enabled = bIsNewDoc
        tbbCancel.Enabled = Not bLocked
        tbbChangeDepartment.Enabled = bLocked And CurrentUser.HasRights("doc_mod_dept")
        ' Copying fields is blocked while locked and whenever the form was opened from the
        ' validation queue.
        tbbCopyFields.Enabled = Not (bLocked Or (OpenedFrom = DocOpenSource.ValidationQueue))
        tbbDeleteDoc.Enabled = bLocked And CurrentUser.HasRights("doc_delete")
        tbbScan.Enabled = Not bLocked
        tbbScanMenu.Enabled = Not bLocked
        tbbViewDetails.Enabled = CurrentUser.HasRights("doc_view_details")
        mnuDirectIndexing.Enabled = bIsNewDoc
        ' Manual document-number increment is offered only when automatic numbering is off.
        tbbDIIncrementDocNum.Enabled = Not UseAutoDocNumber()
        tbbPT55Report.Enabled = bLocked AndAlso CurrentUser.HasRights("rep_re_transfer")
        tbbShowAnnotations.Enabled = CurrentUser.HasRights("hide_ann")
        tbbEmail.Enabled = CurrentUser.HasRights("email_images") And _viewValidatedImage
        tbbLabels.Enabled = CurrentUser.HasRights("print_doc_labels")
        tbbSaveAndNew.Visibility = IIf(bIsNewDoc, BarItemVisibility.Always, BarItemVisibility.Never)
        tbbSaveAndNext.Visibility = IIf(FromWorkflow, BarItemVisibility.Always, BarItemVisibility.Never)

        ' The four navigation buttons and the navigation-type combo share one visibility, hidden
        ' when the form was opened from a workflow.
        tbbNavFirst.Visibility = IIf(FromWorkflow = False, BarItemVisibility.Always, BarItemVisibility.Never)
        tbbNavPrev.Visibility = tbbNavFirst.Visibility
        tbbNavNext.Visibility = tbbNavFirst.Visibility
        tbbNavLast.Visibility = tbbNavFirst.Visibility
        cboNavType.Visibility = tbbNavFirst.Visibility

        tbbPT55Report.Visibility = IIf(GetOption("office_state") = "SD", BarItemVisibility.Always, BarItemVisibility.Never)

        ' New and workflow documents close after saving, so the caption says so; the doubled
        ' ampersand shows as one.
        tbbSave.Caption = IIf(bIsNewDoc Or FromWorkflow, "Save && Close", "Save")
        tbbThumbnails.Down = Not splitImaging.Panel2Collapsed
        tbbEmail.Visibility = IIf(IsLicensedFor("DX"), BarItemVisibility.Always, BarItemVisibility.Never)

        Try
            BarManager1.EndUpdate()
        Catch ex As Exception
            'ignore
        End Try
        Dim bUnlockState As Boolean = IsUnlocked
        ImageControl.UpdateTools(bUnlockState)
        ImageControl.tsbSelect.Enabled = bUnlockState
        ImageControl.tsbRedact.Enabled = bUnlockState
        ImageControl.tsbTextAnn.Enabled = bUnlockState
        ImageControl.tsbDeskew.Enabled = bUnlockState
        ImageControl.tsbDespeckle.Enabled = bUnlockState
        ImageControl.tsbRemoveBorders.Enabled = bUnlockState
        ' A validated document, shown by a non-empty validated date, also needs the
        ' validated-image right before its images can be deleted; the replace check below follows
        ' the same rule.
        If (CurrentUser.HasRights("doc_delete_images") = False) Or
            ((ValidatedDatePicker.Text <> "") And (CurrentUser.HasRights("doc_delete_val_images") = False)) Then
            ImageControl.miImagePopDeleteImage.Enabled = False
        End If

        If (CurrentUser.HasRights("doc_replace_images") = False) Or
            ((ValidatedDatePicker.Text <> "") And (CurrentUser.HasRights("doc_replace_val_images") = False)) Then
            ImageControl.miImagePopReplace.Enabled = False
        End If

        Dim frmM As frmMain
        ' MdiParent is Nothing when the form is not an MDI child; otherwise the search navigation
        ' shows only for documents opened from a search.
        frmM = CType(Me.MdiParent, frmMain)
        If frmM IsNot Nothing Then
            frmM.ShowSearchNav(OpenedFrom = DocOpenSource.Search)
        End If
    End Sub

    Private Sub txtBlock_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBlock.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTwp.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtBlock_Leave(sender As Object, e As EventArgs) Handles txtBlock.Leave
    End Sub

    ''' <summary>
    ''' Autocomplete is switched off while the list is dropped down.
    ''' </summary>
    Private Sub cboCity_DropDown(sender As Object, e As EventArgs) Handles cboCity.DropDown
        cboCity.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    ''' <summary>
    ''' Both this and SelectionChangeCommitted reload subdivisions, so one user pick can reload them
    ''' twice.
    ''' </summary>
    Private Sub cboCity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCity.SelectedIndexChanged
        LoadSubdivisions()
    End Sub

    Private Sub cboCity_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboCity.SelectionChangeCommitted
        LoadSubdivisions()
    End Sub

    Private Sub txtLotEnd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLotEnd.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBlock.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An end lot that does not form a valid range with the start lot is cleared with a beep.
    ''' </summary>
    Private Sub txtLotEnd_Leave(sender As Object, e As EventArgs) Handles txtLotEnd.Leave
        If Not txtLotEnd.Text = "" Then
            Dim rangeUtil As New Util

            If Not rangeUtil.RangeIsValid(txtLot.Text, txtLotEnd.Text) Then
                txtLotEnd.Text = ""
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numeric text is reformatted in the current culture's currency format, for example 1500
    ''' becoming $1,500.00 in US English; anything else is blanked.
    ''' </summary>
    Private Sub txtConsideration_Leave(sender As Object, e As EventArgs) Handles txtConsideration.Leave
        If IsNumeric(txtConsideration.Text) Then
            txtConsideration.Text = Format(CDbl(txtConsideration.Text), "Currency")
        Else
            txtConsideration.Text = ""
        End If
        If (OpenedFrom = DocOpenSource.ValidationQueue) And (mValidator Is Nothing = False) Then
            If mValidator.RekeyFields.ContainsKey("consider") Then
                Dim vi As DocValidator.ValidationInfo = mValidator.RekeyFields("consider")
                Dim nConsidertext As Nullable(Of Decimal)
                If txtConsideration.Text = "" Then
                    nConsidertext = Nothing
                Else
                    ' The text is now currency-formatted, so it is parsed back with
                    ' NumberStyles.Currency to compare with the validator's value.
                    nConsidertext = Decimal.Parse(txtConsideration.Text, NumberStyles.Currency)
                End If
                Dim cons As Nullable(Of Decimal) = mValidator.Consideration
                ' Comparing nullables with <> gives Nothing when either side is Nothing, which If
                ' treats as False; the HasValue test catches that case, so a blank entry against a
                ' stored 1500 still prompts.
                If (nConsidertext <> cons) Or (cons.HasValue <> nConsidertext.HasValue) Then
                    Dim frmV As New frmValidate
                    frmV.OldValue = Format(mValidator.Consideration, "Currency")
                    frmV.NewValue = txtConsideration.Text
                    ' On OK the dialog's chosen value is kept and the field is marked valid; on
                    ' Cancel focus returns to the field; the ValidationInfo is stored back either
                    ' way.
                    If frmV.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' use the new value as is
                        txtConsideration.Text = frmV.SelectedValue

                        txtConsideration.BackColor = Color.Empty
                        vi.Overridden = frmV.Override
                        vi.Valid = True
                    Else
                        txtConsideration.Focus()
                    End If
                    mValidator.RekeyFields("consider") = vi
                Else
                    vi.Valid = True
                    txtConsideration.BackColor = Color.Empty
                End If

            End If
        End If
    End Sub

    Private Sub btnLegalDelete_Click(sender As Object, e As EventArgs) Handles btnLegalDelete.Click
        DeleteLegal()
    End Sub

    ''' <summary>
    ''' For each selected legal, a saved one (ID above zero) is recorded in _removedLegals, and
    ''' every legal sorted after it moves up one; deleting sort 2 of 1, 2, 3 turns 3 into 2.
    ''' </summary>
    Public Sub DeleteLegal()
        Cursor = Cursors.WaitCursor

        lvwLegals.BeginUpdate()
        For Each li As ListViewItem In lvwLegals.SelectedItems
            Dim legalDeleted As LegalInfo = CType(li.Tag, LegalInfo)

            If legalDeleted.LegalID > 0 Then
                _removedLegals.Add(legalDeleted.LegalID)
            End If

            For Each litem As ListViewItem In lvwLegals.Items
                Dim legalSort As LegalInfo = CType(litem.Tag, LegalInfo)

                If legalSort.Sort > legalDeleted.Sort Then
                    legalSort.Sort -= 1
                    UpdateLegal(legalSort, litem, False)
                End If
            Next

            lvwLegals.Items.Remove(li)
        Next
        lvwLegals.EndUpdate()

        Cursor = Cursors.Default

        ' The count is refreshed, and child formatting is removed once the list is empty.
        UpdateLegalCount()
        If lvwLegals.Items.Count = 0 Then
            RemoveChildFormatting("lvwLegals")
        End If
    End Sub

    Private Sub txtSec_EnabledChanged(sender As Object, e As EventArgs) Handles txtSec.EnabledChanged
        ToggleGovernmentLotSearch()
    End Sub

    ''' <summary>
    ''' The government-lot button appears only when section is enabled, all three fields are filled,
    ''' township is enabled and GovernmentLots has a matching parcel; section shrinks from 70 to 43
    ''' pixels to make room.
    ''' </summary>
    Private Sub ToggleGovernmentLotSearch()
        If (Not txtSec.Enabled = True) Or (txtSec.Text = "") Or (txtTwp.Text = "") Or (txtRge.Text = "") Then
            SearchGovernmentLotsButton.Visible = False
            txtSec.Width = 70
        Else
            ' When the first label reads "Section:" the boxes hold values in the other order, so
            ' section, township and range are read from swapped fields; padding and CInt turn "07"
            ' and "7" both into "7".
            Dim nSec As String = CInt(StripChars((If(lblTRS1.Text = "Section:", txtRge.Text, txtTwp.Text)).PadLeft(3, "0")))
            Dim nTwp As String = CInt(StripChars(If(lblTRS1.Text = "Section:", txtTwp.Text, txtSec.Text)).PadLeft(2, "0"))
            Dim nRge As String = CInt(StripChars(If(lblTRS1.Text = "Section:", txtSec.Text, txtRge.Text)).PadLeft(3, "0"))
            Dim l = From t In GovernmentLots Where t.Parcel_Section = nSec And t.Parcel_Township = nTwp And t.Parcel_Range = nRge
            If (l.Any) And txtTwp.Enabled Then
                SearchGovernmentLotsButton.Visible = True
                txtSec.Width = 43
            Else
                SearchGovernmentLotsButton.Visible = False
                txtSec.Width = 70
            End If
        End If

    End Sub

    Private Sub txtSec_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSec.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLegal.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtSec_Leave(sender As Object, e As EventArgs) Handles txtSec.Leave
        ' In metes mode the text is left as typed; otherwise it is formatted as a range when
        ' bUseSTR is set, since the boxes then hold values in that order, or as a section.
        If bMetesMode = False Then
            Dim sec As String
            If bUseSTR = True Then
                sec = FormatRge(txtSec.Text)
            Else
                sec = FormatSection(txtSec.Text)
            End If
            txtSec.Text = sec
        End If
    End Sub

    ''' <summary>
    ''' Sums the document's non-void Charge transactions; with no rows the SUM is null, and Val
    ''' turns the empty text into 0.
    ''' </summary>
    Function TotalCharges() As Double
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        Dim sSQL As String = "SELECT SUM(Amount) AS ItemBalance FROM Transactions WHERE DocumentID = " & lDocID & " AND PaymentType = 'Charge' AND Void = <FALSE />"
        cmd.CommandText = SQLCompat(sSQL)

        TotalCharges = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
    End Function

    ''' <summary>
    ''' Sums every non-void positive amount for the document, whatever its payment type; no rows
    ''' gives 0.
    ''' </summary>
    Function AmountPaid() As Double
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        Dim sSQL As String = "SELECT SUM(Amount) AS ItemBalance FROM Transactions WHERE DocumentID = " & lDocID & " AND Amount > 0" & " AND Void = <FALSE />"
        cmd.CommandText = SQLCompat(sSQL)

        AmountPaid = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Function

    ''' <summary>
    ''' The return address changes only when the dialog returns OK; the dialog is disposed either
    ''' way.
    ''' </summary>
    Private Sub btnEditReturnTo_Click(sender As Object, e As EventArgs) Handles btnEditReturnTo.Click
        Dim frm As New frmReturnTo
        frm.Address = mReturnTo
        frm.Owner = Me
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            mReturnTo = frm.Address
            lblReturnTo.Text = FormatAddress(mReturnTo)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Toggles partial release for a single selected document; switching it on first clears any
    ''' full release, keeping the two marks exclusive.
    ''' </summary>
    Private Sub miRelatedPartialRelease_Click(sender As Object, e As EventArgs) Handles miRelatedPartialRelease.Click
        If lvwRelateTo.SelectedItems.Count = 1 Then
            Dim li As ListViewItem = lvwRelateTo.SelectedItems(0)
            If miRelatedPartialRelease.Checked Then
                ClearPartialRelease(li)
                miRelatedPartialRelease.Checked = False
            Else
                If miRelatedFullRelease.Checked Then
                    miRelatedFullRelease.Checked = False
                    ClearFullRelease(li)
                End If
                SetPartialRelease(li)
                miRelatedPartialRelease.Checked = True
            End If
        End If

        lvwRelateTo.Refresh()
    End Sub

    ''' <summary>
    ''' Full release is ticked only when PromptToRelease leaves the document released; declining
    ''' leaves it unticked with the partial mark already cleared.
    ''' </summary>
    Private Sub miRelatedFullRelease_Click(sender As Object, e As EventArgs) Handles miRelatedFullRelease.Click
        If lvwRelateTo.SelectedItems.Count = 1 Then
            Dim li As ListViewItem = lvwRelateTo.SelectedItems(0)
            If miRelatedFullRelease.Checked Then
                ClearFullRelease(li)
                miRelatedFullRelease.Checked = False
            Else

                If miRelatedPartialRelease.Checked Then
                    miRelatedPartialRelease.Checked = False
                    ClearPartialRelease(li)
                End If

                SetFullRelease(li)
                Dim relInfo As RelatedDocInfo = CType(li.Tag, RelatedDocInfo)
                If relInfo.Released Then
                    miRelatedFullRelease.Checked = True
                End If
            End If
        End If

        lvwRelateTo.Refresh()
    End Sub

    ''' <summary>
    ''' Icons follow the mark: 1 for partial, 0 for full, -1 for none; writing relInfo back to Tag
    ''' keeps the change in the item.
    ''' </summary>
    Public Sub SetPartialRelease(li As ListViewItem)
        Dim relInfo As RelatedDocInfo = CType(li.Tag, RelatedDocInfo)
        If relInfo.FullRelease Then
            relInfo.FullRelease = False
            relInfo.Released = False
        End If
        relInfo.PartialRelease = True
        li.ImageIndex = 1
        li.Tag = relInfo
    End Sub

    Public Sub ClearPartialRelease(li As ListViewItem)
        Dim relInfo As RelatedDocInfo = CType(li.Tag, RelatedDocInfo)
        relInfo.PartialRelease = False
        li.ImageIndex = -1
        li.Tag = relInfo
    End Sub

    ''' <summary>
    ''' The partial flag is dropped before the prompt, so declining the release leaves neither mark
    ''' set; the item's icon changes only on acceptance.
    ''' </summary>
    Public Sub SetFullRelease(li As ListViewItem)
        Dim relInfo As RelatedDocInfo = CType(li.Tag, RelatedDocInfo)
        If relInfo.PartialRelease Then
            relInfo.PartialRelease = False
        End If

        If PromptToRelease(relInfo, False) Then
            relInfo.FullRelease = True
            relInfo.Released = True
            li.ImageIndex = 0
        End If
        li.Tag = relInfo

    End Sub

End Class
