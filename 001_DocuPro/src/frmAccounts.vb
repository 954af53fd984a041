''' <summary>
''' Manage ▸ Revenue Accounts: the Accounts table. Fee items post to an account
''' (FeeItems.AccountID, Transactions.AccountID); the fee and reception reports list accounts by
''' SortOrder, and type 2 "Accounts Receivable" is the receivable line.
''' </summary>
Public Class frmAccounts

    Public Sub New()
        InitializeComponent()

        TableName = "Accounts"
        KeyColumn = "AccountID"
        OrderBy = "SortOrder, [Name]"

        AddField("Name", "Name").Required = True
        AddField("AccountNumber", "Account number")
        AddField("SortOrder", "Sort order", SetupFieldKind.Number)
        AddField("AccountType", "Account type", SetupFieldKind.Number).DefaultValue = 1

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Transactions WHERE AccountID = ?",
                                                            "Receipts have posted to this account; it cannot be deleted."))
        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM FeeItems WHERE AccountID = ?",
                                                            "Fee items post to this account; it cannot be deleted."))
    End Sub

End Class
