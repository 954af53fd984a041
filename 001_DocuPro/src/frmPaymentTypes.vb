''' <summary>
''' Manage ▸ Payment Types: the PaymentTypes table. Receipt payments store the type's name
''' (Transactions.PaymentType); the receipt reports join on it for the account number and, for
''' types marked negative revenue, post the total as a negative account line.
''' </summary>
Public Class frmPaymentTypes

    Public Sub New()
        InitializeComponent()

        TableName = "PaymentTypes"
        KeyColumn = "PaymentTypeID"
        OrderBy = "[Name]"

        AddField("Name", "Name").Required = True
        AddField("AccountNumber", "Account number")
        AddCheck("NegativeRevenue", "Negative revenue", False, True)
    End Sub

End Class
