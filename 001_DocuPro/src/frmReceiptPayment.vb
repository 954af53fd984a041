' The receipt's payments dialog (frmReceipt.Validation.vb btnPayments_Click): the customer, the return-to
' address, the payments (cash, check, charge, ... from PaymentTypes; "On Account" for a customer on
' file) and the change due. On OK it writes them into the owning frmReceipt: ciCustomer, ciReturnTo,
' dtPayments (an overpayment adds one negative change row, last) and dChange/sChangeType/sChangeRef.
Imports System.Data.OleDb

Public Class frmReceiptPayment
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' The caller sets ReceiptTotal, which drives the due, paid and change figures. OK fills
    ''' dChange, sChangeType and sChangeRef and copies them to the owner.
    ''' </summary>
    Public ReceiptTotal As Decimal
    Public dChange As Decimal
    Public sChangeType As String
    Public sChangeRef As String
    Public EditMode As Boolean
    ''' <summary>
    ''' PrintLabels sets the starting state of the return-labels box; OverrideLabels becomes True
    ''' once the user toggles that box after loading.
    ''' </summary>
    Public PrintLabels As Boolean
    Public OverrideLabels As Boolean

    ''' <summary>
    ''' One payment as edited here. PaymentID is the saved dtPayments ID, or 0 for a line added in
    ''' this dialog and not yet written.
    ''' </summary>
    Private Class PaymentLine
        Public PaymentID As Integer
        Public PaymentType As String
        Public Amount As Decimal
        Public Reference As String
    End Class

    ''' <summary>
    ''' The working list shown in lvPayments. dtPayments is touched only by OK, so Cancel discards
    ''' every change.
    ''' </summary>
    Private ReadOnly _lines As New List(Of PaymentLine)
    ''' <summary>
    ''' CustomerID of the chosen customer, or 0 when the name was typed; On Account payments require
    ''' a value above 0.
    ''' </summary>
    Private _customerID As Integer
    ''' <summary>
    ''' True while Load fills the controls, so the change handlers do not treat filled values as
    ''' user edits.
    ''' </summary>
    Private _loading As Boolean

    Friend WithEvents cboCustomer As New ComboBox With {.Location = New Point(90, 20), .Width = 230}
    ''' <summary>
    ''' AddressBoxes creates and places these in the constructor and assigns them through its ByRef
    ''' parameters.
    ''' </summary>
    Friend txtCustAdd1, txtCustAdd2, txtCustCity, txtCustState, txtCustZip As TextBox
    Friend txtRetName, txtRetAdd1, txtRetAdd2, txtRetCity, txtRetState, txtRetZip As TextBox
    Friend WithEvents btnSameAsCustomer As New Button With {.Text = "Same as Customer", .Location = New Point(200, 178), .Width = 120}
    Friend WithEvents chkPrintReturnLabels As New CheckBox With {.Text = "Print return labels", .Location = New Point(10, 180), .AutoSize = True}
    Friend WithEvents cboPaymentType As New ComboBox With {.Location = New Point(10, 40), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtAmount As New TextBox With {.Location = New Point(136, 40), .Width = 80}
    Friend WithEvents txtReference As New TextBox With {.Location = New Point(222, 40), .Width = 110}
    Friend WithEvents btnAdd As New Button With {.Text = "&Add", .Location = New Point(338, 38), .Width = 60}
    Friend WithEvents btnRemove As New Button With {.Text = "&Remove", .Location = New Point(404, 38), .Width = 60}
    Friend WithEvents lvPayments As New ListView With {.Location = New Point(10, 68), .Size = New Size(454, 110), .View = View.Details, .FullRowSelect = True, .GridLines = True, .MultiSelect = False}
    Friend WithEvents lblDue As New Label With {.Location = New Point(10, 184), .AutoSize = True}
    Friend WithEvents lblPaid As New Label With {.Location = New Point(160, 184), .AutoSize = True}
    Friend WithEvents lblChange As New Label With {.Location = New Point(310, 184), .AutoSize = True, .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)}
    Friend WithEvents cboChangeType As New ComboBox With {.Location = New Point(110, 206), .Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Width = 80}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Payments"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(830, 290)

        Dim grpCustomer As New GroupBox
        grpCustomer.Controls.Add(New Label With {.Text = "Name:", .Location = New Point(8, 23), .AutoSize = True})
        grpCustomer.Controls.Add(cboCustomer)
        AddressBoxes(grpCustomer, 48, txtCustAdd1, txtCustAdd2, txtCustCity, txtCustState, txtCustZip)
        Dim grpReturn As New GroupBox
        Dim grpPayments As New GroupBox With {.Text = "Payments", .Location = New Point(350, 6), .Size = New Size(472, 240)}
        ' The customer and the return-to address share the left side as two tabs.
        Dim pnlLeft As New TabControl With {.Location = New Point(8, 6), .Size = New Size(336, 246)}
        Dim tabCustomer As New TabPage("Customer"), tabReturn As New TabPage("Return To")
        grpCustomer.Dock = DockStyle.Fill : grpCustomer.Text = ""
        grpReturn.Dock = DockStyle.Fill
        txtRetName = New TextBox With {.Location = New Point(90, 20), .Width = 230}
        grpReturn.Controls.Add(New Label With {.Text = "Name:", .Location = New Point(8, 23), .AutoSize = True})
        grpReturn.Controls.Add(txtRetName)
        AddressBoxes(grpReturn, 48, txtRetAdd1, txtRetAdd2, txtRetCity, txtRetState, txtRetZip)
        grpReturn.Controls.Add(btnSameAsCustomer)
        grpReturn.Controls.Add(chkPrintReturnLabels)
        tabCustomer.Controls.Add(grpCustomer)
        tabReturn.Controls.Add(grpReturn)
        pnlLeft.TabPages.Add(tabCustomer)
        pnlLeft.TabPages.Add(tabReturn)

        grpPayments.Controls.Add(New Label With {.Text = "Type", .Location = New Point(10, 22), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Amount", .Location = New Point(136, 22), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Reference", .Location = New Point(222, 22), .AutoSize = True})
        grpPayments.Controls.Add(New Label With {.Text = "Change given as:", .Location = New Point(10, 209), .AutoSize = True})
        For Each c As Control In New Control() {cboPaymentType, txtAmount, txtReference, btnAdd, btnRemove, lvPayments, lblDue, lblPaid, lblChange, cboChangeType}
            grpPayments.Controls.Add(c)
        Next
        lvPayments.Columns.Add("Payment Type", 140)
        lvPayments.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        lvPayments.Columns.Add("Reference", 190)

        btnOK.Location = New Point(650, 256)
        btnCancel.Location = New Point(740, 256)
        Controls.Add(pnlLeft)
        Controls.Add(grpPayments)
        Controls.Add(btnOK)
        Controls.Add(btnCancel)
        CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Lays out five label-and-box rows 25 pixels apart from top; for example, top 48 puts the Zip
    ''' box at 148. The first three boxes are 230 wide, and State and Zip are 80. The boxes are
    ''' handed back through the ByRef parameters.
    ''' </summary>
    Private Shared Sub AddressBoxes(ByVal parent As Control, ByVal top As Integer, ByRef add1 As TextBox, ByRef add2 As TextBox, ByRef city As TextBox, ByRef state As TextBox, ByRef zip As TextBox)
        Dim names = {"Address 1:", "Address 2:", "City:", "State:", "Zip:"}
        Dim boxes(4) As TextBox
        For i As Integer = 0 To 4
            parent.Controls.Add(New Label With {.Text = names(i), .Location = New Point(8, top + 3 + i * 25), .AutoSize = True})
            boxes(i) = New TextBox With {.Location = New Point(90, top + i * 25), .Width = If(i < 3, 230, 80)}
            parent.Controls.Add(boxes(i))
        Next
        add1 = boxes(0) : add2 = boxes(1) : city = boxes(2) : state = boxes(3) : zip = boxes(4)
    End Sub

    ''' <summary>
    ''' The dialog must be shown with a frmReceipt as Owner; Load reads the receipt through this
    ''' cast, and OK writes it.
    ''' </summary>
    Private ReadOnly Property Receipt As frmReceipt
        Get
            Return DirectCast(Owner, frmReceipt)
        End Get
    End Property

    Private Sub frmReceiptPayment_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        _loading = True
        Dim types As New List(Of String)
        ' One connection serves both queries, and the same command is reused with new text after
        ' the first reader is closed. Blank payment type names are skipped.
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("SELECT Name FROM PaymentTypes ORDER BY Name", cn)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    If r("Name") & "" <> "" Then types.Add(r("Name") & "")
                End While
            End Using
            cmd.CommandText = "SELECT CustomerID, Name FROM Customers WHERE Active = 1 ORDER BY Name"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    cboCustomer.Items.Add(New NameValuePair(r("Name") & "", CStr(r("CustomerID"))))
                End While
            End Using
        End Using
        ' With no usable rows in PaymentTypes the dialog falls back to three built-in types, so
        ' types(0) below always exists. "On Account" is offered only as a payment, never as a way
        ' to give change.
        If types.Count = 0 Then types.AddRange({"Cash", "Check", "Charge"})
        cboPaymentType.Items.AddRange(types.ToArray)
        cboPaymentType.Items.Add("On Account")
        cboChangeType.Items.AddRange(types.ToArray)
        cboPaymentType.SelectedIndex = 0

        Dim rc = Receipt
        ' A blank or missing customer ID reads as 0, meaning no customer on file.
        _customerID = CInt(Val(rc.ciCustomer.CustomerID & ""))
        ' _loading is still True, so if setting the text selects a listed customer, the handler
        ' neither looks up nor changes the customer ID.
        cboCustomer.Text = rc.ciCustomer.Name & ""
        txtCustAdd1.Text = rc.ciCustomer.Address1 : txtCustAdd2.Text = rc.ciCustomer.Address2
        txtCustCity.Text = rc.ciCustomer.City : txtCustState.Text = rc.ciCustomer.State : txtCustZip.Text = rc.ciCustomer.Zip
        txtRetName.Text = rc.ciReturnTo.Name : txtRetAdd1.Text = rc.ciReturnTo.Address1 : txtRetAdd2.Text = rc.ciReturnTo.Address2
        txtRetCity.Text = rc.ciReturnTo.City : txtRetState.Text = rc.ciReturnTo.State : txtRetZip.Text = rc.ciReturnTo.Zip
        ' Setting Checked raises CheckedChanged, and _loading keeps that handler from setting
        ' OverrideLabels.
        chkPrintReturnLabels.Checked = PrintLabels

        ' A negative row is the change given back; it is worked out again on OK.
        For Each row As DataRow In rc.dtPayments.Rows
            Dim amount As Decimal = CDec(Val(row("Amount") & ""))
            ' Only rows with an amount of zero or more become lines. Each line keeps its PaymentID
            ' so OK can tell kept rows from new ones.
            If amount >= 0 Then
                _lines.Add(New PaymentLine With {.PaymentID = CInt(Val(row("PaymentID") & "")), .PaymentType = row("PaymentType") & "", .Amount = amount, .Reference = row("Reference") & ""})
            End If
        Next
        ' A saved change type that is not in the list leaves SelectedIndex at -1, and the next
        ' line then falls back to the first type.
        cboChangeType.SelectedItem = If(String.IsNullOrEmpty(sChangeType), types(0), sChangeType)
        If cboChangeType.SelectedIndex < 0 Then cboChangeType.SelectedIndex = 0
        _loading = False
        ShowLines()
    End Sub

    ''' <summary>
    ''' Sum of every line, overpayment included; an empty list gives 0.
    ''' </summary>
    Private Function PaidTotal() As Decimal
        Return _lines.Sum(Function(l) l.Amount)
    End Function

    Private Sub ShowLines()
        ' Rebuilds the list from _lines after each load, add and remove. Each item's Tag holds its
        ' PaymentLine so Remove can find it.
        lvPayments.Items.Clear()
        For Each l In _lines
            Dim item = lvPayments.Items.Add(l.PaymentType)
            item.SubItems.Add(Format(l.Amount, "Currency"))
            item.SubItems.Add(l.Reference)
            item.Tag = l
        Next
        Dim paid = PaidTotal()
        lblDue.Text = "Due: " & Format(ReceiptTotal, "Currency")
        lblPaid.Text = "Paid: " & Format(paid, "Currency")
        ' Example: with 20.00 due and 25.00 paid, it shows 5.00 change and offers 0.00 as the next
        ' amount. With 15.00 paid, it shows 0.00 change and offers 5.00.
        lblChange.Text = "Change due: " & Format(Math.Max(paid - ReceiptTotal, 0), "Currency")
        ' The next amount offered is what is still owed.
        txtAmount.Text = Format(Math.Max(ReceiptTotal - paid, 0), "0.00")
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Dim amount As Decimal
        ' Any "$" is stripped before parsing, so "$15.00" is accepted; zero, negative and
        ' unparsable amounts are refused.
        If Not Decimal.TryParse(txtAmount.Text.Replace("$", ""), amount) OrElse amount <= 0 Then
            MessageBox.Show("Enter an amount greater than zero.", "Payments", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim sType As String = cboPaymentType.Text
        ' The comparison is exact, so only the type named "Check" needs a reference.
        If sType = "Check" AndAlso txtReference.Text.Trim = "" Then
            MessageBox.Show("Enter the check number as the reference.", "Payments", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If sType = "On Account" AndAlso _customerID <= 0 Then
            MessageBox.Show("On Account payments need a customer on file.", "Payments", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' New lines get PaymentID 0; OK gives them real IDs.
        _lines.Add(New PaymentLine With {.PaymentType = sType, .Amount = amount, .Reference = txtReference.Text.Trim})
        ' Clearing the reference and calling ShowLines leaves the amount box holding what is still
        ' owed.
        txtReference.Text = ""
        ShowLines()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        ' MultiSelect is off, so at most one item is selected. The line is removed by reference
        ' through the item's Tag.
        If lvPayments.SelectedItems.Count = 1 Then
            _lines.Remove(DirectCast(lvPayments.SelectedItems(0).Tag, PaymentLine))
            ShowLines()
        End If
    End Sub

    Private Sub cboCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCustomer.SelectedIndexChanged
        Dim pair = TryCast(cboCustomer.SelectedItem, NameValuePair)
        ' Ignored while loading and when no listed customer is selected.
        If pair Is Nothing OrElse _loading Then Return
        _customerID = CInt(pair.Value)
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("SELECT * FROM Customers WHERE CustomerID = ?", cn)
            ' OleDb binds parameters by position, so only their order matters, not the name given
            ' here.
            cmd.Parameters.AddWithValue("?", _customerID)
            cn.Open()
            Using r = cmd.ExecuteReader()
                ' A customer ID with no row leaves the address boxes as they were.
                If r.Read() Then
                    txtCustAdd1.Text = r("Address1") & "" : txtCustAdd2.Text = r("Address2") & ""
                    txtCustCity.Text = r("City") & "" : txtCustState.Text = r("State") & "" : txtCustZip.Text = r("Zip") & ""
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Raised only by typing, so a name picked from the list keeps the ID set by
    ''' SelectedIndexChanged.
    ''' </summary>
    Private Sub cboCustomer_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles cboCustomer.TextUpdate
        ' A typed name is a customer not on file.
        _customerID = 0
    End Sub

    ''' <summary>
    ''' Copies the customer boxes as they stand, including a typed name that is not on file.
    ''' </summary>
    Private Sub btnSameAsCustomer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSameAsCustomer.Click
        txtRetName.Text = cboCustomer.Text : txtRetAdd1.Text = txtCustAdd1.Text : txtRetAdd2.Text = txtCustAdd2.Text
        txtRetCity.Text = txtCustCity.Text : txtRetState.Text = txtCustState.Text : txtRetZip.Text = txtCustZip.Text
    End Sub

    Private Sub chkPrintReturnLabels_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPrintReturnLabels.CheckedChanged
        If Not _loading Then OverrideLabels = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim rc = Receipt
        ' The customer ID is stored as text, with "0" for a customer not on file. The return-to
        ' address always gets CustomerID "0".
        Dim ci As New CustomerInfo With {.CustomerID = CStr(_customerID), .Name = cboCustomer.Text.Trim, .Address1 = txtCustAdd1.Text, .Address2 = txtCustAdd2.Text, .City = txtCustCity.Text, .State = txtCustState.Text, .Zip = txtCustZip.Text}
        rc.ciCustomer = ci
        rc.ciReturnTo = New CustomerInfo With {.CustomerID = "0", .Name = txtRetName.Text.Trim, .Address1 = txtRetAdd1.Text, .Address2 = txtRetAdd2.Text, .City = txtRetCity.Text, .State = txtRetState.Text, .Zip = txtRetZip.Text}

        ' Rows kept keep their PaymentID, so an edited receipt logs only what was added or removed.
        Dim dt = rc.dtPayments
        ' nextID starts one past the highest PaymentID, counted before any row is removed, so a
        ' new ID never repeats one still in the table. Example: rows 1 and 2 plus a change row 3
        ' give nextID 4.
        Dim nextID As Integer = 1
        For Each row As DataRow In dt.Rows
            nextID = Math.Max(nextID, CInt(Val(row("PaymentID") & "")) + 1)
        Next
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            Dim id = CInt(Val(dt.Rows(i)("PaymentID") & ""))
            ' Removes every negative change row, every row with ID 0 and every row whose line was
            ' removed in the dialog. Going backwards keeps the RemoveAt indexes valid.
            If CDec(Val(dt.Rows(i)("Amount") & "")) < 0 OrElse Not _lines.Any(Function(l) l.PaymentID = id AndAlso id > 0) Then dt.Rows.RemoveAt(i)
        Next
        ' Only lines added in this dialog are appended; in the example above, two new lines get
        ' IDs 4 and 5.
        For Each l In _lines.Where(Function(x) x.PaymentID = 0)
            ' Values go in by position: the payment type fills two columns, and the amount is
            ' converted to Single.
            dt.Rows.Add(nextID, l.PaymentType, l.PaymentType, CSng(l.Amount), l.Reference)
            nextID += 1
        Next
        ' Change is what was paid beyond the total, never negative. Example: a total of 20.00 with
        ' lines of 15.00 and 10.00 gives 5.00, written as one -5.00 row of the chosen change type
        ' after all payment rows.
        dChange = Math.Max(PaidTotal() - ReceiptTotal, 0)
        sChangeType = cboChangeType.Text
        sChangeRef = ""
        If dChange > 0 Then dt.Rows.Add(nextID, sChangeType, sChangeType, CSng(-dChange), sChangeRef)
        rc.dChange = dChange
        rc.sChangeType = sChangeType
        rc.sChangeRef = sChangeRef
        DialogResult = DialogResult.OK
    End Sub
End Class
