' ReceiptSearchControl.ReceiptSearch: runs a receipt search (the search bar's, or a date range of
' the receipts pane) against Receipts and returns the receipts found, newest first, each with the
' documents its lines recorded. Runs on the search bar's worker thread, so it opens its own
' connection. Every value from the criteria goes in as a parameter.
Imports System.Data.OleDb
Imports DocuPro.Data.Criteria

Partial Class ReceiptSearchControl

    ''' <summary>
    ''' Every member is Shared or a constant; GetResults is the entry point, and the rest build its
    ''' filter or convert column values.
    ''' </summary>
    Public Class ReceiptSearch

        ''' <summary>
        ''' Both queries use this FROM, so the one WHERE clause can refer to CashDrawers and Users
        ''' in each. The joins are LEFT, so a receipt with no drawer or user still appears, with
        ''' blank names.
        ''' </summary>
        Private Const ReceiptFrom As String =
            " FROM (Receipts LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID)" &
            " LEFT JOIN Users ON Receipts.UserID = Users.UserID"

        ''' <summary>
        ''' The receipts that meet the criteria; an empty list for no criteria.
        ''' </summary>
        Public Shared Function GetResults(ByVal criteria As ReceiptSearchCriteria) As List(Of ReceiptSearchResults)
            Dim results As New List(Of ReceiptSearchResults)
            If criteria Is Nothing Then Return results

            ' "1 = 1" lets every condition BuildFilter adds begin with AND, whether or not one
            ' came before it.
            Dim where As New System.Text.StringBuilder(" WHERE 1 = 1")
            Dim values As New List(Of Object)
            ' The clause and its values are built once and reused unchanged by both queries.
            BuildFilter(criteria, where, values)

            Using con As New OleDbConnection(DBConStr)
                con.Open()

                Dim byId As New Dictionary(Of Integer, ReceiptSearchResults)
                ' Fees and Payment are NULL for a receipt with no lines or no counted payments,
                ' and AsDecimal reads that as 0. Payment leaves out charges, change and voided
                ' transactions; ISNULL makes a transaction with no type or void flag count.
                ' Receipts with the same time come higher ReceiptID first, so the order is fixed.
                Using cmd = AdminDb.Command(con, Nothing, "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Type," &
                                                          " Receipts.CustomerName, Receipts.Memo, Receipts.Void, Receipts.eRecorded," &
                                                          " CashDrawers.Name AS CashDrawerName, Users.UserName," &
                                                          " (SELECT SUM(ReceiptItems.ChargeTotal) FROM ReceiptItems WHERE ReceiptItems.ReceiptID = Receipts.ReceiptID) AS Fees," &
                                                          " (SELECT SUM(Transactions.Amount) FROM Transactions WHERE Transactions.ReceiptID = Receipts.ReceiptID" &
                                                          " AND ISNULL(Transactions.PaymentType, '') <> 'Charge' AND ISNULL(Transactions.TransactionType, '') <> 'Change'" &
                                                          " AND ISNULL(Transactions.Void, 0) = 0) AS Payment" &
                                                          ReceiptFrom & where.ToString & " ORDER BY Receipts.ReceiptDateTime DESC, Receipts.ReceiptID DESC", values.ToArray)
                    Using dr As OleDbDataReader = cmd.ExecuteReader()
                        While dr.Read()
                            Dim r As New ReceiptSearchResults With {
                                .ReceiptId = CInt(dr("ReceiptID")),
                                .ReceiptNumber = dr("ReceiptNumber") & "",
                                .ReceiptDate = AsDate(dr("ReceiptDateTime")),
                                .Type = dr("Type") & "",
                                .CustomerName = dr("CustomerName") & "",
                                .Memo = dr("Memo") & "",
                                .Void = AsBoolean(dr("Void")),
                                .eRecorded = AsBoolean(dr("eRecorded")),
                                .CashDrawer = dr("CashDrawerName") & "",
                                .UserName = dr("UserName") & "",
                                .Fees = AsDecimal(dr("Fees")),
                                .Payment = AsDecimal(dr("Payment"))}
                            r.SortDate = r.ReceiptDate
                            results.Add(r)
                            ' byId lets the line query attach each line to its receipt without
                            ' searching the list.
                            byId(r.ReceiptId) = r
                        End While
                    End Using
                End Using
                ' With no receipts found, the line query is skipped.
                If results.Count = 0 Then Return results

                ' The lines of the same receipts, with each line's document, first grantor and grantee.
                Using cmd = AdminDb.Command(con, Nothing, "SELECT ReceiptItems.ReceiptID, ReceiptItems.DocID, ReceiptItems.Description," &
                                                          " Documents.DocNumber, Instruments.Name AS InstrumentName, DocInstruments.Book, DocInstruments.Page," &
                                                          " Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee" &
                                                          " FROM ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID" &
                                                          " LEFT JOIN Instruments ON ReceiptItems.InstrumentID = Instruments.InstrumentID" &
                                                          " LEFT JOIN DocInstruments ON DocInstruments.DocID = ReceiptItems.DocID AND DocInstruments.IsPrimary = 1" &
                                                          " LEFT JOIN Parties AS Grantors ON Grantors.DocID = ReceiptItems.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1" &
                                                          " LEFT JOIN Parties AS Grantees ON Grantees.DocID = ReceiptItems.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1" &
                                                          " WHERE ReceiptItems.ReceiptID IN (SELECT Receipts.ReceiptID" & ReceiptFrom & where.ToString & ")" &
                                                          " ORDER BY ReceiptItems.ReceiptID, ReceiptItems.SortOrder, ReceiptItems.ReceiptItemID", values.ToArray)
                    ' The receipt filter is repeated in the IN subquery, and its ? markers are the
                    ' only ones in the statement, so the same values array fits them in the same
                    ' order. Lines arrive grouped by receipt in SortOrder, then ReceiptItemID,
                    ' order, and are added in that order.
                    Using dr As OleDbDataReader = cmd.ExecuteReader()
                        While dr.Read()
                            Dim receipt As ReceiptSearchResults = Nothing
                            ' A line whose receipt did not come back from the first query is
                            ' skipped.
                            If Not byId.TryGetValue(CInt(dr("ReceiptID")), receipt) Then Continue While
                            ' Book, Page, grantor and grantee come from the document's primary
                            ' instrument and its first party of each type. A line with no document
                            ' reads them as blank, and Val gives a DocumentId of 0.
                            receipt.SearchDocuments.Add(New ReceiptSearchDocument With {
                                .ReceiptId = receipt.ReceiptId,
                                .DocumentId = CInt(Val(dr("DocID") & "")),
                                .Description = dr("Description") & "",
                                .DocumentNumber = dr("DocNumber") & "",
                                .InstrumentType = dr("InstrumentName") & "",
                                .Book = dr("Book") & "",
                                .Page = dr("Page") & "",
                                .Grantor = dr("Grantor") & "",
                                .Grantee = dr("Grantee") & ""})
                        End While
                    End Using
                End Using
            End Using

            ' Receipts stay in the first query's order, newest first.
            Return results
        End Function

        ''' <summary>
        ''' Adds a condition for each part of the criteria that is set; values go to the list in
        ''' the order of their ? markers.
        ''' </summary>
        Private Shared Sub BuildFilter(ByVal c As ReceiptSearchCriteria, ByVal where As System.Text.StringBuilder, ByVal values As List(Of Object))
            ' Receipt numbers match as a prefix after trimming: "R10" finds both "R10" and
            ' "R1045".
            If Not String.IsNullOrWhiteSpace(c.ReceiptNumber) Then
                where.Append(" AND Receipts.ReceiptNumber LIKE ?")
                values.Add(c.ReceiptNumber.Trim & "%")
            End If
            If c.DateFrom.HasValue Then
                where.Append(" AND Receipts.ReceiptDateTime >= ?")
                ' Only the day is kept, so a DateFrom with any time of day takes in that whole day
                ' from midnight.
                values.Add(c.DateFrom.Value.Date)
            End If
            If c.DateTo.HasValue Then
                ' The whole last day counts.
                where.Append(" AND Receipts.ReceiptDateTime < ?")
                ' The time is dropped before adding a day, so a DateTo at 14:30 still takes in the
                ' evening of that day.
                values.Add(c.DateTo.Value.Date.AddDays(1))
            End If
            If Not String.IsNullOrWhiteSpace(c.Customer) Then
                where.Append(" AND Receipts.CustomerName LIKE ?")
                values.Add(LikePattern(c.Customer, c.CustomerSearchType))
            End If
            If Not String.IsNullOrWhiteSpace(c.ReceiptType) Then
                where.Append(" AND Receipts.Type = ?")
                values.Add(c.ReceiptType.Trim)
            End If
            If Not String.IsNullOrWhiteSpace(c.CashDrawerName) Then
                where.Append(" AND CashDrawers.Name = ?")
                values.Add(c.CashDrawerName.Trim)
            End If
            If Not String.IsNullOrWhiteSpace(c.UserName) Then
                where.Append(" AND Users.UserName = ?")
                values.Add(c.UserName.Trim)
            End If
            If Not String.IsNullOrWhiteSpace(c.eVendor) Then
                ' A receipt qualifies when any of its lines recorded a document that came in a
                ' package from the named vendor.
                where.Append(" AND EXISTS (SELECT ReceiptItems.ReceiptItemID FROM ReceiptItems" &
                             " INNER JOIN ePackageDocuments ON ReceiptItems.DocID = ePackageDocuments.DocID" &
                             " INNER JOIN ePackage ON ePackageDocuments.ePackageID = ePackage.ePackageID" &
                             " INNER JOIN eVendors ON ePackage.eVendorID = eVendors.eVendorID" &
                             " WHERE ReceiptItems.ReceiptID = Receipts.ReceiptID AND eVendors.VendorName = ?)")
                values.Add(c.eVendor.Trim)
            End If
            If Not String.IsNullOrWhiteSpace(c.Memo) Then
                where.Append(" AND Receipts.Memo LIKE ?")
                values.Add(LikePattern(c.Memo, c.MemoSearchType))
            End If

            ' Payments: any one payment (not a charge, not change) of the amount.
            AddAmount(c.Payment, "=", where, values, PaymentExists)
            ' Each bound is its own EXISTS. A lower and an upper bound together can be met by two
            ' different payments: one above the lower bound and another below the upper.
            AddAmount(c.PaymentGreaterThan, ">", where, values, PaymentExists)
            AddAmount(c.PaymentLessThan, "<", where, values, PaymentExists)

            ' Amount: the receipt's total charges.
            Const chargeTotal As String = " AND (SELECT SUM(ReceiptItems.ChargeTotal) FROM ReceiptItems WHERE ReceiptItems.ReceiptID = Receipts.ReceiptID) {0} ?"
            ' A receipt with no lines has a NULL sum and meets none of the Amount conditions.
            AddAmount(c.Amount, "=", where, values, chargeTotal)
            AddAmount(c.AmountGreaterThan, ">", where, values, chargeTotal)
            AddAmount(c.AmountLessThan, "<", where, values, chargeTotal)

            Const checkExists As String = " AND EXISTS (SELECT Transactions.TransactionID FROM Transactions WHERE Transactions.ReceiptID = Receipts.ReceiptID" &
                                          " AND Transactions.PaymentType = 'Check' AND {0})"
            If Not String.IsNullOrWhiteSpace(c.CheckNumber) Then
                ' AppendFormat puts the whole check condition into {0}. Only Check transactions
                ' match, by their PaymentReference text.
                where.AppendFormat(checkExists, "Transactions.PaymentReference = ?")
                values.Add(c.CheckNumber.Trim)
            End If
            ' Range bounds compare the reference as a number, so 99 < 100 holds even though "99"
            ' sorts after "100" as text.
            AddCheckRange(c.CheckNumberGreaterThan, ">", where, values, checkExists)
            AddCheckRange(c.CheckNumberLessThan, "<", where, values, checkExists)
        End Sub

        ''' <summary>
        ''' AddAmount fills {0} with the comparison operator.
        ''' </summary>
        Private Const PaymentExists As String = " AND EXISTS (SELECT Transactions.TransactionID FROM Transactions WHERE Transactions.ReceiptID = Receipts.ReceiptID" &
                                                " AND ISNULL(Transactions.PaymentType, '') <> 'Charge' AND ISNULL(Transactions.TransactionType, '') <> 'Change'" &
                                                " AND Transactions.Amount {0} ?)"

        ''' <summary>
        ''' An amount that is not a number leaves the search open, as the bar clears such text.
        ''' </summary>
        Private Shared Sub AddAmount(ByVal text As String, ByVal op As String, ByVal where As System.Text.StringBuilder, ByVal values As List(Of Object), ByVal condition As String)
            Dim amount As Decimal
            ' Parsing uses the current culture's number style, so "12.50" adds a condition and
            ' "$12" adds none.
            If String.IsNullOrWhiteSpace(text) OrElse Not Decimal.TryParse(text.Trim, amount) Then Return
            ' The condition is appended just before its value is added, which keeps each marker
            ' and its value in step.
            where.AppendFormat(condition, op)
            values.Add(amount)
        End Sub

        Private Shared Sub AddCheckRange(ByVal text As String, ByVal op As String, ByVal where As System.Text.StringBuilder, ByVal values As List(Of Object), ByVal condition As String)
            Dim number As Long
            ' Text that is not a whole number, such as "12A", adds no condition.
            If String.IsNullOrWhiteSpace(text) OrElse Not Long.TryParse(text.Trim, number) Then Return
            where.AppendFormat(condition, "CAST(Transactions.PaymentReference AS BIGINT) " & op & " ?")
            values.Add(number)
        End Sub

        Private Shared Function LikePattern(ByVal text As String, ByVal searchType As String) As String
            text = text.Trim
            ' The search type is trimmed and compared without case. Blank, Nothing, "Contains" or
            ' any other text gives a contains match: "Smith" gives "%Smith%", and with "Starts
            ' With" it gives "Smith%".
            Select Case If(searchType, "").Trim.ToLower
                Case "equals"
                    ' No % is added, so the LIKE acts as an exact match unless the text holds
                    ' wildcards itself.
                    Return text
                Case "starts with"
                    Return text & "%"
                Case "ends with"
                    Return "%" & text
                Case Else
                    Return "%" & text & "%"
            End Select
        End Function

        Private Shared Function AsDate(ByVal value As Object) As Date?
            ' DBNull and Nothing give a Nothing date rather than an error.
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return CDate(value)
        End Function

        Private Shared Function AsBoolean(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            ' CBool treats any nonzero number as True.
            Return CBool(value)
        End Function

        Private Shared Function AsDecimal(ByVal value As Object) As Decimal
            If value Is Nothing OrElse IsDBNull(value) Then Return 0D
            Return CDec(value)
        End Function

    End Class

End Class
