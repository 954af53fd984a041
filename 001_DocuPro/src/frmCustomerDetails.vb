''' <summary>
''' One customer's details (the Customers table): opened by Manage ▸ Customers to add or edit a
''' customer and by the customer statements' e-mail list to correct an address. LoadCustomer reads
''' the row; OK saves it (a new row when CustomerID is 0) and closes with DialogResult.OK.
''' </summary>
Public Class frmCustomerDetails

    ''' <summary>The customer shown; 0 until a new customer is saved.</summary>
    Public Property CustomerID As Integer

    Public Sub New()
        InitializeComponent()
        chkActive.Checked = True
    End Sub

    Public Sub LoadCustomer(ByVal customerId As Integer)
        Dim dt As DataTable = AdminDb.Table("SELECT * FROM Customers WHERE CustomerID = ?", customerId)
        If dt.Rows.Count = 0 Then Return
        Dim r As DataRow = dt.Rows(0)
        Me.CustomerID = customerId
        txtName.Text = r("Name") & ""
        txtCodeName.Text = r("CodeName") & ""
        txtAddress1.Text = r("Address1") & ""
        txtAddress2.Text = r("Address2") & ""
        txtCity.Text = r("City") & ""
        txtState.Text = r("State") & ""
        txtZip.Text = r("Zip") & ""
        txtEMail.Text = r("EMail") & ""
        txtLimit.Text = If(IsDBNull(r("Limit")), "", CDec(r("Limit")).ToString("0.00"))
        chkActive.Checked = Not IsDBNull(r("Active")) AndAlso CBool(r("Active"))
        chkDebit.Checked = Not IsDBNull(r("Debit")) AndAlso CBool(r("Debit"))
        Me.Text = "Customer - " & txtName.Text
    End Sub

    ''' <summary>Writes the editors to the Customers row; returns an error message, or "" when saved.</summary>
    Public Function SaveCustomer() As String
        If txtName.Text.Trim = "" Then Return "A customer name is required."
        If txtLimit.Text.Trim <> "" AndAlso Not IsNumeric(txtLimit.Text) Then Return "The credit limit must be a number."
        Dim limit As Object = If(txtLimit.Text.Trim = "", DBNull.Value, CObj(CDec(txtLimit.Text)))
        Dim values() As Object = {txtName.Text.Trim, txtCodeName.Text.Trim, txtAddress1.Text.Trim, txtAddress2.Text.Trim,
                                  txtCity.Text.Trim, txtState.Text.Trim, txtZip.Text.Trim, txtEMail.Text.Trim,
                                  chkActive.Checked, chkDebit.Checked, limit}
        If CustomerID = 0 Then
            CustomerID = AdminDb.Insert("INSERT INTO Customers (Name, CodeName, Address1, Address2, City, State, Zip, EMail, Active, Debit, Limit) " &
                            "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values)
        Else
            AdminDb.Execute("UPDATE Customers SET Name = ?, CodeName = ?, Address1 = ?, Address2 = ?, City = ?, State = ?, " &
                            "Zip = ?, EMail = ?, Active = ?, Debit = ?, Limit = ? WHERE CustomerID = ?",
                            values.Concat({CObj(CustomerID)}).ToArray)
        End If
        Return ""
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim problem As String
        Try
            problem = SaveCustomer()
        Catch ex As Exception
            problem = "The customer could not be saved: " & ex.Message
        End Try
        If problem <> "" Then
            MessageBox.Show(problem, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
