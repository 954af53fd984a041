' Handles document deletion, fee and customer balance lookups, placeholder bitmaps, document
' navigation and per-user list view column widths. Most data methods open their own
' OleDbConnection from DBConStr, build SQL by concatenation, read a scalar or rows, then dispose
' the command and connection. DeleteDocument is the exception: it runs on the caller's connection
' and transaction. GetPOABalance builds on GetOpenPOAs, and the one-argument GetDocFees delegates
' to the overload that takes a ServerDataDC. SaveListViewSettings and LoadListViewSettings share a
' per-user option keyed "LV_" plus the view name.
Imports System.IO
Imports System.Data.OleDb

Partial Module modMain

    ''' <summary>
    ''' Removes a document and its dependent rows inside the caller's transaction, so the caller
    ''' decides whether to commit or roll back. One command object is reused for every statement.
    ''' Image files are deleted from disk while the Images rows are read, and a rollback does not
    ''' restore those files.
    ''' </summary>
    Public Sub DeleteDocument(DocID As Integer, con As OleDbConnection, trans As OleDbTransaction)
        Dim cmdPath As New OleDbCommand
        Dim SQL As String
        Dim rdrImages As OleDbDataReader
        ' Each image file sits below this folder at its row's RelativePath and FileName.
        Dim ImagesPath As String = GetOption(DocuProResourcePath) & "\Images"

        cmdPath.Connection = con
        cmdPath.Transaction = trans

        'delete document
        SQL = "DELETE FROM Documents WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        SQL = "DELETE FROM DocClasses WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        SQL = "DELETE FROM DocInstruments WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'delete participants
        SQL = "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = " & DocID & ")"
        ' PartyAddresses must go before Parties because its subquery finds the PartyIDs through
        ' Parties. In the reverse order the addresses would no longer match and would be left
        ' behind.
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        SQL = "DELETE FROM Parties WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'delete legal(s)
        SQL = "DELETE FROM Legals WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'unrelease docs
        SQL = "UPDATE Documents SET ReleasedBy = '' WHERE DocID IN (SELECT RelatedDocID FROM RelatedDocs WHERE DocID = " & DocID & " AND Released = 1)"
        ' This must run before RelatedDocs is cleared, because the subquery reads RelatedDocs.
        ' Documents this one released (Released = 1) get ReleasedBy set back to empty.
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'delete related docs
        SQL = "DELETE FROM RelatedDocs WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'delete images
        SQL = "SELECT * FROM Images WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        ' The reader holds the command until it is closed below. That must happen before the
        ' command is reused for the Images delete.
        rdrImages = cmdPath.ExecuteReader

        While rdrImages.Read
            ' For example, with ImagesPath R\Images, RelativePath A\B and FileName 12.tif, the
            ' path is R\Images\A\B\12.tif.
            Dim FilePath As String = ImagesPath & "\" & rdrImages("RelativePath") & "\" & rdrImages("FileName")
            If System.IO.File.Exists(FilePath) Then
                ' A file that cannot be deleted is only logged and the loop continues. Its row is
                ' still removed below, so the file stays on disk with no row pointing to it.
                Try
                    File.Delete(FilePath)
                Catch ex As Exception
                    'For now log the attempt to delete a file that's locked (probably by another program on the cashiering station)
                    LogEvent("Failed to delete image while deleting document", ex.Message, EventItemType.Document, DocID)
                End Try
            End If
        End While
        rdrImages.Close()

        'Delete everything else
        SQL = "DELETE FROM Images WHERE DocID = " & DocID
        ' Images rows are deleted only after the loop above, because the file paths are built from
        ' them.
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'assessor numbers
        SQL = "DELETE FROM AssessorNumbers WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'collateral
        SQL = "DELETE FROM Collateral WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'custom fields
        SQL = "DELETE FROM CustomFieldValues WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'RemoveWorkflowReferences
        SQL = "UPDATE EventLog SET WorkflowTaskID = 0 WHERE ItemType = 2 AND ItemID = " & DocID
        ' Event log rows for this document (ItemType 2, ItemID equal to DocID) are kept, but their
        ' WorkflowTaskID is reset to 0.
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        'Remove connected marriage license
        SQL = "UPDATE MarriageLicenses SET RecordedDocID = 0 WHERE RecordedDocID = " & DocID
        ' Marriage licenses are kept. Only their link to this document is cleared, both through
        ' RecordedDocID and, in the next statement, through DocID.
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        SQL = "UPDATE MarriageLicenses SET DocID = 0 WHERE DocID = " & DocID
        cmdPath.CommandText = SQL
        cmdPath.ExecuteNonQuery()

        cmdPath.Dispose()

    End Sub

    'l = lookup: This purpose of this overload is to get the fees for many docs with one connection.
    Function GetDocFees(DocID As Integer) As Double
        ' A fresh data context is created for a single lookup. Callers pricing many documents pass
        ' one shared context to the overload below instead.
        Dim l As New ServerDataDC
        Return GetDocFees(DocID, l)
    End Function

    Function GetServerDateAndTime() As Date
        Dim l As New ServerDataDC
        ' Reads the clock of the database server rather than the local machine. FirstOrDefault
        ' yields the default Date if no row comes back.
        Return l.ExecuteQuery(Of Date)("SELECT GETDATE()", Now).FirstOrDefault
    End Function

    ''' <summary>
    ''' Totals non-void Charge transactions for the document and returns the absolute value. For
    ''' example, amounts -12.5 and -7.5 sum to -20 and return 20. The Any check skips the Sum when
    ''' there are no rows, which leaves Charges at 0.
    ''' </summary>
    Function GetDocFees(DocID As Integer, dc As ServerDataDC) As Double
        Dim Charges As Double = 0
        Dim query = dc.Transactions.Where(Function(t) t.PaymentType = "Charge" And t.DocumentID = DocID And t.Void = False)
        With query
            If .Any = True Then
                Charges = .Select(Function(t) t.Amount).Sum
            End If
        End With
        Return Math.Abs(Charges)
    End Function

    Function GetImageNotFound(Filename As String) As Bitmap
        ' Builds a 400x200 white placeholder with a pale red X, a silver border, a title and the
        ' missing file name. The caller owns the returned bitmap and must dispose it.
        Dim bmp As New Bitmap(400, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim pen As Pen = New Pen(Color.Silver, 8)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        Using xFont As New Font("Tahoma", 128, FontStyle.Bold, GraphicsUnit.Point), xBrush As New SolidBrush(Color.FromArgb(255, 240, 180, 180))
            g.DrawString("X", xFont, xBrush, 260, 30)
        End Using
        ' The 8-pixel pen is centred on the rectangle's edge. An inset of 4 with width 392 puts
        ' the stroke at 0 to 8 and 392 to 400, so it ends exactly at the bitmap edge.
        g.DrawRectangle(pen, New Rectangle(4, 4, 392, 192))

        Using titleFont As New Font("Tahoma", 14, FontStyle.Bold, GraphicsUnit.Point), nameFont As New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point), textBrush As New SolidBrush(Color.Silver)
            g.DrawString("File Not Found:", titleFont, textBrush, 10, 10)
            ' The file name is drawn from a point, not into a rectangle, so a long name is cut off
            ' at the right edge instead of wrapping.
            g.DrawString(Filename, nameFont, textBrush, 10, 30)
        End Using

        g.Dispose()
        pen.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Uses the same layout as the not-found image, but with a fixed message about validation in
    ''' place of a file name.
    ''' </summary>
    Function GetImageNotValidated() As Bitmap
        Dim bmp As New Bitmap(400, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim pen As Pen = New Pen(Color.Silver, 8)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        g.DrawString("X", New Font("Tahoma", 128, FontStyle.Bold, GraphicsUnit.Point), New SolidBrush(Color.FromArgb(255, 240, 180, 180)), 260, 30)
        g.DrawRectangle(pen, New Rectangle(4, 4, 392, 192))

        g.DrawString("Not Validated:", New Font("Tahoma", 14, FontStyle.Bold, GraphicsUnit.Point), New SolidBrush(Color.Silver), 10, 10)
        g.DrawString("This image will not be publicly viewable until validated", New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point), New SolidBrush(Color.Silver), 10, 30)

        g.Dispose()

        Return bmp
    End Function

    Function GetImageNotFoundThumb(Filename As String) As Bitmap
        ' Thumbnail-sized version of the not-found image.
        Dim bmp As New Bitmap(85, 110, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim pen As Pen = New Pen(Color.Silver, 4)

        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        Using xFont As New Font("Tahoma", 48, FontStyle.Bold, GraphicsUnit.Point), xBrush As New SolidBrush(Color.FromArgb(255, 240, 180, 180))
            g.DrawString("X", xFont, xBrush, 30, 45)
        End Using
        ' As with the full-size image, an inset of 2 with width 81 puts the 4-pixel stroke at 0 to
        ' 4 and 81 to 85, matching the 85-pixel width.
        g.DrawRectangle(pen, New Rectangle(2, 2, 81, 106))

        ' Drawing into a RectangleF lets the text wrap. The area starts at (8, 8) and is 77 wide
        ' (85 - 8) by 80 high (110 - 30), so the message breaks across lines.
        Dim rect As New RectangleF(8, 8, bmp.Width - 8, bmp.Height - 30)
        Using textFont As New Font("Tahoma", 11, FontStyle.Bold, GraphicsUnit.Point), textBrush As New SolidBrush(Color.Silver)
            g.DrawString("File Not Found", textFont, textBrush, rect)
        End Using

        g.Dispose()
        pen.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Gives one row per POA receipt with an unused balance as of EffectiveDate. The balance is the
    ''' POA amounts minus every other non-void transaction pointing to that receipt through
    ''' POAReceiptID. For example, a 100 POA with 30 and 20 applied gives a 50 row, while one fully
    ''' applied to 0 is dropped by the HAVING clause.
    ''' </summary>
    Function GetOpenPOAs(CustomerID As Integer, EffectiveDate As Date) As DataTable
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim rdr As OleDbDataReader
        Dim dtPOAs As New DataTable
        Dim dr As DataRow
        Dim SQL As String

        ' Columns added by name alone are String columns, so callers read Balance back as text.
        dtPOAs.Columns.Add("ReceiptID")
        dtPOAs.Columns.Add("Balance")

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        SQL = "SELECT Sum(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END) AS Balance, Transactions.POAReceiptID FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.ReceiptDateTime <= <DT>" & EffectiveDate & "</DT> AND Transactions.Void = <FALSE /> AND Transactions.POAReceiptID <> 0 GROUP BY Transactions.POAReceiptID HAVING Sum(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END) > 0"
        ' The query contains <DT> and <FALSE /> markers, so it goes through SQLCompat before
        ' running. The two queries later in this method's neighbours that lack these markers skip
        ' that step.
        cmd.CommandText = SQLCompat(SQL)
        rdr = cmd.ExecuteReader
        While rdr.Read
            dr = dtPOAs.NewRow
            dr("ReceiptID") = rdr("POAReceiptID")
            dr("Balance") = rdr("Balance")
            dtPOAs.Rows.Add(dr)
        End While
        rdr.Close()

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return dtPOAs
    End Function

    ''' <summary>
    ''' Unlike GetOpenPOAs, there is no date cut-off and no HAVING filter, so used-up and overdrawn
    ''' POAs appear too. Voids are filtered on the receipt here, not on the transaction.
    ''' </summary>
    Function GetAllPOAs(CustomerID As Integer) As DataTable
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim rdr As OleDbDataReader
        Dim dtPOAs As New DataTable
        Dim dr As DataRow
        Dim SQL As String

        dtPOAs.Columns.Add("ReceiptID")
        dtPOAs.Columns.Add("Balance")

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        SQL = "SELECT Sum(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END) AS Balance, Transactions.POAReceiptID FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.Void = <FALSE /> AND Transactions.POAReceiptID <> 0 GROUP BY Transactions.POAReceiptID"
        cmd.CommandText = SQLCompat(SQL)
        rdr = cmd.ExecuteReader
        While rdr.Read
            dr = dtPOAs.NewRow
            dr("ReceiptID") = rdr("POAReceiptID")
            dr("Balance") = rdr("Balance")
            dtPOAs.Rows.Add(dr)
        End While
        rdr.Close()

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return dtPOAs
    End Function

    Function GetPOABalance(CustomerID As Integer) As Double
        Dim Balance As Double
        ' Every row from GetOpenPOAs has a balance above zero, so the total is positive, or 0 when
        ' the customer has no open POAs.
        Dim dtPOAs As DataTable = GetOpenPOAs(CustomerID, Now)
        For Each dr As DataRow In dtPOAs.Rows
            Balance += CDbl(dr("Balance") & "")
        Next
        Return Balance
    End Function

    Function IsDebitCustomer(CustomerID As Integer) As Boolean
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim SQL As String
        Dim result As Boolean = False

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        SQL = "SELECT Debit FROM Customers WHERE CustomerID = " & CustomerID
        cmd.CommandText = SQL

        ' Appending an empty string turns a missing customer or a null Debit into "", which gives
        ' False. Only a value whose text is "True" counts as a debit customer.
        If (cmd.ExecuteScalar() & "") = "True" Then result = True

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return result
    End Function

    ''' <summary>
    ''' Available credit is the customer's Limit minus the outstanding amount, never below 0.
    ''' </summary>
    Function GetCreditBalance(CustomerID As Integer) As Double
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim SQL As String
        Dim CreditLimit As Double
        Dim CreditAmtOustanding As Double
        Dim CreditAvailable As Double

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        ' Groups non-void, non-refund transactions by document, receipt item and type. Only groups
        ' whose total is below zero count as outstanding, and the outer SUM adds those negative
        ' totals together.
        SQL = "; WITH cte (Balance) AS (SELECT Sum(Transactions.Amount) as ItemBalance FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Transactions.Void = <FALSE /> AND Transactions.TransactionType <> 'Refund' GROUP BY Transactions.DocumentID, Transactions.ReceiptItemID, Transactions.TransactionType HAVING Sum(Transactions.Amount) < 0 ) SELECT SUM(Balance) FROM cte"
        cmd.CommandText = SQLCompat(SQL)
        ' When no group qualifies, SUM returns null, which Val turns into 0. Abs then makes the
        ' negative total positive.
        CreditAmtOustanding = Math.Abs(Val(cmd.ExecuteScalar & ""))
        Debug.WriteLine("Func Outstanding: " & CreditAmtOustanding)

        SQL = "SELECT Limit FROM Customers WHERE CustomerID = " & CustomerID
        cmd.CommandText = SQL
        CreditLimit = Val(cmd.ExecuteScalar & "")
        Debug.WriteLine("Func Limit: " & CreditLimit)

        cmd.Dispose()
        con.Close()
        con.Dispose()

        ' For example, Limit 500 with 120 outstanding leaves 380. Outstanding 600, or a Limit of
        ' 0, leaves 0.
        If CreditLimit > 0 And CreditAmtOustanding < CreditLimit Then
            CreditAvailable = CreditLimit - CreditAmtOustanding
        Else
            CreditAvailable = 0
        End If

        Return CreditAvailable
    End Function

    ''' <summary>
    ''' Sums transaction amounts on the customer's receipts up to AsOf, with ROA amounts subtracted.
    ''' Suspended receipts, void transactions and the On Account payment type are left out.
    ''' </summary>
    Function GetCustomerBalance(CustomerID As Integer, AsOf As Date) As Decimal
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim SQL, Result As String

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        SQL = "SELECT SUM(CASE WHEN TransactionType = 'ROA' THEN -(Transactions.Amount) ELSE Transactions.Amount END) AS Balance FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.Type <> 'Suspended' AND Transactions.Void = <FALSE /> AND Transactions.PaymentType <> 'On Account' AND Receipts.ReceiptDateTime <= <DT>" & AsOf.ToString & "</DT>"
        cmd.CommandText = SQLCompat(SQL)
        Result = (cmd.ExecuteScalar & "")

        Dim retVal As Decimal
        ' A null sum (no matching rows) becomes "", and Val turns that into 0.
        retVal = CDec(Val(Result))

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return retVal
    End Function

    ''' <summary>
    ''' The value is used as both the item and its key. Collection.Add throws on a duplicate key, so
    ''' the Contains check on the key is what makes repeats a no-op.
    ''' </summary>
    Public Sub AddIfNeeded(ByRef col As Collection, val As String)
        If Not col.Contains(val) Then
            col.Add(val, val)
        End If
    End Sub

    ''' <summary>
    ''' Documents in the department are ordered by RecordDateTime, then DocNumber. With Last False,
    ''' the query returns the nearest document after (or, with Backwards, before) CurrentDocID. With
    ''' Last True, the same filter is kept but the sort is reversed, which returns the farthest one,
    ''' that is the last or the first. The result is 0 when nothing qualifies.
    ''' </summary>
    Function GetNextDoc(DeptID As Integer, CurrentDocID As Integer, Optional Backwards As Boolean = False, Optional Last As Boolean = False) As Integer
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim SQL, Insert As String

        ' Insert starts as Nothing and concatenates as empty text. Users without these rights
        ' never step onto documents whose primary instrument is restricted, or onto documents that
        ' are not yet validated.
        If CurrentUser.HasRights("view_res") = False Then Insert += "AND d1.DocID NOT IN (SELECT Documents.DocID FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND IsPrimary = 1 INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE Restricted = 1) "
        If CurrentUser.HasRights("view_nonvalidated") = False Then Insert += "AND d1.ValidatedDate IS NOT NULL "

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        If Last = False Then
            If Backwards = False Then
                ' For example, if the current document was recorded at time T with DocNumber 5,
                ' the candidates are later times, or time T with a DocNumber above 5, and the
                ' lowest of these wins.
                SQL = "SELECT TOP 1 d1.DocID FROM Documents AS d1, Documents AS d2 WHERE d2.DocID = " & CurrentDocID & " AND ((d1.RecordDateTime > d2.RecordDateTime) OR (d1.RecordDateTime = d2.RecordDateTime AND d1.DocNumber > d2.DocNumber)) AND d1.DepartmentID = " & DeptID & " " & Insert & " ORDER BY d1.RecordDateTime, d1.DocNumber"
            Else
                SQL = "SELECT TOP 1 d1.DocID FROM Documents AS d1, Documents AS d2 WHERE d2.DocID = " & CurrentDocID & " AND ((d1.RecordDateTime < d2.RecordDateTime) OR (d1.RecordDateTime = d2.RecordDateTime AND d1.DocNumber < d2.DocNumber)) AND d1.DepartmentID = " & DeptID & " " & Insert & " ORDER BY d1.RecordDateTime DESC, d1.DocNumber DESC"
            End If
        Else
            If Backwards = False Then
                SQL = "SELECT TOP 1 d1.DocID FROM Documents AS d1, Documents AS d2 WHERE d2.DocID = " & CurrentDocID & " AND ((d1.RecordDateTime > d2.RecordDateTime) OR (d1.RecordDateTime = d2.RecordDateTime AND d1.DocNumber > d2.DocNumber)) AND d1.DepartmentID = " & DeptID & " " & Insert & " ORDER BY d1.RecordDateTime DESC, d1.DocNumber DESC"
            Else
                SQL = "SELECT TOP 1 d1.DocID FROM Documents AS d1, Documents AS d2 WHERE d2.DocID = " & CurrentDocID & " AND ((d1.RecordDateTime < d2.RecordDateTime) OR (d1.RecordDateTime = d2.RecordDateTime AND d1.DocNumber < d2.DocNumber)) AND d1.DepartmentID = " & DeptID & " " & Insert & " ORDER BY d1.RecordDateTime, d1.DocNumber"
            End If
        End If

        cmd.CommandText = SQL
        GetNextDoc = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        con.Close()
        con.Dispose()

    End Function

    Sub SaveListViewSettings(lv As ListView, ViewName As String)
        Dim ds As New DataTable
        Dim dr As DataRow
        Dim sw As New StringWriter

        ds.TableName = "LV_" & ViewName

        ds.Columns.Add("Index", GetType(Integer))
        ds.Columns.Add("Width", GetType(Integer))

        For Each col As ColumnHeader In lv.Columns
            dr = ds.NewRow
            dr("Index") = col.Index
            dr("Width") = col.Width
            ds.Rows.Add(dr)
        Next

        ' The schema is written with the data so that LoadListViewSettings can rebuild the table
        ' with ReadXml into an empty DataTable.
        ds.WriteXml(sw, XmlWriteMode.WriteSchema)

        ' Widths are stored per user, so each user keeps their own layout for the view.
        SetOptionByUser("LV_" & ViewName, CurrentUser.UserID, sw.ToString)

        sw.Close()
        sw.Dispose()

    End Sub

    Sub LoadListViewSettings(lv As ListView, ViewName As String)
        Dim ds As New DataTable
        Dim sr As StringReader
        Dim s As String
        Dim i As Integer
        Dim dr As DataRow

        lv.SuspendLayout()

        s = GetOptionByUser("LV_" & ViewName, CurrentUser.UserID)
        ' If nothing is saved for this user and view, the current widths are left unchanged.
        If s <> "" Then
            sr = New StringReader(s)
            ds.ReadXml(sr)

            For Each dr In ds.Rows
                i = Val(dr("Index") & "")
                ' The saved Index is used directly as the column position. The list view must
                ' therefore have at least as many columns as when the settings were saved, or this
                ' indexer throws.
                lv.Columns(i).Width = Val(dr("Width") & "")
            Next

            sr.Close()
            sr.Dispose()
        End If

        lv.ResumeLayout()

    End Sub

    Function IsLicensedFor(ModuleCode As String) As Boolean
        Dim Result As Boolean = False
        ' Zero or negative days remaining means the module is not licensed.
        If LicenseDaysRemaining(ModuleCode) > 0 Then Result = True
        Return Result
    End Function

End Module
