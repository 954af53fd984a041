' Backs the document form's workflow navigation, scanning, legal-description editing and
' related-document counts, and checks or adds subdivision and township/range/section lookup rows.
' LoadNextWorkflowItem walks the workflow grid on the start form from its focused row and opens
' the first document that is neither checked out to someone else nor already logged against the
' selected workflow task. The legal buttons set bLegalAddMode or bLegalEditMode before calling
' UpdateLegalEditStatus, which reads those flags with mLocked, bEditMode, BackIndexMode and
' _autoIndexing to decide which controls can be used. TRSExists and AddTRSToLookup split township
' and range strings into a whole number, a fraction and a direction before querying or inserting a
' TRS row over OleDb.
Imports System.Data.SqlClient

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.OleDb
Imports System.ComponentModel

Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing

Imports ERecordCommonModule
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Dts.Runtime
Imports Ascend.Windows.Forms
Imports DocuPro.DocumentUtils


Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Workflow Integration"
    ''' <summary>
    ''' Opens the next eligible workflow document and returns True, or beeps and returns False. When
    ''' bWorkflowRowRemoved is True the focused row itself is tested first, otherwise the search
    ''' starts at the row after it.
    ''' </summary>
    Public Function LoadNextWorkflowItem() As Boolean
        Dim lItemID As Integer = 0
        Dim bItemsExhausted As Boolean = False
        Dim fMain As frmMain = MainForm
        Dim gridRow As Integer
        Dim result As Boolean

        'Get the next focused row
        If fMain.fStart.gvWorkflow.FocusedRowHandle <> GridControl.InvalidRowHandle Then
            gridRow = fMain.fStart.gvWorkflow.FocusedRowHandle
            If Not bWorkflowRowRemoved Then
                ' A negative handle from GetNextVisibleRow marks the end of the visible rows and
                ' is tested just below.
                gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
            End If
            If gridRow >= 0 Then
                ' DocID comes from the cell's display text, so CInt throws if that text is empty
                ' or not numeric.
                lItemID = CInt(fMain.fStart.gvWorkflow.GetRowCellDisplayText(gridRow, "DocID"))
                ' bItemsExhausted ends the loop in two cases: an eligible document was found, with
                ' lItemID kept, or the grid ran out, with lItemID set to 0.
                Do
                    ' And does not short-circuit, so WorkflowItemHandled runs its database query
                    ' for every row tested, even when the document is checked out to another user.
                    If Not DocCheckedOutToOther(lItemID, False) And Not WorkflowItemHandled(lItemID) Then
                        bItemsExhausted = True
                    Else
                        gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
                        If gridRow >= 0 Then
                            lItemID = CInt(fMain.fStart.gvWorkflow.GetRowCellDisplayText(gridRow, "DocID"))
                        Else
                            lItemID = 0
                            bItemsExhausted = True
                        End If
                    End If
                Loop Until bItemsExhausted
            End If
        End If

        ' lItemID stays 0 when nothing was focused, the grid ran out, or no visible row after the
        ' start was eligible.
        If lItemID > 0 Then
            ' Focusing the chosen row means the next call continues the search from this document.
            fMain.fStart.gvWorkflow.FocusedRowHandle = gridRow
            ClearDocFields()
            OpenDoc(lItemID)
            result = True
        Else
            Beep()
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns True when EventLogs holds a document entry for docID under the task selected in the
    ''' workflow tree and that entry has an EventDateTime. A selected tree node is required. A Tag
    ''' that is not numeric becomes task 0 through Val.
    ''' </summary>
    Private Function WorkflowItemHandled(docID As Integer) As Boolean
        Dim result As Boolean = False
        Dim logItem As IQueryable(Of EventLog)

        Dim db As New ServerDataDC

        Dim workflowTaskID As Integer = Val(MainForm.fStart.tvwWorkflowTasks.SelectedNode.Tag)

        ' The query is deferred, so Any and FirstOrDefault below each send it to the database.
        logItem = From e In db.EventLogs _
          Where e.ItemID = docID And e.ItemType = EventItemType.Document And e.WorkflowTaskID = workflowTaskID

        If logItem.Any Then
            ' Only the first matching entry is checked. The query has no ordering, so which entry
            ' comes first is up to the database.
            Dim testEventDateTime As DateTime? = logItem.FirstOrDefault.EventDateTime
            If testEventDateTime.HasValue Then
                'This document was already handled at a higher level so don't present it to the user.
                result = True
            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' Steps through the workflow grid the same way as LoadNextWorkflowItem, but the loop below
    ''' skips only documents checked out to another user and does not apply the handled-task check.
    ''' </summary>
    Private Function GetNextWorkflowGridItem()
        Dim lItemID As Integer = 0
        Dim bItemsExhausted As Boolean = False
        Dim fMain As frmMain = MainForm
        Dim gridRow = fMain.fStart.gvWorkflow.FocusedRowHandle

        If Not bWorkflowRowRemoved Then
            gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
        End If
        Do Until bItemsExhausted OrElse gridRow < 0
            gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
        Loop

        'Get the next focused row
        If fMain.fStart.gvWorkflow.FocusedRowHandle <> GridControl.InvalidRowHandle Then
            gridRow = fMain.fStart.gvWorkflow.FocusedRowHandle
            If Not bWorkflowRowRemoved Then
                gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
            End If
            If gridRow >= 0 Then
                lItemID = CInt(fMain.fStart.gvWorkflow.GetRowCellDisplayText(gridRow, "DocID"))

                Do
                    If DocCheckedOutToOther(lItemID, False) Then
                        gridRow = fMain.fStart.gvWorkflow.GetNextVisibleRow(gridRow)
                        If gridRow >= 0 Then
                            lItemID = CInt(fMain.fStart.gvWorkflow.GetRowCellDisplayText(gridRow, "DocID"))
                        Else
                            lItemID = 0
                            bItemsExhausted = True
                        End If
                    Else
                        bItemsExhausted = True
                    End If
                Loop Until bItemsExhausted
            End If
        End If

    End Function

    ''' <summary>
    ''' Stores the zoom box text per workstation under "default_zoom". An empty box leaves the
    ''' stored value unchanged.
    ''' </summary>
    Public Sub SaveDefaultZoom()
        If ImageControl.tscZoom.Text <> "" Then
            SetOptionByWorkstation("default_zoom", ImageControl.tscZoom.Text)
        End If
    End Sub
