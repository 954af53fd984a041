Imports DocuPro.Data.Criteria
Imports System.Data.Linq
Imports System.ComponentModel
Public Class ReceiptSearchControl

    Public Event FoundReceipts(ByVal receipts As List(Of ReceiptSearchResults))
    Public Event SearchStarted()
    ''' <summary>
    ''' Occurs when the bar is expanded or contracted
    ''' </summary>
    ''' <param name="height">The new hight in pixels</param>
    Public Event BarResize(ByVal height As Integer)

    Private WithEvents searcher As New BackgroundWorker
    Private stopwatch As New Stopwatch

    Public Property ReceiptCriteria As New ReceiptSearchCriteria

    ''' <summary>
    ''' Clears the input form.
    ''' </summary>
    Public Sub ClearForm()
        ReceiptNumberTextBox.Text = ""
        FromDatePicker.Date = Nothing
        ' Resets to the default match mode; "Contains" must stay one of the combo's items.
        CustomerSearchTypeComboBox.Text = "Contains"
        CustomerTextBox.Text = ""
        ToDatePicker.Date = Nothing
        TypeComboBox.Text = ""
        CashDrawerComboBox.Text = ""
        UserComboBox.Text = ""
        VendorComboBox.Text = ""
        MemoSearchTypeComboBox.Text = "Contains"
        MemoTextBox.Text = ""
        PaymentTextBox.Text = ""
        PaymentLessThanTextBox.Text = ""
        PaymentGreaterThanTextBox.Text = ""
        CheckNumberTextBox.Text = ""
        ClearCriteria()
    End Sub
    ''' <summary>
    ''' Shows the search bar.
    ''' </summary>
    Public Sub ShowBar()
        ''This will always clear whatever search results are on screen
        ReceiptCriteria = Nothing
        ' 160 matches the designed height, so the whole bar shows; BarResize lets the host lay out
        ' around it.
        Me.Height = 160
        ReceiptNumberTextBox.Focus()
        RaiseEvent BarResize(Me.Height)
        ClearResults()
    End Sub
    ''' <summary>
    ''' Collapses the search bar.
    ''' </summary>
    Public Sub CollapseBar()
        ' A height of 0 hides the bar while its inputs keep their values.
        Me.Height = 0
        RaiseEvent BarResize(Me.Height)
    End Sub
    Public Sub ClearCriteria()
        ''This resets the search result criteria
        ReceiptCriteria = Nothing
    End Sub


#Region "Form Events"
    ''' <summary>
    ''' Handles pressing the enter key.
    ''' </summary>
    Private Sub ReceiptSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ReceiptNumberTextBox.KeyDown, CustomerTextBox.KeyDown, CashDrawerComboBox.KeyDown, UserComboBox.KeyDown, MemoTextBox.KeyDown, CheckNumberTextBox.KeyDown, PaymentTextBox.KeyDown, PaymentLessThanTextBox.KeyDown, PaymentGreaterThanTextBox.KeyDown, ToDatePicker.KeyDown, FromDatePicker.KeyDown

        ''If the control hasn't finished processing the last search, don't start another search
        If Not SearchButton.Enabled Then
            ' While a search runs, every key pressed in these fields beeps, not only Enter.
            Beep()
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter does not fire Leave, so an invalid amount is cleared here before
                ' StartSearch copies the box's text into the criteria.
                If TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Name.StartsWith("Payment") Then
                    ValidateAmount(sender)
                End If
                StartSearch()
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Handles clicking the search button.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    ''' <summary>
    ''' Handles clicking the clear button; clears the search form.
    ''' </summary>
    Private Sub ClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        ClearForm()
        ClearResults()
    End Sub

    Private Sub StartSearch()
        If Not SearchButton.Enabled Then Exit Sub
        SearchButton.Enabled = False
        ''Clear results from previous search
        ClearResults()
        RaiseEvent SearchStarted()

        Dim criteria As New ReceiptSearchCriteria
        criteria.ReceiptNumber = ReceiptNumberTextBox.Text
        ' Text that IsDate rejects becomes Nothing, so an unreadable date leaves that end of the
        ' range open.
        criteria.DateFrom = If(FromDatePicker.Text = "", Nothing, CorrectDate(FromDatePicker.Text))
        criteria.DateTo = If(ToDatePicker.Text = "", Nothing, CorrectDate(ToDatePicker.Text))
        criteria.CustomerSearchType = CustomerSearchTypeComboBox.Text
        criteria.Customer = CustomerTextBox.Text
        criteria.ReceiptType = TypeComboBox.Text
        criteria.CashDrawerName = CashDrawerComboBox.Text
        criteria.UserName = UserComboBox.Text
        criteria.eVendor = VendorComboBox.Text
        criteria.MemoSearchType = MemoSearchTypeComboBox.Text
        criteria.Memo = MemoTextBox.Text
        criteria.SearchTitle = "Receipt Search"
        criteria.Payment = PaymentTextBox.Text
        criteria.PaymentGreaterThan = PaymentGreaterThanTextBox.Text
        criteria.PaymentLessThan = PaymentLessThanTextBox.Text
        ' Only the payment filters come from this bar; the amount filters are always sent empty.
        criteria.Amount = ""
        criteria.AmountGreaterThan = ""
        criteria.AmountLessThan = ""
        criteria.CheckNumber = CheckNumberTextBox.Text
        ' Disabling the button is the only guard against a second RunWorkerAsync, which throws
        ' while the worker is still busy.
        SearchButton.Enabled = False


        searcher.RunWorkerAsync(criteria)
    End Sub

    ''' <summary>
    ''' Sends a blank result list to the main form, making the results list blank, if there really are
    ''' no results.
    ''' </summary>
    Private Sub ClearResults()
        ' An empty list rather than Nothing, so the host's handler can bind it and show no rows.
        Dim r As New List(Of ReceiptSearchResults)
        RaiseEvent FoundReceipts(r)
        ' Lets the host repaint the emptied list before the search begins.
        Application.DoEvents()
    End Sub

    Private Sub searcher_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles searcher.DoWork
        ' This runs on the worker thread, so ReceiptCriteria holds the criteria of the last search
        ' actually run, not of the form's current contents.
        Dim criteria As ReceiptSearchCriteria = CType(e.Argument, ReceiptSearchCriteria)
        ReceiptCriteria = criteria
        e.Result = ReceiptSearch.GetResults(criteria)
    End Sub

    Private Sub searcher_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles searcher.RunWorkerCompleted
        ' RunWorkerCompleted is raised on the UI thread, so the button and the host's handlers can
        ' be touched here.
        SearchButton.Enabled = True
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            RaiseEvent FoundReceipts(New List(Of ReceiptSearchResults))
            Exit Sub
        End If
        RaiseEvent FoundReceipts(CType(e.Result, List(Of ReceiptSearchResults)))
    End Sub

    ''' <summary>
    ''' Handles initial display of the control.
    ''' </summary>
    Private Sub ReceiptSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer no database is opened.
        If Not Me.DesignMode Then
            LoadCombos()
        End If
    End Sub
    ''' <summary>
    ''' Populates all of the combo boxes using LINQ.
    ''' </summary>
    Private Sub LoadCombos()
        Dim db As New ServerDataDC
        ''Load cash drawers
        Dim cashDrawers = (From cd In db.CashDrawers
                          Select New With {.CashDrawerID = cd.CashDrawerID, .Name = cd.Name} Distinct).ToList()
        ' The blank row at index 0 means "no filter"; ClearForm selects it by setting Text to "",
        ' and StartSearch sends that empty name.
        cashDrawers.Insert(0, New With {.CashDrawerID = -1, .Name = System.String.Empty})

        CashDrawerComboBox.DataSource = cashDrawers
        CashDrawerComboBox.DisplayMember = "Name"
        CashDrawerComboBox.ValueMember = "CashDrawerID"
        ''Load users
        Dim users = (From u In db.Users Where u.Active = True
                     Select New With {.UserID = u.UserID, .UserName = u.UserName}).ToList()
        users.Insert(0, New With {.UserID = -1, .UserName = System.String.Empty})

        UserComboBox.DataSource = users
        UserComboBox.DisplayMember = "UserName"
        UserComboBox.ValueMember = "UserID"

        ''Load Vendors
        Dim vendors = (From v In db.eVendors
                       Select New With {.eVendorID = v.eVendorID, .VendorName = v.VendorName}).ToList
        vendors.Insert(0, New With {.eVendorID = -1, .VendorName = System.String.Empty})

        VendorComboBox.DataSource = vendors
        VendorComboBox.DisplayMember = "VendorName"
        VendorComboBox.ValueMember = "eVendorID"

        ''This populates the Receipt Type combo
        Dim stats As New List(Of String)
        ' A blank first entry means any receipt type, as with the other combos.
        stats.Add("")
        stats.Add("Receipt")
        stats.Add("POA")
        stats.Add("Suspended")
        TypeComboBox.DataSource = stats
    End Sub

#End Region
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        CollapseBar()
    End Sub
    ''' <summary>
    ''' Takes a string that should be a date, and returns a Date object if it is.
    ''' Otherwise, it returns nothing.
    ''' </summary>
    Private Function CorrectDate(ByVal candiDate As String) As Date?
        CorrectDate = Nothing
        If IsDate(candiDate) Then
            CorrectDate = CType(candiDate, Date)
        End If
    End Function

    Private Sub Amount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaymentTextBox.Leave, PaymentLessThanTextBox.Leave, _
        PaymentGreaterThanTextBox.Leave
        ValidateAmount(sender)
    End Sub

    ''' <summary>
    ''' Validates that an amount text box can be converted into a decimal and clears it if it cant.
    ''' </summary>
    ''' <param name="currentTextBox"></param>
    ''' <remarks></remarks>
    Private Sub ValidateAmount(ByRef currentTextBox As TextBox)
        Dim tt As Decimal
        ' An empty box fails TryParse and stays empty; any other text that is not a decimal is
        ' cleared without a message.
        If Not Decimal.TryParse(currentTextBox.Text, tt) Then
            currentTextBox.Text = ""
        End If

    End Sub

End Class
