''' <summary>
''' The Manage menu's setup lists: a grid over the rows of one table (or of the rows of one table
''' that belong to a parent row) with Add, Edit, Delete (or Deactivate, for tables with an Active
''' flag) and Close. The forms that derive from it name the table, its key and its fields in their
''' constructors; child lists (a structure's fee items, a department's users, ...) are made as
''' plain instances. Every value reaches the database as a parameter.
''' </summary>
Public Class SetupListForm

    Public Property TableName As String = ""
    Public Property KeyColumn As String = ""
    Public Property OrderBy As String = ""
    ''' <summary>When set, only rows whose ParentColumn equals ParentID are listed, and new rows get it.</summary>
    Public Property ParentColumn As String = ""
    Public Property ParentID As Object
    ''' <summary>When set, Delete becomes Deactivate: the column is set to false and the row stays.</summary>
    Public Property ActiveColumn As String = ""
    Public ReadOnly Property Fields As New List(Of SetupField)
    ''' <summary>Queries with one ? for the key that count rows still using a row; the value is the message shown.</summary>
    Public ReadOnly Property InUseChecks As New List(Of KeyValuePair(Of String, String))
    ''' <summary>Statements with one ? for the key, run before a row is deleted (its dependent rows).</summary>
    Public ReadOnly Property CascadeDeletes As New List(Of String)
    ''' <summary>True once a row was added, changed, deleted or deactivated here.</summary>
    Public Property RowsChanged As Boolean

    ''' <summary>Raised after a row is added or changed here, with its key and the saved values.</summary>
    Public Event RowSaved(sender As Object, id As Object, values As Dictionary(Of String, Object))

    Private _rows As DataTable
    Private ReadOnly _lookups As New Dictionary(Of String, DataTable)
    Private ReadOnly _rowButtons As New List(Of Button)

#Region "Setup"

    Public Function AddField(column As String, caption As String, Optional kind As SetupFieldKind = SetupFieldKind.Text) As SetupField
        Dim f As New SetupField(column, caption, kind)
        Fields.Add(f)
        Return f
    End Function

    Public Function AddLookup(column As String, caption As String, lookupSql As String) As SetupField
        Dim f As SetupField = AddField(column, caption, SetupFieldKind.Lookup)
        f.LookupSql = lookupSql
        Return f
    End Function

    Public Function AddCheck(column As String, caption As String, Optional defaultValue As Boolean = False, Optional showInList As Boolean = False) As SetupField
        Dim f As SetupField = AddField(column, caption, SetupFieldKind.Check)
        f.DefaultValue = defaultValue
        f.ShowInList = showInList
        Return f
    End Function

    ''' <summary>Adds a button above Close; one that needs a row is enabled only while a row is selected.</summary>
    Public Function AddButton(text As String, handler As EventHandler, Optional needsRow As Boolean = True) As Button
        Dim b As New Button With {.Text = text, .Size = btnAdd.Size}
        AddHandler b.Click, handler
        pnlButtons.Controls.Add(b)
        pnlButtons.Controls.SetChildIndex(b, pnlButtons.Controls.GetChildIndex(btnClose))
        If needsRow Then _rowButtons.Add(b)
        Return b
    End Function

    ''' <summary>Shows a child list or dialog over this form for the selected row, then disposes it.</summary>
    Public Sub ShowChild(f As Form, Optional title As String = "")
        Using f
            If title <> "" Then f.Text = title
            f.ShowDialog(Me)
            If TypeOf f Is SetupListForm AndAlso DirectCast(f, SetupListForm).RowsChanged Then RowsChanged = True
        End Using
    End Sub

#End Region

#Region "Data"

    Private Function ParentClause() As String
        Return If(ParentColumn <> "", " AND [" & ParentColumn & "] = ?", "")
    End Function

    ''' <summary>The listed rows: the key, every field's column and, for lookups, a column Name_Text with the text shown.</summary>
    Public ReadOnly Property Rows As DataTable
        Get
            Return _rows
        End Get
    End Property

    Public Function GetLookup(f As SetupField) As DataTable
        If Not _lookups.ContainsKey(f.Column) Then _lookups(f.Column) = AdminDb.Table(f.LookupSql)
        Return _lookups(f.Column)
    End Function

    Public Sub LoadRows()
        Dim keep As Object = SelectedID
        Dim cols As New List(Of String) From {"[" & KeyColumn & "]"}
        For Each f As SetupField In Fields
            If f.Column <> KeyColumn Then cols.Add("[" & f.Column & "]")
        Next
        Dim sql As String = "SELECT " & String.Join(", ", cols) & " FROM [" & TableName & "]"
        If ParentColumn <> "" Then sql &= " WHERE [" & ParentColumn & "] = ?"
        If OrderBy <> "" Then sql &= " ORDER BY " & OrderBy
        _rows = If(ParentColumn <> "", AdminDb.Table(sql, ParentID), AdminDb.Table(sql))

        ' Lookups are read again on every load, so rows added in another list show here.
        _lookups.Clear()
        For Each f As SetupField In Fields
            If f.Kind <> SetupFieldKind.Lookup Then Continue For
            Dim lookup As DataTable = GetLookup(f)
            _rows.Columns.Add(f.Column & "_Text", GetType(String))
            For Each r As DataRow In _rows.Rows
                r(f.Column & "_Text") = LookupText(lookup, r(f.Column))
            Next
        Next

        gridRows.DataSource = _rows
        If keep IsNot Nothing Then SelectID(keep)
        UpdateButtons()
    End Sub

    Friend Shared Function LookupText(lookup As DataTable, value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        For Each r As DataRow In lookup.Rows
            If r(0).ToString = value.ToString Then Return r(1) & ""
        Next
        Return ""
    End Function

    ''' <summary>Adds (id Nothing) or updates a row from the values keyed by column; returns the row's key.</summary>
    Public Function SaveRow(id As Object, values As Dictionary(Of String, Object)) As Object
        Dim isNew As Boolean = id Is Nothing
        Dim saved As List(Of SetupField) = Fields.Where(Function(f) values.ContainsKey(f.Column)).ToList
        Dim args As List(Of Object) = saved.Select(Function(f) f.ToDbValue(values(f.Column))).ToList
        If isNew Then
            Dim cols As List(Of String) = saved.Select(Function(f) "[" & f.Column & "]").ToList
            If ParentColumn <> "" Then
                cols.Add("[" & ParentColumn & "]")
                args.Add(ParentID)
            End If
            Dim sql As String = "INSERT INTO [" & TableName & "] (" & String.Join(", ", cols) & ") VALUES (" &
                                String.Join(", ", cols.Select(Function(c) "?")) & ")"
            If values.ContainsKey(KeyColumn) Then
                ' The key is one of the fields (a link table such as UserDept).
                AdminDb.Execute(sql, args.ToArray)
                id = values(KeyColumn)
            Else
                id = AdminDb.Insert(sql, args.ToArray)
            End If
        Else
            args.Add(id)
            If ParentColumn <> "" Then args.Add(ParentID)
            AdminDb.Execute("UPDATE [" & TableName & "] SET " & String.Join(", ", saved.Select(Function(f) "[" & f.Column & "] = ?")) &
                            " WHERE [" & KeyColumn & "] = ?" & ParentClause(), args.ToArray)
            If values.ContainsKey(KeyColumn) Then id = values(KeyColumn)
        End If
        RowsChanged = True
        If isNew Then OnRowAdded(id)
        RaiseEvent RowSaved(Me, id, values)
        Return id
    End Function

    ''' <summary>
    ''' Deletes the row (after its InUseChecks and CascadeDeletes) or, with an ActiveColumn,
    ''' deactivates it. Returns "" when done, else why the row stays.
    ''' </summary>
    Public Function DeleteRow(id As Object) As String
        If ActiveColumn <> "" Then
            AdminDb.Execute("UPDATE [" & TableName & "] SET [" & ActiveColumn & "] = ? WHERE [" & KeyColumn & "] = ?", False, id)
        Else
            For Each check As KeyValuePair(Of String, String) In InUseChecks
                If Val(AdminDb.Scalar(check.Key, id) & "") > 0 Then Return check.Value
            Next
            For Each sql As String In CascadeDeletes
                AdminDb.Execute(sql, id)
            Next
            Dim del As String = "DELETE FROM [" & TableName & "] WHERE [" & KeyColumn & "] = ?" & ParentClause()
            If ParentColumn <> "" Then AdminDb.Execute(del, id, ParentID) Else AdminDb.Execute(del, id)
        End If
        RowsChanged = True
        Return ""
    End Function

    ''' <summary>Runs after a new row is saved (e.g. to link it where the program looks for it).</summary>
    Protected Overridable Sub OnRowAdded(id As Object)
    End Sub

#End Region

#Region "Grid"

    Public ReadOnly Property SelectedID As Object
        Get
            If gridRows.CurrentRow Is Nothing OrElse _rows Is Nothing Then Return Nothing
            Dim view As DataRowView = TryCast(gridRows.CurrentRow.DataBoundItem, DataRowView)
            If view Is Nothing Then Return Nothing
            Return view.Row(KeyColumn)
        End Get
    End Property

    Public ReadOnly Property SelectedRow As DataRow
        Get
            If gridRows.CurrentRow Is Nothing Then Return Nothing
            Dim view As DataRowView = TryCast(gridRows.CurrentRow.DataBoundItem, DataRowView)
            Return If(view Is Nothing, Nothing, view.Row)
        End Get
    End Property

    Public Sub SelectID(id As Object)
        For Each gr As DataGridViewRow In gridRows.Rows
            Dim view As DataRowView = TryCast(gr.DataBoundItem, DataRowView)
            If view IsNot Nothing AndAlso view.Row(KeyColumn).ToString = id.ToString Then
                gridRows.CurrentCell = gr.Cells(0)
                Exit For
            End If
        Next
    End Sub

    Private Sub BuildColumns()
        gridRows.Columns.Clear()
        For Each f As SetupField In Fields
            If Not f.ShowInList Then Continue For
            Dim col As DataGridViewColumn
            If f.Kind = SetupFieldKind.Check Then
                col = New DataGridViewCheckBoxColumn
            Else
                col = New DataGridViewTextBoxColumn
            End If
            col.HeaderText = f.Caption
            col.DataPropertyName = If(f.Kind = SetupFieldKind.Lookup, f.Column & "_Text", f.Column)
            col.Name = "col" & f.Column
            gridRows.Columns.Add(col)
        Next
    End Sub

    Private Sub UpdateButtons()
        Dim hasRow As Boolean = SelectedID IsNot Nothing
        btnEdit.Enabled = hasRow
        btnDelete.Enabled = hasRow
        For Each b As Button In _rowButtons
            b.Enabled = hasRow
        Next
    End Sub

#End Region

#Region "Editing"

    ''' <summary>Shows the edit dialog for a new (id Nothing) or existing row and saves it; True when saved.</summary>
    Protected Overridable Function EditRow(id As Object) As Boolean
        Dim values As New Dictionary(Of String, Object)
        Dim row As DataRow = If(id Is Nothing, Nothing, SelectedRow)
        For Each f As SetupField In Fields
            values(f.Column) = If(row Is Nothing, f.DefaultValue, row(f.Column))
        Next
        Using dlg As New SetupEditForm(Me, values)
            dlg.Text = If(id Is Nothing, "Add - ", "Edit - ") & Me.Text
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            SaveRow(id, dlg.Values)
        End Using
        Return True
    End Function

    Private Sub RunEdit(id As Object)
        Try
            If EditRow(id) Then LoadRows()
        Catch ex As Exception
            MessageBox.Show("The entry could not be saved: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            LoadRows()
        End Try
    End Sub

    Private Sub SetupListForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ActiveColumn <> "" Then btnDelete.Text = "&Deactivate"
        BuildColumns()
        LoadRows()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        RunEdit(Nothing)
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If SelectedID IsNot Nothing Then RunEdit(SelectedID)
    End Sub

    Private Sub gridRows_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRows.CellDoubleClick
        If e.RowIndex >= 0 AndAlso SelectedID IsNot Nothing Then RunEdit(SelectedID)
    End Sub

    Private Sub gridRows_SelectionChanged(sender As Object, e As EventArgs) Handles gridRows.SelectionChanged
        UpdateButtons()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim id As Object = SelectedID
        If id Is Nothing Then Return
        Dim verb As String = If(ActiveColumn <> "", "Deactivate", "Delete")
        If MessageBox.Show(verb & " the selected entry?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        Dim problem As String
        Try
            problem = DeleteRow(id)
        Catch ex As Exception
            problem = "The entry could not be removed: " & ex.Message
        End Try
        If problem <> "" Then MessageBox.Show(problem, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        LoadRows()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

End Class