#End Region

#Region "Scanning"
    ''' <summary>
    ''' Opens the scan dialog with this form's image table and asks it to append after the last
    ''' page, iTotalImages. The table is taken back and the images recounted only when the dialog
    ''' returns OK.
    ''' </summary>
    Public Sub ScanPage()
        Dim FScan As New frmScan()

        With FScan
            .ImageTable = dtImages
            .SelectedPage = iTotalImages
            .ScanLocation = frmScan.ScanLocationEnum.InsertLast
            .DocForm = Me
            If .ShowDialog(Me) = DialogResult.OK Then
                dtImages = .ImageTable
                CountImages()
            End If
        End With

    End Sub
#End Region

#Region "Legal"
    ''' <summary>
    ''' Recomputes every legal-entry control from the add/edit flags. With no _autoIndexing entries,
    ''' editing is turned on and off through Enabled and the combos stay visible. Otherwise all
    ''' inputs stay enabled, and outside editing they become ReadOnly while the combos are swapped
    ''' for read-only text boxes.
    ''' </summary>
    Public Sub UpdateLegalEditStatus()
        Dim bEdit As Boolean
        Dim tLegal As modMain.LegalInfo
        Dim li As ListViewItem

        If bLegalEditMode Or bLegalAddMode Then
            bEdit = True
        Else
            bEdit = False
        End If

        ' The layout is suspended so that the many Enabled, Visible and ReadOnly changes produce
        ' one layout pass at ResumeLayout.
        SuspendLayout()

        If _autoIndexing.Count = 0 Then
            cboCity.Enabled = bEdit
            cboSubdiv.Enabled = bEdit
            txtLot.Enabled = bEdit
            txtLotEnd.Enabled = bEdit
            txtBlock.Enabled = bEdit
            txtTwp.Enabled = bEdit
            txtRge.Enabled = bEdit
            txtSec.Enabled = bEdit
            AbstractNumberTextBox.Enabled = bEdit
            SurveyNameTextBox.Enabled = bEdit
            txtLegal.Enabled = bEdit
            ' The notes box is switched with ReadOnly rather than Enabled even in this branch.
            txtLegalNotes.ReadOnly = Not bEdit
            txtCustom1.Enabled = bEdit
            txtCustom2.Enabled = bEdit
            txtCustom3.Enabled = bEdit
            btnLegalAdd.Enabled = bEdit
            btnLegalCancel.Enabled = bEdit
            lglGrid.Enabled = bEdit
            LegalCityReadOnlyTextBox.Visible = False
            LegalSubdivisionReadOnlyTextBox.Visible = False
            SubdivisionAliasPictureBox.Visible = False
            cboCity.Visible = True
            cboSubdiv.Visible = True

            ' ReadOnly is reset here because the other branch may have set it. Without this,
            ' fields could stay locked after _autoIndexing empties, even in edit mode.
            txtLot.ReadOnly = False
            txtLotEnd.ReadOnly = False
            txtBlock.ReadOnly = False
            txtTwp.ReadOnly = False
            txtRge.ReadOnly = False
            txtSec.ReadOnly = False
            SurveyNameTextBox.ReadOnly = False
            AbstractNumberTextBox.ReadOnly = False

            txtLegal.ReadOnly = False
            txtCustom1.ReadOnly = False
            txtCustom2.ReadOnly = False
            txtCustom3.ReadOnly = False


        Else

            cboCity.Enabled = True
            cboSubdiv.Enabled = True
            txtLot.Enabled = True
            txtLotEnd.Enabled = True
            txtBlock.Enabled = True
            txtTwp.Enabled = True
            txtRge.Enabled = True
            txtSec.Enabled = True
            AbstractNumberTextBox.Enabled = True
            SurveyNameTextBox.Enabled = True
            txtLegal.Enabled = True
            txtCustom1.Enabled = True
            txtCustom2.Enabled = True
            txtCustom3.Enabled = True
            btnLegalAdd.Enabled = True
            btnLegalCancel.Enabled = True
            lglGrid.Enabled = True
            ' In subdivision-only mode both the city combo and its read-only text box are hidden,
            ' so no city field shows at all.
            cboCity.Visible = bEdit And Not bSubdivisionOnlyMode
            cboSubdiv.Visible = bEdit

            LegalCityReadOnlyTextBox.Visible = Not bEdit And Not bSubdivisionOnlyMode
            LegalSubdivisionReadOnlyTextBox.Visible = Not bEdit

            ' The read-only subdivision box takes the combo's left edge and width so it fills the
            ' same slot when the two swap.
            LegalSubdivisionReadOnlyTextBox.Left = cboSubdiv.Left
            LegalSubdivisionReadOnlyTextBox.Width = cboSubdiv.Width

            txtLot.ReadOnly = Not bEdit
            txtLotEnd.ReadOnly = Not bEdit
            txtBlock.ReadOnly = Not bEdit
            txtTwp.ReadOnly = Not bEdit
            txtRge.ReadOnly = Not bEdit
            txtSec.ReadOnly = Not bEdit
            AbstractNumberTextBox.ReadOnly = Not bEdit
            SurveyNameTextBox.ReadOnly = Not bEdit
            txtLegal.ReadOnly = Not bEdit
            txtLegalNotes.ReadOnly = Not bEdit
            txtCustom1.ReadOnly = Not bEdit
            txtCustom2.ReadOnly = Not bEdit
            txtCustom3.ReadOnly = Not bEdit

            btnLegalAdd.Enabled = bEdit
            btnLegalCancel.Enabled = bEdit
            lglGrid.Enabled = bEdit
        End If
        ResumeLayout()

        ' With subdivision text present, the info button needs non-edit mode and an unlocked
        ' document. With empty text, it depends only on whether a combo item is selected.
        If cboSubdiv.Text <> "" Then
            btnSubdivisionInfo.Enabled = Not bEdit And Not mLocked
        Else
            btnSubdivisionInfo.Enabled = Not cboSubdiv.SelectedItem Is Nothing
        End If
        ' Applied after both branches, so the end-lot box can be used only while adding a legal,
        ' whatever the branch set.
        txtLotEnd.Enabled = bLegalAddMode
        btnLegalNew.Enabled = Not bEdit And Not mLocked
        ' The list is disabled during add or edit so the selection cannot change under the fields
        ' being edited.
        lvwLegals.Enabled = Not bEdit
        chkHoldLegals.Enabled = Not mLocked
        btnLegalMoveUp.Enabled = False
        btnLegalMoveDown.Enabled = False
        ' Sort is treated as a 1-based position. With 3 items, Sort 1 enables only move down, Sort
        ' 3 only move up, and Sort 2 both, and only in edit or back-index mode.
        If lvwLegals.SelectedItems.Count > 0 And Not bEdit Then
            If lvwLegals.SelectedItems.Count = 1 Then
                btnLegalEdit.Enabled = Not mLocked
                li = lvwLegals.SelectedItems(0)
                tLegal = li.Tag
                If tLegal.Sort < lvwLegals.Items.Count Then
                    btnLegalMoveDown.Enabled = bEditMode Or BackIndexMode
                End If
                If tLegal.Sort > 1 Then
                    btnLegalMoveUp.Enabled = bEditMode Or BackIndexMode
                End If
            Else
                ' With several legals selected, editing and moving are off, but delete below can
                ' still be enabled. Move down already stays off from the reset above.
                btnLegalEdit.Enabled = False
                btnLegalMoveUp.Enabled = False
                btnLegalMoveUp.Enabled = False
            End If
            ' Deleting needs the "doc_delete_legals" right and an unlocked document, and it works
            ' for one or many selected legals.
            If CurrentUser.HasRights("doc_delete_legals") Then
                btnLegalDelete.Enabled = Not mLocked
            Else
                btnLegalDelete.Enabled = False
            End If
        Else
            btnLegalEdit.Enabled = False
            btnLegalDelete.Enabled = False
            btnLegalMoveUp.Enabled = False
            btnLegalMoveDown.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Index is 0-based, so a single selection of the third of five items shows "3 of 5". No
    ''' selection or several selections show "5 Related To", and an empty list clears the label.
    ''' </summary>
    Public Sub ShowRelatedToCount()
        Dim ItemCount As Integer = 0
        Dim selectedCount As Integer = 0
        Dim index As Integer = 0

        ItemCount = lvwRelateTo.Items.Count
        selectedCount = lvwRelateTo.SelectedItems.Count

        If ItemCount > 0 Then
            If selectedCount = 1 Then
                index = lvwRelateTo.SelectedItems(0).Index + 1
                lblRelatedToCount.Text = index & " of " & ItemCount
            Else
                lblRelatedToCount.Text = ItemCount & " Related To"
            End If
        Else
            lblRelatedToCount.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same labelling as ShowRelatedToCount, applied to the related-from list.
    ''' </summary>
    Public Sub ShowRelatedFromCount()
        Dim ItemCount As Integer = 0
        Dim selectedCount As Integer = 0
        Dim index As Integer = 0

        ItemCount = lvwRelateFrom.Items.Count
        selectedCount = lvwRelateFrom.SelectedItems.Count

        If ItemCount > 0 Then
            If selectedCount = 1 Then
                index = lvwRelateFrom.SelectedItems(0).Index + 1
                lblRelatedFromCount.Text = index & " of " & ItemCount
            Else
                lblRelatedFromCount.Text = ItemCount & " Related From"
            End If
        Else
            lblRelatedFromCount.Text = ""
        End If
    End Sub
