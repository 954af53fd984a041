''' <summary>A document's fees by revenue account (AccountNumber, AccountName, Amount) in the fee and reception report.</summary>
Public Class rptSubFNRDocAccountBreakdown
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Account Breakdown:", 4.5!, True)
        AddColumn("Account #", "AccountNumber", 0, 1.2!)
        AddColumn("Account", "AccountName", 1.2!, 2.3!)
        AddColumn("Amount", "Amount", 3.5!, 1.0!, "$#,##0.00", True)
    End Sub
End Class
