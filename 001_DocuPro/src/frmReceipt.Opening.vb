' Loads a saved receipt from the database into the form's in-memory tables in view mode, locks the
' editing controls, and supports printing and cloning of charge entries. OpenReceipt reuses one
' OleDb connection and command for a chain of readers: the receipt header first, then dtCharges,
' then dtFees linked to charges by EntryID, then fee totals, inputs, payments, the on-account
' total and change given. Every reader is closed before the command runs again. The form fields it
' sets, such as iReceiptID, bVoided and bSuspended, are later read by SetLockedState, PrintReceipt
' and the display routines.
Imports DocuPro.ERecording
Imports System.Math
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Ascend.Windows.Forms
Imports System.ServiceModel
Imports System.Windows.Forms
Imports DocuPro.Legal
Imports DocuPro.Core
Imports System.Data.SqlClient
Imports System.Transactions
Imports ActiveReports.Viewers.Win.Native
Imports DocuPro.ServiceAgents
Imports DocuPro.ServiceContracts

Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Fills the form from the receipt with the given ID, runs one query per step in a fixed order,
    ''' and ends by locking the controls and redrawing the grids.
    ''' </summary>
    Public Sub OpenReceipt(ByVal ReceiptID As Integer)

        Dim dr As DataRow
        Dim rr As OleDb.OleDbDataReader
        Dim strReceiptItemIDs As String = ""

        Dim db As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim sql As String
        ' The receipt ID and view-mode flag are set before InitTables and before any rows are
        ' added to dtCharges, dtFees, dtInputs or dtPayments.
        iReceiptID = ReceiptID
        bViewMode = True

        InitTables()

        db.ConnectionString = DBConStr
        db.Open()

        'Prepare SQL To Load Receipt...
        sql = "SELECT * FROM Receipts " & _
                "WHERE ReceiptID = " & iReceiptID

        cmd.Connection = db
        cmd.CommandText = sql

        ' The same command and connection serve every query below, so each reader is closed before
        ' the command is executed again.
        rr = cmd.ExecuteReader

        'LOAD RECEIPT INFO...
        If rr.Read Then
            ' Appending "" turns a DBNull into "", and Val("") gives 0, so a missing cash drawer
            ' or user becomes 0 rather than raising an error.
            iCashDrawerID = Val(rr.Item("CashDrawerID") & "")
            cboCashDrawers.SelectedValue = iCashDrawerID
            txtReceiptNumber.Text = rr.Item("ReceiptNumber") & ""
            If Not IsDBNull(rr.Item("ReceiptDateTime")) Then
                If GetOption("use_long_time_format") = "yes" Then
                    txtReceiptTime.Text = Format(rr.Item("ReceiptDateTime"), "Long Time")
                Else
                    txtReceiptTime.Text = Format(rr.Item("ReceiptDateTime"), "Short Time")
                End If
                ReceiptDatePicker.Text = Format(rr.Item("ReceiptDateTime"), "Short Date")

            Else
                ' A receipt with no stored date and time shows the "<-auto->" placeholder in both
                ' the time and date fields.
                txtReceiptTime.Text = "<-auto->"
                ReceiptDatePicker.Text = "<-auto->"
            End If

            txtMemo.Text = rr.Item("Memo") & ""
            iUserID = Val(rr.Item("UserID") & "")
            ' A receipt with neither a user nor a cash drawer (both 0 after the Val conversion) is
            ' flagged uneditable.
            If iUserID = 0 And iCashDrawerID = 0 Then
                bUneditable = True
            End If

            bSuspended = IIf(rr.Item("Type") & "" = "Suspended", True, False)
            If rr.Item("Void") = SQL_TRUE Then
                bVoided = True
                lblVoid.Visible = True
            End If
            ' Only suspended receipts keep a received-from value; any other receipt shows "<< Not
            ' Available >>".
            If bSuspended = False Then
                txtReceivedFrom.Text = "<< Not Available >>"
            End If
            ' The paid-in-full, payments-applied and multiple-POA flags are read right after this
            ' call, and all three show the same label and details link. The label and link are
            ' hidden only when none of the flags is set.
            Dim sStatus As String = RelatedPOAStatus(ReceiptID)
            If bPaidInFull Then
                lblPOA.Visible = True
                lblPOA.Text = sStatus
                linkDetails.Visible = True
            ElseIf bPaymentsApplied Then
                lblPOA.Visible = True
                lblPOA.Text = sStatus
                linkDetails.Visible = True

            ElseIf bPaidByMultiplePOAs Then
                lblPOA.Visible = True
                lblPOA.Text = sStatus
                linkDetails.Visible = True
            Else
                lblPOA.Visible = False
                linkDetails.Visible = False
            End If

            If rr.Item("eRecorded") = SQL_TRUE Then
                bElectronicRecording = True
            End If

            Dim ci As CustomerInfo
            ci.CustomerID = Val(rr.Item("CustomerID") & "")
            ci.Name = rr.Item("CustomerName") & ""
            ci.Address1 = rr.Item("CustomerAdd1") & ""
            ci.Address2 = rr.Item("CustomerAdd2") & ""
            ci.City = rr.Item("CustomerCity") & ""
            ci.State = rr.Item("CustomerState") & ""
            ci.Zip = rr.Item("CustomerZip") & ""
            ciCustomer = ci

            ' The return-to address starts from a new CustomerInfo and is never given a
            ' CustomerID.
            ci = New CustomerInfo
            ci.Name = rr.Item("ReturnName") & ""
            ci.Address1 = rr.Item("ReturnAdd1") & ""
            ci.Address2 = rr.Item("ReturnAdd2") & ""
            ci.City = rr.Item("ReturnCity") & ""
            ci.State = rr.Item("ReturnState") & ""
            ci.Zip = rr.Item("ReturnZip") & ""
            ciReturnTo = ci
            ShowCustomerAndReturnTo()
        End If
        ' If no receipt row is found, the header fields stay untouched, but the queries below
        ' still run and simply return nothing for this ID.
        rr.Close()


        'Prepare SQL to load receipt "charge entries"...
        sql = "SELECT RI.* FROM ReceiptItems RI" & _
                " WHERE RI.ReceiptID = " & iReceiptID & _
                " ORDER BY RI.SortOrder"
        cmd.CommandText = sql

        rr = cmd.ExecuteReader

        ' EntryID and ReceiptItemID both take the database item ID, so later fee and transaction
        ' lookups can use EntryID as a ReceiptItemID. The IDs are also gathered into a comma list,
        ' for example items 12, 15 and 18 give "12,15,18".
        While rr.Read
            dr = dtCharges.NewRow
            dr.Item("EntryID") = rr.Item("ReceiptItemID")
            dr.Item("ReceiptItemID") = rr.Item("ReceiptItemID")
            dr.Item("EntryType") = rr.Item("Description")
            ' The total is stored as a formatted currency string, not a number.
            dr.Item("Total") = Format(Val(rr.Item("ChargeTotal") & ""), "Currency")
            dr.Item("Sort") = rr.Item("SortOrder")
            dr.Item("DocID") = rr.Item("DocID")
            dr.Item("InstrumentID") = rr.Item("InstrumentID")
            dr.Item("Description") = rr.Item("Description")
            dr.Item("DepartmentID") = rr.Item("DepartmentID")
            If strReceiptItemIDs = "" Then
                strReceiptItemIDs = rr.Item("ReceiptItemID")
            Else
                strReceiptItemIDs &= "," & rr.Item("ReceiptItemID")
            End If
            dtCharges.Rows.Add(dr)
            ' Rows arrive ordered by SortOrder, so iDeptID ends up holding the department of the
            ' last charge.
            iDeptID = Val(rr.Item("DepartmentID") & "")
        End While
        rr.Close()

        ' For each charge linked to a document, the document number is loaded and Description is
        ' replaced by the name of the primary instrument. Because of the left joins, a document
        ' with no primary instrument gets an empty Description.
        For Each dr In dtCharges.Rows
            If Val(dr.Item("DocID") & "") > 0 Then
                sql = "SELECT Documents.DocNumber, Instruments.Name AS Instrument, Instruments.InstrumentID" & _
                        " FROM (Documents LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID" & _
                        " AND IsPrimary = <TRUE />" & _
                        ") LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" & _
                        " WHERE Documents.DocID = " & Val(dr.Item("DocID"))
                ' Queries that contain the <TRUE /> or <FALSE /> tokens are passed through
                ' SQLCompat before running. Queries without those tokens are assigned directly.
                cmd.CommandText = SQLCompat(sql)
                rr = cmd.ExecuteReader
                If rr.Read Then
                    dr.Item("DocNumber") = rr.Item("DocNumber")
                    dr.Item("Description") = rr.Item("Instrument") & ""
                End If
                rr.Close()
            End If
        Next

        ' Each charge gets one dtFees row for every active fee item in the fee structure of its
        ' instrument and department, linked back to the charge by EntryID.
        For Each dr In dtCharges.Rows
            sql = "SELECT FeeItems.* FROM FeeItems" & _
                  " INNER JOIN DeptInstruments ON FeeItems.FeeStructureID = DeptInstruments.FeeStructureID" & _
                  " WHERE InstrumentID = " & Val(dr.Item("InstrumentID")) & _
                  " AND DeptID = " & dr.Item("DepartmentID") & _
                  " AND Active = 1"
            cmd.CommandText = sql
            rr = cmd.ExecuteReader
            Do While rr.Read
                Dim DR2 As DataRow = dtFees.NewRow
                DR2.Item("EntryID") = Val(dr.Item("EntryID") & "")
                DR2.Item("Name") = rr.Item("Name") & ""
                DR2.Item("Formula") = rr.Item("Formula") & ""
                DR2.Item("FeeItemID") = rr.Item("FeeItemID") & ""
                DR2.Item("AccountID") = rr.Item("AccountID") & ""
                dtFees.Rows.Add(DR2)
            Loop
            rr.Close()
        Next

        ' A fee's total is taken from the first non-void transaction for its receipt item and fee
        ' item. It is stored as a positive value through Abs, or as 0 when there is no such
        ' transaction.
        For Each DR2 As DataRow In dtFees.Rows
            sql = "SELECT * FROM Transactions WHERE ReceiptItemID = " & DR2.Item("EntryID") & " " & _
                    "AND FeeItemID = " & DR2.Item("FeeItemID") & " " & _
                    "AND Void = <FALSE />"
            cmd.CommandText = SQLCompat(sql)
            rr = cmd.ExecuteReader
            If rr.Read Then
                DR2.Item("Total") = Abs(rr.Item("Amount"))
            Else
                DR2.Item("Total") = 0
            End If
            rr.Close()
        Next

        ' Loads the user-entered input values for every item on the receipt, joined to their
        ' fee-input definitions. All fields are stored as strings keyed by EntryID.
        sql = "SELECT ReceiptInputs.ReceiptItemID, ReceiptInputs.Value," & _
                " FeeInputs.*" & _
                " FROM (ReceiptInputs INNER JOIN ReceiptItems ON" & _
                " ReceiptInputs.ReceiptItemID = ReceiptItems.ReceiptItemID)" & _
                " INNER JOIN FeeInputs ON" & _
                " FeeInputs.FeeInputID = ReceiptInputs.FeeInputID" & _
                " WHERE ReceiptItems.ReceiptID = " & iReceiptID
        cmd.CommandText = sql
        rr = cmd.ExecuteReader

        Do While rr.Read
            Dim DR2 As DataRow = dtInputs.NewRow()
            DR2.Item("EntryID") = rr.Item("ReceiptItemID") & ""
            DR2.Item("FeeInputID") = rr.Item("FeeInputID") & ""
            DR2.Item("Name") = rr.Item("Name") & ""
            DR2.Item("Value") = rr.Item("Value") & ""
            DR2.Item("Type") = rr.Item("Type") & ""
            DR2.Item("Code") = rr.Item("Code") & ""
            DR2.Item("InternalType") = rr.Item("InternalType") & ""
            DR2.Item("MaxLength") = rr.Item("MaxLength") & ""
            dtInputs.Rows.Add(DR2)
        Loop
        rr.Close()

        Dim strRTotal As String
        ' When the receipt has no items, "NULL" keeps the IN (...) clause valid SQL, and it
        ' matches no rows.
        If strReceiptItemIDs = "" Then strReceiptItemIDs = "NULL"
        ' A voided receipt reads its transactions flagged ReceiptVoid; any other receipt reads its
        ' non-void transactions. In both cases, non-refund and refund payment groups are combined
        ' and sorted by amount, largest first. In the non-void case, a refund with no reference is
        ' labelled 'Refund'.
        If bVoided = True Then

            sql = "SELECT Transactions.PaymentType, Transactions.PaymentReference," & _
                    " Sum(Transactions.Amount) AS Amount FROM Transactions" & _
                    " WHERE ReceiptID = " & iReceiptID & _
                    " AND ReceiptItemID IN (" & strReceiptItemIDs & ")" & _
                    " AND Transactions.PaymentType <> 'Charge'" & _
                    " AND Transactions.TransactionType <> 'Refund'" & _
                    " AND Transactions.ReceiptVoid = <TRUE />" & _
                    " GROUP BY PaymentType, PaymentReference" & _
                    " UNION" & _
                    " SELECT Transactions.PaymentType, Transactions.PaymentReference," & _
                    " Sum(Transactions.Amount) AS Amount FROM Transactions" & _
                    " WHERE ReceiptID = " & iReceiptID & _
                    " AND ReceiptItemID IN (" & strReceiptItemIDs & ")" & _
                    " AND Transactions.PaymentType <> 'Charge'" & _
                    " AND Transactions.TransactionType = 'Refund'" & _
                    " AND Transactions.ReceiptVoid = <TRUE />" & _
                    " GROUP BY PaymentType, PaymentReference ORDER BY Amount DESC"
        Else
            sql = "SELECT Transactions.PaymentType, Transactions.PaymentReference," & _
                    " Sum(Amount) AS Amount FROM Transactions" & _
                    " WHERE Transactions.ReceiptID = " & iReceiptID & _
                    " AND Transactions.PaymentType <> 'Charge'" & _
                    " AND Transactions.TransactionType <> 'Refund'" & _
                    " AND Transactions.Void = <FALSE />" & _
                    " GROUP BY PaymentType, PaymentReference" & _
                    " UNION" & _
                    " SELECT PaymentType, CASE WHEN PaymentReference IS NULL" & _
                    " THEN 'Refund' ELSE PaymentReference END AS PaymentReference, Sum(Amount) AS Amount FROM Transactions" & _
                    " WHERE Transactions.ReceiptID = " & iReceiptID & _
                    " AND Transactions.PaymentType <> 'Charge'" & _
                    " AND Transactions.TransactionType = 'Refund'" & _
                    " AND Transactions.Void = <FALSE />" & _
                    " GROUP BY PaymentType, PaymentReference ORDER BY Amount DESC"
        End If

        cmd.CommandText = SQLCompat(sql)
        rr = cmd.ExecuteReader

        While rr.Read
            If rr.Item("PaymentType") <> "Charge" Then
                dr = dtPayments.NewRow
                ' PaymentIDs are numbered in the order rows are added, giving 1, 2, 3 and so on.
                dr.Item("PaymentID") = dtPayments.Rows.Count + 1
                ' PaymentTypeID holds the payment type name, the same value as PaymentType.
                dr.Item("PaymentTypeID") = rr.Item("PaymentType")
                dr.Item("PaymentType") = rr.Item("PaymentType")
                dr.Item("Amount") = CDec(rr.Item("Amount"))
                dr.Item("Reference") = rr.Item("PaymentReference")
                dtPayments.Rows.Add(dr)
            End If
        End While
        rr.Close()

        'Prepare SQL to get the total amount of payments which have not
        ' yet been applied to a specific charge (on account)...
        Dim dblOnAccount As Decimal = 0
        ' Sums every matching transaction on the receipt, not only the payments. The absolute
        ' value of that net sum is then treated as the amount on account.
        If bVoided = True Then
            sql = "SELECT Sum(Transactions.Amount) AS Amount FROM Transactions" & _
                  " WHERE ReceiptID = " & iReceiptID & _
                  " AND ReceiptVoid = <TRUE />" & _
                  " AND ReceiptItemID IN (" & strReceiptItemIDs & ") "
        Else
            sql = "SELECT Sum(Transactions.Amount) AS Amount FROM Transactions" & _
                  " WHERE ReceiptID = " & iReceiptID & _
                 " AND Void = <FALSE /> "
        End If

        cmd.CommandText = SQLCompat(sql)

        ' SUM over no rows returns NULL, which becomes "" here, fails IsNumeric and so yields 0.
        ' Example: a net sum of -25.00 gives 25 after Abs.
        strRTotal = cmd.ExecuteScalar & ""
        dblOnAccount = If(IsNumeric(strRTotal) = True, strRTotal, 0)

        dblOnAccount = Math.Abs(dblOnAccount)

        ' Suspended receipts never get an On Account row. When the row is added, its PaymentID and
        ' PaymentTypeID are fixed at 1 no matter which rows already exist.
        If dblOnAccount > 0 And bSuspended = False Then
            dr = dtPayments.NewRow()
            dr.Item("PaymentID") = 1
            dr.Item("PaymentTypeID") = 1
            dr.Item("PaymentType") = "On Account"
            dr.Item("Amount") = dblOnAccount
            dr.Item("Reference") = ""
            dtPayments.Rows.Add(dr)
        End If

        'Prepare SQL to check for change which was provided..
        If bVoided = True Then
            sql = "SELECT Sum(Transactions.Amount) AS Amount, PaymentType, PaymentReference FROM Transactions" & _
                    " WHERE ReceiptID = " & iReceiptID & _
                    " AND TransactionType = 'Refund'" & _
                    " AND ReceiptVoid = <TRUE />" & _
                    " GROUP BY PaymentType, PaymentReference"

        Else
            sql = "SELECT Sum(Transactions.Amount) AS Amount, PaymentType, PaymentReference" & _
                    " FROM Transactions" & _
                    " WHERE ReceiptID = " & iReceiptID & _
                    " AND TransactionType = 'Refund'" & _
                    " AND Void = <FALSE />" & _
                    " GROUP BY PaymentType, PaymentReference"
        End If

        ' Only the first refund group is read. dChange is stored as a positive amount, together
        ' with its payment type and reference.
        cmd.CommandText = SQLCompat(sql)
        rr = cmd.ExecuteReader
        If rr.Read Then
            dChange = Math.Abs(CDec(rr.Item("Amount") & ""))
            sChangeType = rr.Item("PaymentType") & ""
            sChangeRef = rr.Item("PaymentReference") & String.Empty
        End If
        rr.Close()

        ' Viewed receipts are always locked before the entries and payments are drawn.
        SetLockedState(True)

        ShowEntries()
        ShowPayments()

        LoadInstruments()

        cmd.Dispose()
        db.Close()
        db.Dispose()

        ' The caption is set last, after every state flag used in it has been loaded.
        SetFormCaption()
    End Sub
    ''' <summary>
    ''' Enables each editing control when unlocked and disables it when locked. Example: unlocked,
    ''' in edit mode, on a non-suspended receipt, most controls are enabled, but received-from and
    ''' user stay disabled and the suspend button is left as it was.
    ''' </summary>
    Sub SetLockedState(ByVal bLocked As Boolean)
        Dim bEnabled As Boolean = Not bLocked

        btnAddInstrument.Enabled = bEnabled
        btnPayments.Enabled = bEnabled
        btnSave.Enabled = bEnabled

        btnSaveNew.Enabled = bEnabled
        chkPrintReceipt.Enabled = bEnabled
        chkPrintLabels.Enabled = bEnabled
        btnMoveUp.Enabled = bEnabled
        btnMoveDown.Enabled = bEnabled
        btnDeleteCharge.Enabled = bEnabled
        btnEditCharge.Enabled = bEnabled
        btnClone.Enabled = bEnabled
        Label5.Enabled = bEnabled
        txtClone.Enabled = bEnabled
        txtReceiptTime.Enabled = bEnabled
        ' The memo is made read-only rather than disabled.
        txtMemo.ReadOnly = Not bEnabled
        cboCashDrawers.Enabled = bEnabled
        ReceiptDatePicker.Enabled = bEnabled
        txtReceivedFrom.Enabled = bEnabled
        cboInstrumentType.Enabled = bEnabled
        If bEditMode = True And bSuspended = False Then
            txtReceivedFrom.Enabled = False
            cboUser.Enabled = False
        Else
            cboUser.Enabled = bEnabled
            btnSuspend.Enabled = bEnabled
        End If


    End Sub
    ''' <summary>
    ''' Prints nothing until the receipt has been saved with an ID. Suspended receipts, or ones
    ''' being suspended, print a tracking receipt instead of the normal receipt.
    ''' </summary>
    Sub PrintReceipt()
        If iReceiptID > 0 Then
            If bSuspended = True Or bSuspending = True Then
                modMain.PrintTrackingReceipt(iReceiptID)
            Else
                modMain.PrintReceipt(iReceiptID)
            End If
        Else
            'No receipt yet
        End If
    End Sub
    ''' <summary>
    ''' For each document in colDocuments, prints every printable label returned for the current
    ''' receipt. A single LabelDefinition is reused and reopened with each label before printing.
    ''' </summary>
    Sub PrintDocLabels()

        Dim j As New LabelDefinition

        For Each docid As Integer In colDocuments
            For Each lab As LabelContract In _
                LabelController.GetForCurrentReceipt(docid)

                If lab.IsPrintable Then
                    j.Open(lab)
                    j.PrintDocLabels(docid, False, False, Nothing)
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Adds copies of each selected Document entry, along with its fees and inputs, repeated as
    ''' many times as txtClone asks. A non-numeric count gives 0 through Val, so nothing is cloned.
    ''' Example: two selected document rows and a count of 3 add six entries and lower iNextEntryID
    ''' by six.
    ''' </summary>
    Sub CloneSelected()
        Dim DR As DataRow
        Dim DR2 As DataRow
        Dim dt As DataTable
        Dim iEntryID As Integer
        Dim iRow As Integer
        Dim i As Integer
        Dim j As Integer
        Dim totalClones As Integer = Val(txtClone.Text)
        Dim j1 As Integer = 1
        Dim bManualDocNumbersRemoved As Boolean
        While j1 <= totalClones
            ' The selection is read again on each pass, so every pass clones the originally
            ' selected rows, not the clones.
            Dim iRows() As Integer = gvEntries.GetSelectedRows

            For Each iRow In iRows
                DR = gvEntries.GetDataRow(iRow)
                If DR.Item("EntryType") = "Document" Then
                    iEntryID = DR.Item("EntryID")
                    ' The clone is placed at the end: with 4 charges, the new sort order is 5.
                    i = dtCharges.Rows.Count + 1   'New Sort Order = # entries + 1
                    j = iNextEntryID

                    DR2 = dtCharges.NewRow()
                    DR2.Item("EntryID") = j
                    DR2.Item("EntryType") = DR.Item("EntryType")
                    DR2.Item("Description") = DR.Item("Description")
                    DR2.Item("InstrumentID") = DR.Item("InstrumentID")
                    DR2.Item("Total") = DR.Item("Total")
                    DR2.Item("Sort") = i
                    DR2.Item("DepartmentID") = DR.Item("DepartmentID")
                    If DR.Item("DocNumber") <> "" Then
                        bManualDocNumbersRemoved = True
                    End If
                    ' The clone gets no document number, ReceiptItemID or DocID, so it is handled
                    ' as a new, unsaved entry.
                    DR2.Item("DocNumber") = ""
                    dtCharges.Rows.Add(DR2)

                    'Make All Fees applicable for the new Entry as well..
                    dt = dtFees.Copy
                    For Each DR In dt.Rows
                        If DR.Item("EntryID") = iEntryID Then
                            DR2 = dtFees.NewRow
                            DR2.ItemArray = DR.ItemArray
                            ' The copied fee keeps every column except EntryID, which now points
                            ' to the clone.
                            DR2.Item("EntryID") = j
                            dtFees.Rows.Add(DR2)
                        End If
                    Next

                    'Make all inputs applicable copied for the clone..
                    dt = dtInputs.Copy
                    For Each DR In dt.Rows
                        If DR.Item("EntryID") = iEntryID Then
                            DR2 = dtInputs.NewRow
                            DR2.ItemArray = DR.ItemArray
                            DR2.Item("EntryID") = j
                            dtInputs.Rows.Add(DR2)
                        End If
                    Next

                    ' Each clone uses the current iNextEntryID and then decrements it, so no two
                    ' clones share an EntryID.
                    iNextEntryID -= 1
                End If
            Next
            j1 += 1
        End While
        ' The clone count goes back to 1 after each run.
        txtClone.Text = 1
        If bManualDocNumbersRemoved Then ShowToast("Manual document numbers have been removed from cloned documents.", 10000)
        ShowEntries()
    End Sub

    ''' <summary>
    ''' Runs the clone operation for the current grid selection.
    ''' </summary>
    Private Sub btnClone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClone.Click
        CloneSelected()
    End Sub

End Class