#End Region

#Region "Related"
    ''' <summary>
    ''' Sets the related-to buttons using the same Sort rule as legals, with edit, move and delete
    ''' allowed only in edit or back-index mode. It also rewrites the count label.
    ''' </summary>
    Public Sub UpdateRelatedEditStatus()
        Dim tRel As modMain.RelatedDocInfo
        Dim li As ListViewItem
        Dim PrevItemCount As Integer = 0
        Dim selectedCount As Integer = 0
        Dim index As Integer = 0

        If lvwRelateTo.SelectedItems.Count > 0 Then

            If lvwRelateTo.SelectedItems.Count = 1 Then
                li = lvwRelateTo.SelectedItems(0)
                tRel = li.Tag
                If tRel.Sort < lvwRelateTo.Items.Count Then
                    btnRelatedMoveDown.Enabled = bEditMode Or BackIndexMode
                Else
                    btnRelatedMoveDown.Enabled = False
                End If
                If tRel.Sort > 1 Then
                    btnRelatedMoveUp.Enabled = bEditMode Or BackIndexMode
                Else
                    btnRelatedMoveUp.Enabled = False
                End If
                btnRelatedEdit.Enabled = bEditMode Or BackIndexMode
            Else
                btnRelatedEdit.Enabled = False
                btnRelatedMoveUp.Enabled = False
                btnRelatedMoveDown.Enabled = False
            End If
            ' Permit related delete during index back as long as not read only
            If lvwRelateTo.SelectedItems.Count > 0 Then
                btnRelatedDelete.Enabled = bEditMode Or BackIndexMode
            Else
                btnRelatedDelete.Enabled = False
            End If

            'Display the item count
            PrevItemCount = 0
            selectedCount = 0
            index = 0
            PrevItemCount = lvwRelateTo.Items.Count
            selectedCount = lvwRelateTo.SelectedItems.Count

            If selectedCount = 1 Then
                index = lvwRelateTo.SelectedItems(0).Index + 1
            End If
            ' Unlike ShowRelatedToCount, this always uses the "n of m" form: a single selection at
            ' index 1 of 4 gives "2 of 4", while several selected give "0 of 4".
            lblRelatedToCount.Text = index & " of " & PrevItemCount

        Else
            btnRelatedDelete.Enabled = False
            btnRelatedEdit.Enabled = False
            btnRelatedMoveUp.Enabled = False
            btnRelatedMoveDown.Enabled = False
        End If
    End Sub
