' The book and page that an instrument's book type hands out automatically (BookTypes with
' AutoBookEnabled): filled by modMain.GetAutoBook and Automation.Documents.Document.GetAutoBook,
' read when a document number or a saved document's book and page are formatted.
Public Class AutoBookInfo
    Public Property Book As String = ""
    ''' <summary>Text, so that both a page number and an empty page can be held.</summary>
    Public Property Page As String = ""
    Public Property AutoEnabled As Boolean
    Public Property BookTypeID As Integer
    ''' <summary>The page the book type hands out after this document.</summary>
    Public Property NextAvailPage As Integer
    ''' <summary>NextAvailPage has passed the book type's MaxPagesPerBook.</summary>
    Public Property MaxPagesReached As Boolean
End Class
