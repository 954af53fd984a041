' Manage > Titles > Body / Brands / Colors / Makes / Models / Odometer: edits one titles lookup list
' (Lookup) in a grid. Rows are added or changed, never deleted (an entry no longer used is made not
' Active). Save writes every row and refreshes the open title windows' lists.
Imports System.ComponentModel
Imports CSA.Titles.Data
Imports CSA.Titles.Domain

Public Class TitleEditLookup
    Inherits Form

    Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly ButtonPanel As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
    Private WithEvents SaveButton As New Button With {.Text = "&Save", .Width = 75, .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Width = 75, .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .DialogResult = DialogResult.Cancel}

    Private _items As IList
    Private _newItem As Func(Of Object)
    Private _save As Action(Of Object)
    Private _properties As PropertyDescriptorCollection

    ''' <summary>The list edited.</summary>
    Public Property Lookup As LookupType = LookupType.Make

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        ClientSize = New Size(480, 420)
        ' The buttons are anchored right in a panel as wide as the window, so they stay in sight.
        ButtonPanel.Width = ClientSize.Width
        SaveButton.Location = New Point(ClientSize.Width - 168, 8)
        CancelDialogButton.Location = New Point(ClientSize.Width - 87, 8)
        ButtonPanel.Controls.AddRange(New Control() {SaveButton, CancelDialogButton})
        Controls.Add(Grid)
        Controls.Add(ButtonPanel)
        CancelButton = CancelDialogButton
        AddHandler Grid.UserAddedRow, AddressOf Grid_UserAddedRow
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim repo As New Repository
        Select Case Lookup
            Case LookupType.Make : Bind(repo.Makes, "Makes")
            Case LookupType.Model : Bind(repo.Models, "Models")
            Case LookupType.Color : Bind(repo.Colors, "Colors")
            Case LookupType.Brand : Bind(repo.Brands, "Brands")
            Case LookupType.BodyType : Bind(repo.BodyTypes, "Body Types")
            Case LookupType.OdometerStatus : Bind(repo.OdometerFlags, "Odometer Flags")
        End Select
    End Sub

    ''' <summary>
    ''' Shows the entries in the grid, each row tagged with its entry, to be read back on Save: the
    ''' grid is not data-bound, as Mono's bound grid keeps a blank entry for the row a user adds.
    ''' </summary>
    Private Sub Bind(Of T As New)(ByVal table As LookupRepository(Of T), ByVal caption As String)
        _items = table.GetAll()
        _newItem = Function() New T
        _save = Sub(item) table.Save(DirectCast(item, T))
        _properties = TypeDescriptor.GetProperties(GetType(T))
        Text = "Title " & caption
        Dim order = {"Alpha", "Code", "Name", "Active"}
        For Each p In _properties.Cast(Of PropertyDescriptor).Where(Function(d) Not d.IsReadOnly AndAlso d.Name <> "ID").
                OrderBy(Function(d) If(Array.IndexOf(order, d.Name) < 0, order.Length, Array.IndexOf(order, d.Name)))
            Dim type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
            Dim column As DataGridViewColumn = If(type Is GetType(Boolean), New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
            column.Name = p.Name
            column.HeaderText = p.Name
            Grid.Columns.Add(column)
        Next
        For Each item In _items
            Dim row = Grid.Rows(Grid.Rows.Add())
            row.Tag = item
            For Each column As DataGridViewColumn In Grid.Columns
                row.Cells(column.Index).Value = _properties(column.Name).GetValue(item)
            Next
        Next
    End Sub

    ''' <summary>A row the user adds starts with a new entry's values (Active); Mono raises no DefaultValuesNeeded.</summary>
    Private Sub Grid_UserAddedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Dim row = Grid.CurrentRow
        Dim entry = _newItem()
        For Each column As DataGridViewColumn In Grid.Columns
            If row.Cells(column.Index).Value Is Nothing Then row.Cells(column.Index).Value = _properties(column.Name).GetValue(entry)
        Next
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        If _items Is Nothing Then Return
        Grid.EndEdit()
        Try
            Dim entries As New List(Of Object)
            For Each row As DataGridViewRow In Grid.Rows
                If row.IsNewRow Then Continue For
                Dim item = If(row.Tag, _newItem())
                For Each column As DataGridViewColumn In Grid.Columns
                    Dim p = _properties(column.Name)
                    Dim value = row.Cells(column.Index).Value
                    ' A typed value is text; the entry takes it in its own type (a brand's number code).
                    If TypeOf value Is String AndAlso p.PropertyType IsNot GetType(String) Then value = p.Converter.ConvertFromString(CStr(value))
                    p.SetValue(item, If(IsDBNull(value), Nothing, value))
                Next
                entries.Add(item)
            Next
            For Each item In entries
                Dim code = CallByName(item, "Code", CallType.Get)
                If code Is Nothing OrElse CStr(code).Trim() = "" OrElse String.IsNullOrWhiteSpace(CallByName(item, "Name", CallType.Get)) Then
                    MessageBox.Show("Every entry needs a code and a name.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Next
            For Each item In entries
                _save(item)
            Next
        Catch ex As Exception
            MessageBox.Show("The list could not be saved: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If MainForm IsNot Nothing Then UpdateTitlesLookups(Lookup)
        DialogResult = DialogResult.OK
    End Sub

End Class
