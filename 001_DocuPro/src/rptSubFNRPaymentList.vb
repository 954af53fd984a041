''' <summary>A receipt's payments (ReceiptBuilder's PaymentInfo rows: PaymentType with reference, Total).</summary>
Public Class rptSubFNRPaymentList
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 9.5!, True)
        DetailSection.Height = 0.18!
        AddField(DetailSection, "PaymentType", 2.875!, 0, 1.4!)
        AddField(DetailSection, "Total", 4.3!, 0, 0.9!, "$#,##0.00", TextStyle & "; text-align: right")
    End Sub
End Class
