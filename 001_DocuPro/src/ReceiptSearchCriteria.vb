' DocuPro.Data.Criteria.ReceiptSearchCriteria: what the receipts pane searches for (the search
' bar's fields, or a date range of the pane's view tree), with the pane's header text. Empty text
' and unset dates leave that part of the search open.

Namespace Data.Criteria

    Public Class ReceiptSearchCriteria
        Public Property ReceiptNumber As String = ""
        Public Property DateFrom As Date?
        Public Property DateTo As Date?
        ''' <summary>Equals, Contains, Starts With or Ends With (Contains when empty).</summary>
        Public Property CustomerSearchType As String = ""
        Public Property Customer As String = ""
        ''' <summary>Receipt, POA or Suspended.</summary>
        Public Property ReceiptType As String = ""
        Public Property CashDrawerName As String = ""
        Public Property UserName As String = ""
        ''' <summary>The eRecording vendor whose package brought a document of the receipt.</summary>
        Public Property eVendor As String = ""
        Public Property MemoSearchType As String = ""
        Public Property Memo As String = ""
        ''' <summary>The amount of one payment on the receipt (not a charge).</summary>
        Public Property Payment As String = ""
        Public Property PaymentGreaterThan As String = ""
        Public Property PaymentLessThan As String = ""
        ''' <summary>The receipt's total charges.</summary>
        Public Property Amount As String = ""
        Public Property AmountGreaterThan As String = ""
        Public Property AmountLessThan As String = ""
        Public Property CheckNumber As String = ""
        Public Property CheckNumberGreaterThan As String = ""
        Public Property CheckNumberLessThan As String = ""
        ''' <summary>The pane's header; {0} and {1} take the dates.</summary>
        Public Property SearchTitle As String = ""
    End Class

End Namespace
