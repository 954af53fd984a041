' Edits the government lots stored for one TRSID through a list view, where each item's Text is
' the lot name and its Tag is a 64-bit pattern value. Selecting an item pushes its pattern into
' the legal grid and name box, and passes every other item to the grid as a disabled lot. Edits to
' the name or grid are written back into the selected item. OK validates the names, then replaces
' every stored lot for the TRSID with the list's contents, so TRSID must be set before the form
' loads.
Imports System.Data.Linq

Public Class frmTRSGovtLots
    ''' <summary>
    ''' Set while loadSelectedLot fills the controls, so the TextChanged and ValueChanged handlers
    ''' do not write half-loaded values back into the selected item.
    ''' </summary>
    Private _loadingLot As Boolean = False
    ''' <summary>
    ''' Converts between the grid's string value and the Int64 kept in each item's Tag, at
    ''' sixty-fourths resolution.
    ''' </summary>
    Private _patterns As New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.SixtyFourths)
    Public Property TRSID As Integer
    Public Property TRS As String 'for title only

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmTRSGovtLots_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        loadLots()
        ' Items.Clear in loadLots leaves nothing selected, so the edit controls start hidden until
        ' the user picks or adds a lot.
        showEditControls()
        Me.Text = "Government Lots for " & Me.TRS
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles AddButton.Click
        addNewLot()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles OKButton.Click
        If validateLots() Then
            If saveLots() Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles DeleteButton.Click
        ' Removal only changes the list; the database is untouched until OK runs saveLots.
        If Me.LotsListView.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = Me.LotsListView.SelectedItems(0)
            If MessageBox.Show("Delete selected lot?", "Delete Government Lot", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                lvi.Remove()
            End If
        End If
    End Sub

    Private Sub LotsListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LotsListView.SelectedIndexChanged
        loadSelectedLot()
        showEditControls()
    End Sub

    Private Sub LotNameTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LotNameTextbox.TextChanged
        updateSelectedLot()
    End Sub

    Private Sub LegalGrid_ValueChanged() Handles LegalGrid.ValueChanged
        updateSelectedLot()
    End Sub

#Region " Methods "

    Private Sub addNewLot()
        ' A new item has no Tag, so loadSelectedLot's TryParse fails and the pattern is set from
        ' 0. Selecting the item raises SelectedIndexChanged, which loads it and shows the edit
        ' controls.
        Dim lvi As ListViewItem = Me.LotsListView.Items.Add("New Lot")
        Me.LotsListView.SelectedItems.Clear()
        lvi.Selected = True
        Me.LotNameTextbox.SelectAll()
        Me.LotNameTextbox.Focus()
    End Sub

    Private Sub loadSelectedLot()
        If Me.LotsListView.SelectedItems.Count = 1 Then
            _loadingLot = True
            Dim s As String
            Dim lvi As ListViewItem = Me.LotsListView.SelectedItems.Item(0)
            Dim p As Long
            ' Tag holds either a Long from updateSelectedLot or LegalCompare from the database,
            ' and it is converted to a string for parsing. On failure p is 0.
            Long.TryParse(lvi.Tag, p)
            Dim pattern As New LegalUtil.Pattern
            pattern.SetValue(p)
            s = _patterns.GetMatchingPatternString(pattern)
            ' This raises TextChanged, but updateSelectedLot returns at once because _loadingLot
            ' is True.
            Me.LotNameTextbox.Text = lvi.Text
            Me.LegalGrid.Value = s
            LegalGrid.UpdateGrid()
            Me.LegalDescriptionTextbox.Text = s
            loadOtherLots()
            _loadingLot = False
        End If
    End Sub

    Private Sub loadOtherLots()
        Dim shortValue As Long
        Dim lvi As ListViewItem
        Dim lot As LegalUtil.Pattern
        ' The list is rebuilt on every selection, so the current lot never appears among the
        ' disabled ones.
        Me.LegalGrid.DisabledLots.Clear()
        For Each lvi In Me.LotsListView.Items
            If Not lvi.Selected Then
                ' TryParse resets shortValue to 0 on failure, so no value carries over from the
                ' previous item.
                Long.TryParse(lvi.Tag, shortValue)
                lot = New LegalUtil.Pattern
                lot.SetValue(shortValue)
                lot.DisplayName = lvi.Text
                Me.LegalGrid.DisabledLots.Add(lot)
            End If
        Next
    End Sub

    Private Sub updateSelectedLot()
        If _loadingLot Then
            Exit Sub
        End If
        If Me.LotsListView.SelectedItems.Count = 1 Then
            Dim p As Long
            Dim lvi As ListViewItem = Me.LotsListView.SelectedItems.Item(0)
            Dim s As String = Me.LegalGrid.Value
            ' The grid string becomes an Int64 in Tag, which is the value saveLots later writes as
            ' LegalCompare.
            p = _patterns.GetPattern(s).ToInt64
            lvi.Text = Me.LotNameTextbox.Text
            lvi.Tag = p
            Me.LegalDescriptionTextbox.Text = s
        End If
    End Sub

    Private Sub showEditControls()
        Dim b As Boolean = Me.LotsListView.SelectedItems.Count > 0
        LegalGrid.Visible = b
        LotNameTextbox.Visible = b
        LotNameLabel.Visible = b
        LegalDescriptionTextbox.Visible = b
        DeleteButton.Enabled = b
    End Sub

    ''' <summary>
    ''' Validates that all lots in the listview have a name, and that each name is unique
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Private Function validateLots() As Boolean
        Dim lots As New List(Of String)
        Dim nameMissing As Boolean = False
        Dim duplicatedNames As Boolean = False
        ' Every item is checked, so both warnings can appear together. Names are trimmed and
        ' compared case-insensitively, so "Lot 1" and " lot 1 " count as duplicates.
        For Each lvi As ListViewItem In Me.LotsListView.Items
            If String.IsNullOrWhiteSpace(lvi.Text) Then
                nameMissing = True
            ElseIf lots.Contains(lvi.Text.Trim, StringComparer.CurrentCultureIgnoreCase) Then
                duplicatedNames = True
            Else
                lots.Add(lvi.Text.Trim)
            End If
        Next
        If nameMissing OrElse duplicatedNames Then
            Dim frm As New frmWarnList
            If nameMissing Then
                frm.AddWarning("Please enter a name for each lot", True, -1)
            End If
            If duplicatedNames Then
                frm.AddWarning("Lot names should be unique", True, -1)
            End If
            frm.ShowDialog(Me)
            ' Returning False keeps the form open so the user can correct the names.
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Replaces existing lots for the TRS with the user's selections
    ''' </summary>
    ''' <remarks> </remarks>
    Private Function saveLots() As Boolean
        Dim db As ServerDataDC = ServerDataDC.GetDefaultContext

        Dim oldLots As IQueryable(Of GovernmentLot) = (From gl As GovernmentLot In db.GovernmentLots
                                                       Where gl.TRSID = Me.TRSID)

        ' The deletes are only queued here. Together with the inserts below they are sent in a
        ' single SubmitChanges, which replaces the whole set of lots for this TRSID.
        db.GovernmentLots.DeleteAllOnSubmit(oldLots)

        For Each lvi As ListViewItem In Me.LotsListView.Items
            Dim d As New GovernmentLot
            d.TRSID = Me.TRSID
            ' The name is saved untrimmed, even though validation compared trimmed text.
            d.Lot = lvi.Text
            d.LegalCompare = lvi.Tag
            db.GovernmentLots.InsertOnSubmit(d)
        Next

        db.SubmitChanges()

        ' Returns True whenever SubmitChanges does not throw. An exception propagates out of
        ' OKButton_Click and the form stays open.
        Return True
    End Function

    ''' <summary>
    ''' Loads government lots for the TRS into the listview
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function loadLots() As Boolean
        Dim db As ServerDataDC = ServerDataDC.GetDefaultContext

        Dim q As IQueryable(Of GovernmentLot) = (From l As GovernmentLot In db.GovernmentLots
                                                 Where l.TRSID = Me.TRSID)

        ' BeginUpdate and EndUpdate suppress repainting while the list is refilled. The query runs
        ' when the For Each enumerates it.
        Me.LotsListView.BeginUpdate()
        Me.LotsListView.Items.Clear()
        For Each gl As GovernmentLot In q
            Dim lvi As New ListViewItem(gl.Lot)
            lvi.Tag = gl.LegalCompare
            Me.LotsListView.Items.Add(lvi)
        Next
        Me.LotsListView.EndUpdate()
    End Function

#End Region
End Class
