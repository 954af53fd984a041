' ReceiptSearchResults: one receipt found by ReceiptSearchControl.ReceiptSearch, as the receipts
' grid shows it, with its documents (SearchDocuments) as the grid's detail rows.

Public Class ReceiptSearchResults
    Public Property ReceiptId As Integer
    Public Property ReceiptNumber As String = ""
    Public Property ReceiptDate As Date?
    Public Property Type As String = ""
    Public Property CustomerName As String = ""
    Public Property CashDrawer As String = ""
    Public Property UserName As String = ""
    Public Property Fees As Decimal
    Public Property Payment As Decimal
    Public Property Memo As String = ""
    Public Property Void As Boolean
    Public Property eRecorded As Boolean
    ''' <summary>The receipt's day and its time of day, the receipts grid's Date and Time columns.</summary>
    Public ReadOnly Property [Date] As Date?
        Get
            Return ReceiptDate?.Date
        End Get
    End Property
    Public ReadOnly Property Time As Date?
        Get
            Return ReceiptDate
        End Get
    End Property
    ''' <summary>The receipt's date and time, for sorting; the grid hides it.</summary>
    Public Property SortDate As Date?
    Public Property SearchDocuments As New List(Of ReceiptSearchDocument)
End Class

''' <summary>
''' One line of a found receipt and the document it recorded (DocumentId 0 when none).
''' </summary>
Public Class ReceiptSearchDocument
    Public Property ReceiptId As Integer
    Public Property DocumentNumber As String = ""
    Public Property Grantor As String = ""
    Public Property Grantee As String = ""
    Public Property Book As String = ""
    Public Property Page As String = ""
    Public Property Description As String = ""
    Public Property DocumentId As Integer
    Public Property InstrumentType As String = ""
End Class
