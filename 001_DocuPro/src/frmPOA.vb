' The pay-on-account window (modMain.NewDocuments.vb NewPOA and NewRefund, modMain.GeneralProcedures.vb OpenPOA, frmMain.AfterLogin.vb
' ChangeCashDrawer). A customer on file pays money onto the account: a Receipts row of Type 'POA'
' with one Transactions row per payment (TransactionType 'POA', POAReceiptID its own ReceiptID),
' the balance then paying off the customer's charges still owed, oldest first, as 'On Account'
' rows of the same receipt that carry the charged item and POAReceiptID (what modMain.CustomerBalances.vb
' GetOpenPOAs, frmReceipt RelatedPOAStatus and ReceiptBuilder read back). NewRefund pays money
' back off the account: a Receipts row of Type 'ROA' whose 'ROA' rows draw on the open POAs.
' A saved POA opens read-only, to print or void.
Imports System.Data.OleDb

''' <summary>
''' Three modes share this window: a new POA (the default), a refund once NewRefund has been called,
''' and a read-only view once OpenPOA has run. The flags below choose which mode applies.
''' </summary>
Public Class frmPOA
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Stays 0 for a new entry until SavePOA commits. LoadLists uses it to keep an inactive drawer
    ''' in the list, and the print and void steps use it to find their receipt.
    ''' </summary>
    Public iReceiptID As Integer
    ''' <summary>
    ''' Selected in the combo on Load and written into the new Receipts row. ChangeCashDrawer and a
    ''' committed combo choice both change it.
    ''' </summary>
    Public iCashDrawerID As Integer

    ''' <summary>
    ''' One payment as entered. Amount is positive and rounded to cents by btnAdd_Click. For a saved
    ''' POA it is read back from its 'POA' Transactions rows.
    ''' </summary>
    Private Class PaymentLine
        Public PaymentType As String
        Public Amount As Decimal
        Public Reference As String
    End Class

    ''' <summary>
    ''' The same objects are set as list view Tags, so btnRemove_Click removes a line by reference.
    ''' SavePOA totals and writes exactly these lines.
    ''' </summary>
    Private ReadOnly _lines As New List(Of PaymentLine)
    Private _refund As Boolean
    ''' <summary>
    ''' Once set, Load and ChangeCashDrawer leave the form alone, so a saved POA keeps the values
    ''' OpenPOA read.
    ''' </summary>
    Private _viewOnly As Boolean
    Private _voided As Boolean
    ''' <summary>
    ''' The user who created the saved receipt. btnVoid_Click compares it with the current user to
    ''' choose the void right it checks.
    ''' </summary>
    Private _userID As Integer
    ''' <summary>
    ''' Makes LoadLists run once. OpenPOA after a save therefore does not add the customers and
    ''' drawers to the combos a second time.
    ''' </summary>
    Private _listsLoaded As Boolean

    ''' <summary>
    ''' The placeholder text stays until SavePOA writes the issued number, or until OpenPOA reads
    ''' the stored number.
    ''' </summary>
    Friend txtReceiptNumber As New TextBox With {.Location = New Point(90, 12), .Width = 100, .ReadOnly = True, .Text = "<-auto->"}
    Friend txtDate As New TextBox With {.Location = New Point(260, 12), .Width = 150, .ReadOnly = True, .Text = "<-auto->"}
    Friend WithEvents cboCashDrawers As New ComboBox With {.Location = New Point(90, 40), .Width = 160, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cboCustomer As New ComboBox With {.Location = New Point(90, 68), .Width = 320, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend lblBalance As New Label With {.Location = New Point(90, 96), .AutoSize = True}
    Friend grpPayments As New GroupBox With {.Text = "Payments", .Location = New Point(10, 120), .Size = New Size(500, 196)}
    Friend cboPaymentType As New ComboBox With {.Location = New Point(10, 36), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend txtAmount As New TextBox With {.Location = New Point(136, 36), .Width = 80}
    Friend txtReference As New TextBox With {.Location = New Point(222, 36), .Width = 130}
    Friend WithEvents btnAdd As New Button With {.Text = "&Add", .Location = New Point(358, 34), .Width = 60}
    Friend WithEvents btnRemove As New Button With {.Text = "&Remove", .Location = New Point(424, 34), .Width = 66}
    Friend lvPayments As New ListView With {.Location = New Point(10, 64), .Size = New Size(480, 104), .View = View.Details, .FullRowSelect = True, .GridLines = True, .MultiSelect = False}
    Friend lblTotal As New Label With {.Location = New Point(10, 174), .AutoSize = True, .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)}
    Friend txtMemo As New TextBox With {.Location = New Point(90, 324), .Size = New Size(420, 48), .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents btnSave As New Button With {.Text = "&Save", .Location = New Point(170, 384), .Width = 80}
    Friend WithEvents btnPrint As New Button With {.Text = "&Print", .Location = New Point(256, 384), .Width = 80, .Visible = False}
    Friend WithEvents btnVoid As New Button With {.Text = "&Void", .Location = New Point(342, 384), .Width = 80, .Visible = False}
    Friend WithEvents btnClose As New Button With {.Text = "&Close", .Location = New Point(430, 384), .Width = 80}

    ''' <summary>
    ''' All controls are built in code, and positions are fixed pixels inside the FixedSingle client
    ''' area.
    ''' </summary>
    Public Sub New()
        Text = "Pay on Account"
        ClientSize = New Size(520, 420)
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        Controls.Add(New Label With {.Text = "Number:", .Location = New Point(10, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Date:", .Location = New Point(215, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Cash drawer:", .Location = New Point(10, 43), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Customer:", .Location = New Point(10, 71), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Memo:", .Location = New Point(10, 327), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Type", .Location = New Point(10, 18), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Amount", .Location = New Point(136, 18), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Reference", .Location = New Point(222, 18), .AutoSize = True})
        grpPayments.Controls.AddRange(New Control() {cboPaymentType, txtAmount, txtReference, btnAdd, btnRemove, lvPayments, lblTotal})
        lvPayments.Columns.Add("Payment Type", 150)
        lvPayments.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        lvPayments.Columns.Add("Reference", 200)
        Controls.AddRange(New Control() {txtReceiptNumber, txtDate, cboCashDrawers, cboCustomer, lblBalance, grpPayments, txtMemo, btnSave, btnPrint, btnVoid, btnClose})
    End Sub

#Region "Opening"

    ''' <summary>A refund on account instead of a payment: called before Show.</summary>
    Public Sub NewRefund()
        ' Only changes the mode and captions. SavePOA reads _refund to write an 'ROA' receipt that
        ' draws on open POAs, instead of a 'POA' receipt that pays off charges.
        _refund = True
        Text = "Refund on Account"
        grpPayments.Text = "Refunded as"
        btnSave.Text = "&Refund"
    End Sub

    ''' <summary>Shows the saved POA read-only.</summary>
    Public Sub OpenPOA(ByVal ReceiptID As Integer)
        ' Loads the receipt header, its payment lines, the amount applied to charges and the
        ' amount still remaining. It then locks every entry control. A missing receipt throws
        ' instead of showing an empty form.
        iReceiptID = ReceiptID
        _viewOnly = True
        LoadLists()
        _lines.Clear()
        Dim customerID As Integer, customerName As String = "", drawerID As Integer
        Dim applied, remaining As Decimal
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("SELECT * FROM Receipts WHERE ReceiptID = ?", cn)
            cn.Open()
            cmd.Parameters.AddWithValue("?", ReceiptID)
            Using r = cmd.ExecuteReader()
                If Not r.Read() Then Throw New ApplicationException("POA receipt " & ReceiptID & " was not found.")
                txtReceiptNumber.Text = r("ReceiptNumber") & ""
                txtDate.Text = r("ReceiptDateTime") & ""
                ' Text & "" turns a DBNull into empty text, and Val of that gives 0. A missing
                ' customer or drawer therefore becomes id 0.
                customerID = CInt(Val(r("CustomerID") & ""))
                customerName = r("CustomerName") & ""
                drawerID = CInt(Val(r("CashDrawerID") & ""))
                _userID = CInt(Val(r("UserID") & ""))
                txtMemo.Text = r("Memo") & ""
                Dim sVoid As String = r("Void") & ""
                ' Void counts as set whether the provider returns "True" or any nonzero number.
                _voided = sVoid = "True" OrElse Val(sVoid) <> 0
            End Using
            ' A voided POA still shows the payments it was made with.
            cmd.CommandText = SQLCompat("SELECT PaymentType, PaymentReference, Amount FROM Transactions WHERE ReceiptID = ? AND TransactionType = 'POA' AND (Void = <FALSE /> OR ReceiptVoid = <TRUE />) ORDER BY TransactionID")
            Using r = cmd.ExecuteReader()
                While r.Read()
                    _lines.Add(New PaymentLine With {.PaymentType = r("PaymentType") & "", .Reference = r("PaymentReference") & "", .Amount = CDec(Val(r("Amount") & ""))})
                End While
            End Using
            ' With no 'On Account' rows, SUM gives NULL. That becomes "" and then 0, not an error.
            cmd.CommandText = SQLCompat("SELECT SUM(Amount) FROM Transactions WHERE ReceiptID = ? AND PaymentType = 'On Account' AND Void = <FALSE />")
            applied = CDec(Val(cmd.ExecuteScalar() & ""))
            ' What is left is the POA less everything drawn on it, here or by later receipts and refunds.
            cmd.CommandText = SQLCompat("SELECT SUM(CASE WHEN TransactionType = 'POA' THEN Amount ELSE -(Amount) END) FROM Transactions WHERE POAReceiptID = ? AND Void = <FALSE />")
            remaining = CDec(Val(cmd.ExecuteScalar() & ""))
        End Using
        ' Adds the customer as a new item if it is no longer among the active customers, so the
        ' name still shows.
        SelectCustomer(customerID, customerName)
        cboCashDrawers.SelectedValue = drawerID
        lblBalance.Text = If(_voided, "VOID", "Applied to charges: " & Format(applied, "Currency") & "     Remaining: " & Format(remaining, "Currency"))
        lblBalance.ForeColor = If(_voided, Color.Red, SystemColors.ControlText)
        Text = "Pay on Account " & txtReceiptNumber.Text & If(_voided, " (VOID)", "")
        ShowLines()
        ' Disabling these controls leaves only Print, Void and Close usable.
        For Each c As Control In New Control() {cboCashDrawers, cboCustomer, cboPaymentType, txtAmount, txtReference, btnAdd, btnRemove}
            c.Enabled = False
        Next
        txtMemo.ReadOnly = True
        btnSave.Visible = False
        btnPrint.Visible = True
        btnVoid.Visible = True
        ' A voided POA cannot be voided again, and btnVoid_Click also returns early on _voided.
        btnVoid.Enabled = Not _voided
    End Sub

    Private Sub frmPOA_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' In view-only mode OpenPOA has already loaded the lists and values, and reloading would
        ' overwrite the saved drawer.
        If _viewOnly Then Return
        LoadLists()
        cboCashDrawers.SelectedValue = iCashDrawerID
        ' Without the "rec_mod_cd" right the user must keep the drawer chosen by the caller.
        cboCashDrawers.Enabled = CurrentUser.HasRights("rec_mod_cd")
        ShowLines()
    End Sub

    ''' <summary>
    ''' Fills the payment type, customer and drawer combos from one connection, guarded by
    ''' _listsLoaded.
    ''' </summary>
    Private Sub LoadLists()
        If _listsLoaded Then Return
        _listsLoaded = True
        Dim types As New List(Of String)
        Dim drawers As New DataTable
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("SELECT Name FROM PaymentTypes ORDER BY Name", cn)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    ' "On Account" is left out because SavePOA uses that payment type for the rows
                    ' that pay charges. Blank names are also skipped.
                    If r("Name") & "" <> "" AndAlso r("Name") & "" <> "On Account" Then types.Add(r("Name") & "")
                End While
            End Using
            cmd.CommandText = "SELECT CustomerID, Name FROM Customers WHERE Active = 1 ORDER BY Name"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    ' The id is kept as text in the pair's Value, and CustomerID and
                    ' SelectCustomer parse it back with CInt.
                    cboCustomer.Items.Add(New NameValuePair(r("Name") & "", CStr(r("CustomerID"))))
                End While
            End Using
            ' The drawer of the POA opened stays in the list when it is no longer active.
            cmd.CommandText = "SELECT Name, CashDrawerID FROM CashDrawers WHERE Active = 1 OR CashDrawerID = (SELECT CashDrawerID FROM Receipts WHERE ReceiptID = ?) ORDER BY Name"
            ' For a new entry iReceiptID is 0, the subquery finds no receipt, and only active
            ' drawers are listed.
            cmd.Parameters.AddWithValue("?", iReceiptID)
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(drawers)
            End Using
        End Using
        ' The fallback types keep the combo non-empty, so setting SelectedIndex to 0 cannot fail.
        If types.Count = 0 Then types.AddRange({"Cash", "Check", "Charge"})
        cboPaymentType.Items.AddRange(types.ToArray)
        cboPaymentType.SelectedIndex = 0
        cboCashDrawers.DisplayMember = "Name"
        cboCashDrawers.ValueMember = "CashDrawerID"
        cboCashDrawers.DataSource = drawers
    End Sub

    ''' <summary>
    ''' Matches by id first. If no item matches, it appends a pair built from the stored name and
    ''' selects it.
    ''' </summary>
    Private Sub SelectCustomer(ByVal customerID As Integer, ByVal name As String)
        For Each pair As NameValuePair In cboCustomer.Items
            If CInt(pair.Value) = customerID Then
                cboCustomer.SelectedItem = pair
                Return
            End If
        Next
        cboCustomer.SelectedIndex = cboCustomer.Items.Add(New NameValuePair(name, CStr(customerID)))
    End Sub

    ''' <summary>The cash drawer chosen on the main window; a saved POA keeps its own.</summary>
    Public Sub ChangeCashDrawer(ByVal DrawerID As Integer)
        ' A new entry follows the main window's drawer, while a saved POA keeps the drawer it was
        ' saved with.
        If Not _viewOnly Then
            iCashDrawerID = DrawerID
            cboCashDrawers.SelectedValue = DrawerID
        End If
    End Sub

#End Region

#Region "Entry"

    ''' <summary>
    ''' 0 means no selection. SavePOA relies on this to reject a save without a customer.
    ''' </summary>
    Private ReadOnly Property CustomerID As Integer
        Get
            Dim pair = TryCast(cboCustomer.SelectedItem, NameValuePair)
            Return If(pair Is Nothing, 0, CInt(pair.Value))
        End Get
    End Property

    Private Sub cboCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCustomer.SelectedIndexChanged
        If _viewOnly OrElse CustomerID = 0 Then Return
        ' Each change of customer runs a balance query and the owed charges query, each on its own
        ' connection.
        lblBalance.Text = "On account: " & Format(GetPOABalance(CustomerID), "Currency") & "     Charges owed: " & Format(OwedTotal(CustomerID), "Currency")
    End Sub

    Private Sub cboCashDrawers_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboCashDrawers.SelectionChangeCommitted
        ' Val of the text form of the value gives 0 if the value is not numeric.
        If cboCashDrawers.SelectedValue IsNot Nothing Then iCashDrawerID = CInt(Val(cboCashDrawers.SelectedValue.ToString))
    End Sub

    ''' <summary>
    ''' Rebuilds the list and total from _lines after every add or remove, so the view never drifts
    ''' from the data.
    ''' </summary>
    Private Sub ShowLines()
        lvPayments.Items.Clear()
        For Each l In _lines
            Dim item = lvPayments.Items.Add(l.PaymentType)
            item.SubItems.Add(Format(l.Amount, "Currency"))
            item.SubItems.Add(l.Reference)
            item.Tag = l
        Next
        lblTotal.Text = "Total: " & Format(_lines.Sum(Function(l) l.Amount), "Currency")
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Dim amount As Decimal
        ' Only "$" is stripped before parsing. "$25.50" gives 25.50, while "0", "-5" and "abc" are
        ' all rejected.
        If Not Decimal.TryParse(txtAmount.Text.Replace("$", ""), amount) OrElse amount <= 0 Then
            MessageBox.Show("Enter an amount greater than zero.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' A check needs its number, and the other payment types allow an empty reference.
        If cboPaymentType.Text = "Check" AndAlso txtReference.Text.Trim = "" Then
            MessageBox.Show("Enter the check number as the reference.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Math.Round uses round-half-to-even, so 10.005 becomes 10.00 and 10.015 becomes 10.02.
        _lines.Add(New PaymentLine With {.PaymentType = cboPaymentType.Text, .Amount = Math.Round(amount, 2), .Reference = txtReference.Text.Trim})
        txtAmount.Text = ""
        txtReference.Text = ""
        ShowLines()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        If lvPayments.SelectedItems.Count = 1 Then
            _lines.Remove(DirectCast(lvPayments.SelectedItems(0).Tag, PaymentLine))
            ShowLines()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

#End Region

#Region "Saving"

    ''' <summary>
    ''' The customer's charges still owed: per receipt item, account and type, charges (negative)
    ''' outweigh what was paid on them, e.g. a receipt paid "On Account". Suspended receipts are
    ''' left out: they are paid when resumed.
    ''' </summary>
    Private Shared Function OwedCharges(ByVal cmd As OleDbCommand, ByVal customerID As Integer) As DataTable
        ' Groups by item, document, type and account, so payments offset their own charge. A -50
        ' charge with 20 paid shows -30, and a fully paid charge sums to 0 and is dropped by
        ' HAVING. Payment rows have a NULL item and fail the <> 0 test. The shared cmd's
        ' parameters are cleared on both sides, so it can be reused inside SavePOA's transaction.
        Dim dt As New DataTable
        cmd.CommandText = SQLCompat("SELECT Transactions.ReceiptItemID, Transactions.DocumentID, Transactions.TransactionType, Transactions.AccountID, SUM(Transactions.Amount) AS Total " &
                                    "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " &
                                    "WHERE Receipts.CustomerID = ? AND Receipts.Type <> 'Suspended' AND Transactions.Void = <FALSE /> AND Transactions.TransactionType <> 'Refund' AND Transactions.ReceiptItemID <> 0 " &
                                    "GROUP BY Transactions.ReceiptItemID, Transactions.DocumentID, Transactions.TransactionType, Transactions.AccountID " &
                                    "HAVING SUM(Transactions.Amount) < 0 ORDER BY Transactions.ReceiptItemID")
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", customerID)
        Using da As New OleDbDataAdapter(cmd)
            da.Fill(dt)
        End Using
        cmd.Parameters.Clear()
        Return dt
    End Function

    ''' <summary>
    ''' Negates the owed sums. Rows of -30 and -12 give 42.
    ''' </summary>
    Private Shared Function OwedTotal(ByVal customerID As Integer) As Decimal
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("", cn)
            cn.Open()
            Return -OwedCharges(cmd, customerID).Rows.Cast(Of DataRow).Sum(Function(r) CDec(Val(r("Total") & "")))
        End Using
    End Function

    ''' <summary>
    ''' A refund closes the window after saving. A POA reopens read-only with its new id and then
    ''' tries to print.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If SavePOA() Then
            If _refund Then
                MessageBox.Show("Refund " & txtReceiptNumber.Text & " was saved.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            Else
                OpenPOA(iReceiptID)
                PrintIfLaidOut()
            End If
        End If
    End Sub

    ''' <summary>Writes the POA (or the refund) in one transaction; False when something is missing.</summary>
    Public Function SavePOA() As Boolean
        ' Checks the customer and total first. A refund must also fit within the open balance.
        ' Then the receipt, its rows and the log entry are written in one database transaction.
        Dim custID As Integer = CustomerID
        Dim total As Decimal = _lines.Sum(Function(l) l.Amount)
        If custID = 0 Then
            MessageBox.Show("Choose the customer whose account this is.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If total <= 0 Then
            MessageBox.Show("Add at least one payment.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' A refund draws on the POAs still open, in turn.
        Dim openPOAs As DataTable = Nothing
        If _refund Then
            ' Each open POA row supplies a ReceiptID and a Balance. The refund loop below draws on
            ' them in the order returned.
            openPOAs = GetOpenPOAs(custID, Now)
            Dim available As Decimal = openPOAs.Rows.Cast(Of DataRow).Sum(Function(r) CDec(Val(r("Balance") & "")))
            If total > available Then
                MessageBox.Show("The customer has only " & Format(available, "Currency") & " on account.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The number is read before the transaction and written back plus one only after the
        ' commit, so a rolled-back save does not use up a number.
        Dim numberKey As String = If(GetOption("use_poa_sequence") = "yes", "next_poa_number", "next_receipt_number")
        Dim number As Integer = CInt(Val(GetOption(numberKey)))
        Dim sType As String = If(_refund, "ROA", "POA")
        ' To the second, as the receipt window stamps its rows: a balance asked for as of Now
        ' right after the save counts this POA.
        Dim stamp As Date = Now
        ' Drops the fraction of a second, so 10:15:30.750 becomes 10:15:30.
        stamp = stamp.AddTicks(-(stamp.Ticks Mod TimeSpan.TicksPerSecond))

        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr As OleDbTransaction = cn.BeginTransaction()
            Try
                Dim cmd As New OleDbCommand("SELECT Name, Address1, Address2, City, State, Zip FROM Customers WHERE CustomerID = ?", cn, tr)
                cmd.Parameters.AddWithValue("?", custID)
                ' If the customer row is not found, the receipt still gets the name shown in the
                ' combo, with empty address fields.
                Dim ci As New CustomerInfo With {.CustomerID = CStr(custID), .Name = cboCustomer.Text}
                Using r = cmd.ExecuteReader()
                    If r.Read() Then ci = New CustomerInfo With {.CustomerID = CStr(custID), .Name = r("Name") & "", .Address1 = r("Address1") & "", .Address2 = r("Address2") & "", .City = r("City") & "", .State = r("State") & "", .Zip = r("Zip") & ""}
                End Using

                cmd.CommandText = "INSERT INTO Receipts ([ReceiptNumber], [ReceiptDateTime], [CustomerID], [CustomerName], [CustomerAdd1], [CustomerAdd2], [CustomerCity], [CustomerState], [CustomerZip], [UserID], [CashDrawerID], [Type], [Memo]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                cmd.Parameters.Clear()
                For Each v As Object In New Object() {CStr(number), stamp, custID, ci.Name, ci.Address1, ci.Address2, ci.City, ci.State, ci.Zip, CurrentUser.UserID, iCashDrawerID, sType, txtMemo.Text}
                    cmd.Parameters.AddWithValue("?", v)
                Next
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' @@IDENTITY is read on the same connection right after the insert, giving the new
                ' ReceiptID.
                cmd.CommandText = "SELECT @@IDENTITY"
                Dim newID As Integer = CInt(cmd.ExecuteScalar())

                If _refund Then
                    ' Each refund line is paid out of the open POAs in turn: an ROA row per POA drawn on.
                    Dim idx As Integer = 0
                    ' Example with POA A holding 30 and B holding 50, refunding 40 cash and 20
                    ' check. The cash line takes 30 from A and 10 from B, and the check line takes
                    ' 20 from B. That writes three ROA rows. The earlier total check guarantees
                    ' the open balances cover every line.
                    Dim left As Decimal = If(openPOAs.Rows.Count > 0, CDec(Val(openPOAs.Rows(0)("Balance") & "")), 0)
                    For Each l In _lines
                        Dim due As Decimal = l.Amount
                        While due > 0 AndAlso idx < openPOAs.Rows.Count
                            Dim part As Decimal = Math.Min(due, left)
                            ' A balance of zero or less gives no row, and the left <= 0 test below
                            ' moves on to the next POA.
                            If part > 0 Then InsertTransaction(cmd, newID, 0, 0, part, 0, "ROA", l.PaymentType, l.Reference, CInt(openPOAs.Rows(idx)("ReceiptID")), stamp)
                            due -= part
                            left -= part
                            If left <= 0 Then
                                idx += 1
                                If idx < openPOAs.Rows.Count Then left = CDec(Val(openPOAs.Rows(idx)("Balance") & ""))
                            End If
                        End While
                    Next
                Else
                    For Each l In _lines
                        ' Each payment row names its own receipt as POAReceiptID, which is what
                        ' OpenPOA's remaining sum adds up.
                        InsertTransaction(cmd, newID, 0, 0, l.Amount, 0, "POA", l.PaymentType, l.Reference, newID, stamp)
                    Next
                    ' The money on account pays off the charges owed, oldest first, as far as it goes.
                    Dim available As Decimal = total
                    ' Example with 100 available and charges owed of -30, -50 and -40. Rows of 30,
                    ' 50 and 20 are written, and 40 stays owed on the third. Each positive row
                    ' joins its charge's group, so a later OwedCharges call sees a smaller debt.
                    For Each row As DataRow In OwedCharges(cmd, custID).Rows
                        If available <= 0 Then Exit For
                        Dim part As Decimal = Math.Min(available, -CDec(Val(row("Total") & "")))
                        InsertTransaction(cmd, newID, CInt(Val(row("ReceiptItemID") & "")), CInt(Val(row("AccountID") & "")), part, CInt(Val(row("DocumentID") & "")), row("TransactionType") & "", "On Account", "", newID, stamp)
                        available -= part
                    Next
                End If

                LogEvent("Created", If(_refund, "Refund on account ", "Payment on account ") & number & " of " & Format(total, "Currency") & " was created for " & ci.Name & ".", EventItemType.Receipt, newID, cn, tr)
                tr.Commit()
                ' Set only after the commit, so a failed save leaves the form as a new, unsaved
                ' entry.
                iReceiptID = newID
            Catch
                ' The rollback undoes the receipt, its rows and the log entry together. The
                ' rethrow reaches btnSave_Click, which does not catch it.
                tr.Rollback()
                Throw
            End Try
        End Using

        SetOption(numberKey, CStr(number + 1))
        txtReceiptNumber.Text = CStr(number)
        ' Refreshes the main window's receipt list only when the main form is a frmMain.
        If TypeOf MainForm Is frmMain Then DirectCast(MainForm, frmMain).fStart.InvalidateReceipts()
        Return True
    End Function

    ''' <summary>
    ''' OLE DB parameters are positional, so the array order must match the column list exactly.
    ''' RefTransID, ReceiptVoid and Void are always written as 0.
    ''' </summary>
    Private Shared Sub InsertTransaction(ByVal cmd As OleDbCommand, ByVal receiptID As Integer, ByVal receiptItemID As Integer, ByVal accountID As Integer, ByVal amount As Decimal, ByVal documentID As Integer,
                                         ByVal transactionType As String, ByVal paymentType As String, ByVal reference As String, ByVal poaReceiptID As Integer, ByVal stamp As Date)
        cmd.CommandText = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID], [ReceiptVoid], [Void], CreatedDateStamp) VALUES (?, ?, ?, ?, ?, ?, ?, ?, 0, ?, 0, 0, ?)"
        cmd.Parameters.Clear()
        ' A payment itself belongs to no receipt item (NULL, as a change row).
        For Each v As Object In New Object() {receiptID, If(receiptItemID = 0, CObj(DBNull.Value), receiptItemID), accountID, amount, documentID, transactionType, paymentType, reference, poaReceiptID, stamp}
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
    End Sub

#End Region

#Region "Print and void"

    ''' <summary>
    ''' Errors from printing become a message and are not thrown. The save path calls this directly,
    ''' without the layout check that btnPrint_Click makes.
    ''' </summary>
    Private Sub PrintIfLaidOut()
        Try
            PrintPOA(iReceiptID)
        Catch ex As Exception
            MessageBox.Show("The POA receipt could not be printed: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' The workstation's "poa_type" option must name an existing layout file.
        If Not IO.File.Exists(GetOptionByWorkstation("poa_type")) Then
            MessageBox.Show("No pay-on-account layout is chosen for this workstation.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        PrintIfLaidOut()
    End Sub

    Private Sub btnVoid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVoid.Click
        If _voided Then Return
        ' Voiding your own POA and voiding another user's POA need different rights.
        If Not CurrentUser.HasRights(If(_userID = CurrentUser.UserID, "rec_void_own", "rec_void_otheruser")) Then
            InsRightsMessage()
            Return
        End If
        ' Money drawn by later receipts or refunded cannot be taken back.
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand(SQLCompat("SELECT COUNT(*) FROM Transactions WHERE POAReceiptID = ? AND ReceiptID <> ? AND Void = <FALSE />"), cn)
            cmd.Parameters.AddWithValue("?", iReceiptID)
            cmd.Parameters.AddWithValue("?", iReceiptID)
            cn.Open()
            If Val(cmd.ExecuteScalar() & "") > 0 Then
                MessageBox.Show("Money from this POA has been used by other receipts or refunded.  This POA cannot be voided.", "Can't void POA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End Using
        If MessageBox.Show("Are you sure you want to void this POA?  This action cannot be undone.", "Void POA?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return

        ' The dialog's sResult is appended to the memo, after any existing memo and a line break.
        Dim frmvoid As New frmVoidReason
        frmvoid.Text = "Receipt Audit Reason"
        frmvoid.Label1.Text = "Reason for voiding the POA:"
        frmvoid.btnVoid.Text = "Void POA"
        frmvoid.sVoidReason = "POA voided because "
        frmvoid.sVoidType = "POA"
        If frmvoid.ShowDialog(Me) <> DialogResult.OK Then Return

        ' The charges it paid are owed again once its rows are void.
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr As OleDbTransaction = cn.BeginTransaction()
            Try
                Dim cmd As New OleDbCommand(SQLCompat("UPDATE Receipts SET Void = <TRUE />, Memo = ? WHERE ReceiptID = ?"), cn, tr)
                cmd.Parameters.AddWithValue("?", If(txtMemo.Text = "", "", txtMemo.Text & vbCrLf) & frmvoid.sResult)
                cmd.Parameters.AddWithValue("?", iReceiptID)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' ReceiptVoid is set along with Void, so OpenPOA's payment query still lists these
                ' rows after the void.
                cmd.CommandText = SQLCompat("UPDATE Transactions SET Void = <TRUE />, ReceiptVoid = <TRUE /> WHERE ReceiptID = ? AND Void = <FALSE />")
                cmd.Parameters.AddWithValue("?", iReceiptID)
                cmd.ExecuteNonQuery()
                LogEvent("Receipt Voided", "POA " & txtReceiptNumber.Text & " was voided by user.", EventItemType.Receipt, iReceiptID, cn, tr)
                tr.Commit()
            Catch
                tr.Rollback()
                Throw
            End Try
        End Using
        ' Reloads the form so it shows VOID and disables the Void button.
        OpenPOA(iReceiptID)
        If TypeOf MainForm Is frmMain Then DirectCast(MainForm, frmMain).fStart.InvalidateReceipts()
    End Sub

#End Region

End Class