#End Region

    Private Sub btnLegalNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLegalNew.Click
        AddNewLegal()
    End Sub

    ''' <summary>
    ''' Starts a new legal. With hold checked, the previous legal's values are kept through
    ''' SetHeldLegal instead of being cleared. bLegalAddMode must be set before
    ''' UpdateLegalEditStatus so the controls unlock. Focus goes to the subdivision combo in
    ''' subdivision-only mode because the city combo can be hidden there.
    ''' </summary>
    Private Sub AddNewLegal()
        RemoveChildFormatting("lvwLegals")
        If Not chkHoldLegals.Checked Then
            ClearLegal()
        Else
            EnsureMetesBoundsOnHold()
            SetHeldLegal()
        End If
        bLegalAddMode = True
        UpdateLegalEditStatus()
        If bSubdivisionOnlyMode Then
            cboSubdiv.Focus()
        Else
            cboCity.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The flag is set before the refresh so the fields unlock and the list locks.
    ''' </summary>
    Private Sub btnLegalEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegalEdit.Click
        bLegalEditMode = True
        UpdateLegalEditStatus()
    End Sub

    Private Sub btnLegalAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegalAdd.Click
        SaveCurrentLegal()
    End Sub

#Region "Legal"
    ''' <summary>
    ''' Returns True when another list item matches lgl on every compared field. Outside add mode,
    ''' selected items are skipped so a legal being edited does not match itself. In add mode every
    ''' item is compared.
    ''' </summary>
    Friend Function LegalExists(ByVal lgl As modMain.LegalInfo) As Boolean
        'See if a matching Legal is already in the list.
        Dim tLegal As modMain.LegalInfo
        Dim li As ListViewItem
        Dim result As Boolean

        result = False

        For Each li In lvwLegals.Items
            tLegal = CType(li.Tag, modMain.LegalInfo)
            If li.Selected And Not bLegalAddMode Then
                'Ignore itself
            Else
                ' And binds tighter than Or, so the bracketed part reads as (not metes mode with
                ' Twp, Rge, Sec and Legal equal) Or (metes mode with Survey and Abstract equal).
                ' Only the fields of the active mode are compared.
                If tLegal.City = lgl.City And
                    tLegal.Subdivision = lgl.Subdivision And
                    tLegal.Block = lgl.Block And
                    tLegal.Lot = lgl.Lot And
                    (Not bMetesMode And tLegal.Twp = lgl.Twp And tLegal.Rge = lgl.Rge And tLegal.Sec = lgl.Sec And tLegal.Legal = lgl.Legal Or
                     bMetesMode And tLegal.Survey = lgl.Survey And tLegal.Abstract = lgl.Abstract) And
                    tLegal.Custom1 = lgl.Custom1 And
                    tLegal.Custom2 = lgl.Custom2 And
                    tLegal.Custom3 = lgl.Custom3 And
                    tLegal.Notes = lgl.Notes Then
                    result = True
                    Exit For
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' OleDb binds the ? placeholders by position, so the names given to AddWithValue are ignored
    ''' and the parameters must be added in SQL order. Concatenating "" turns a Nothing block or lot
    ''' into an empty string.
    ''' </summary>
    Public Function SubBlockLotExists(ByVal subdiv As Integer, ByVal blk As String, ByVal lt As String) As Boolean
        Dim csql As String
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim found As Boolean = False

        Try
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn

        csql = "SELECT ID FROM SubdivisionUnits WHERE [SubdivisionID] = ? AND [Block] = ? AND [Lot] = ?"
        cm.CommandText = csql
        cm.Parameters.AddWithValue("@SubdivisionID", subdiv)
        cm.Parameters.AddWithValue("@Block", blk & "")
        cm.Parameters.AddWithValue("@Lot", lt & "")
        ' With no matching row ExecuteScalar returns Nothing, which becomes "" and then 0 through
        ' Val, so found stays False. Any ID above 0 counts as found.
        If Val(cm.ExecuteScalar & "") > 0 Then
            found = True
        End If

        Finally
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

        Return found
    End Function

    ''' <summary>
    ''' The part before the last "." is the whole number and the part after it holds a fractional
    ''' digit and direction letters. For example, Township "12.5N" with Range "3W" and Section "7"
    ''' queries Township 12, TwpFrac "5", Range 3, RgeFrac "" and Section 7.
    ''' </summary>
    Public Function TRSExists(ByVal Township As String, ByVal Range As String, ByVal Section As String) As Boolean
        Dim csql As String
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim found As Boolean = False

        Dim TwpDir As String = ""
        Dim TwpFrac As String = ""
        Dim RgeDir As String = ""
        Dim RgeFrac As String = ""
        Dim tmp As String = ""
        Dim ctc As Char
        Dim newtwp As String
        Dim newrge As String
        Dim newsec As String

        ' Peel off the suffix if any to make the TRS lookup work.
        If Township.Contains(".") Then
            newtwp = Township.Substring(0, Township.LastIndexOf("."))
            ' With one dot, the start index and the length give the rest of the string including
            ' the dot, so "12.5N" yields ".5N" and then "5N" once the dot is removed.
            TwpFrac = Township.Substring(Township.IndexOf("."), Township.Length - Township.LastIndexOf("."))
            TwpFrac = TwpFrac.Replace(".", "")
            ' Digits form the fraction, and letters from the township collect in RgeDir and are
            ' appended back to the whole number before Val reduces it to its leading number.
            For Each ctc In TwpFrac
                If Char.IsDigit(ctc) Then
                    tmp = tmp & ctc
                Else
                    RgeDir = RgeDir & ctc
                End If
            Next
            TwpFrac = tmp
            tmp = ""
            newtwp = newtwp & RgeDir
        Else
            ' Without a dot TwpFrac stays "", so the query matches only rows whose TwpFrac is an
            ' empty string.
            newtwp = Township
        End If

        If Range.Contains(".") Then
            newrge = Range.Substring(0, Range.LastIndexOf("."))
            RgeFrac = Range.Substring(Range.IndexOf("."), Range.Length - Range.LastIndexOf("."))
            RgeFrac = RgeFrac.Replace(".", "")
            For Each ctc In RgeFrac
                If Char.IsDigit(ctc) Then
                    tmp = tmp & ctc
                Else
                    TwpDir = TwpDir & ctc
                End If
            Next
            RgeFrac = tmp
            tmp = ""
            newrge = newrge & TwpDir

        Else
            newrge = Range
        End If

        newtwp = Val(StripChars(newtwp))
        newrge = Val(StripChars(newrge))
        ' An empty or non-numeric section becomes "0" through Val.
        newsec = Val(Section)

        Try
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn

        csql = "SELECT TRSID FROM TRS WHERE [Township] = ? AND TwpFrac = ? AND [Range] = ? AND RgeFrac = ? AND [Section] = ?"
        cm.CommandText = csql
        cm.Parameters.AddWithValue("@Township", newtwp)
        cm.Parameters.AddWithValue("@TwpFrac", TwpFrac)
        cm.Parameters.AddWithValue("@Range", newrge)
        cm.Parameters.AddWithValue("@RgeFrac", RgeFrac)
        cm.Parameters.AddWithValue("@Section", newsec & "")
        If Val(cm.ExecuteScalar & "") > 0 Then
            found = True
        End If

        Finally
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

        Return found
    End Function

    ''' <summary>
    ''' Parses the township and range the same way as TRSExists and inserts one TRS row. Nothing
    ''' here checks whether the row already exists.
    ''' </summary>
    Public Sub AddTRSToLookup(ByVal Township As String, ByVal Range As String, ByVal Section As String)
        Dim csql As String
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand

        Dim TwpDir As String = ""
        Dim TwpFrac As String = ""
        Dim RgeDir As String = ""
        Dim RgeFrac As String = ""
        Dim tmp As String = ""
        Dim ctc As Char
        Dim newtwp As String
        Dim newrge As String
        Dim newsec As String

        ' Peel off the suffix if any to make the TRS lookup work.
        If Township.Contains(".") Then
            newtwp = Township.Substring(0, Township.LastIndexOf("."))
            TwpFrac = Township.Substring(Township.IndexOf("."), Township.Length - Township.LastIndexOf("."))
            TwpFrac = TwpFrac.Replace(".", "")
            For Each ctc In TwpFrac
                If Char.IsDigit(ctc) Then
                    tmp = tmp & ctc
                Else
                    RgeDir = RgeDir & ctc
                End If
            Next
            TwpFrac = tmp
            tmp = ""
            newtwp = newtwp & RgeDir
        Else
            newtwp = Township
        End If

        If Range.Contains(".") Then
            newrge = Range.Substring(0, Range.LastIndexOf("."))
            RgeFrac = Range.Substring(Range.IndexOf("."), Range.Length - Range.LastIndexOf("."))
            RgeFrac = RgeFrac.Replace(".", "")
            For Each ctc In RgeFrac
                If Char.IsDigit(ctc) Then
                    tmp = tmp & ctc
                Else
                    TwpDir = TwpDir & ctc
                End If
            Next
            RgeFrac = tmp
            tmp = ""
            newrge = newrge & TwpDir
        Else
            newrge = Range
        End If

        newtwp = Val(StripChars(newtwp))
        newrge = Val(StripChars(newrge))
        newsec = Val(Section)

        ' The directions are taken again from the end of the original strings, replacing the
        ' letters gathered during parsing. EndsWith is case-sensitive, so a lowercase "n" gives
        ' "".
        If Township.EndsWith("N") Then
            RgeDir = "N"
        ElseIf Township.EndsWith("S") Then
            RgeDir = "S"
        Else
            RgeDir = ""
        End If

        If Range.EndsWith("E") Then
            TwpDir = "E"
        ElseIf Range.EndsWith("W") Then
            TwpDir = "W"
        Else
            TwpDir = ""
        End If

        Try
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn

        csql = "INSERT INTO TRS ([Township], [TwpFrac], [TwpDir], [Range], [RgeFrac], [RgeDir], [Section]) VALUES (?, ?, ?, ?, ?, ?, ?)"
        cm.CommandText = csql
        ' Despite the variable names, @TwpDir receives the N/S held in RgeDir and @RgeDir receives
        ' the E/W held in TwpDir. For "12.5N" and "3W" the row is 12, "5", "N", 3, "", "W", 7.
        cm.Parameters.AddWithValue("@Township", newtwp)
        cm.Parameters.AddWithValue("@TwpFrac", TwpFrac)
        cm.Parameters.AddWithValue("@TwpDir", RgeDir)
        cm.Parameters.AddWithValue("@Range", newrge)
        cm.Parameters.AddWithValue("@RgeFrac", RgeFrac)
        cm.Parameters.AddWithValue("@RgeDir", TwpDir)
        cm.Parameters.AddWithValue("@Section", newsec)
        cm.ExecuteNonQuery()

        Finally
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling hands off to CancelCurrentLegal.
    ''' </summary>
    Private Sub btnLegalCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLegalCancel.Click
        CancelCurrentLegal()
    End Sub
#End Region

End Class
