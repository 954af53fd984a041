' The grantor or grantee list of the document window: a grid of names and addresses (one row per
' party, in SortOrder) with move up, move down and delete, and a look-up of names already used
' (UseAutoLookup). DataSource is the party table the window loads and saves (PartyID, PartyName,
' FirstName, LastName, Address1, Address2, City, State, Zip, SortOrder, RekeyValid). GridView1 is
' the grid's view as the window uses it (rows, focus, colours, format conditions).
' The grid hands back the table as its DataSource, but is filled from it and writes its edits back
' (each grid row's Tag is its DataRow) rather than being data-bound: Mono's bound DataGridView
' doubles its new-row line when the table is refilled and then fails on the first cell focused.
Imports System.Data.OleDb

Public Class PartyListEdit
    Inherits UserControl

    ''' <summary>A saved party (its PartyID) was deleted from the list.</summary>
    Public Event DeletedParty(ByVal partyId As Integer)
    ''' <summary>A name not yet in the look-up was entered; the owner reloads it (InitLookup).</summary>
    Public Event LookupAdded()
    ''' <summary>A new row was entered, at this 1-based position.</summary>
    Public Event RowAdded(ByVal position As Integer)
    ''' <summary>The name of the row at this 1-based position was entered or changed.</summary>
    Public Event RowChanged(ByVal position As Integer, ByVal value As String)
    ''' <summary>A row got the focus (0 for a party not saved yet).</summary>
    Public Event RowSelected(ByVal partyId As Integer)
    Public Event RowLostFocus()

    Friend WithEvents lblCaption As New Label
    Friend WithEvents gridParty As New PartyGrid
    Friend WithEvents btnMoveUp As New Button
    Friend WithEvents btnMoveDown As New Button
    Friend WithEvents btnDelete As New Button
    Public ReadOnly Property GridView1 As PartyGridView
    ''' <summary>The RekeyValid column, for SetFocusedRowCellValue.</summary>
    Public ReadOnly Property gcRekeyValid As DevExpress.XtraGrid.Columns.GridColumn

    Private WithEvents _table As DataTable
    Private _lookup As New AutoCompleteStringCollection
    Private _useAutoLookup As Boolean
    Private _raising As Boolean
    ''' <summary>The grid row SyncRow is adding while it raises its events; -1 otherwise.</summary>
    Private _adding As Integer = -1

    Public Sub New()
        GridView1 = New PartyGridView(Me)
        gcRekeyValid = GridView1.Columns("RekeyValid")

        lblCaption.Dock = DockStyle.Top
        lblCaption.Height = 16
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Right, .Width = 30, .FlowDirection = FlowDirection.TopDown}
        For Each b In {btnMoveUp, btnMoveDown, btnDelete}
            b.Size = New Size(24, 24)
            b.Margin = New Padding(2)
            buttons.Controls.Add(b)
        Next
        btnMoveUp.Text = "↑" : btnMoveDown.Text = "↓" : btnDelete.Text = "X"
        gridParty.Dock = DockStyle.Fill
        gridParty.AutoGenerateColumns = False
        gridParty.RowHeadersWidth = 24
        gridParty.SelectionMode = DataGridViewSelectionMode.CellSelect
        gridParty.MultiSelect = False
        gridParty.AllowUserToDeleteRows = False
        gridParty.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For Each f In {"PartyName|Name|40", "Address1|Address|20", "Address2|Address 2|12", "City|City|12", "State|St|6", "Zip|Zip|10"}
            Dim p() As String = f.Split("|"c)
            gridParty.Columns.Add(New DataGridViewTextBoxColumn With {.Name = p(0), .DataPropertyName = p(0), .HeaderText = p(1), .FillWeight = CInt(p(2)), .SortMode = DataGridViewColumnSortMode.NotSortable})
        Next
        Controls.Add(gridParty)
        Controls.Add(buttons)
        Controls.Add(lblCaption)
        DataSource = NewPartyTable()
    End Sub

    Private Shared Function NewPartyTable() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("PartyID", GetType(Integer))
        For Each c In {"PartyName", "FirstName", "LastName", "Address1", "Address2", "City", "State", "Zip"}
            dt.Columns.Add(c, GetType(String))
        Next
        dt.Columns.Add("SortOrder", GetType(Integer))
        dt.Columns.Add("RekeyValid", GetType(String))
        Return dt
    End Function

    Public Property Caption As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property

    ''' <summary>The party table; never Nothing. Rows show in SortOrder.</summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DataSource As DataTable
        Get
            Return _table
        End Get
        Set(ByVal value As DataTable)
            If value Is Nothing Then value = NewPartyTable()
            _table = value
            _table.DefaultView.Sort = If(_table.Columns.Contains("SortOrder"), "SortOrder", "")
            FillGrid()
        End Set
    End Property

    ''' <summary>Shows the table's rows in SortOrder, each grid row tagged with its DataRow.</summary>
    Private Sub FillGrid()
        _raising = True
        Try
            gridParty.Rows.Clear()
            For Each v As DataRowView In _table.DefaultView
                Dim i As Integer = gridParty.Rows.Add()
                gridParty.Rows(i).Tag = v.Row
                ShowRow(i)
            Next
        Finally
            _raising = False
        End Try
    End Sub

    ''' <summary>Puts a table row's values into its grid row.</summary>
    Private Sub ShowRow(ByVal index As Integer)
        Dim row As DataRow = TryCast(gridParty.Rows(index).Tag, DataRow)
        If row Is Nothing Then Exit Sub
        Dim was As Boolean = _raising
        _raising = True
        For Each c As DataGridViewColumn In gridParty.Columns
            gridParty.Rows(index).Cells(c.Index).Value = row(c.DataPropertyName)
        Next
        _raising = was
    End Sub

    ''' <summary>Rows the window adds to the table itself (copy from the previous document) are shown.</summary>
    Private Sub _table_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles _table.RowChanged
        If Not _raising AndAlso e.Action = DataRowAction.Add Then FillGrid()
    End Sub

    Public Property UseAutoLookup As Boolean
        Get
            Return _useAutoLookup
        End Get
        Set(ByVal value As Boolean)
            _useAutoLookup = value
            If value AndAlso Not DesignMode AndAlso _lookup.Count = 0 Then
                Try
                    InitLookup()
                Catch
                    ' No database yet (designer, tests without one): the look-up stays empty.
                End Try
            End If
        End Set
    End Property

    ''' <summary>Loads the look-up with the party names already recorded.</summary>
    Public Sub InitLookup()
        _lookup = New AutoCompleteStringCollection
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT DISTINCT PartyName FROM Parties WHERE PartyName <> '' ORDER BY PartyName", con)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        _lookup.Add(dr(0) & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Public Sub MoveFirst()
        If gridParty.Rows.Count > 0 AndAlso gridParty.Columns.Count > 0 Then
            Try
                gridParty.CurrentCell = gridParty.Rows(0).Cells(0)
            Catch ex As InvalidOperationException
            End Try
        End If
    End Sub

    ''' <summary>Ends the edit of the current row, so the table holds what was typed.</summary>
    Public Sub SaveCurrentRow()
        GridView1.UpdateCurrentRow()
    End Sub

    ''' <summary>Numbers the rows 1, 2, ... in the order shown.</summary>
    Private Sub Renumber()
        Dim rows = _table.DefaultView.Cast(Of DataRowView).Select(Function(v) v.Row).ToList
        _raising = True
        For i As Integer = 0 To rows.Count - 1
            If Not rows(i)("SortOrder").Equals(i + 1) Then rows(i)("SortOrder") = i + 1
        Next
        _raising = False
    End Sub

    Private Sub Move(ByVal delta As Integer)
        SaveCurrentRow()
        If gridParty.CurrentCell Is Nothing Then Exit Sub
        Dim i As Integer = gridParty.CurrentCell.RowIndex
        Dim j As Integer = i + delta
        Dim count As Integer = _table.DefaultView.Count
        If i >= count OrElse j < 0 OrElse j >= count Then Exit Sub
        Renumber()
        Dim col As Integer = gridParty.CurrentCell.ColumnIndex
        Dim a As DataRow = _table.DefaultView(i).Row, b As DataRow = _table.DefaultView(j).Row
        a("SortOrder") = j + 1
        b("SortOrder") = i + 1
        FillGrid()
        gridParty.CurrentCell = gridParty.Rows(j).Cells(col)
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        Move(-1)
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        Move(1)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If gridParty.CurrentCell Is Nothing Then Exit Sub
        Dim i As Integer = gridParty.CurrentCell.RowIndex
        If gridParty.Rows(i).IsNewRow Then
            gridParty.CancelEdit()
            Exit Sub
        End If
        SaveCurrentRow()
        If i >= _table.DefaultView.Count Then Exit Sub
        Dim row As DataRow = _table.DefaultView(i).Row
        Dim id As Object = row("PartyID")
        row.Delete()
        _table.AcceptChanges()
        Renumber()
        FillGrid()
        If Not IsDBNull(id) AndAlso CInt(id) > 0 Then RaiseEvent DeletedParty(CInt(id))
    End Sub

    ''' <summary>A new row goes to the end of the list.</summary>
    Private Sub _table_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles _table.TableNewRow
        e.Row("SortOrder") = _table.Rows.Count + 1
    End Sub

    Private Sub gridParty_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gridParty.CellValueChanged
        SyncRow(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Writes a grid row's cells into its DataRow (a row typed into the new-row line gets a new
    ''' DataRow and raises RowAdded; a changed name raises RowChanged). Mono gives a new row its
    ''' typed value only after the edit events, so this also runs when the focus moves on.
    ''' </summary>
    Private Sub SyncRow(ByVal index As Integer)
        If _raising OrElse index < 0 OrElse index >= gridParty.Rows.Count OrElse gridParty.Rows(index).IsNewRow Then Exit Sub
        Dim gridRow As DataGridViewRow = gridParty.Rows(index)
        Dim row As DataRow = TryCast(gridRow.Tag, DataRow)
        Dim isNew As Boolean = row Is Nothing
        If isNew AndAlso gridRow.Cells.Cast(Of DataGridViewCell).All(Function(c) (c.Value & "") = "") Then Exit Sub
        _raising = True
        Try
            If isNew Then
                row = _table.NewRow
                _table.Rows.Add(row)
                gridRow.Tag = row
                _adding = index
            End If
            Dim nameChanged As Boolean = False
            For Each c As DataGridViewColumn In gridParty.Columns
                Dim v As Object = gridRow.Cells(c.Index).Value
                If (row(c.DataPropertyName) & "") = (v & "") Then Continue For
                row(c.DataPropertyName) = If((v & "") = "", DBNull.Value, v)
                If c.Name = "PartyName" Then nameChanged = True
            Next
            Dim value As String = row("PartyName") & ""
            If isNew Then RaiseEvent RowAdded(index + 1)
            If nameChanged Then RaiseEvent RowChanged(index + 1, value)
            If nameChanged AndAlso _useAutoLookup AndAlso value.Trim <> "" AndAlso Not _lookup.Contains(value) Then
                _lookup.Add(value)
                RaiseEvent LookupAdded()
            End If
        Finally
            _adding = -1
            _raising = False
        End Try
        ShowRow(index)
    End Sub

    Private Sub SyncRows()
        For i As Integer = 0 To gridParty.Rows.Count - 1
            SyncRow(i)
        Next
    End Sub

    Private Sub gridParty_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles gridParty.CellBeginEdit
        GridView1.EditStartValue = gridParty.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
    End Sub

    Private Sub gridParty_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles gridParty.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb Is Nothing Then Exit Sub
        If _useAutoLookup AndAlso gridParty.CurrentCell.OwningColumn.Name = "PartyName" Then
            tb.AutoCompleteCustomSource = _lookup
            tb.AutoCompleteSource = AutoCompleteSource.CustomSource
            tb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        Else
            tb.AutoCompleteMode = AutoCompleteMode.None
        End If
    End Sub

    Private Sub gridParty_CurrentCellChanged(sender As Object, e As EventArgs) Handles gridParty.CurrentCellChanged
        SyncRows()
        If gridParty.CurrentCell Is Nothing Then Exit Sub
        Dim row As DataRow = GridView1.GetDataRow(gridParty.CurrentCell.RowIndex)
        Dim id As Integer = 0
        If row IsNot Nothing AndAlso row.RowState <> DataRowState.Detached AndAlso Not IsDBNull(row("PartyID")) Then id = CInt(row("PartyID"))
        RaiseEvent RowSelected(id)
    End Sub

    Private Sub gridParty_Leave(sender As Object, e As EventArgs) Handles gridParty.Leave
        SyncRows()
        RaiseEvent RowLostFocus()
    End Sub

    ''' <summary>Row colours and the format conditions the window adds (e.g. RekeyValid = "0").</summary>
    Private Sub gridParty_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridParty.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        Dim back As Color = GridView1.Appearance.Row.BackColor
        If gridParty.CurrentCell IsNot Nothing AndAlso gridParty.CurrentCell.RowIndex = e.RowIndex AndAlso gridParty.CurrentCell.ColumnIndex = e.ColumnIndex _
            AndAlso Not GridView1.Appearance.FocusedCell.BackColor.IsEmpty Then back = GridView1.Appearance.FocusedCell.BackColor
        Dim row As DataRow = GridView1.GetDataRow(e.RowIndex)
        If row IsNot Nothing Then
            For Each fc As DevExpress.XtraGrid.StyleFormatCondition In GridView1.FormatConditions
                If fc.Column Is Nothing OrElse Not row.Table.Columns.Contains(fc.Column.FieldName) Then Continue For
                If fc.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal AndAlso (row(fc.Column.FieldName) & "") = (fc.Value1 & "") Then back = fc.Appearance.BackColor
            Next
        End If
        If Not back.IsEmpty Then e.CellStyle.BackColor = back
    End Sub

    ''' <summary>The grid of names and addresses; its DataSource is the party table, shown without binding.</summary>
    Public Class PartyGrid
        Inherits DataGridView

        Public Shadows ReadOnly Property DataSource As Object
            Get
                Return DirectCast(Parent, PartyListEdit)._table
            End Get
        End Property
    End Class

    ''' <summary>The grid as the document window drives it: rows by handle (the row index), focus and editing, colours.</summary>
    Public Class PartyGridView
        Private ReadOnly _owner As PartyListEdit
        Friend EditStartValue As Object

        Public ReadOnly Property Columns As New DevExpress.XtraGrid.Columns.GridColumnCollection
        Public ReadOnly Property Appearance As New DevExpress.XtraGrid.Views.Grid.GridViewAppearances
        Public ReadOnly Property OptionsSelection As New DevExpress.XtraGrid.Views.Grid.GridOptionsSelection
        Public ReadOnly Property FormatConditions As New List(Of DevExpress.XtraGrid.StyleFormatCondition)

        Friend Sub New(ByVal owner As PartyListEdit)
            _owner = owner
            For Each f In {"PartyName", "Address1", "Address2", "City", "State", "Zip", "PartyID", "SortOrder", "RekeyValid"}
                Columns.AddField(f)
            Next
        End Sub

        Private ReadOnly Property Grid As DataGridView
            Get
                Return _owner.gridParty
            End Get
        End Property

        ''' <summary>All rows, the new-row line included.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return Grid.Rows.Count
            End Get
        End Property

        ''' <summary>The party rows alone.</summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return _owner.DataSource.DefaultView.Count
            End Get
        End Property

        Public ReadOnly Property VisibleColumns As List(Of DevExpress.XtraGrid.Columns.GridColumn)
            Get
                Return Columns.Take(6).ToList
            End Get
        End Property

        Public Property FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
            Get
                If Grid.CurrentCell Is Nothing Then Return Nothing
                Return Columns(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name)
            End Get
            Set(ByVal value As DevExpress.XtraGrid.Columns.GridColumn)
                If value Is Nothing OrElse Not Grid.Columns.Contains(value.FieldName) OrElse Grid.Rows.Count = 0 Then Exit Property
                Dim r As Integer = If(Grid.CurrentCell Is Nothing, 0, Grid.CurrentCell.RowIndex)
                Grid.CurrentCell = Grid.Rows(r).Cells(value.FieldName)
            End Set
        End Property

        Public Function GetRowHandle(ByVal index As Integer) As Integer
            Return index
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Return TryCast(Grid.Rows(rowHandle).Tag, DataRow)
        End Function

        ''' <summary>The focused row (one at most); while SyncRow adds a row typed into the new-row line, that row, which SetFocusedRowCellValue then writes to.</summary>
        Public Function GetSelectedRows() As Integer()
            If _owner._adding >= 0 Then Return New Integer() {_owner._adding}
            If Grid.CurrentCell Is Nothing Then Return New Integer() {}
            Return New Integer() {Grid.CurrentCell.RowIndex}
        End Function

        Public Sub SelectRow(ByVal rowHandle As Integer)
            If rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Exit Sub
            Dim col As Integer = If(Grid.CurrentCell Is Nothing, 0, Grid.CurrentCell.ColumnIndex)
            Grid.CurrentCell = Grid.Rows(rowHandle).Cells(col)
        End Sub

        ''' <summary>Moves to the new-row line, ready for a new party.</summary>
        Public Sub AddNewRow()
            If Grid.Rows.Count = 0 Then Exit Sub
            Dim col As Integer = If(Grid.CurrentCell Is Nothing, 0, Grid.CurrentCell.ColumnIndex)
            Grid.CurrentCell = Grid.Rows(Grid.Rows.Count - 1).Cells(col)
        End Sub

        Public Function IsEditing() As Boolean
            Return Grid.IsCurrentCellInEditMode OrElse Grid.IsCurrentRowDirty
        End Function

        Public Sub UpdateCurrentRow()
            If Grid.IsCurrentCellInEditMode Then Grid.EndEdit()
            _owner.SyncRows()
            Grid.Refresh()
        End Sub

        ''' <summary>
        ''' Puts back the value the focused cell had before its edit. A row SyncRow is adding is taken off
        ''' again: its DataRow and its cells at once (under SyncRow's _raising, so that SyncRow skips the
        ''' emptied row), its grid row once the grid's edit event has ended (Mono's grid fails if the row
        ''' goes while it is still ending the edit).
        ''' </summary>
        Public Sub CancelUpdateCurrentRow()
            If _owner._adding >= 0 Then
                Dim gridRow As DataGridViewRow = Grid.Rows(_owner._adding)
                _owner._table.Rows.Remove(GetDataRow(_owner._adding))
                gridRow.Tag = Nothing
                For Each c As DataGridViewCell In gridRow.Cells
                    c.Value = Nothing
                Next
                Grid.BeginInvoke(Sub() Grid.Rows.Remove(gridRow))
                Exit Sub
            End If
            If Grid.CurrentCell Is Nothing Then Exit Sub
            Grid.CancelEdit()
            Dim row As DataRow = GetDataRow(Grid.CurrentCell.RowIndex)
            Dim field As String = Grid.Columns(Grid.CurrentCell.ColumnIndex).DataPropertyName
            If row IsNot Nothing Then
                _owner._raising = True
                Try
                    row(field) = If(EditStartValue, DBNull.Value)
                Finally
                    _owner._raising = False
                End Try
                _owner.ShowRow(Grid.CurrentCell.RowIndex)
            End If
        End Sub

        Public Sub SetFocusedValue(ByVal value As Object)
            If Grid.CurrentCell Is Nothing Then Exit Sub
            SetFocusedRowCellValue(Columns(Grid.Columns(Grid.CurrentCell.ColumnIndex).Name), value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal value As Object)
            Dim selected As Integer() = GetSelectedRows()
            If selected.Length = 0 OrElse column Is Nothing Then Exit Sub
            Dim index As Integer = selected(0)
            Dim row As DataRow = GetDataRow(index)
            If row Is Nothing Then Exit Sub
            _owner._raising = True
            Try
                row(column.FieldName) = If(value, DBNull.Value)
            Finally
                _owner._raising = False
            End Try
            _owner.ShowRow(index)
            Grid.InvalidateRow(index)
        End Sub
    End Class
End Class
