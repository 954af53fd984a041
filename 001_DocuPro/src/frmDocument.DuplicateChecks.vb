' Holds the document form's checks that keep new related documents, parties, legals, collateral
' and assessor numbers from duplicating entries already listed, plus the release prompt for
' related documents. It also holds the page operations on the thumbnail strip. Most checks scan
' the form's list views, reading each item's Tag or its subitem texts. Page insert and replace
' hand the shared image table dtImages to the scan dialog and take it back on OK. Moving a page up
' edits dtImages and the tvThumbs items together so row Page numbers and thumbnail labels stay in
' step.
Imports DocuPro.modMain
Imports DocuPro.DocValidator
Imports DocuPro.Localities
Imports System.IO
Imports System.Data.OleDb
Imports BrateNo.LegalUtil
Imports Atalasoft.Imaging.WinControls.ThumbnailView
Imports Atalasoft.Imaging.ImageProcessing
Imports ImageExporter


Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    Public Sub ClearFullRelease(ByVal li As ListViewItem)
        ' Clears both release flags on the item's related-document info and writes the value back
        ' into the Tag; an ImageIndex of -1 leaves the item without an icon.
        Dim ri As RelatedDocInfo = li.Tag
        ri.FullRelease = False
        ri.Released = False
        li.ImageIndex = -1
        li.Tag = ri
    End Sub
    Friend Function PromptToRelease(ByVal ri As modMain.RelatedDocInfo, ByVal Adding As Boolean) As Boolean

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim slq As String
        Dim iCount As Integer
        Dim bRelease As Boolean = False
        Dim bAlreadyRelease As Boolean = False
        cn.ConnectionString = DBConStr
        cn.Open()
        ' Looks for a document that already releases ri. ExecuteScalar gives the first DocID
        ' found, so iCount holds a document ID rather than a row count.
        slq = "SELECT DocID FROM RelatedDocs WHERE RelatedDocID = " & ri.DocID & " AND Released = <TRUE />"
        cm.Connection = cn
        cm.CommandText = SQLCompat(slq)
        iCount = Val(cm.ExecuteScalar)
        ' A release by this same document is not counted. For example, if the query returns 57 and
        ' lDocID is 57, the user is still asked.
        If iCount > 0 And iCount <> Me.lDocID Then bAlreadyRelease = True
        ' The connection is closed before any message box is shown, so no dialog holds it open.
        cm.Dispose()
        cn.Close()
        cn.Dispose()
        ' Nothing is shown and False is returned when ri.DocID is zero or less. Adding suppresses
        ' only the "cannot release" notice; the result is True only after a Yes answer.
        If bCanRelease And ri.DocID > 0 Then
            If bAlreadyRelease Then
                MessageBox.Show("Document has already been released.", "Document already released", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf MessageBox.Show("Would you like to release document " & ri.DocNumber & " ?", "Release document?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                bRelease = True
            End If
        ElseIf Not bCanRelease And ri.DocID > 0 And Not Adding Then
            MessageBox.Show("This Instrument cannot release documents.", "Release Document", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return bRelease

    End Function
    Friend Function IsDuplicateRelated(ByVal ri As modMain.RelatedDocInfo) As Boolean
        Dim li As ListViewItem
        Dim rit As RelatedDocInfo
        Dim bRet As Boolean = False
        ' Only lvwRelateTo is scanned. The book/page clause also requires the document-number
        ' match, so a match comes down to a non-empty DocNumber equal to ri's, ignoring case.
        For Each li In lvwRelateTo.Items
            rit = li.Tag
            If (Not rit.DocNumber = "" And rit.DocNumber.ToUpper = ri.DocNumber.ToUpper) Or _
                (Not rit.Book = "" And rit.Book.ToUpper = ri.Book.ToUpper And Not rit.Page = "" And rit.Page = ri.Page And Not rit.DocNumber = "" And rit.DocNumber.ToUpper = ri.DocNumber.ToUpper) Then
                bRet = True
                Exit For
            End If
        Next
        Return bRet
    End Function
    Friend Function IsPartyDuplicated(ByVal party As PartyInfo, ByVal dt As DataTable, ByVal includeAddress As Boolean) As Boolean
        Dim row As Object
        Dim partyRow As Object
        Dim bRet As Boolean = False


        ' With includeAddress, DBNull address fields are replaced by "" in the rows of dt itself,
        ' so they can be compared with the party's strings. Unlike the list-view checks, no
        ' ToUpper is applied here.
        If includeAddress Then
            For Each row In dt.Rows
                If row("Address1") Is DBNull.Value Then row("Address1") = ""
                If row("Address2") Is DBNull.Value Then row("Address2") = ""
                If row("City") Is DBNull.Value Then row("City") = ""
                If row("State") Is DBNull.Value Then row("State") = ""
                If row("Zip") Is DBNull.Value Then row("Zip") = ""
                If party.Name = row("PartyName") And party.Address1 = row("Address1") And party.Address2 = row("Address2") And party.City = row("City") And party.State = row("State") And party.Zip = row("Zip") Then
                    bRet = True
                    Exit For
                End If
            Next
        Else
            ' Without includeAddress, a party counts as a duplicate when its name equals any row's
            ' PartyName, whatever the address.
            For Each partyRow In dt.Rows
                If party.Name = partyRow("PartyName") Then
                    bRet = True
                    Exit For
                End If
            Next
        End If
        Return bRet
    End Function
    Friend Function IsLegalDuplicated(ByVal lg As modMain.LegalInfo) As Boolean
        Dim li As ListViewItem
        Dim legal As modMain.LegalInfo
        Dim bRet As Boolean = False

        For Each li In lvwLegals.Items
            legal = li.Tag
            ' All twelve fields must agree. Block, Lot, Twp, Rge, Legal, City and Subdivision
            ' ignore case; Sec, Notes and Custom1 to Custom3 are compared as stored.
            If legal.Block.ToUpper = lg.Block.ToUpper And legal.Lot.ToUpper = lg.Lot.ToUpper And legal.Twp.ToUpper = lg.Twp.ToUpper And _
            legal.Rge.ToUpper = lg.Rge.ToUpper And legal.Sec = lg.Sec And legal.Legal.ToUpper = lg.Legal.ToUpper And _
            legal.Notes = lg.Notes And legal.Custom1 = lg.Custom1 And legal.Custom2 = lg.Custom2 And legal.Custom3 = lg.Custom3 And _
            legal.City.ToUpper = lg.City.ToUpper And legal.Subdivision.ToUpper = lg.Subdivision.ToUpper Then

                bRet = True
                Exit For
            End If
        Next

        Return bRet
    End Function

    Friend Function IsRelatedDuplicated(ByVal ri As modMain.RelatedDocInfo) As Boolean
        Dim li As ListViewItem
        Dim rit As RelatedDocInfo
        Dim bRet As Boolean = False
        ' A related document matches when DocNumber, Book, Page and InstrumentType all agree,
        ' ignoring case.
        For Each li In lvwRelateTo.Items
            rit = li.Tag
            If ri.DocNumber.ToUpper = rit.DocNumber.ToUpper And ri.Book.ToUpper = rit.Book.ToUpper And ri.Page.ToUpper = rit.Page.ToUpper And ri.InstrumentType.ToUpper = rit.InstrumentType.ToUpper Then
                bRet = True
                Exit For
            End If
        Next
        ' lvwRelateFrom is searched only when lvwRelateTo had no match, so the same document is
        ' refused in either direction.
        If Not bRet Then
            For Each li In lvwRelateFrom.Items
                rit = li.Tag
                If ri.DocNumber.ToUpper = rit.DocNumber.ToUpper And ri.Book.ToUpper = rit.Book.ToUpper And ri.Page.ToUpper = rit.Page.ToUpper And ri.InstrumentType.ToUpper = rit.InstrumentType.ToUpper Then
                    bRet = True
                    Exit For
                End If
            Next
        End If
        Return bRet
    End Function
    Friend Function IsCollateralDuplicated(ByVal year As String, ByVal make As String, ByVal vin As String, ByVal notes As String) As Boolean
        Dim li As ListViewItem
        Dim bRet As Boolean = False
        For Each li In lvwCollateral.Items
            ' Columns are read by position: year in the item text, then make, VIN and notes in
            ' subitems 1 to 3. All four must agree, ignoring case.
            If li.Text.ToUpper = year.ToUpper And li.SubItems(1).Text.ToUpper = make.ToUpper And li.SubItems(2).Text.ToUpper = vin.ToUpper And li.SubItems(3).Text.ToUpper = notes.ToUpper Then
                bRet = True
                Exit For
            End If
        Next
        Return bRet
    End Function
    Friend Function IsAssessorNumberDuplicated(ByVal assessorNumber As String) As Boolean
        Dim li As ListViewItem
        Dim bRet As Boolean = False
        For Each li In lvwAssessors.Items
            ' Only the first column is compared, ignoring case.
            If li.Text.ToUpper = assessorNumber.ToUpper Then
                bRet = True
                Exit For
            End If
        Next
        Return bRet
    End Function
    Private Sub txtLot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLot.TextChanged

    End Sub
    Private Sub tbbThumbInsertBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbThumbInsertBefore.Click
        InsertBefore()
    End Sub
    Private Sub tbbThumbInsertAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbThumbInsertAfter.Click
        InsertAfter()
    End Sub
    Private Sub tbbThumbReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbThumbReplace.Click
        ReplaceImage()
    End Sub
    Public Sub InsertBefore()
        Dim scan As New frmScan
        ' Needs exactly one selected thumbnail. The scan dialog gets a 1-based page number, so
        ' selected index 0 becomes page 1.
        If tvThumbs.SelectedItems.Count = 1 Then
            scan.SelectedPage = tvThumbs.SelectedIndices(0) + 1
            scan.ImageTable = dtImages
            scan.ScanLocation = frmScan.ScanLocationEnum.InsertBefore
            scan.DocForm = Me
            If scan.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The table is taken back from the dialog only on OK, and the image count is then
                ' refreshed.
                dtImages = scan.ImageTable
                CountImages()
            End If
        End If
    End Sub
    Public Sub InsertAfter()
        Dim scan As New frmScan
        If tvThumbs.SelectedItems.Count = 1 Then
            ' Same steps as InsertBefore, with the dialog told to add pages after the selected
            ' one.
            scan.SelectedPage = tvThumbs.SelectedIndices(0) + 1
            scan.ImageTable = dtImages
            scan.ScanLocation = frmScan.ScanLocationEnum.InsertAfter
            scan.DocForm = Me
            If scan.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                dtImages = scan.ImageTable
                CountImages()
            End If
        End If
    End Sub
    Public Sub ReplaceImage()
        Dim scan As New frmScan
        If tvThumbs.SelectedItems.Count = 1 Then
            ' Same steps as InsertBefore, with the dialog told to replace the selected page.
            scan.SelectedPage = tvThumbs.SelectedIndices(0) + 1
            scan.ImageTable = dtImages
            scan.ScanLocation = frmScan.ScanLocationEnum.Replace
            scan.DocForm = Me
            If scan.ShowDialog(Me) = DialogResult.OK Then
                dtImages = scan.ImageTable
                CountImages()
            End If
        End If
    End Sub
    Private Sub cmThumbs_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmThumbs.Opening
        ' All five page commands are enabled only for a single selection on an unlocked document.
        If tvThumbs.SelectedItems.Count = 1 And IsUnlocked Then
            tbbThumbInsertBefore.Enabled = True
            tbbThumbInsertAfter.Enabled = True
            tbbThumbReplace.Enabled = True
            tbbThumbDelete.Enabled = True
            tbbThumbSetType.Enabled = True
        Else
            tbbThumbInsertBefore.Enabled = False
            tbbThumbInsertAfter.Enabled = False
            tbbThumbReplace.Enabled = False
            tbbThumbDelete.Enabled = False
            tbbThumbSetType.Enabled = False
        End If
        ' The rights checks can only disable a command. Once ValidatedDatePicker has text,
        ' deleting also needs the validated-images right; replacing follows the same pattern
        ' below.
        If Not CurrentUser.HasRights("doc_delete_images") Or (Not ValidatedDatePicker.Text = "" And Not CurrentUser.HasRights("doc_delete_val_images")) Then tbbThumbDelete.Enabled = False

        If Not CurrentUser.HasRights("doc_replace_images") Or (Not ValidatedDatePicker.Text = "" And Not CurrentUser.HasRights("doc_replace_val_images")) Then tbbThumbReplace.Enabled = False
    End Sub


    Private Sub btnMoveImageUp_Click(sender As Object, e As EventArgs) Handles btnMoveImageUp.Click
        MoveImageUp()
    End Sub
    Private Sub btnMoveImageDown_Click(sender As Object, e As EventArgs) Handles btnMoveImageDown.Click
        MoveImageDown()
    End Sub
    Public Sub MoveImageUp()
        If tvThumbs.SelectedItems.Count = 1 Then
            Dim page As Integer = tvThumbs.SelectedIndices(0) + 1
            ' Page 1 cannot move up.
            If page > 1 Then
                Dim rwUp, rwDown As DataRow
                ' Rows marked deleted or with no positive Page are skipped. rwUp is the row above
                ' the selected page and rwDown is the selected page.
                For Each r As DataRow In dtImages.Rows
                    If Val(r.Item("Page")) > 0 Then
                        If Val(r.Item("Page")) = page - 1 And r.Item("Status") <> "deleted" Then
                            rwUp = r
                        ElseIf Val(r.Item("Page")) = page And r.Item("Status") <> "deleted" Then
                            rwDown = r
                        End If
                    End If
                Next
                rwUp.Item("Page") = page
                ' A row still marked new keeps that status so it is later treated as an addition.
                If rwUp.Item("Status") <> "new" Then rwUp.Item("Status") = "changed"
                ' The moved page is rebuilt as a new row at page - 1 rather than renumbered in
                ' place. An old status becomes changed.
                Dim rwNew As DataRow = dtImages.NewRow
                rwNew.Item("ImageID") = rwDown.Item("ImageID")
                rwNew.Item("Path") = rwDown.Item("Path")
                rwNew.Item("Filename") = rwDown.Item("Filename")
                rwNew.Item("Page") = page - 1
                rwNew.Item("Status") = If(rwDown.Item("Status") = "deleted" Or rwDown.Item("Status") = "old", "changed", rwDown.Item("Status"))
                rwNew.Item("New") = rwDown.Item("New")
                rwNew.Item("ImageTypeID") = rwDown.Item("ImageTypeID")
                rwNew.Item("LastModified") = rwDown.Item("LastModified")
                tvThumbs.SuspendLayout()
                ' Worked example for page 3 (index 2): item 2 is relabelled "Page 2", and item 1
                ' (old page 2) is removed so it shifts to index 1. A thumbnail for rwUp's file is
                ' then inserted at index 2 as "Page 3".
                tvThumbs.Items(page - 1).Text = "Page " & page - 1
                tvThumbs.Items.Remove(tvThumbs.Items(page - 2))
                tvThumbs.Items.Insert(page - 1, rwUp.Item("Path") & "\" & rwUp.Item("Filename"), 0, "Page " & page)
                tvThumbs.Items(page - 2).Tag = rwDown.Item("Path") & "\" & rwDown.Item("Filename")
                tvThumbs.Items(page - 1).Tag = rwUp.Item("Path") & "\" & rwUp.Item("Filename")
                ' Comes after every read of rwDown, because a deleted DataRow's current values can
                ' no longer be read.
                rwDown.Delete()
                dtImages.Rows.InsertAt(rwNew, page - 2)
                tvThumbs.SelectedItems.Clear()
                ' Selection follows the moved page to its new index, and iCurrentImage is
                ' decremented to match before the viewer is refreshed.
                tvThumbs.Items(page - 2).Selected = True
                tvThumbs.EnsureVisible(page - 2)

                tvThumbs.ResumeLayout()

                iCurrentImage = iCurrentImage - 1

                UpdateCurrentImage()
            End If
        End If
    End Sub

End Class
