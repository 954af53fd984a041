#Region "Imports"

Imports System.Data
Imports System.Data.SqlDbType
Imports System.Data.OleDb
Imports System.IO
Imports System.Math

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars

Imports Atalasoft.Shared
Imports Atalasoft.dotImage.WinControls
Imports Atalasoft.Annotate
Imports DocuPro.Import

Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports System.Transactions

#End Region


Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

#Region "Declarations"

    ''--This needs to be public.  It is used in frmCashDrawers.vb

    Private dtTransactions As New DataTable
    ''' <summary>
    ''' These three flags are set together by RelatedPOAStatus, at most one of them true. They
    ''' change only when related POA rows exist and one of its three cases matches; otherwise they
    ''' keep their previous values.
    ''' </summary>
    Private bPaidInFull As Boolean
    Private bPaymentsApplied As Boolean
    Private bPaidByMultiplePOAs As Boolean
    ''' <summary>
    ''' HasAutoFileNumber sets this to the group's next number whenever it returns True.
    ''' </summary>
    Private sAutoFileNumber As String

    Friend WithEvents lblItemCount As System.Windows.Forms.Label

#End Region

    ''' <summary>
    ''' For each entry of colDocsToDelete, whose Value is a DocID, this reclassifies the document to
    ''' the doc_reclassify_instrument option, deletes its index rows, blanks the Documents row
    ''' including ReceiptID, and resets its Document receipt items. It uses its own connection
    ''' without a transaction, so a failure part way leaves the earlier statements applied.
    ''' </summary>
    Public Sub ReclassifyDocs()
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sQuery As String

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn

        'Fix - 1/16/08
        For Each item As NameValuePair In colDocsToDelete
            sQuery = "UPDATE DocInstruments SET InstrumentID = " & GetOption("doc_reclassify_instrument") & _
                " WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Legals WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()


            ' PartyAddresses goes before Parties because the subquery finds the addresses through
            ' the Parties rows that the next statement deletes.
            sQuery = "DELETE FROM PartyAddresses WHERE PartyID IN(SELECT PartyID FROM Parties WHERE DocID = " & item.Value & ")"
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Parties WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM RelatedDocs WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM DocClasses WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM CustomFieldValues WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM AssessorNumbers WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Collateral WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            ''--Added "FileNumber = ''"  - 1/24/08
            sQuery = "UPDATE Documents SET CustomerID = 0, " & _
                "ReceiptID = 0, ReceivedFrom = '', ReturnTo = '', " & _
                "ReturnAdd1 = '', ReturnAdd2 = '', ReturnCity = '', " & _
                "ReturnState = '', ReturnZip = '', DateReturned = NULL, " & _
                "Pages = " & IIf(Val(GetOption("indexed_page_count")) > 0, Val(GetOption("indexed_page_count")), 0) & ", " & _
                "Paid = NULL, Notes = '', Consideration = NULL, UCCDesc = '', " & _
                "ReleasedBy = NULL, ValidatedDate = NULL, DocumentDate = NULL, FileNumber = '' " & _
                "WHERE DocID = " & item.Value
            ' The statement just built resets Pages to the indexed_page_count option when that is
            ' positive, else 0. An option of "2" gives Pages = 2, and a blank option gives 0.
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            ' Rows are matched by Description 'Document' and DocID on any receipt, not only this
            ' one.
            sQuery = "UPDATE ReceiptItems SET InstrumentID = " & GetOption("doc_reclassify_instrument") & _
                " WHERE Description = 'Document' AND DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()
        Next

        cmd.Dispose()
        conn.Close()
        conn.Dispose()

    End Sub

    ''' <summary>
    ''' Does the same cleanup as ReclassifyDocs but on the caller's connection and transaction, so
    ''' it commits or rolls back with the caller's work. It keeps Documents.ReceiptID and limits the
    ''' receipt-item update to iReceiptID.
    ''' </summary>
    Public Sub ReclassifyRemovedItem(ByVal con As OleDbConnection, ByVal trans As OleDbTransaction)
        Dim cmd As New OleDbCommand
        Dim sQuery As String

        cmd.Connection = con
        cmd.Transaction = trans

        'New sub - 3/17/08

        For Each item As NameValuePair In colDocsToDelete
            sQuery = "UPDATE DocInstruments SET InstrumentID = " & GetOption("doc_reclassify_instrument") & _
                " WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Legals WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM PartyAddresses WHERE PartyID IN(SELECT PartyID FROM Parties WHERE DocID = " & item.Value & ")"
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Parties WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM RelatedDocs WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM DocClasses WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM CustomFieldValues WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM AssessorNumbers WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            sQuery = "DELETE FROM Collateral WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            ' Unlike ReclassifyDocs, ReceiptID is left in place here, so the document stays linked
            ' to this receipt.
            sQuery = "UPDATE Documents SET CustomerID = 0, " & _
                "ReceivedFrom = '', ReturnTo = '', " & _
                "ReturnAdd1 = '', ReturnAdd2 = '', ReturnCity = '', " & _
                "ReturnState = '', ReturnZip = '', DateReturned = NULL, " & _
                "Pages = " & IIf(Val(GetOption("indexed_page_count")) > 0, Val(GetOption("indexed_page_count")), 0) & ", " & _
                "Paid = NULL, Notes = '', Consideration = NULL, UCCDesc = '', " & _
                "ReleasedBy = NULL, ValidatedDate = NULL, DocumentDate = NULL, FileNumber = '' " & _
                "WHERE DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()

            'Fix - 4/3/08
            'Needed to reset chargetotal of the receiptitem.
            'This code reclassifies a document and doesn't compare
            'below, so chargetotal isn't reset like it is with other
            'receiptitems.
            sQuery = "UPDATE ReceiptItems SET InstrumentID = " & GetOption("doc_reclassify_instrument") & _
                ", ChargeTotal = 0 WHERE Description = 'Document' AND ReceiptID = " & iReceiptID & " AND DocID = " & item.Value
            cmd.CommandText = sQuery
            cmd.ExecuteNonQuery()
        Next

        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Uses iReceiptID as already set for the open receipt, on its own connection outside any
    ''' transaction; the Documents rows themselves are kept.
    ''' </summary>
    Public Sub DeleteVoidDocs()
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sQuery As String

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn

        'Fix - 5/29/08
        'All entries have been deleted when reciept is voided or saved
        'after nothing has been changed.  We can't delete the document
        'entries anymore.  We set the receiptid = 0 so the documents
        'appear on the 'Void Documents' screen and can be reclassified.
        sQuery = "UPDATE Documents SET ReceiptID = 0 WHERE ReceiptID = " & iReceiptID
        cmd.CommandText = sQuery
        cmd.ExecuteNonQuery()

        cmd.Dispose()

        conn.Close()
        conn.Dispose()

    End Sub

    ''' <summary>
    ''' Looks the name up by InstrumentID on a new connection built from the shared connection
    ''' string. It returns Nothing when no instrument has that ID.
    ''' </summary>
    Public Function GetInstrumentName(ByVal instID As Integer) As String
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim dRead As OleDbDataReader
        Dim sQuery As String
        Dim sInstName As String

        conn.ConnectionString = SharedConnection.ConnectionString
        conn.Open()

        sQuery = "SELECT InstrumentID, Name FROM Instruments WHERE InstrumentID  = " & instID
        comm.Connection = conn
        comm.CommandText = sQuery

        dRead = comm.ExecuteReader

        If dRead.Read Then
            sInstName = dRead.Item("Name") & ""
        End If

        dRead.Close()
        comm.Dispose()

        conn.Close()

        Return sInstName

    End Function

    ''' <summary>
    ''' Shows the position of a single selected row among the visible rows against the total number
    ''' of charges; ten charges with the third row selected show "Item 3 of 10". Several or no
    ''' selected rows clear the label. A caller can pass focusedHandle to use that row instead of
    ''' the first selected one.
    ''' </summary>
    Public Sub ShowSelectedItemCount(Optional ByVal focusedHandle As Integer = -1)
        Dim iItemCount As Integer
        Dim iItemNum As Integer

        iItemCount = dtCharges.Rows.Count

        If gvEntries.SelectedRowsCount = 1 Then
            Dim rowHandle As Integer

            If Not focusedHandle = -1 Then
                rowHandle = focusedHandle
            Else
                rowHandle = gvEntries.GetSelectedRows()(0)
            End If

            ' GetVisibleIndex is zero-based, hence the +1.
            iItemNum = gvEntries.GetVisibleIndex(rowHandle) + 1
        Else
            iItemNum = 0
        End If

        If (iItemCount = 0) Or (iItemNum = 0) Then
            lblItemCount.Text = ""
        Else
            lblItemCount.Text = "Item " & iItemNum & " of " & iItemCount
        End If

    End Sub

    Private Sub cboCashDrawers_SelectionChangeCommitted _
    (ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCashDrawers.SelectionChangeCommitted

        Dim iID As Integer

        ' Only a positive ID replaces iCashDrawerID, so an entry whose value is 0 keeps the
        ' previous drawer.
        If Not cboCashDrawers.SelectedItem Is Nothing Then
            iID = Val(cboCashDrawers.SelectedValue.ToString)
            If iID > 0 Then
                iCashDrawerID = iID
            End If
        End If

    End Sub

    Private Sub frmReceipt_Layout _
    (ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub cboUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUser.SelectedIndexChanged
        Call DoLogin()
    End Sub

    ''' <summary>
    ''' Loads the user named in cboUser into CurrentUser, then that user's default department, then
    ''' refreshes the main form. When no user matches, CurrentUser keeps its previous values and the
    ''' department query runs with the old UserID.
    ''' </summary>
    Public Sub DoLogin()
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sQuery As String

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn

        sQuery = "SELECT * FROM Users WHERE UserName = '" & SQLSafe(cboUser.Text, False) & "'"
        cmd.CommandText = sQuery
        dr = cmd.ExecuteReader()

        If dr.Read Then
            CurrentUser.UserID = Val(dr("UserID") & "")
            CurrentUser.UserName = dr("UserName") & ""
            CurrentUser.FullName = dr("FullName") & ""
            ' A DBNull TrackPrinting counts as False. This flag decides whether frmPrintImage logs
            ' printed pages.
            CurrentUser.TrackPrinting = IIf(IsDBNull(dr("TrackPrinting")), False, dr("TrackPrinting"))
        End If

        dr.Close()

        sQuery = "SELECT Departments.* FROM Departments " & _
            "INNER JOIN UserDept ON UserDept.DeptID = Departments.DeptID " & _
            "WHERE UserID = " & CurrentUser.UserID & " AND [Default] = " & SQL_TRUE

        cmd.CommandText = sQuery
        dr = cmd.ExecuteReader

        If dr.Read Then
            CurrentUser.CurrentDept = dr("DeptName")
            CurrentUser.CurrentDeptID = dr("DeptID")
        End If

        dr.Close()

        cmd.Dispose()
        conn.Close()
        conn.Dispose()

        ' The main form is refreshed only after CurrentUser and its department are filled, because
        ' the status bar, start screen and AfterLogin read them.
        Dim frm As frmMain = MainForm
        frm.UpdateStatusBar()
        frm.fStart.ShowUser()

        frm.AfterLogin()

    End Sub

    Private Sub btnSuspend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuspend.Click
        SuspendReceipt()
    End Sub

    Private Sub chkPrintReceipt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintReceipt.CheckedChanged

        Me.btnSave.Focus()

        If Me.chkPrintReceipt.Checked Then
            Me.chkPrintReceipt.ImageKey = "receipt"
        Else
            Me.chkPrintReceipt.ImageKey = "receipt_gray"
        End If

    End Sub

    Private Sub chkPrintLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintLabels.CheckedChanged

        Me.btnSave.Focus()

        If Me.chkPrintLabels.Checked Then
            Me.chkPrintLabels.ImageKey = "labels"
        Else
            Me.chkPrintLabels.ImageKey = "labels_gray"
        End If

    End Sub

    Private Sub gridEntries_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridEntries.DoubleClick
        EditEntry()
    End Sub

    ''' <summary>
    ''' Stores only the column layout, without data settings, appearance or visual options, as text
    ''' in the per-user rec_grid_view option. LoadGridView restores it with the same option set.
    ''' </summary>
    Private Sub SaveGridView()
        Dim ms As New MemoryStream
        Dim op As New Utils.OptionsLayoutGrid()
        Dim strView As String = ""

        op.Columns.StoreAllOptions = True
        op.StoreDataSettings = False
        op.StoreAppearance = False
        op.StoreVisualOptions = False

        Dim sr As New StreamReader(ms)
        gvEntries.SaveLayoutToStream(ms, op)
        ' The layout is written through the stream, so Position goes back to 0 before the reader,
        ' made on the same stream, reads it all with ReadToEnd.
        ms.Position = 0

        strView = sr.ReadToEnd
        sr.Close()

        ms.Close()
        ms.Dispose()

        SetOptionByUser("rec_grid_view", CurrentUser.UserID, strView)

    End Sub

    Public Sub LoadGridView()
        Dim ms As New MemoryStream
        Dim op As New Utils.OptionsLayoutGrid()
        Dim strView As String

        op.Columns.StoreAllOptions = True
        op.StoreDataSettings = False
        op.StoreAppearance = False
        op.StoreVisualOptions = False

        strView = GetOptionByUser("rec_grid_view", CurrentUser.UserID)

        ' An empty string means no saved layout, which is also what RestoreGridView stores, so the
        ' grid keeps its designed columns.
        If Not strView = "" Then
            Dim sw As New StreamWriter(ms)
            sw.WriteLine(strView)
            sw.Flush()
            ms.Position = 0

            ' Position is reset after Flush so the restore reads the layout from its first byte.
            gvEntries.RestoreLayoutFromStream(ms, op)

            sw.Close()
            sw.Dispose()

        End If

        ms.Close()
        ms.Dispose()

    End Sub

    ''' <summary>
    ''' Returns True as soon as any document in colDocsToDelete has a PT55 row, and stops checking
    ''' there. An empty collection returns the default False.
    ''' </summary>
    Public Function HasPT55Docs() As Boolean
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim dRead As OleDbDataReader
        Dim sQuery As String

        conn.ConnectionString = SharedConnection.ConnectionString
        conn.Open()

        'Fix - 4/3/08
        'Checks recpMain datagrid docids rather than grid1(gridTrans).
        'Also, when reversion docs were added to the receipt grid,
        'they had the PT55 fees linked with them to compare and reverse.
        'Users don't need to do anything with these, but in the event
        'or tax questions we need proof that it did happen.
        'Changed datasource to colDocsToDelete
        For Each item As NameValuePair In colDocsToDelete

            sQuery = "SELECT * FROM PT55 WHERE DocID = " & item.Value
            comm.Connection = conn
            comm.CommandText = sQuery

            dRead = comm.ExecuteReader

            ' The reader is closed in both branches before the loop's next ExecuteReader on the
            ' same command and connection.
            If dRead.Read Then
                HasPT55Docs = True
            Else
                HasPT55Docs = False
            End If

            If HasPT55Docs Then
                dRead.Close()
                Exit For
            Else
                dRead.Close()
            End If
        Next

        comm.Dispose()

        conn.Close()

    End Function

    ''' <summary>
    ''' True when at least one PT55 row carries this DocID.
    ''' </summary>
    Public Function IsPT55Doc(ByVal docid As Integer) As Boolean
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim dRead As OleDbDataReader
        Dim sQuery As String

        conn.ConnectionString = SharedConnection.ConnectionString
        conn.Open()

        sQuery = "SELECT * FROM PT55 WHERE DocID = " & docid
        comm.Connection = conn
        comm.CommandText = sQuery

        dRead = comm.ExecuteReader

        If dRead.Read Then
            IsPT55Doc = True
        Else
            IsPT55Doc = False
        End If

        dRead.Close()

        comm.Dispose()

        conn.Close()

    End Function

    ''' <summary>
    ''' Returns True when the instrument belongs to a file number group with auto numbering enabled
    ''' and the group's condition holds for this entry. An empty condition always passes, and a
    ''' condition without "[" always fails. On True it keeps the group's next number in
    ''' sAutoFileNumber and, outside edit mode, advances it. An instrument without such a group
    ''' returns False.
    ''' </summary>
    Public Function HasAutoFileNumber(ByVal inst As Integer, ByVal entry As Integer) As Boolean
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim mcalc As New ExpEval.mcCalc()
        Dim evalString As String
        Dim sQuery As String
        Dim iGroup As Integer
        Dim NextFileNum As String
        Dim sCodeValue As String
        Dim sConditionStmt As String
        Dim tCode As String
        Dim tCodeValue As String


        conn.ConnectionString = DBConStr
        conn.Open()
        comm.Connection = conn

        sQuery = "SELECT FileNumberGroups.* " & _
            "FROM FileNumberGroups INNER JOIN Instruments " & _
            "ON FileNumberGroups.ID = Instruments.FileNumberGroupID " & _
            "WHERE FileNumberGroups.AutoFileEnabled = <TRUE /> AND " & _
            "Instruments.InstrumentID = " & inst


        comm.CommandText = SQLCompat(sQuery)
        dr = comm.ExecuteReader

        If dr.Read Then
            ''--Info for the matching entry is defined above in the declarations section.
            iGroup = Val(dr("ID") & "")
            NextFileNum = dr("NextAvailFileNumber") & ""
            sConditionStmt = dr("ConditionalStatement") & ""

            If sConditionStmt = "" Then
                ''-- If user did not enter an exclusions then do it automatically.
                ''-- THIS IS TO ACCOMODATE OLD FileNumberGroups THAT HAVE NO CONDITIONAL STATEMENTS. - 4/2/08.
                sAutoFileNumber = NextFileNum
                HasAutoFileNumber = True
            ElseIf sConditionStmt.IndexOf("[") < 0 Then
                HasAutoFileNumber = False
            Else

                Dim sCode As String
                Dim sCustString As String

                ''--We have to parse the conditional statement here for the user defined code and which part they want to match.
                ''-- [CHARGETOTAL] >= 4 AND <property_0.use> = 'GOVERNMENT AGENCY'
                ''--need to remove [CHARGETOTAL] >= 4 from the entire string.  Save it in a string.

                sCustString = sConditionStmt

                ' Takes the text from the first "[" to the first "]" as the input code. For
                ' "[CHARGETOTAL] >= 4", sCode is "[CHARGETOTAL]", the rest is " >= 4", tCode is
                ' the text after the last space, "4", and tCodeValue is everything up to and
                ' including that space, " >= ".
                sCode = sCustString.Substring(sCustString.IndexOf("["), sCustString.IndexOf("]") - sCustString.IndexOf("[") + 1)
                ''-- Remove [CHARGETOTAL] from the string.
                sCustString = sCustString.Substring(sCustString.IndexOf("]") + 1)

                ''-- Find the last space so we can get the part that they want to match in
                ''-- <property_0.use> = 'GOVERNMENT AGENCY'
                ''-- We want <property_0.use> only. Then we can remove > and < from the string.
                tCode = Trim(Microsoft.VisualBasic.Right(sCustString, sCustString.Length - sCustString.LastIndexOf(" ")))

                tCodeValue = sCustString.Substring(0, sCustString.LastIndexOf(" ") + 1)

                ''-- Now we need to loop through dtInputs and retrieve the value of the user defined field and then
                ''-- continue to build the evaluation string.
                For Each drow As DataRow In dtInputs.Rows
                    ' Inputs match on Code equal to the bracketed text, brackets included, and on
                    ' EntryID; the first match wins.
                    If (drow("Code") = sCode) And (drow("EntryID") = entry) Then
                        ' Val turns the stored value into a number before it becomes text, so
                        ' "12.50" becomes "12.5". With tCodeValue and tCode this builds "12.5 >=
                        ' 4".
                        sCodeValue = Val(drow("Value") & "")
                        Exit For
                    End If
                Next

                ''-- Evaluate the entire conditional statement here instead of just inside the Event.
                If (Not sCodeValue Is Nothing) Or sCodeValue <> "" Then
                    evalString = sCodeValue & tCodeValue & tCode
                    ''-- issue when evaluating strings not numbers.
                    If mcalc.evaluate(evalString) = True Then
                        HasAutoFileNumber = True
                    Else
                        HasAutoFileNumber = False
                    End If
                Else
                    HasAutoFileNumber = False
                End If
            End If
            dr.Close()
        End If

        ' With NextAvailFileNumber "1041", sAutoFileNumber becomes "1041" and the group is moved
        ' to 1042. In edit mode the number is used without advancing the group.
        If HasAutoFileNumber = True Then
            sAutoFileNumber = NextFileNum
            If Not bEditMode Then
                ' Val reads the leading number of the stored value before adding 1.
                sQuery = "UPDATE FileNumberGroups SET NextAvailFileNumber = " & Val(NextFileNum & "") + 1 & " WHERE ID = " & iGroup
                comm.CommandText = sQuery
                comm.ExecuteNonQuery()
            End If
        End If

        comm.Dispose()
        conn.Close()
        conn.Dispose()

    End Function


    ''' <summary>
    ''' Stores an empty layout, which LoadGridView skips, so the default columns return the next
    ''' time the receipt screen opens.
    ''' </summary>
    Public Sub RestoreGridView()
        SetOptionByUser("rec_grid_view", CurrentUser.UserID, "")
        MessageBox.Show("Your changes will not take place until you re-open the receipt screen.", "Restore View", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Finds non-void transactions on this receipt's items that were paid from another receipt's
    ''' POA. It then sums every non-void amount on those items as the balance, and loads the POA
    ''' transactions of the receipts that touch them into dtTransactions. The return value is the
    ''' status text, with the three flags set to match. With no such transactions it returns
    ''' Nothing.
    ''' </summary>
    Public Function RelatedPOAStatus(ByVal RcptID As Integer) As String
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim sQuery As String
        Dim bExists As Boolean
        Dim sTransID As String
        Dim sPOA As String
        Dim dBal As Decimal = New Decimal
        Dim tmpds As New DataTable
        Dim dt4 As New DataTable
        Dim ts As New Collection
        Dim dr As DataRow
        Dim dr2 As DataRow
        Dim dr3 As OleDbDataReader
        Dim sReceiptNum As String
        Dim sPaidInFullText As String

        conn.ConnectionString = SharedConnection.ConnectionString
        conn.Open()
        comm.Connection = conn

        ' POAReceiptID is nonzero and differs from this receipt: these are payments made from some
        ' other receipt's POA against this receipt's items.
        sQuery = "SELECT * from Transactions WHERE POAReceiptID <> 0 AND POAReceiptid <> " & RcptID & " AND ReceiptItemID IN(SELECT ReceiptItemID FROM Transactions WHERE ReceiptID = " & RcptID & ") AND Void = <FALSE />"
        comm.Connection = conn
        comm.CommandText = SQLCompat(sQuery)
        da.SelectCommand = comm
        da.Fill(tmpds)

        If tmpds.Rows.Count > 0 Then
            For Each dr In tmpds.Rows
                ' No key is given, so duplicates are kept. An item with two POA rows appears twice
                ' in the IN list, which does not change what IN matches.
                ts.Add(dr("ReceiptItemID"), Nothing, Nothing, Nothing)
            Next
            For Each i As String In ts
                If sTransID = "" Then
                    sTransID = i
                Else
                    sTransID = sTransID & ", " & i
                End If
            Next
            bExists = True
        Else
            bExists = False
        End If
        If bExists = True Then

            ' The balance sums every non-void transaction on those items, so 0 means their charges
            ' and payments cancel out.
            sQuery = "SELECT SUM(AMOUNT) AS Balance FROM Transactions WHERE ReceiptItemID IN(" & sTransID & ") AND Void = <FALSE />"
            comm.CommandText = SQLCompat(sQuery)
            dBal = Val(comm.ExecuteScalar & "")

            sQuery = "SELECT Transactions.ReceiptID, Transactions.Amount, " & _
                "Receipts.ReceiptNumber, Receipts.ReceiptDateTime FROM Transactions " & _
                "INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                "WHERE Transactions.ReceiptID IN(SELECT ReceiptID FROM Transactions " & _
                "WHERE ReceiptItemID IN(" & sTransID & ")) AND Transactions.TransactionType = 'POA' AND Transactions.Void = <FALSE />"

            comm.CommandText = SQLCompat(sQuery)
            da.SelectCommand = comm
            ' The rows go into the form-level dtTransactions, which linkDetails later passes to
            ' frmPaymentsApplied.
            da.Fill(dtTransactions)

            ' A zero balance with one POA row means paid in full on one POA, and with two or more
            ' rows paid by multiple POAs. Any nonzero balance means payments applied. A zero
            ' balance with no POA rows matches no case and returns Nothing.
            If dBal = 0 And dtTransactions.Rows.Count = 1 Then
                bPaidInFull = True
                bPaymentsApplied = False
                bPaidByMultiplePOAs = False
                For Each dr2 In dtTransactions.Rows
                    sReceiptNum = dr2("ReceiptNumber") & ""
                    sPaidInFullText = "      Paid in full on one POA."
                Next
            ElseIf dBal <> 0 Then
                sPaidInFullText = "      Payments have been applied."
                bPaymentsApplied = True
                bPaidInFull = False
                bPaidByMultiplePOAs = False
            ElseIf dBal = 0 And dtTransactions.Rows.Count > 1 Then
                sPaidInFullText = "      Paid in full by multiple POAs."
                bPaidInFull = False
                bPaymentsApplied = False
                bPaidByMultiplePOAs = True
            End If
        End If

        comm.Dispose()
        conn.Close()

        Return sPaidInFullText

    End Function

    ''' <summary>
    ''' Same test as the first query of RelatedPOAStatus but without the Void filter, so voided
    ''' transactions also count here.
    ''' </summary>
    Public Function HasRelatedPOA(ByVal RcptID As Integer) As Boolean
        Dim conn As New OleDbConnection
        Dim comm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sQuery As String

        conn.ConnectionString = SharedConnection.ConnectionString
        conn.Open()

        sQuery = "SELECT * from Transactions WHERE POAReceiptID <> 0 AND POAReceiptid <> " & RcptID & " AND ReceiptItemID IN(SELECT ReceiptItemID FROM Transactions WHERE ReceiptID = " & RcptID & ")"
        comm.Connection = conn
        comm.CommandText = SQLCompat(sQuery)

        dr = comm.ExecuteReader

        If dr.Read Then
            HasRelatedPOA = True
        Else
            HasRelatedPOA = False
        End If

        dr.Close()

        comm.Dispose()
        conn.Close()

    End Function

    Private Sub lblPOA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPOA.Click
    End Sub

    Private Sub linkDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkDetails.LinkClicked
        Dim frmPayments As New frmPaymentsApplied
        ' The form receives the same DataTable object, not a copy, and is shown modeless.
        frmPayments.dt = dtTransactions
        frmPayments.Show()
    End Sub

    Private Sub cboInstrumentType_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInstrumentType.LostFocus
    End Sub

End Class
