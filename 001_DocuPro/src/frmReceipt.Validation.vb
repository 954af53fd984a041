' Receipt-entry logic for the form: it adds instruments by code, totals the charge and payment
' tables, shows the customer and return-to blocks, runs the payments dialog, and validates the
' receipt before it is saved or suspended. ShowEntries and ShowPayments each store their total in
' a form field and then call CalcProof, so the proof always reflects the latest figures from both
' tables. ValidateReceipt runs a long series of checks against form state, options and the
' database, and adds a warning to one frmWarnList for each problem it finds. It returns True at
' once when no warning was added; otherwise the result depends on how the user closes that list.
' Database checks either open their own OleDb connection from DBConStr or use SharedConnection.
Option Explicit On

Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices

Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Sum of the Total column of dtCharges, set by ShowEntries and read by CalcProof and the
    ''' payments dialog.
    ''' </summary>
    Dim dReceiptTotal As Decimal
    ''' <summary>
    ''' Sum of the Amount column of dtPayments, set by ShowPayments.
    ''' </summary>
    Dim dPaymentTotal As Decimal
    ''' <summary>
    ''' Receipt total minus payment total. For example, 25.00 in charges against 20.00 in payments
    ''' gives 5.00. ValidateReceipt requires zero unless the receipt is being suspended.
    ''' </summary>
    Dim dProof As Decimal
    ''' <summary>
    ''' Label choice passed to the payments dialog and read back from its checkbox when the dialog
    ''' closes with OK.
    ''' </summary>
    Dim bPrintReturnLabels As Boolean
    Dim bOverridePrintLabels As Boolean
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblReturnTo As System.Windows.Forms.Label
    Friend WithEvents txtReceivedFrom As System.Windows.Forms.TextBox


    ''' <summary>
    ''' Shown by ShowCustomerAndReturnTo, which prints "Not Selected" when its Name is empty.
    ''' </summary>
    Friend ciReturnTo As CustomerInfo
    ''' <summary>
    ''' Change amount, type and reference are handed to the payments dialog each time it opens.
    ''' </summary>
    Friend dChange As Decimal
    Friend sChangeType As String
    Friend sChangeRef As String

    Private Sub btnAddInstrument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddInstrument.Click
        AddInstrument()
    End Sub

    Private Sub cboInstrumentType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboInstrumentType.KeyDown

        ' Ctrl+Enter must be tested first, because the plain Enter branch would also match it.
        ' Ctrl+Enter treats the typed text as an instrument code, while plain Enter adds the
        ' current selection.
        If e.Control And e.KeyCode = Keys.Enter Then
            LookupByCode()
        ElseIf e.KeyCode = Keys.Enter Then
            AddInstrument()
        End If

    End Sub

    Public Sub LookupByCode()
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim sCode As String = cboInstrumentType.Text
        Dim sInstName As String
        Dim sSql As String
        Dim index As Integer

        If sCode Is Nothing Then Exit Sub

        ' When autocomplete has appended highlighted text, that part is cut away so only the typed
        ' characters are used as the code. For example, typing "DE" shown as "DEED" with "ED"
        ' selected gives start 2 and length 2, leaving "DE". When the whole text is selected,
        ' nothing is cut.
        If cboInstrumentType.SelectedText.Length > 0 And cboInstrumentType.SelectedText <> sCode Then
            sCode = sCode.Remove(cboInstrumentType.SelectionStart, cboInstrumentType.SelectionLength)
        End If

        If sCode = "" Then Exit Sub
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn
        sSql = "SELECT [Name] FROM Instruments WHERE [Code] = '" & SQLSafe(sCode, False) & "'"

        cm.CommandText = sSql
        ' Appending "" turns a Nothing result, meaning no matching code, into an empty string, so
        ' the block below is skipped.
        sInstName = cm.ExecuteScalar & ""

        cm.Dispose()
        cn.Close()
        cn.Dispose()

        If sInstName <> "" Then
            ' The instrument's name must also appear exactly among the combo's items. A code whose
            ' name is not listed selects nothing and adds nothing.
            index = cboInstrumentType.FindStringExact(sInstName)
            If index >= 0 Then
                cboInstrumentType.SelectedIndex = index
                AddInstrument()
            End If
        End If
    End Sub

    Private Sub cboInstrumentType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInstrumentType.KeyPress

    End Sub

    Public Sub ShowEntries()
        Dim dRow As DataRow
        Dim dReceiptTotal As Decimal

        ' The grid is bound to dtCharges before LoadInputValuesIntoGrid runs.
        gridEntries.DataSource = dtCharges
        Call LoadInputValuesIntoGrid()

        ' The total is summed from the table rows, not from the grid view.
        For Each dRow In dtCharges.Rows
            dReceiptTotal += dRow("Total")
        Next

        Me.dReceiptTotal = dReceiptTotal
        lblReceiptTotal.Text = "Receipt Total: " & Format(dReceiptTotal, "Currency") & "   "

        ' If rows exist but none is selected, the first row is selected so that an entry is
        ' current.
        If gvEntries.RowCount > 0 And gvEntries.SelectedRowsCount = 0 Then
            gvEntries.ClearSelection()
            gvEntries.SelectRow(gvEntries.GetRowHandle(0))
        End If

        CalcProof()
        Call ShowSelectedItemCount(-1)
    End Sub

    Public Sub ShowPayments()
        Dim dAmount As Decimal
        Dim dPaymentTotal As Decimal

        Dim lviItem As ListViewItem
        Dim dRow As DataRow

        ' The list is rebuilt from scratch on each call so that it mirrors dtPayments exactly.
        lvPayments.Items.Clear()

        For Each dRow In dtPayments.Rows
            dAmount = dRow("Amount")

            lviItem = New ListViewItem
            lviItem.Text = dRow("PaymentType")
            lviItem.SubItems.Add(dAmount.ToString("c"))
            lviItem.SubItems.Add(dRow("Reference") & "")

            lvPayments.Items.Add(lviItem)

            dPaymentTotal = dPaymentTotal + dAmount
        Next

        Me.dPaymentTotal = dPaymentTotal
        lblPaymentTotal.Text = "Payments: " & Format(dPaymentTotal, "Currency") & "   "

        CalcProof()
        ' Each refresh of the payments also redraws the customer and return-to labels.
        Call ShowCustomerAndReturnTo()
    End Sub

    Public Sub ShowCustomerAndReturnTo()
        Dim sCust As String

        If ciCustomer.Name <> "" Then
            sCust = ciCustomer.Name & vbCrLf & Trim(ciCustomer.Address1 & vbCrLf) & Trim(ciCustomer.Address2 & vbCrLf) & ciCustomer.City & ", " & ciCustomer.State & "  " & ciCustomer.Zip
        Else
            sCust = "Not Selected"
        End If
        lblCustomer.Text = sCust


        If ciReturnTo.Name <> "" Then
            sCust = ciReturnTo.Name & vbCrLf & Trim(ciReturnTo.Address1 & vbCrLf) & Trim(ciReturnTo.Address2 & vbCrLf) & ciReturnTo.City & ", " & ciReturnTo.State & "  " & ciReturnTo.Zip
        Else
            sCust = "Not Selected"
        End If
        lblReturnTo.Text = sCust

    End Sub

    Public Sub CalcProof()
        ' A positive value means payments are short; a negative value means overpayment.
        dProof = Me.dReceiptTotal - Me.dPaymentTotal
        lblProof.Text = "Proof: " & Format(dProof, "Currency")
    End Sub

    Private Sub btnPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayments.Click
        Dim frmRcpPay As New frmReceiptPayment

        ' For new receipts, label printing is switched back on every time the dialog opens, until
        ' a choice made in the dialog sets bOverridePrintLabels. In edit mode the last value is
        ' kept.
        If bEditMode = False And bOverridePrintLabels = False Then
            bPrintReturnLabels = True
        End If

        frmRcpPay.Owner = Me
        frmRcpPay.ReceiptTotal = dReceiptTotal
        frmRcpPay.dChange = dChange
        frmRcpPay.sChangeType = sChangeType
        frmRcpPay.sChangeRef = sChangeRef
        frmRcpPay.EditMode = bEditMode

        frmRcpPay.PrintLabels = bPrintReturnLabels

        ' Only an OK result advances iNextPaymentID, copies back the label settings and redraws
        ' the payments. A cancel changes nothing beyond the default set above.
        If frmRcpPay.ShowDialog() = Windows.Forms.DialogResult.OK Then
            iNextPaymentID = iNextPaymentID + 1
            bPrintReturnLabels = frmRcpPay.chkPrintReturnLabels.Checked
            bOverridePrintLabels = frmRcpPay.OverrideLabels

            Call ShowPayments()
        End If
        frmRcpPay.Dispose()
    End Sub

    Public Function ReceiptNumberTaken() As Boolean
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim bTaken As Boolean = False
        Dim sSql As String
        Dim sReceiptNum As String
        Dim iReceiptId As Integer

        cn.ConnectionString = DBConStr
        cn.Open()

        ' This checks the number that would be issued next, taken from the options, not a number
        ' stored on this form.
        sReceiptNum = GetOption("next_receipt_number") & ""

        sSql = "SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = ? "

        cm.Connection = cn
        cm.CommandText = sSql
        cm.Parameters.AddWithValue("@ReceiptNumber", sReceiptNum)
        ' Val turns a Nothing result, meaning no row found, into 0, so the number counts as free.
        iReceiptId = Val(cm.ExecuteScalar())
        If iReceiptId > 0 Then
            bTaken = True
        End If

        cm.Dispose()
        cn.Close()
        cn.Dispose()

        ReceiptNumberTaken = bTaken

    End Function

    Public Function ValidateReceipt() As Boolean
        Dim alOverrides As Collection
        Dim frmWarn As New frmWarnList
        Dim bOverrides As Boolean
        Dim dPreviousReceiptTotal As Double
        Dim dCreditBalance As Double
        Dim dPOABalance As Double
        Dim dCharges As Double

        ' In edit mode, the receipt's earlier amount is subtracted from the on-account charges in
        ' the credit-limit test below. For a new receipt nothing is subtracted.
        If bEditMode = True Then dPreviousReceiptTotal = dReceiptAmount Else dPreviousReceiptTotal = 0

        If AutoBookExceedsMaxPages() Then
            frmWarn.AddWarning("Maximum number of pages has been reached for " & sAutoBook & " book type.", False, -1)
            bOverrides = True
        End If

        ' The tracking-number clash check runs only when a new receipt is being suspended and
        ' tracking numbers are enabled.
        If bSuspending Then
            If bEditMode = False Then
                If GetOption("use_receipt_tracking_number") = "yes" Then
                    Dim sTrackingNumber As String
                    sTrackingNumber = GetOption("next_receipt_tracking_number").ToString
                    If CheckReceiptNumber(sTrackingNumber) Then
                        frmWarn.AddWarning("Tracking number is already in use as a Receipt Number.", True, -1)
                        bOverrides = True
                    End If
                End If
            End If
        End If

        ' When the receipt time is stamped at save, the date and time fields are not validated at
        ' all.
        If GetOption("receipttime_on_save") <> "yes" Then

            If Me.ReceiptDatePicker.Text <> String.Empty Then
                ' A future date adds a warning flagged False when the option allows it, and
                ' flagged True when it does not.
                If DateTime.Parse(Me.ReceiptDatePicker.Date) > Today Then
                    If GetOption("AllowFutureDates") = "yes" Then
                        bOverrides = True
                        frmWarn.AddWarning("Receipt date is later than today's date.", False, -1)
                    Else
                        bOverrides = True
                        frmWarn.AddWarning("Future dates are invalid. Please enter a valid receipt date.", True, -1)
                    End If
                End If
                If txtReceiptTime.Text.Trim = "" Or Not IsDate(txtReceiptTime.Text) Then
                    frmWarn.AddWarning("Please enter a valid receipt time.", True, -1)
                    bOverrides = True
                End If
            Else
                frmWarn.AddWarning("You must enter a valid receipt date.", True, -1)
                bOverrides = True
            End If

        End If

        If gvEntries.RowCount = 0 Then
            frmWarn.AddWarning("Receipt must contain at least 1 charge item.", True, -1)
            bOverrides = True
        End If

        ' Zero proof, a customer and a cash drawer are required only when saving, not when
        ' suspending.
        If bSuspending = False Then
            If dProof <> 0 Then
                frmWarn.AddWarning("Payments should equal charges.  Proof must be zero.", True, -1)
                bOverrides = True
            End If
            If ciCustomer.Name = "" Then
                frmWarn.AddWarning("Customer information has not been entered.", True, -1)
                bOverrides = True
            End If
            If cboCashDrawers.SelectedIndex <= -1 Then
                frmWarn.AddWarning("No cash drawer selected.", True, -1)
                bOverrides = True
            End If
        End If

        ' The credit checks run only for a customer with an ID above zero. Charges here are the
        ' on-account payment amounts from GetTotalCharged.
        If CDbl(ciCustomer.CustomerID) > 0 Then
            dCreditBalance = GetCreditBalance(CInt(ciCustomer.CustomerID))
            dPOABalance = GetPOABalance(CInt(ciCustomer.CustomerID))
            dCharges = GetTotalCharged()

            Debug.WriteLine("Credit Balance: " & CStr(dCreditBalance))
            Debug.WriteLine("POA Balance: " & CStr(dPOABalance))
            Debug.WriteLine("On Account: " & CStr(dCharges))

            ' For a debit customer whose charges exceed the POA balance but still fit within POA
            ' plus credit, a notice flagged False is added. Otherwise the second test measures the
            ' shortfall. For example, POA 100, credit 50, charges 180 and previous total 0 give
            ' "exceed credit limit by 30.00".
            If IsDebitCustomer(CInt(ciCustomer.CustomerID)) And dCharges > dPOABalance And dCharges <= (dPOABalance + dCreditBalance) Then

                frmWarn.AddWarning("Charges exceed account balance.  Credit will be used.", False, -1)
                bOverrides = True
            ElseIf dCharges - dPreviousReceiptTotal > (dPOABalance + dCreditBalance) Then

                frmWarn.AddWarning("Charges exceed credit limit by " & Format(dCharges - dPreviousReceiptTotal - (dPOABalance + dCreditBalance), "Currency"), True, -1)
                bOverrides = True
            End If
        End If

        ' -------- HANDLE OVERRIDES --------------

        alOverrides = CheckReceiptDocNums()

        ' Each document number repeated within this receipt adds its own warning.
        If alOverrides.Count > 0 Then
            bOverrides = True

            Dim s As String
            For Each s In alOverrides
                frmWarn.AddWarning("Document # " & s & " already exists on this receipt.", True, -1)
            Next s
        End If

        ' These are manual numbers on unsaved rows that already exist in the database for this
        ' department.
        alOverrides = CheckDocNumbers()

        If alOverrides.Count > 0 Then
            bOverrides = True

            Dim s As String
            For Each s In alOverrides
                frmWarn.AddWarning("Document # " & s & " already exists in the database.", True, -1)
            Next s
        End If

        ' The auto-number collision check is needed only when some Document row will receive an
        ' automatic number.
        If HasAutoNumbers() Then
            If NextAutoDocUsed() Then
                bOverrides = True
                frmWarn.AddWarning("Next available AutoDoc number has already been used.", True, -1)
            End If
        End If

        If GetOption("warn_duprectime") = "yes" Then

            ' An empty string in the result means a document has no record time. One warning is
            ' added for it and the loop stops there.
            alOverrides = CheckReceiptDetailTimes()

            If alOverrides.Count > 0 Then
                bOverrides = True
                Dim s As String
                For Each s In alOverrides
                    If s = "" Then
                        frmWarn.AddWarning("You must specify a record time for each document on the receipt.", True, -1)
                        Exit For
                    Else
                        frmWarn.AddWarning("Record Time " & s & " has already been used on this receipt.", True, -1)
                    End If
                Next s
            End If

            alOverrides = CheckRecordDateTimes()

            If alOverrides.Count > 0 Then
                bOverrides = True
                Dim s As String
                For Each s In alOverrides
                    frmWarn.AddWarning("Record Date/Time " & s & " has been used for another document.", True, -1)
                Next s
            End If

        End If

        ' A login is required only when the workstation option is set and no user is chosen in the
        ' user box.
        If GetOptionByWorkstation("require_login_addreceipt") = "yes" And cboUser.SelectedIndex = -1 Then
            frmWarn.AddWarning("You must log in before saving this receipt.", True, -1)
            bOverrides = True
        End If

        ' A clash with the next receipt number matters only for new receipts.
        If ReceiptNumberTaken() And bEditMode = False Then
            frmWarn.AddWarning("The next available receipt number has already been used on a receipt or POA.", True, -1)
            bOverrides = True
        End If

        ' Suspending keeps the receipt, but these entries are dropped. The warnings here are all
        ' flagged False.
        If bSuspending Then
            If Not String.IsNullOrEmpty(txtReceivedFrom.Text) Then
                frmWarn.AddWarning("Received from info will be lost when suspending.", False, -1)
                bOverrides = True
            End If

            If HasManualDocNumber() Then
                frmWarn.AddWarning("Document numbers will be lost when suspending.", False, -1)
                bOverrides = True
            End If

            If HasOnAccountPayment() Then
                frmWarn.AddWarning("On Account payments will be lost when suspending.", False, -1)
                bOverrides = True
            End If
        End If

        ' Any warning of either kind shows the list. OK lets the save or suspend go ahead, and any
        ' other result stops it.
        If bOverrides Then
            If frmWarn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ValidateReceipt = True
            Else
                ValidateReceipt = False
            End If
        Else
            ValidateReceipt = True
        End If


    End Function

    Public Function HasAutoNumbers() As Boolean

        ' determines whether receipt is using auto doc numbers

        Dim dRow As DataRow
        Dim sDocNum As String
        Dim iDocID As Integer
        Dim sEntryType As String
        HasAutoNumbers = False

        For Each dRow In dtCharges.Rows
            sDocNum = dRow("DocNumber") & ""
            iDocID = Val(dRow("DocID") & "")
            sEntryType = dRow("EntryType") & ""

            ' Such a row is a Document with no manual number and no saved DocID, so its number is
            ' assigned automatically.
            If sEntryType = "Document" And sDocNum = "" And iDocID = 0 Then
                HasAutoNumbers = True
                Exit Function
            End If
        Next
    End Function

    Public Function NextAutoDocUsed() As Boolean

        '*******
        'This function checks to see if the next auto doc number
        'that would be used has already been chosen by a user for a manually
        'entered doc number. That situation can occur during periods of receipt
        'suspension. The function will return true.
        '******


        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim t As OleDbTransaction

        Dim dRow As DataRow
        Dim sDocNum As String
        Dim iInstID As Integer
        Dim iID As Integer
        Dim iPages As Integer
        Dim sSql As String
        Dim abi As AutoBookInfo

        NextAutoDocUsed = False

        cn.ConnectionString = DBConStr
        cn.Open()

        cm.Connection = cn
        ' The department's next available number is read here. If it is empty, sDocNum stays empty
        ' and no numbers are generated below.
        sSql = "SELECT NextAvailNumber FROM Departments WHERE DeptID = " & iDeptID
        cm.CommandText = sSql

        sDocNum = cm.ExecuteScalar & ""

        ' The number generation runs inside a transaction that is rolled back at the end, so
        ' nothing done through t is kept.
        t = cn.BeginTransaction
        cm.Transaction = t

        For Each dRow In dtCharges.Rows
            If dRow("EntryType") = "Document" Then
                iID = Val(dRow("EntryID") & "")
                iPages = Val(GetInternalInputValue("pages", iID))
                iInstID = Val(dRow("InstrumentID") & "")
                ' A number is generated only for Document rows and only when the department has a
                ' next number. The lookup below runs for every row using the current sDocNum.
                If sDocNum <> "" Then
                    sDocNum = GetNextDocNumber(cn, t, iDeptID, iInstID, iPages, abi, True, 0)
                End If
            End If

            'now check to see if DocNumber has already been used

            sSql = "SELECT DocID FROM Documents WHERE DocNumber = ? AND DepartmentID = " & iDeptID

            cm.CommandText = sSql
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@DocNumber", sDocNum)

            ' Any document in the same department that already has this number ends the search
            ' with True.
            If Val(cm.ExecuteScalar & "") > 0 Then
                NextAutoDocUsed = True
                Exit For
            End If
        Next

        t.Rollback()
        t.Dispose()
        cm.Dispose()
        cn.Close()
        cn.Dispose()

    End Function

    Public Function ChargesExceedPOAs() As Boolean
        Dim bAnswer As Boolean = False
        Dim dPOABalance, dTotalOnAccount As Double
        Dim dRow As DataRow

        ' The result is False when there is no customer or the customer is not a debit customer.
        ' Otherwise it compares the sum of On Account payments with the POA balance.
        If CDbl(ciCustomer.CustomerID) > 0 Then
            If IsDebitCustomer(CInt(ciCustomer.CustomerID)) Then
                dPOABalance = GetPOABalance(CInt(ciCustomer.CustomerID))
                For Each dRow In dtPayments.Rows
                    If dRow("PaymentType") = "On Account" Then
                        dTotalOnAccount += CDbl(dRow("Amount") & "")
                    End If
                Next

                If dTotalOnAccount > dPOABalance Then
                    bAnswer = True
                Else
                    bAnswer = False
                End If
            End If
        End If
        ChargesExceedPOAs = bAnswer
    End Function

    Public Function ChargesExceedLimit() As Boolean
        Dim bAnswer As Boolean = False
        Dim dPOABalance, dTotalOnAccount As Double
        Dim dRow As DataRow

        If CDbl(ciCustomer.CustomerID) > 0 Then
            ' Despite its name, dPOABalance here holds the credit balance. The result is True only
            ' when On Account payments exceed it.
            dPOABalance = GetCreditBalance(CInt(ciCustomer.CustomerID))
            For Each dRow In dtPayments.Rows
                If dRow("PaymentType") = "On Account" Then
                    dTotalOnAccount += CDbl(dRow("Amount") & "")
                End If
            Next

            If dTotalOnAccount > dPOABalance Then
                bAnswer = True
            Else
                bAnswer = False
            End If
        End If
        ChargesExceedLimit = bAnswer
    End Function

    Public Function GetTotalCharged() As Double
        Dim dTotalOnAccount As Double
        Dim dRow As DataRow

        ' The result is the sum of On Account payment amounts, or 0 with no customer. For example,
        ' On Account payments of 40 and 15 give 55.
        If CDbl(ciCustomer.CustomerID) > 0 Then
            For Each dRow In dtPayments.Rows
                If dRow("PaymentType") = "On Account" Then
                    dTotalOnAccount += CDbl(dRow("Amount") & "")
                End If
            Next
        End If

        Return dTotalOnAccount
    End Function

    Public Function CheckReceiptNumber(ByVal rnum As String) As Boolean
        Dim cm As New OleDbCommand
        Dim sSql As String
        Dim iReceiptId As Integer

        ' The shared connection must already be open. The function returns True only when a
        ' receipt with this number exists, and otherwise stays False.
        cm.Connection = SharedConnection

        sSql = "SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = '" & SQLSafe(rnum, False) & "'"

        cm.CommandText = sSql
        iReceiptId = Val(cm.ExecuteScalar & "")

        If iReceiptId > 0 Then
            CheckReceiptNumber = True
        End If

        cm.Dispose()
    End Function

    Public Function CheckDocNumbers() As Collection
        Dim cm As New OleDbCommand
        Dim sSql As String
        Dim alList As New Collection
        cm.Connection = SharedConnection

        Dim iDocID As Integer
        Dim sDocNum As String

        For Each dRow As DataRow In dtCharges.Rows
            sDocNum = dRow("DocNumber") & ""
            iDocID = Val(dRow("DocID") & "")

            Debug.WriteLine("DocNumber: " & sDocNum)
            Debug.WriteLine("DocID: " & iDocID)


            ' Only rows with a manual number and no DocID, meaning not yet saved, are checked. Two
            ' such rows with the same taken number each add an entry.
            If sDocNum <> "" And iDocID = 0 Then

                sSql = "SELECT DocID FROM Documents WHERE DocNumber = ? AND DepartmentID = " & iDeptID

                cm.CommandText = sSql
                ' The parameters are cleared so that each row's query carries only its own number.
                cm.Parameters.Clear()
                cm.Parameters.AddWithValue("@DocNumber", sDocNum)

                If Val(cm.ExecuteScalar & "") > 0 Then
                    alList.Add(sDocNum)
                End If

            End If
        Next

        cm.Dispose()
        Return alList
    End Function

    Public Function HasManualDocNumber() As Boolean
        Dim sDocNumber As String = String.Empty
        Dim bAnswer As Boolean = False

        ' Any non-empty DocNumber counts, including numbers on rows that already have a DocID.
        For Each x In dtCharges.Rows
            sDocNumber = x("DocNumber") & ""
            If Not String.IsNullOrEmpty(sDocNumber) Then
                bAnswer = True
                Exit For
            End If

        Next
        Return bAnswer
    End Function

    Private Function HasOnAccountPayment() As Boolean
        Dim bAnswer As Boolean = False

        ' The result is True as soon as one payment row has the type "On Account".
        For Each drPayment In dtPayments.Rows
            If drPayment("PaymentType") & "" = "On Account" Then
                bAnswer = True
                Exit For
            End If
        Next

        Return bAnswer

    End Function


End Class
