Imports System.Data.OleDb
Public Class frmSubdivisionUnits

    Public iSubID As Integer
    ''' <summary>
    ''' True while an existing row is being edited in the text boxes. False while adding new rows or
    ''' when no edit is under way. btnUpdate_Click and CancelEdit choose their branch from it. It is
    ''' separate from _editMode, which decides whether the form allows changes at all.
    ''' </summary>
    Public bEditMode As Boolean = False
    Public bReadOnly As Boolean = False
    ''' <summary>
    ''' These three fields hold a snapshot of the row taken when editing starts. CancelEdit restores
    ''' the text boxes from this snapshot. UpdateUnit refreshes it with the accepted values.
    ''' </summary>
    Private sBlock As String = String.Empty
    Private sLot As String = String.Empty
    Private sNotes As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing before it calls SaveSubUnits, so that SaveSubUnits does not call Close
    ''' again while the form is already closing.
    ''' </summary>
    Private bIsClosing As Boolean = False
    ''' <summary>
    ''' Subdivision key used to filter, delete and insert rows in SubdivisionUnits. It must be set
    ''' through SubID before the form loads.
    ''' </summary>
    Private _subID As Integer
    ''' <summary>
    ''' Read in Load and SelectedIndexChanged. True gives the editable layout; False hides the group
    ''' box and the action buttons.
    ''' </summary>
    Private _editMode As Boolean
    ''' <summary>
    ''' Marks list changes that are not yet written to the database. Cancel and user closing prompt
    ''' only when it is True, and SaveSubUnits clears it.
    ''' </summary>
    Private bGridChanged As Boolean = False
    Public Property SubID As Integer
        Get
            Return _subID
        End Get
        Set(value As Integer)
            _subID = value
        End Set
    End Property

    Public Property EditMode As Boolean
        Get
            Return _editMode
        End Get
        Set(value As Boolean)
            _editMode = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the list from the database and selects the first row. Selecting that row fires
    ''' SelectedIndexChanged, which in edit mode also fills the text boxes.
    ''' </summary>
    Public Sub LoadUnits()
        Dim cmdGetUnits As New OleDbCommand
        Dim drReader As OleDbDataReader
        Dim sSql As String
        Dim x As Integer = 0

        txtBlock.Enabled = False
        txtLot.Enabled = False
        txtLotEnd.Enabled = False
        txtNotes.Enabled = False

        lvwUnits.Items.Clear()

        With cmdGetUnits
            .Connection = SharedConnection
            ' Block and lot are left-padded in SQL so they sort numerically. For example, Block
            ' "7" becomes "007" and sorts before "12", which becomes "012". Without padding, "12"
            ' would sort before "7" as text.
            sSql = "SELECT SubdivisionUnits.*, RIGHT('000' + Block, 3) AS BlockSort, RIGHT('0000000000' + Lot, 10) AS LotSort FROM SubdivisionUnits WHERE SubdivisionID = " & _subID & " ORDER BY BlockSort, LotSort"
            .CommandText = sSql
            drReader = .ExecuteReader

            While drReader.Read
                Dim lstItem As New ListViewItem
                x = x + 1
                lstItem.Text = drReader("Block") & ""
                lstItem.SubItems.Add(drReader("Lot") & "")
                lstItem.SubItems.Add(drReader("Notes") & "")
                ' Column 3 holds a running 1-based row number. The selection loops look for the
                ' value 1 in this column to pick the first row.
                lstItem.SubItems.Add(x)
                ' The database ID is kept in Tag, but SaveSubUnits rewrites rows from the visible
                ' columns only.
                lstItem.Tag = drReader("ID")
                lvwUnits.Items.Add(lstItem)

            End While

            drReader.Close()
            .Dispose()

        End With

        For Each littem As ListViewItem In lvwUnits.Items
            If Val(littem.SubItems(3).Text & "") = 1 Then
                littem.Selected = True
                Exit For
            End If
        Next

        ' Copies the selected row into the text boxes directly, so this also happens when
        ' _editMode is False.
        If lvwUnits.SelectedItems.Count = 1 Then
            Dim lstItm As ListViewItem
            lstItm = lvwUnits.SelectedItems(0)
            txtBlock.Text = lstItm.Text
            txtLot.Text = lstItm.SubItems(1).Text
            txtNotes.Text = lstItm.SubItems(2).Text
        End If

    End Sub

    ''' <summary>
    ''' Covers the window close box and Me.Close. Choosing Cancel in the prompt skips saving but
    ''' does not stop the close, because e.Cancel is never set.
    ''' </summary>
    Private Sub frmSubdivisionUnits_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult

        If e.CloseReason = CloseReason.UserClosing AndAlso bGridChanged = True Then
            bIsClosing = True
            result = MessageBox.Show("Units have been changed. Would you like to save your changes now?", "List Updated", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.OK Then
                SaveSubUnits()
            End If
        End If
    End Sub

    Private Sub frmSubdivisionUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUnits()
        ' In edit mode the list starts lower to make room for the input group box. Edit and Delete
        ' stay disabled until SelectedIndexChanged sees a selection.
        If _editMode = True Then
            gbInfo.Visible = True
            Label5.Top = 217
            lvwUnits.Top = 230
            lvwUnits.Height = 190
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnUpdate.Enabled = False
            btnX.Enabled = False
            btnOK.Enabled = True
            btnCancel.Enabled = True
            txtBlock.Focus()
        Else
            gbInfo.Visible = False
            Label5.Top = 51
            lvwUnits.Top = 67
            lvwUnits.Height = 332
            btnAdd.Visible = False
            btnEdit.Visible = False
            btnDelete.Visible = False
            btnOK.Visible = False
            btnCancel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Adds the typed block and lot(s) as new list rows; nothing is written to the database. A
    ''' valid lot range is expanded by GetLotRange into one row per lot. An empty lot adds a single
    ''' row with a blank lot.
    ''' </summary>
    Public Sub SaveCurrentSubUnits()
        Dim util As New LegalUtil.Util
        Dim bVar As Boolean = False
        Dim arrVar As New List(Of String)
        Dim sBlk As String = txtBlock.Text & ""
        Dim sNot As String = txtNotes.Text & ""
        Dim i As Integer = 0

        ' When the end lot fails RangeIsValid, the range is ignored and only the start lot is
        ' added.
        If txtLotEnd.Text <> "" AndAlso util.RangeIsValid(txtLot.Text, txtLotEnd.Text) = True Then  'range is present and valid
            arrVar = util.GetLotRange(txtLot.Text, txtLotEnd.Text)
        ElseIf txtLot.Text <> "" Then 'no range added...one lot
            arrVar.Add(txtLot.Text)
        Else 'no lot added
            arrVar.Add("")
        End If

        For Each strItem As String In arrVar
            Dim lstItm As New ListViewItem
            i = i + 1
            lstItm.Text = sBlk
            lstItm.SubItems.Add(strItem & "")
            lstItm.SubItems.Add(sNot)
            lstItm.SubItems.Add(i)
            ' A block and lot pair already in the list is skipped. Notes do not take part in this
            ' check.
            If CheckUnitsInGrid(sBlk, strItem) = False Then
                lvwUnits.Items.Add(lstItm)
            Else
                ' Taking the counter back keeps the numbering of added rows contiguous when
                ' duplicates are skipped.
                i = i - 1
            End If
        Next

        txtBlock.Enabled = False
        txtLot.Enabled = False
        txtLotEnd.Enabled = False
        txtLotEnd.Text = ""
        txtNotes.Enabled = False
        lvwUnits.Enabled = True
        btnOK.Enabled = True
        btnCancel.Enabled = True
        btnAdd.Enabled = True

        ' New rows are numbered from 1 within each batch. The loop therefore selects the first row
        ' in list order numbered 1, which may be a loaded row rather than a new one.
        For Each LsItm As ListViewItem In lvwUnits.Items
            If Val(LsItm.SubItems(3).Text & "") = 1 Then
                LsItm.Selected = True
                Exit For
            End If
        Next
        bEditMode = False
    End Sub

    ''' <summary>
    ''' Replaces every stored unit of the subdivision with the current list contents. First all rows
    ''' for _subID are deleted, then each list row is inserted.
    ''' </summary>
    Public Sub SaveSubUnits()
        Dim cmdCommand As New OleDbCommand
        Dim lstItm As ListViewItem
        Dim sBlk As String
        Dim sLot As String
        Dim sNote As String
        Dim sSQL As String

        With cmdCommand
            .Connection = SharedConnection
            sSQL = "DELETE FROM SubdivisionUnits WHERE SubdivisionID = " & _subID
            .CommandText = sSQL
            .ExecuteNonQuery()

            For Each lstItm In lvwUnits.Items
                sBlk = lstItm.Text & ""
                sLot = lstItm.SubItems(1).Text & ""
                sNote = lstItm.SubItems(2).Text & ""

                sSQL = "INSERT INTO SubdivisionUnits ([SubdivisionID], [Block], [Lot], [Notes] ) " & _
                    "VALUES (?, ?, ?, ?)"
                .CommandText = sSQL
                ' OleDb binds "?" placeholders by position, not by name. The parameters must
                ' therefore be added in column order and cleared before each reuse of the command.
                .Parameters.Clear()
                .Parameters.AddWithValue("@SubdivisionID", _subID)
                .Parameters.AddWithValue("@Block", sBlk)
                .Parameters.AddWithValue("@Lot", sLot)
                .Parameters.AddWithValue("@Notes", sNote)
                .ExecuteNonQuery()
            Next
            .Dispose()
        End With
        bGridChanged = False
        ' When called from Save or Cancel the form closes here. When called from FormClosing, a
        ' second Close is avoided.
        If bIsClosing = False Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Moves the single selected row into the text boxes for editing. The list and the other
    ''' buttons are locked until Update or X ends the edit. With zero or several rows selected,
    ''' nothing happens.
    ''' </summary>
    Public Sub EditSelectedUnit()
        If lvwUnits.SelectedItems.Count = 1 Then
            Dim lstItm As ListViewItem
            lstItm = lvwUnits.SelectedItems(0)

            ' The original values are kept so CancelEdit can restore them.
            sBlock = lstItm.Text
            sLot = lstItm.SubItems(1).Text
            sNotes = lstItm.SubItems(2).Text
            txtBlock.Enabled = True
            txtLot.Enabled = True
            txtNotes.Enabled = True
            txtBlock.Text = sBlock
            txtLot.Text = sLot
            txtLotEnd.Enabled = False
            txtNotes.Text = sNotes
            lvwUnits.Enabled = False
            btnCancel.Enabled = False
            btnDelete.Enabled = False
            btnOK.Enabled = False
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            bEditMode = True
            btnUpdate.Enabled = True
            btnX.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Leaves input mode. While editing a row, it restores the snapshot and re-enables Edit and
    ''' Delete according to the current selection. After adding, it clears the text boxes instead.
    ''' </summary>
    Public Sub CancelEdit()
        If bEditMode = True Then

            txtBlock.Enabled = False
            txtBlock.Text = sBlock

            txtLot.Enabled = False
            txtLot.Text = sLot
            txtLotEnd.Enabled = False
            txtLotEnd.Text = ""
            txtNotes.Enabled = False
            txtNotes.Text = sNotes
            btnUpdate.Enabled = False
            btnX.Enabled = False
            btnOK.Enabled = True
            btnCancel.Enabled = True
            lvwUnits.Enabled = True
            btnAdd.Enabled = True
            If lvwUnits.SelectedItems.Count = 1 Then
                btnEdit.Enabled = True
            End If
            If lvwUnits.SelectedItems.Count >= 1 Then
                btnDelete.Enabled = True
            End If

            sBlock = String.Empty
            sLot = String.Empty
            sNotes = String.Empty
            bEditMode = False

        Else
            ' This branch is the add case. The list was not changed here, so the text boxes are
            ' simply emptied.
            txtBlock.Text = String.Empty
            txtBlock.Enabled = False
            txtLot.Text = String.Empty
            txtLot.Enabled = False
            txtLotEnd.Text = String.Empty
            txtLotEnd.Enabled = False
            txtNotes.Text = String.Empty
            txtNotes.Enabled = False
            lvwUnits.Enabled = True
            btnUpdate.Enabled = False
            btnX.Enabled = False
            btnOK.Enabled = True
            btnCancel.Enabled = True
            btnAdd.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens empty text boxes, including the range end, for new rows. The list and OK/Cancel are
    ''' locked until Update or X is pressed.
    ''' </summary>
    Public Sub AddUnit()
        txtBlock.Enabled = True
        txtBlock.Text = String.Empty
        txtLot.Enabled = True
        txtLot.Text = String.Empty
        txtLotEnd.Enabled = True
        txtLotEnd.Text = String.Empty
        txtNotes.Enabled = True
        txtNotes.Text = String.Empty
        btnUpdate.Enabled = True
        btnX.Enabled = True
        btnOK.Enabled = False
        btnCancel.Enabled = False
        lvwUnits.Enabled = False
        btnAdd.Enabled = False
        txtBlock.Focus()
        lvwUnits.SelectedItems.Clear()

        ' The text boxes were just emptied, so this selects the first row whose block, lot and
        ' notes are all blank, if one exists.
        For Each lstItm As ListViewItem In lvwUnits.Items
            If lstItm.Text = txtBlock.Text And lstItm.SubItems(1).Text = txtLot.Text And lstItm.SubItems(2).Text = txtNotes.Text Then
                lstItm.Selected = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the text boxes back into the selected row. The change is accepted when no row has the
    ''' new block and lot pair, or when the selected row already has it (for example, only the notes
    ''' changed). The function returns True whenever exactly one row is selected, even when a
    ''' duplicate is rejected and edit mode stays on.
    ''' </summary>
    Public Function UpdateUnit() As Boolean
        Dim lstItm As ListViewItem
        If lvwUnits.SelectedItems.Count = 1 Then
            lstItm = lvwUnits.SelectedItems(0)
            If CheckUnitsInGrid(txtBlock.Text, txtLot.Text) = False Or (lstItm.Text = txtBlock.Text And lstItm.SubItems(1).Text = txtLot.Text) Then
                lstItm.Text = txtBlock.Text
                lstItm.SubItems(1).Text = txtLot.Text
                lstItm.SubItems(2).Text = txtNotes.Text
                sBlock = lstItm.Text
                sLot = lstItm.SubItems(1).Text
                sNotes = lstItm.SubItems(2).Text
                ' The snapshot now holds the new values, so CancelEdit shows them and leaves edit
                ' mode.
                CancelEdit()
            Else
                MessageBox.Show("A unit with this block and lot combination already exists.")

            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the database rather than the list. The result is True when a matching row's ID, read
    ''' through Val, is above zero. With no match, ExecuteScalar gives Nothing, which becomes "" and
    ''' then 0, so the result is False.
    ''' </summary>
    Public Function CheckUnits(subdivID As Integer, blk As String, lt As String) As Boolean
        Dim cmd As New OleDbCommand
        Dim iCount As Integer
        Dim sqlCommand As String
        cmd.Connection = SharedConnection
        sqlCommand = "SELECT ID FROM SubdivisionUnits WHERE SubdivisionID = ? AND Block = ? AND Lot = ?"
        cmd.CommandText = sqlCommand
        cmd.Parameters.AddWithValue("@SubdivisionID", subdivID)
        cmd.Parameters.AddWithValue("@Block", blk)
        cmd.Parameters.AddWithValue("@Lot", lt)
        iCount = CInt(Val(cmd.ExecuteScalar & ""))

        If iCount > 0 Then
            CheckUnits = True
        Else
            CheckUnits = False
        End If
        cmd.Dispose()

    End Function

    ''' <summary>
    ''' Checks only the rows currently in the list, comparing block and lot. Rows deleted in the
    ''' list but still stored are not seen.
    ''' </summary>
    Public Function CheckUnitsInGrid(blk As String, lt As String) As Boolean
        Dim bReturn As Boolean = False
        For Each liItm As ListViewItem In lvwUnits.Items
            If liItm.Text = blk And liItm.SubItems(1).Text = lt Then
                bReturn = True
                Exit For
            End If
        Next
        Return bReturn
    End Function


    Public Sub DeleteSelectedUnits()
        If lvwUnits.SelectedItems.Count > 0 Then
            ' BeginUpdate and EndUpdate hold back redrawing while several rows are removed.
            lvwUnits.BeginUpdate()
            For Each lstvUnit As ListViewItem In lvwUnits.SelectedItems
                lstvUnit.Remove()
            Next
            lvwUnits.EndUpdate()
            bGridChanged = True
        End If

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddUnit()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSubUnits()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lvwUnits.SelectedItems.Count = 1 Then bEditMode = True
        EditSelectedUnit()

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSelectedUnits()
        ' After a delete, the first remaining row is selected so the text boxes and buttons follow
        ' a valid row.
        If lvwUnits.Items.Count > 0 Then
            For Each lstvUnit As ListViewItem In lvwUnits.Items
                lstvUnit.Selected = True
                Exit For
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim result As DialogResult

        'Check if changes have been made to the data...if so, save the changes
        If bGridChanged = True Then
            result = MessageBox.Show("Units have been changed. Would you like to save your changes now?", "List Updated", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.OK Then
                SaveSubUnits()
            Else
                ' Declining the save clears the flag, so the FormClosing check that Me.Close
                ' triggers does not ask a second time.
                bGridChanged = False
            End If
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps Delete in step with the selection, and for a single row fills the text boxes. Edit is
    ''' not disabled again when the selection grows or empties.
    ''' </summary>
    Private Sub lvwUnits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwUnits.SelectedIndexChanged
        If _editMode = True Then
            btnDelete.Enabled = lvwUnits.SelectedItems.Count >= 1
            If lvwUnits.SelectedItems.Count = 1 Then
                btnEdit.Enabled = True
                Dim lstItm As ListViewItem
                lstItm = lvwUnits.SelectedItems(0)
                txtBlock.Text = lstItm.Text
                txtLot.Text = lstItm.SubItems(1).Text
                txtNotes.Text = lstItm.SubItems(2).Text
            End If
        End If
    End Sub

    Private Sub btnAddx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddx.Click
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If bEditMode = True Then
            UpdateUnit()
        Else
            SaveCurrentSubUnits()
        End If
        ' The list is marked changed even when UpdateUnit rejected a duplicate or nothing was
        ' added.
        bGridChanged = True
    End Sub

    Private Sub btnX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX.Click
        CancelEdit()
    End Sub

End Class
