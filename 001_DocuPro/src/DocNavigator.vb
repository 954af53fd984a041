' Moves the document window to the first, previous, next or last document in document-number,
' book/page or record-date order (the toolbar's navigation buttons and its "nav type" list).
Imports System.Data.OleDb

Public Enum DocNavigationSort As Integer
    DocNumber = 0
    BookPage = 1
    RecordDate = 2
    SearchGrid = 3
End Enum

Public Enum DocNavigationDirection As Integer
    First = 0
    Previous = 1
    [Next] = 2
    Last = 3
End Enum

Public Class DocNavigator

    ''' <summary>
    ''' The DocID that lies in the given direction from currentDocID in the given order, or 0 when
    ''' there is none (already at the end, no documents, or the SearchGrid order, which the window
    ''' walks in its search grid itself).
    ''' </summary>
    Public Function GetDocID(ByVal currentDocID As Integer, ByVal direction As DocNavigationDirection, ByVal sort As DocNavigationSort) As Integer
        Dim sql As String
        Select Case sort
            Case DocNavigationSort.DocNumber
                sql = "SELECT DocID FROM Documents ORDER BY DocNumber, DocID"
            Case DocNavigationSort.BookPage
                sql = "SELECT Documents.DocID FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1" &
                      " ORDER BY DocInstruments.Book, LEN(DocInstruments.Page), DocInstruments.Page, Documents.DocID"
            Case DocNavigationSort.RecordDate
                sql = "SELECT DocID FROM Documents ORDER BY RecordDateTime, DocID"
            Case Else
                Return 0
        End Select

        Dim ids As New List(Of Integer)
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand(sql, con)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        Dim id As Integer = CInt(dr(0))
                        If Not ids.Contains(id) Then ids.Add(id)
                    End While
                End Using
            End Using
        End Using
        If ids.Count = 0 Then Return 0

        Dim pos As Integer = ids.IndexOf(currentDocID)
        Select Case direction
            Case DocNavigationDirection.First
                Return ids(0)
            Case DocNavigationDirection.Last
                Return ids(ids.Count - 1)
            Case DocNavigationDirection.Previous
                If pos > 0 Then Return ids(pos - 1)
            Case DocNavigationDirection.Next
                If pos >= 0 AndAlso pos < ids.Count - 1 Then Return ids(pos + 1)
        End Select
        Return 0
    End Function
End Class
