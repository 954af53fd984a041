' Keeps the document form's page images, field grid, assessor number list and collateral list in
' step with the controls that show them. Each row in dtImages holds a Page number counted from 1
' and a Status ("new", "old", "changed" or "deleted"), and the thumbnail at index Page - 1 in
' tvThumbs shows that page, so every image method updates both together. Assessor numbers entered
' in txtAssessorFrom and txtAssessorTo go through ProcessAssessorNumbers, which splits them with
' GetPrefix and GetNumber and stores them in lvwAssessors with the number as the item key. The
' flags bEditingAssessorNumber and bEditingCollateral make the Add button and the Enter key update
' the item being edited instead of adding a new one.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing.Transforms
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Atalasoft.Annotate
Imports DocuProUtilities

Partial Public Class frmDocument : Inherits DocuproFormTemplate

#Region "Image Manipulation"
    ''' <summary>
    ''' Swaps the selected page with the page after it. The row for the following page takes the
    ''' selected page's number. The selected row is replaced by a copy that carries the next page
    ''' number. The thumbnails are swapped to match, and the selection follows the moved image.
    ''' </summary>
    Public Sub MoveImageDown()
        Dim drPass As DataRow
        Dim drThis As DataRow
        Dim drNext As DataRow
        Dim CurrPage As Integer
        Dim drNew As DataRow

        'move the image whose page is at selected index down by one.  
        If tvThumbs.SelectedItems.Count = 1 Then
            ' CurrPage is the selected page counted from 1. The check below stops the last page
            ' from moving, because there is no page after it.
            CurrPage = tvThumbs.SelectedIndices(0) + 1
            If CurrPage < tvThumbs.Items.Count Then
                'find the row to move and the row after it
                For Each drPass In dtImages.Rows
                    If (Val(drPass("Page")) > 0) Then
                        ' Despite the names, drThis receives the row for the following page
                        ' (CurrPage + 1) and drNext receives the selected row. The code expects
                        ' exactly one row that is not deleted for each of these two pages.
                        If Val(drPass("Page")) = CurrPage + 1 And drPass("Status") <> "deleted" Then
                            drThis = drPass
                        ElseIf Val(drPass("Page")) = CurrPage And drPass("Status") <> "deleted" Then
                            drNext = drPass
                        End If
                    End If
                Next
                'change the next row to be the current page and update its status
                drThis("Page") = CurrPage
                If drThis("Status") <> "new" Then drThis("Status") = "changed"
                'create a copy of the current row except change the page to the next page
                drNew = dtImages.NewRow
                ' The selected row is copied rather than renumbered in place. The original is
                ' marked with DataRow.Delete below, and the copy is inserted at the new position.
                drNew("ImageID") = drNext("ImageID")
                drNew("Path") = drNext("Path")
                drNew("Filename") = drNext("Filename")
                drNew("Page") = CurrPage + 1
                ' A copy of an "old" or "deleted" row becomes "changed" so that its new page
                ' number counts as an edit. Any other status is kept as it is.
                drNew("Status") = If(drNext("Status") = "deleted" Or drNext("Status") = "old", "changed", drNext("Status"))
                drNew("New") = drNext("New")
                drNew("ImageTypeID") = drNext("ImageTypeID")
                drNew("LastModified") = drNext("LastModified")
                'swap the thumbnail images and filenames
                tvThumbs.Items(CurrPage).Text = "Page " & CurrPage
                tvThumbs.Items.Remove(tvThumbs.Items(CurrPage - 1))
                tvThumbs.Items.Insert(CurrPage, drNext("Path") & "\" & drNext("Filename"), 0, "Page " & CurrPage + 1)
                tvThumbs.Items(CurrPage).Tag = drNext("Path") & "\" & drNext("Filename")
                tvThumbs.Items(CurrPage - 1).Tag = drThis("Path") & "\" & drThis("Filename")

                ' Delete marks the original row, and InsertAt places the copy at position CurrPage
                ' in dtImages.Rows so that row order follows the new page order.
                drNext.Delete()
                dtImages.Rows.InsertAt(drNew, CurrPage)

                tvThumbs.SelectedItems.Clear()
                tvThumbs.Items(CurrPage).Selected = True
                tvThumbs.EnsureVisible(CurrPage)

                ' iCurrentImage has to move forward by one because the displayed image is now one
                ' page later.
                iCurrentImage += 1
                UpdateCurrentImage()
            End If
        End If
    End Sub

    Public Sub MoveImage(ByVal src As Integer, ByVal dest As Integer)

    End Sub

    ''' <summary>
    ''' Replaces the thumbnail for the given page with an image loaded from Filename. The Using
    ''' block releases the file once the thumbnail has been built from it.
    ''' </summary>
    Public Sub UpdateThumb(ByVal Page As Integer, ByVal Filename As String)
        'update the thumbnail in the thumbnail view

        For Each drThisRow As DataRow In dtImages.Rows
            ' Appending "" turns a DBNull page into an empty string, which Val reads as 0, so
            ' pages with no number never match.
            If Val(drThisRow("Page") & "") = Page Then
                Using bmpThumb As System.Drawing.Image = System.Drawing.Image.FromFile(Filename)
                    tvThumbs.Items.Update(tvThumbs.Items.Item(Page - 1), AtalaImage.FromBitmap(bmpThumb))
                End Using
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves one page as a TIFF in the Temp folder under the image resource path and points that
    ''' page's row at the temp file. With UseCurrent set, the image in the viewer is saved.
    ''' Otherwise the page's file on disk is reloaded and saved again.
    ''' </summary>
    Public Sub SaveTempImage(ByVal Page As Integer, Optional ByVal UseCurrent As Boolean = True)
        Dim encoder As New TiffEncoder
        Dim sRootFolder As String
        Dim aiTemp As AtalaImage
        Dim fsTemp As FileStream
        Dim sTempFilename As String
        Dim sTempFilePath As String
        Dim sOriginalFile As String

        'save the image to a temp location and set all the filename properties so we know where the temp file stored
        'this only works with TIFF files
        Dim thumb As Thumbnail

        ' The resource_path option takes priority. When it is blank, the application's startup
        ' folder is used, and "\Images\Temp" is created under it if it does not exist.
        sRootFolder = modMain.GetOption("resource_path")
        If sRootFolder = "" Then sRootFolder = Application.StartupPath
        sRootFolder &= "\Images"
        If Not Directory.Exists(sRootFolder & "\Temp") Then Directory.CreateDirectory(sRootFolder & "\Temp")

        For Each drPass As DataRow In dtImages.Rows
            If Val(drPass("Page") & "") = Page Then
                ' On the first save, OldFilename is empty. The row gets a new temp file with a
                ' GUID name, and its original location is moved to OldPath and OldFilename.
                If drPass("OldFilename") & "" = "" Then
                    Dim tempguid As System.Guid
                    tempguid = System.Guid.NewGuid
                    sTempFilename = tempguid.ToString & ".tif"
                    sTempFilePath = sRootFolder & "\Temp\" & sTempFilename
                    sOriginalFile = drPass("Path") & "\" & drPass("Filename")
                    drPass("OldFilename") = drPass("Filename")
                    drPass("OldPath") = drPass("Path")
                    drPass("Filename") = sTempFilename
                    drPass("Path") = sRootFolder & "\Temp"
                Else
                    ' On later saves, the row already points at its temp file, so that same file
                    ' is written over. Here the source file and the target are the same path.
                    sTempFilename = drPass("Filename")
                    sTempFilePath = drPass("Path") & "\" & sTempFilename
                    sOriginalFile = drPass("Path") & "\" & drPass("Filename")
                End If
                If UseCurrent Then
                    aiTemp = ImageControl.imgMain.Image
                Else
                    aiTemp = New AtalaImage(sOriginalFile)
                End If
                fsTemp = New FileStream(sTempFilePath, FileMode.OpenOrCreate)

                encoder.Compression = CType(2, Atalasoft.Imaging.Codec.TiffCompression)
                aiTemp.Save(fsTemp, encoder, Nothing)
                fsTemp.Close()
                fsTemp.Dispose()
                Application.DoEvents()
                ' Only an image loaded here is disposed. The viewer's current image still belongs
                ' to ImageControl.
                If Not UseCurrent Then aiTemp.Dispose()

                ' Replaces the page's thumbnail with one built from the temp file and selects it.
                ' This happens only when the viewer's image was the one saved.
                If UseCurrent And tvThumbs.Items.Count > 0 Then
                    tvThumbs.Items.Remove(tvThumbs.Items.Item(Page - 1))
                    thumb = tvThumbs.Items.Insert(Page - 1, sTempFilePath, 0, "Page " & Page)
                    thumb.Tag = sTempFilePath
                    tvThumbs.Items(Page - 1).Selected = True
                End If
                If drPass("Status") <> "new" Then drPass("Status") = "changed"

                ' Only the first row that matches the page is saved.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the page's row as deleted and moves every later page up by one, with matching
    ''' thumbnail labels. It then removes the thumbnail, recounts, and shows the page that now has
    ''' the same number, or the last page. For example, with 5 pages, deleting page 3 turns pages 4
    ''' and 5 into 3 and 4, and the old page 4 is shown.
    ''' </summary>
    Public Sub DeleteImage(ByVal Page As Integer)
        Dim iThisPage As Integer

        'get rid of the thumbnail for this image and re-draw the thumbnails for all other pages
        For Each drPass As DataRow In dtImages.Rows
            If Val(drPass("Page")) = Page Then
                'this is the page selected for deletion
                drPass("Status") = "deleted"
                ' Clearing Page makes Val return 0 for this row, so page lookups elsewhere skip
                ' it.
                drPass("Page") = ""
            ElseIf Val(drPass("Page")) > Page Then
                'decrement this page because we deleted one that was before it
                iThisPage = Val(drPass("Page"))
                drPass("Page") = iThisPage - 1
                If drPass("Status") <> "new" Then drPass("Status") = "changed"
                ' This relabeling runs before the deleted thumbnail is removed, so index iThisPage
                ' - 1 still refers to this row's thumbnail.
                tvThumbs.Items(iThisPage - 1).Text = "Page " & iThisPage - 1
            End If
        Next
        tvThumbs.Items.Remove(tvThumbs.Items.Item(Page - 1))
        CountImages()
        ' CountImages has just refreshed iTotalImages. When the last page was deleted, Page is
        ' past the end, so the new last page is shown instead. When no pages remain, the viewer
        ' and annotation layer 0 are cleared.
        If Page <= iTotalImages Then
            LoadImage(Page, True, True)
            tvThumbs.Items(Page - 1).Selected = True
        Else
            If iTotalImages > 0 Then
                LoadImage(iTotalImages, True, True)
                tvThumbs.Items(iTotalImages - 1).Selected = True
            Else
                'no images left
                ImageControl.imgMain.Images.Clear()
                ImageControl.imgMain.Annotations.Layers(0).Items.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the print dialog with one ImageInfo for each row that is not deleted, in table order.
    ''' It also passes the selected page and whether annotations are shown.
    ''' </summary>
    Public Sub PrintPage()
        Dim frmPrintImg As New frmPrintImage
        Dim ThisImage As ImageInfo
        Dim iImageType As Integer
        Dim iPage As Integer = 0
        Dim iImageIndex As Integer = 0
        Dim bShowAnnotations As Boolean

        bShowAnnotations = tbbShowAnnotations.Down

        If tvThumbs.SelectedItems.Count = 1 Then
            ' SelectedPage stays 0 unless exactly one thumbnail is selected.
            iPage = tvThumbs.SelectedIndices(0) + 1
        End If
        For Each drThisRow In dtImages.Rows
            If drThisRow("Status") <> "deleted" Then
                ' Index counts only rows that are not deleted, in row order. PageNumber is taken
                ' from the row's Page column, so the two can differ.
                iImageIndex += 1
                iImageType = Val(drThisRow("ImageTypeID") & "")
                ThisImage = New ImageInfo
                ThisImage.ImagePath = drThisRow("Path") & "\" & drThisRow("Filename")
                ThisImage.IsPrivate = IsPrivateType(iImageType)
                ' A type is extra when it is not private and its ImageTypeID is above 1.
                ThisImage.IsExtra = ((Not ThisImage.IsPrivate) And (iImageType > 1))
                ThisImage.PageNumber = Val(drThisRow("Page") & "")
                ThisImage.Index = iImageIndex

                frmPrintImg._Images.Add(ThisImage)
            End If
        Next
        frmPrintImg.DocForm = Me
        frmPrintImg.SelectedPage = iPage
        frmPrintImg.ShowAnnotations = bShowAnnotations
        frmPrintImg.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Recounts the rows that are not deleted into iTotalImages. DeleteImage depends on this to
    ''' choose the page to show next.
    ''' </summary>
    Public Sub CountImages()
        Dim iCount As Integer

        'count the images that have not been deleted
        For Each drPass As DataRow In dtImages.Rows
            If drPass("Status") <> "deleted" Then iCount += 1
        Next
        iTotalImages = iCount
    End Sub

    Private Sub tbbThumbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbThumbDelete.Click
        ' iCurrentImage is passed as the page number to delete.
        DeleteImage(iCurrentImage)
    End Sub
