''' <summary>
''' Manage ▸ Customers: the Customers table, added and edited in frmCustomerDetails. Receipts,
''' charges and statements keep customer IDs, so customers are deactivated, never deleted.
''' </summary>
Public Class frmCustomers

    Public Sub New()
        InitializeComponent()

        TableName = "Customers"
        KeyColumn = "CustomerID"
        OrderBy = "[Name]"
        ActiveColumn = "Active"

        AddField("Name", "Name")
        AddField("CodeName", "Code")
        AddField("City", "City")
        AddField("State", "State")
        AddField("EMail", "E-mail")
        AddCheck("Debit", "Debit", False, True)
        AddCheck("Active", "Active", True, True)
    End Sub

    Protected Overrides Function EditRow(id As Object) As Boolean
        Using f As New frmCustomerDetails
            If id IsNot Nothing Then f.LoadCustomer(CInt(id))
            If f.ShowDialog(Me) <> DialogResult.OK Then Return False
            RowsChanged = True
        End Using
        Return True
    End Function

End Class
