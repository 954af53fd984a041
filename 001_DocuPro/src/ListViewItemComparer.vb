' Sorters for the document window's list views: by the text of one column, ascending
' (ListViewItemComparer) or descending (ListViewItemComparerDesc), or by its number
' (ListViewItemComparerInt, for the sort-order columns).
Public Class ListViewItemComparer
    Implements IComparer

    Protected ReadOnly Column As Integer

    Public Sub New(ByVal column As Integer)
        Me.Column = column
    End Sub

    Protected Shared Function CellText(ByVal item As Object, ByVal column As Integer) As String
        Dim li As ListViewItem = DirectCast(item, ListViewItem)
        If column < li.SubItems.Count Then Return li.SubItems(column).Text
        Return ""
    End Function

    Public Overridable Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return String.Compare(CellText(x, Column), CellText(y, Column), StringComparison.CurrentCultureIgnoreCase)
    End Function
End Class

Public Class ListViewItemComparerDesc
    Inherits ListViewItemComparer

    Public Sub New(ByVal column As Integer)
        MyBase.New(column)
    End Sub

    Public Overrides Function Compare(ByVal x As Object, ByVal y As Object) As Integer
        Return -MyBase.Compare(x, y)
    End Function
End Class

Public Class ListViewItemComparerInt
    Inherits ListViewItemComparer

    Public Sub New(ByVal column As Integer)
        MyBase.New(column)
    End Sub

    ''' <summary>Val reads the leading number, so an empty cell counts as 0.</summary>
    Public Overrides Function Compare(ByVal x As Object, ByVal y As Object) As Integer
        Return Val(CellText(x, Column)).CompareTo(Val(CellText(y, Column)))
    End Function
End Class