#End Region

#Region "Grid Control"
    ''' <summary>
    ''' Formats the value column according to the row's FieldType, ignoring case. Text is left as it
    ''' is. A bool shows as True or False, or blank when empty. Curr uses the "Currency" named
    ''' format and date uses "Short Date".
    ''' </summary>
    Private Sub gvFields_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvFields.CustomColumnDisplayText
        Dim sType As String
        If e.Column.Name = "gcolFieldValue" Then
            sType = gvFields.GetRowCellValue(e.RowHandle, "FieldType")
            Select Case sType.ToLower
                Case "text"
                Case "bool"
                    e.DisplayText = If(e.Value & "" = "", "", CBool(e.Value).ToString)
                Case "curr"
                    e.DisplayText = Format(e.Value & "", "Currency")
                Case "date"
                    e.DisplayText = Format(e.Value & "", "Short Date")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Gives each row's value cell the editor named "ri" followed by its FieldID. For example,
    ''' FieldID 12 uses the repository item "ri12".
    ''' </summary>
    Private Sub gvFields_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvFields.CustomRowCellEdit
        Dim riKey As String

        'for the value column, return the repository item named for the field id
        If e.Column.Name = "gcolFieldValue" Then
            riKey = "ri" & gvFields.GetRowCellValue(e.RowHandle, "FieldID")
            e.RepositoryItem = gcFields.RepositoryItems(riKey)
        End If
    End Sub
#End Region

#Region "AssessorNumbers"

    ''' <summary>
    ''' Adds one number, or every number in a range, to lvwAssessors. Both boxes are cleared
    ''' afterwards, even when nothing was added.
    ''' </summary>
    Public Sub ProcessAssessorNumbers()
        Dim i As Long
        Dim e As Long
        Dim sPrefix As String
        Dim iPadLen As Integer
        Dim sRawStart As String
        Dim sRawEnd As String
        Dim sFormattedNumber As String

        If txtAssessorFrom.DoValidate = False Then
            Beep()
            Return
        End If
        'add a number or range of numbers to their respective lists
        lvwAssessors.BeginUpdate()
        sRawStart = txtAssessorFrom.Text

        sRawEnd = txtAssessorTo.Text
        ' With no end number, the start text is added exactly as entered.
        If sRawEnd = "" Then
            sFormattedNumber = sRawStart
            AddAssessorNumber(sFormattedNumber)
        ElseIf GetPrefix(sRawStart) = GetPrefix(sRawEnd) Then
            If Val(GetNumber(sRawEnd)) > Val(GetNumber(sRawStart)) Then
                sPrefix = GetPrefix(sRawStart)
                ' The pad length is the assessor_pad_length option when padding is on. Otherwise
                ' it is the number of digits in the start value.
                If GetOption("assessor_pad") = "yes" Then
                    iPadLen = Val(GetOption("assessor_pad_length"))
                Else
                    iPadLen = GetNumber(sRawStart).Length
                End If
                i = Val(GetNumber(sRawStart))
                e = Val(GetNumber(sRawEnd))

                Do While i <= e
                    ' Each number is zero-padded to the digit count of the start value, the prefix
                    ' is added, and then the whole string is left-padded to iPadLen. For example,
                    ' "AB007" to "AB010" gives AB007 through AB010. With padding set to 10, AB007
                    ' becomes "00000AB007".
                    sFormattedNumber = (sPrefix & i.ToString.PadLeft(GetNumber(sRawStart).Length, "0")).PadLeft(iPadLen, "0")
                    AddAssessorNumber(sFormattedNumber)
                    i += 1
                Loop
            End If
        End If
        ' Clearing txtAssessorFrom fires its TextChanged handler, which disables txtAssessorTo
        ' until a new start value is typed.
        txtAssessorFrom.Text = ""
        txtAssessorTo.Text = ""
        txtAssessorFrom.Select()
        ShowAssessorCount()
        lvwAssessors.EndUpdate()
    End Sub

    ''' <summary>
    ''' Adds a number with the number itself as the item key. A blank number is ignored, and so is a
    ''' number whose plain key already exists. When padding is on, a number whose padded key already
    ''' exists is also ignored.
    ''' </summary>
    Public Sub AddAssessorNumber(ByVal Number As String)
        Dim iPadLen As Integer
        If Number.Trim = "" Then Exit Sub
        If lvwAssessors.Items.ContainsKey(Number) Then Exit Sub
        If GetOption("assessor_pad") = "yes" Then
            iPadLen = Val(GetOption("assessor_pad_length"))
            ' The padded form is both the key and the display text, so later lookups match the
            ' padded value.
            If lvwAssessors.Items.ContainsKey(Number.PadLeft(iPadLen, "0")) Then Exit Sub
            lvwAssessors.Items.Add(Number.PadLeft(iPadLen, "0"), Number.PadLeft(iPadLen, "0"), 0)
        Else
            lvwAssessors.Items.Add(Number, Number, 0)
        End If
    End Sub

    ''' <summary>
    ''' Adds a number and checks only its unpadded key for duplicates, and only when excludeDupes is
    ''' set. With padding on, the item is added under its padded key.
    ''' </summary>
    Public Sub AddAssessorNumber(ByVal number As String, ByVal excludeDupes As Boolean)
        Dim iPadLen As Integer
        If number.Trim = "" Then Exit Sub
        If excludeDupes Then
            If lvwAssessors.Items.ContainsKey(number) Then Exit Sub
        End If

        If GetOption("assessor_pad") = "yes" Then
            iPadLen = Val(GetOption("assessor_pad_length"))
            lvwAssessors.Items.Add(number.PadLeft(iPadLen, "0"), number.PadLeft(iPadLen, "0"), 0)
        Else
            lvwAssessors.Items.Add(number, number, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first part of text that matches the mask regex, or the whole text when nothing
    ''' matches.
    ''' </summary>
    Private Function GetMaskedAssessorNumber(ByVal text As String, ByVal mask As String) As String
        Dim regexMask As Regex

        regexMask = New Regex(mask)
        GetMaskedAssessorNumber = text
        If regexMask.IsMatch(text) Then
            GetMaskedAssessorNumber = regexMask.Match(text).Value
        End If
    End Function

    ''' <summary>
    ''' Enters edit mode for the single selected number. It copies the number into txtAssessorFrom
    ''' and locks the other list controls, and the Add and Edit buttons become Update and Cancel.
    ''' </summary>
    Public Sub EditSelectedAssessorNumber()
        Dim lviAssessor As ListViewItem
        Dim sMask As String
        Dim sMaskedNumber As String

        ' Editing needs exactly one selected item and an unlocked document.
        If lvwAssessors.SelectedItems.Count = 1 And IsUnlocked Then
            lviAssessor = lvwAssessors.SelectedItems(0)
            sMask = GetOption("assessor_mask")
            If sMask = "" Then
                'no mask
                txtAssessorFrom.Text = lviAssessor.Text
            Else
                'mask specified in admin options
                sMaskedNumber = GetMaskedAssessorNumber(lviAssessor.Text, sMask)
                'display only the masked portion of the assessor number in the textbox
                txtAssessorFrom.Text = lviAssessor.Text.Substring(lviAssessor.Text.Length - sMaskedNumber.Length)
            End If
            ' With a mask set, the text box shows the last N characters of the item, where N is
            ' the length of the mask match. For example, "0001234" with a match of "1234" shows
            ' "1234".
            txtAssessorTo.Enabled = False
            lvwAssessors.Enabled = False
            linkSelectNoneAssessors.Enabled = False
            linkSelectAllAssessors.Enabled = False
            btnMap.Enabled = False
            btnDeleteAssessor.Enabled = False
            btnAddAssessor.Text = "Update"
            btnEditAssessor.Text = "Cancel"
            bEditingAssessorNumber = True
        End If
    End Sub

    ''' <summary>
    ''' Ends edit mode and restores the controls and button captions that EditSelectedAssessorNumber
    ''' changed.
    ''' </summary>
    Public Sub CancelAssessorNumberEdit()
        ' This clear disables txtAssessorTo through TextChanged. The next line enables it again.
        txtAssessorFrom.Text = ""
        txtAssessorTo.Enabled = True
        lvwAssessors.Enabled = True
        linkSelectNoneAssessors.Enabled = True
        linkSelectAllAssessors.Enabled = True
        btnMap.Enabled = True
        btnDeleteAssessor.Enabled = True
        btnAddAssessor.Text = "Add"
        btnEditAssessor.Text = "Edit"
        bEditingAssessorNumber = False
    End Sub

    ''' <summary>
    ''' Saves the edited number into the selected item, padding it first when padding is on, and
    ''' leaves edit mode. When the selection is not exactly one item, it returns False and edit mode
    ''' stays on.
    ''' </summary>
    Public Function UpdateAssessorNumber() As Boolean
        'update the selected assessor number and report whether it was updated
        Dim sNewNumber As String
        Dim lviAssessor As ListViewItem
        Dim iPadLen As Integer

        sNewNumber = txtAssessorFrom.Text

        If lvwAssessors.SelectedItems.Count = 1 Then
            lviAssessor = lvwAssessors.SelectedItems(0)
            If GetOption("assessor_pad") = "yes" Then
                iPadLen = Val(GetOption("assessor_pad_length"))
                sNewNumber = sNewNumber.PadLeft(iPadLen, "0")
            End If
            ' The Name is also set because Name is the key that ContainsKey checks when numbers
            ' are added.
            lviAssessor.Text = sNewNumber
            lviAssessor.Name = sNewNumber
            CancelAssessorNumberEdit()
            txtAssessorFrom.Focus()
            Return True
        Else
            'there was some sort of problem with the selection, because nothing is selected or too many things are selected (above)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the text before the trailing digits. "AB007" gives "AB". A value that is all digits,
    ''' or that has no trailing digits, gives "".
    ''' </summary>
    Public Function GetPrefix(ByVal Source As String) As String
        'returns the non numeric prefix for a given string
        Dim sNumber As String
        Dim iPos As Integer
        Dim sPrefix As String = ""
        sNumber = ""
        sNumber = GetNumber(Source)

        If sNumber <> "" And Len(sNumber) < Len(Source) Then
            ' LastIndexOf finds the trailing run even when the same digits appear earlier. For
            ' example, "A7B7" gives the prefix "A7B".
            iPos = Source.LastIndexOf(sNumber)
            sPrefix = Source.Substring(0, iPos)
        End If
        Return sPrefix
    End Function

    ''' <summary>
    ''' Returns the trailing run of digits with any leading zeros kept, or "" when the text does not
    ''' end in a digit. For example, "AB007" gives "007".
    ''' </summary>
    Public Function GetNumber(ByVal Source As String) As String
        'returns the numeric portion of the string
        Dim oRE As New Regex("[0-9]+$")
        Dim sMatch As String = ""

        If oRE.IsMatch(Source) Then
            sMatch = oRE.Match(Source).Value
        End If
        Return sMatch

    End Function

    Private Sub txtAssessorFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessorFrom.GotFocus
        Dim text As String

        text = txtAssessorFrom.Text
    End Sub

    ''' <summary>
    ''' Enter saves the edit while in edit mode. Otherwise it adds the entered number or range.
    ''' </summary>
    Private Sub txtAssessorFrom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAssessorFrom.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bEditingAssessorNumber Then
                UpdateAssessorNumber()
            Else
                ProcessAssessorNumbers()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter always adds here, because txtAssessorTo is disabled during an edit.
    ''' </summary>
    Private Sub txtAssessorTo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAssessorTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessAssessorNumbers()
        End If
    End Sub

    Private Sub btnAddAssessor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAssessor.Click
        If bEditingAssessorNumber Then
            UpdateAssessorNumber()
        Else
            ProcessAssessorNumbers()
        End If
    End Sub

    Private Sub tabSections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSections.Click
        If tabSections.SelectedTabPage Is tabAssessors Then
            txtAssessorFrom.Select()
        End If
    End Sub

    Private Sub lvwAssessors_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwAssessors.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteSelectedAssessors()
        End If
    End Sub

    ''' <summary>
    ''' Delete the currently selected assessor numbers
    ''' </summary>
    Public Sub DeleteSelectedAssessors()
        Dim lviAssessor As ListViewItem

        ' Deletion needs an unlocked document and at least one selected item.
        If lvwAssessors.SelectedItems.Count > 0 And IsUnlocked Then
            lvwAssessors.BeginUpdate()
            For Each lviAssessor In lvwAssessors.SelectedItems
                ' Each item's Tag is recorded in _removedAssessors as an Integer before the item
                ' is removed. Items created by AddAssessorNumber have no Tag, and Nothing converts
                ' to 0.
                _removedAssessors.Add(CType(lviAssessor.Tag, Integer))
                lviAssessor.Remove()
            Next
            lvwAssessors.EndUpdate()
            ShowAssessorCount()
        End If
    End Sub

    Private Sub txtAssessorFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessorFrom.TextChanged
        ' An end number can only be entered once a start number is present.
        txtAssessorTo.Enabled = (txtAssessorFrom.Text.Length > 0)
    End Sub

    Private Sub btnDeleteAssessor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAssessor.Click
        DeleteSelectedAssessors()
    End Sub

    Private Sub linkSelectAllAssessors_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectAllAssessors.LinkClicked
        Dim lviAssessor As ListViewItem

        For Each lviAssessor In lvwAssessors.Items
            lviAssessor.Selected = True
        Next
    End Sub

    Private Sub linkSelectNoneAssessors_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectNoneAssessors.LinkClicked
        Dim lviAssessor As ListViewItem

        For Each lviAssessor In lvwAssessors.Items
            lviAssessor.Selected = False
        Next
    End Sub

#End Region

#Region "Collateral Code"

    ''' <summary>
    ''' Like the assessor Add button, this updates the collateral item being edited or adds a new
    ''' one.
    ''' </summary>
    Private Sub btnAddCollateral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCollateral.Click
        If bEditingCollateral Then
            UpdateCollateral()
        Else
            AddCollateral()
        End If
    End Sub

    ''' <summary>
    ''' Adds a collateral row and then clears the inputs for the next entry. If CollateralIsValid
    ''' rejects the input, nothing is added and focus returns to the year box.
    ''' </summary>
    Public Sub AddCollateral()
        Dim lviCollateral As New ListViewItem

        If CollateralIsValid(False) = False Then
            txtCollateralYear.Focus()
        Else
            ' The year is the item text, and make, VIN and notes follow as subitems in that column
            ' order.
            lviCollateral.Text = txtCollateralYear.Text
            lviCollateral.SubItems.Add(txtCollateralMake.Text)
            lviCollateral.SubItems.Add(txtCollateralVIN.Text)
            lviCollateral.SubItems.Add(txtCollateralNotes.Text)
            lvwCollateral.Items.Add(lviCollateral)

            txtCollateralYear.Text = ""
            txtCollateralMake.Text = ""
            txtCollateralVIN.Text = ""
            txtCollateralNotes.Text = ""
            txtCollateralYear.Focus()
        End If

    End Sub
#End Region

End Class
