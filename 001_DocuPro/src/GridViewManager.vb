' GridViews.GridViewManager: the named column layouts ("views") of the document search's results grid
' (SearchResults, DocumentSearch). A view is which columns show, in what order and how wide; each user's
' changes are kept in Options (per user, key "grid_view_<type>_<name>"), and each view has a default.
Imports Telerik.Windows.Controls

Namespace GridViews

    Public Enum GridViewTypeEnum
        Search = 0
    End Enum

    Public Class GridViewManager

        ''' <summary>Default columns of each search view, in order; other columns are hidden.</summary>
        Private Shared ReadOnly SearchDefaults As New Dictionary(Of String, String()) From {
            {"Party", {"DocNumber", "Recorded", "RecordTime", "Instrument", "Book", "Page", "Grantor", "Grantee", "Department"}},
            {"City", {"DocNumber", "Recorded", "Instrument", "Book", "Page", "Grantor", "Grantee", "CityName", "SubdivisionName", "Block", "Lot"}},
            {"Rural", {"DocNumber", "Recorded", "Instrument", "Book", "Page", "Grantor", "Grantee", "Sec", "Twp", "Rge", "Legal"}}}

        ''' <summary>The names of the views of a grid type, for the view list.</summary>
        Public Function GetUserGridViewList(ByVal type As GridViewTypeEnum) As List(Of String)
            Return SearchDefaults.Keys.ToList
        End Function

        ''' <summary>Lays the grid out as the user saved the view, or as its default.</summary>
        Public Sub LoadGridView(ByVal grid As RadGridView, ByVal type As GridViewTypeEnum, ByVal viewName As String)
            Dim saved As String = GetOptionByUser(OptionKey(type, viewName), CurrentUser.UserID)
            If saved = "" Then
                ApplyDefault(grid, viewName)
                Exit Sub
            End If
            ' One "name|visible|width" entry per column, separated by ";", in column order.
            Dim position As Integer = 0
            For Each entry As String In saved.Split(";"c)
                Dim parts = entry.Split("|"c)
                If parts.Length < 3 Then Continue For
                Dim col = grid.Columns(parts(0))
                If col Is Nothing Then Continue For
                col.IsVisible = (parts(1) = "1")
                If Val(parts(2)) > 0 Then col.Width = New GridViewLength(Val(parts(2)))
                Dim current As Integer = grid.Columns.IndexOf(col)
                If current <> position Then grid.Columns.Move(current, position)
                position += 1
            Next
        End Sub

        ''' <summary>Keeps the grid's present layout as the user's copy of the view.</summary>
        Public Sub SaveGridView(ByVal grid As RadGridView, ByVal type As GridViewTypeEnum, ByVal viewName As String)
            Dim entries = From c As GridViewColumn In grid.Columns
                          Where Not String.IsNullOrEmpty(c.UniqueName) AndAlso Not c.UniqueName.StartsWith("xt_")
                          Select c.UniqueName & "|" & If(c.IsVisible, "1", "0") & "|" & c.Width.Value.ToString(Globalization.CultureInfo.InvariantCulture)
            SetOptionByUser(OptionKey(type, viewName), CurrentUser.UserID, String.Join(";", entries))
        End Sub

        ''' <summary>Forgets the user's copy of the view and lays the grid out as its default.</summary>
        Public Sub RestoreDefaultView(ByVal grid As RadGridView, ByVal type As GridViewTypeEnum, ByVal viewName As String)
            SetOptionByUser(OptionKey(type, viewName), CurrentUser.UserID, "")
            ApplyDefault(grid, viewName)
        End Sub

        Private Sub ApplyDefault(ByVal grid As RadGridView, ByVal viewName As String)
            Dim names As String() = Nothing
            If Not SearchDefaults.TryGetValue(If(viewName, ""), names) Then names = SearchDefaults("Party")
            For Each col As GridViewColumn In grid.Columns
                If Not (col.UniqueName & "").StartsWith("xt_") Then col.IsVisible = names.Contains(col.UniqueName)
            Next
            Dim position As Integer = 0
            For Each columnName As String In names
                Dim col = grid.Columns(columnName)
                If col Is Nothing Then Continue For
                grid.Columns.Move(grid.Columns.IndexOf(col), position)
                position += 1
            Next
        End Sub

        Private Shared Function OptionKey(ByVal type As GridViewTypeEnum, ByVal viewName As String) As String
            Return "grid_view_" & type.ToString.ToLower & "_" & (viewName & "").ToLower
        End Function

    End Class

End Namespace
