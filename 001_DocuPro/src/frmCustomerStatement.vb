''' <summary>
''' Reports > Customer Reports > Statements: the statements of the customers for a period (all
''' customers with activity or a balance, or one), previewed together, or, with "E-mail
''' statements", run one a customer and handed to EmailCustomerStatementsForm, which previews
''' each, edits the customer and mails each customer its statement as a PDF.
''' </summary>
Public Class frmCustomerStatement
    Inherits ReportCriteriaForm

    Friend ReadOnly cboCustomer As ComboBox
    Friend ReadOnly chkEmail As CheckBox
    Private _emailForm As EmailCustomerStatementsForm

    Public Sub New()
        Me.Text = "Customer Statements"
        PreviewTitle = "Customer Statements"
        StartDatePicker.Text = New Date(Today.Year, Today.Month, 1).AddMonths(-1).ToShortDateString
        EndDatePicker.Text = New Date(Today.Year, Today.Month, 1).AddDays(-1).ToShortDateString
        cboCustomer = AddChoice("Customer:", "(All customers)")
        chkEmail = AddCheck("E-mail statements")
    End Sub

    Private Sub frmCustomerStatement_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If cboCustomer.Items.Count > 1 Then Return
        For Each r As DataRow In ReportTable("SELECT CustomerID, Name FROM Customers ORDER BY Name").Rows
            cboCustomer.Items.Add(New NameValuePair(r("Name") & "", r("CustomerID") & ""))
        Next
    End Sub

    Private ReadOnly Property CustomerId As Integer
        Get
            Dim n = TryCast(cboCustomer.SelectedItem, NameValuePair)
            Return If(n Is Nothing, 0, CInt(n.Value))
        End Get
    End Property

    Private ReadOnly Property Criteria As String
        Get
            Dim memo = GetOption("cust_statement_memo")
            Return "Statement period: " & StartDate.ToShortDateString & " - " & EndDate.ToShortDateString & If(memo <> "", "   " & memo, "")
        End Get
    End Property

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim customers = rptCustomerStatement.GetCustomers(StartDate, EndDate, CustomerId)
        If customers.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        If chkEmail.Checked Then
            ShowEmailForm(customers)
            Return Nothing
        End If
        Return New rptCustomerStatement With {.DataSource = rptCustomerStatement.GetStatements(customers, StartDate, EndDate), .CriteriaString = Criteria}
    End Function

    ''' <summary>Runs each customer's statement and opens the e-mail window with them.</summary>
    Private Sub ShowEmailForm(ByVal customers As DataTable)
        Dim reports As New Dictionary(Of Integer, DataDynamics.ActiveReports.Document.Document)
        For Each c As DataRow In customers.Rows
            Dim one = customers.Clone
            one.ImportRow(c)
            Dim rpt As New rptCustomerStatement With {.DataSource = rptCustomerStatement.GetStatements(one, StartDate, EndDate), .CriteriaString = Criteria}
            rpt.Run()
            reports(CInt(c("CustomerID"))) = rpt.Document
        Next
        _emailForm = New EmailCustomerStatementsForm With {.CustomerReports = reports, .CriteriaForm = Me}
        AddHandler _emailForm.Closing, AddressOf EmailForm_Closing
        _emailForm.Show(If(MainForm, Owner))
        Me.Hide()
    End Sub

    Private Sub EmailForm_Closing()
        ' The e-mail window closed for good (not to change the criteria): so does this one.
        Me.Close()
    End Sub

End Class
