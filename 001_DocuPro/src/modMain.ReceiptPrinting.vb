' Holds shared helpers for document lookups, address and initials formatting, listing label and
' receipt layout files, and sending receipts, validation text and drawer-open commands to
' printers. Each database helper opens its own OleDbConnection from DBConStr, runs one query and
' closes it, so no connection is shared between calls. PrintReceipt chooses a receipt path from
' the workstation option "receipt_size": PrintLargeReceipt, PrintSmallReceipt, or a .dpr custom
' layout. Every raw printer job runs in the same order: set Protocol and SpoolPrinter, call
' StarComm_InitializePrintJob, queue output or a command, then StarComm_Print.
Imports System.Data.OleDb
Imports System.Net.NetworkInformation
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports DocuPro.WebServiceReference

Partial Module modMain

    ''' <summary>
    ''' Left-pads with "0" to a minimum of three characters, so "7" becomes "007" and "12" becomes
    ''' "012"; values of three or more characters come back unchanged.
    ''' </summary>
    Public Function PadBlock(Block As String) As String
        Return Block.PadLeft(3, "0")
    End Function

    ''' <summary>
    ''' The (sender, EventArgs) signature lets this be attached to an address-changed event.
    ''' </summary>
    Public Sub AddressChangedCallback(ByVal sender As Object, ByVal e As EventArgs)
        ' We hit this point when the network availability changes.
        System.Diagnostics.Debug.WriteLine("Net changed!")
        ' Resetting SharedConnection makes its state follow the new network conditions; the lines
        ' after it only write diagnostics.
        SharedConnection.ResetState()
        System.Diagnostics.Debug.WriteLine("Database: " & SharedConnection.State.ToString())
        System.Diagnostics.Debug.WriteLine("Network Available: " & My.Computer.Network.IsAvailable.ToString)
    End Sub

    ''' <summary>
    ''' Keeps only the characters that Char.IsDigit accepts, in their original order, so
    ''' "A2007-000123" gives "2007000123" and a string with no digits gives "".
    ''' </summary>
    Public Function StripChars(sIn As String) As String
        Dim sOut As String = ""
        Dim i As Integer
        For i = 0 To sIn.Length - 1
            Dim c As Char = sIn(i)
            If Char.IsDigit(c) Then
                sOut &= c
            End If
        Next
        Return sOut
    End Function


    ' Usage: GetPrevDocID( " A2007000123", #1/15/2008#, 1 ) returns the previous DocID for
    '   link list going backwards on a search result.
    Public Function GetPrevDocID(ByVal DocNumber As String, ByVal recDate As String, ByVal dept As Integer) As Integer
        ' Both sides of the DocNumber test are right-aligned to 20 characters with leading zeros,
        ' so the string comparison follows numeric length; "123" is compared as
        ' "00000000000000000123".
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim ReturnID As Integer
        Dim SQL As String

        Conn.ConnectionString = DBConStr
        Conn.Open()

        Cmd.Connection = Conn
        ' OleDb placeholders are positional, so the parameters below must be added in this order:
        ' the padded DocNumber first, then the date. The department is embedded directly as an
        ' integer.
        SQL = "SELECT TOP 1 DocID FROM Documents WHERE " & _
              "RIGHT('00000000000000000000'+ DocNumber, 20) < ? AND " & _
              "RecordDateTime <= ? AND DepartmentID = " & dept & _
              " ORDER BY RecordDateTime DESC"


        ' RecordDateTime <= ? lets a document recorded at the same moment qualify, and ORDER BY
        ' RecordDateTime DESC with TOP 1 picks the latest such document.
        Cmd.CommandText = SQL
        Cmd.Parameters.AddWithValue("?", DocNumber.PadLeft(20, "0"))
        Cmd.Parameters.AddWithValue("?", recDate & "")
        ReturnID = Val(Cmd.ExecuteScalar())

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return ReturnID
    End Function

    ' Usage: GetPrevDocID( " A2007000123" ) returns exact DocID for previous document on UCC search.
    Public Function GetPrevDocID(ByVal DocNumber As String) As Integer
        ' Unlike the overload above, this version has no department or date filter and no padding,
        ' so ordering is plain string order; "A10" sorts before "A9".
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim ReturnID As Integer
        Dim SQL As String

        Conn.ConnectionString = DBConStr
        Conn.Open()

        Cmd.Connection = Conn
        ' TOP 1 with a descending sort returns the nearest DocNumber below the one given.
        SQL = "SELECT TOP 1 DocID FROM Documents WHERE DocNumber < ? ORDER BY DocNumber DESC"

        Cmd.CommandText = SQL
        Cmd.Parameters.AddWithValue("?", DocNumber & "")
        ReturnID = Val(Cmd.ExecuteScalar())

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()
        Return ReturnID
    End Function

    Public Function FormatAddress(Address As CustomerInfo) As String
        Dim FinalAddress As String = ""

        ' Appending "" turns Nothing into "" so the Trim calls below cannot fail on a missing
        ' field; the replacements are written back into Address.
        Address.Name &= ""
        Address.Address1 &= ""
        Address.Address2 &= ""
        Address.City &= ""
        Address.State &= ""
        Address.Zip &= ""

        ' A field counts as blank only after trimming, but non-blank fields are added untrimmed.
        If Address.Name.Trim <> "" Then FinalAddress = Address.Name & Environment.NewLine
        If Address.Address1.Trim <> "" Then FinalAddress &= Address.Address1 & Environment.NewLine
        If Address.Address2.Trim <> "" Then FinalAddress &= Address.Address2 & Environment.NewLine
        ' City "Springfield", State "IL" and Zip "62701" give "Springfield, IL  62701"; with no
        ' city the line starts with ", IL". If all three are blank, the address ends in a newline
        ' and only that final one is removed.
        If Address.City.Trim <> "" Then FinalAddress &= Address.City
        If Address.State.Trim <> "" Then FinalAddress &= ", " & Address.State
        If Address.Zip.Trim <> "" Then FinalAddress &= "  " & Address.Zip

        ' Remove any trailing carraige returns from the end of the address
        If FinalAddress.EndsWith(Environment.NewLine) Then FinalAddress = FinalAddress.Substring(0, FinalAddress.Length - Environment.NewLine.Length)

        Return FinalAddress
    End Function

    ' Takes a full name and returns the initials by breaking down
    Public Function GetInitials(Name As String) As String
        ' Split on a single space yields empty pieces for repeated spaces, and those are skipped,
        ' so "John  Q Public" gives "JQP"; case and punctuation are kept as typed.
        Dim Result As String = ""
        For Each w As String In Name.Split(" ")
            If w.Length > 0 Then
                Result &= w.Substring(0, 1)
            End If
        Next
        Return Result
    End Function

    Public Function GetDocIDFromDocNumber(DocNumber As String, DeptID As Integer) As Integer
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        ' This is an exact match within one department, with DocNumber passed through SQLSafe
        ' before it is placed inside the quotes.
        Dim SQL As String = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(DocNumber, False) & "' AND " & _
                            "DepartmentID = " & DeptID

        Conn.ConnectionString = DBConStr
        Conn.Open()

        Cmd.Connection = Conn
        Cmd.CommandText = SQL

        ' Appending "" turns a missing row (Nothing) into "", so Val yields 0 when no document
        ' matches.
        Dim result As Integer = Val(Cmd.ExecuteScalar & "")

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()
        Return result
    End Function

    Public Function GetLabelList() As Collection
        Dim labels As New Collection
        ' If the resource path itself is missing, nothing is created and an empty collection is
        ' returned.
        Dim sPath As String = GetOption(DocuProResourcePath)
        If IO.Directory.Exists(sPath) Then
            If IO.Directory.Exists(sPath + "\Labels") Then
                ' Collection keys ignore case, so the first file found for a display name wins and
                ' later files that match it, such as "Deed" and "deed", are dropped.
                For Each sLabel In IO.Directory.GetFiles(sPath + "\Labels", "*.xml")
                    ' Any file that fails to open or parse is skipped silently, so one bad XML
                    ' file doesn't stop the list.
                    Try
                        Dim Def As New LabelDefinition
                        Def.Open(sLabel)
                        Dim sDisplayname = Def.DisplayName
                        ' Stamp labels are left out of this list.
                        If Def.LabelType <> LabelTypeEnum.StampLabel Then
                            If Not labels.Contains(sDisplayname) Then
                                labels.Add(New NameValuePair(sDisplayname, sLabel), sDisplayname)
                            End If
                        End If
                        Def = Nothing
                    Catch ex As Exception

                    End Try
                Next
            Else
                ' Creating the folder here means the next call finds it, and this call returns an
                ' empty collection.
                IO.Directory.CreateDirectory(sPath + "\Labels")
            End If
        End If
        Return labels
    End Function

    Public Function GetReceiptList() As Collection
        Dim receipts As New Collection
        Dim sPath As String = GetOption(DocuProResourcePath)
        If IO.Directory.Exists(sPath) Then
            If IO.Directory.Exists(sPath + "\Receipts") Then
                For Each sReceipt In IO.Directory.GetFiles(sPath + "\Receipts", "*.dpr")
                    ' There is no Try here, so files are filtered by Open's Boolean result, and an
                    ' exception thrown inside Open reaches the caller.
                    Dim Def As New CustomLayouts.ReceiptLayout
                    If Def.Open(sReceipt) Then
                        Dim sDisplayname = Def.DisplayName
                        If Not receipts.Contains(sDisplayname) Then
                            receipts.Add(New NameValuePair(sDisplayname, sReceipt), sDisplayname)
                        End If
                    End If
                    Def = Nothing
                Next
            Else
                IO.Directory.CreateDirectory(sPath + "\Receipts")
            End If
        End If
        Return receipts
    End Function

    Public Sub PrintValidation(Text As String)
        Dim WLCustomerPrinter As New WLStarComm
        WLCustomerPrinter.Protocol = WLStarComm.Protocols.OPOS
        ' The spool printer is fixed here rather than read from workstation options.
        WLCustomerPrinter.SpoolPrinter = "\\printserver.example\Star SP312"

        WLCustomerPrinter.StarComm_InitializePrintJob()
        ' The text is wrapped between a Chr(29) prefix and a line feed, the same framing
        ' SendValidationText uses for SP312 drivers.
        WLCustomerPrinter.StarComm_Output(Chr(29) & Text & vbLf)
        WLCustomerPrinter.StarComm_Print()

        WLCustomerPrinter = Nothing
    End Sub

    Public Sub PopCashDrawer(Drawer As Integer)
        Dim WLCustomerPrinter As New WLStarComm
        WLCustomerPrinter.Protocol = WLStarComm.Protocols.OPOS
        WLCustomerPrinter.SpoolPrinter = "\\printserver.example\Star SP312"

        ' Only 1 selects the first drawer; any other value, including 0, 2 or a negative number,
        ' opens the second drawer.
        If Drawer = 1 Then
            WLCustomerPrinter.StarComm_InitializePrintJob()
            WLCustomerPrinter.StarComm_Command(WLStarComm.PrinterCommands.OpenDrawer1)
            WLCustomerPrinter.StarComm_Print()
        Else
            WLCustomerPrinter.StarComm_InitializePrintJob()
            WLCustomerPrinter.StarComm_Command(WLStarComm.PrinterCommands.OpenDrawer2)
            WLCustomerPrinter.StarComm_Print()

        End If

        WLCustomerPrinter = Nothing
    End Sub

    Public Sub SendValidationText(text As String)
        Dim WLCustomerPrinter As New WLStarComm
        Dim validator As New PrinterDefinition
        ' The endorse printer comes from a per-workstation option, and PrinterDefinition.SetValue
        ' parses it before PrinterName is read.
        Dim sEndorsePrinter As String = GetOptionByWorkstation("endorse_printer")

        validator.SetValue(sEndorsePrinter)

        Dim output As String

        ' The test is case-insensitive, so any printer whose name contains "Epson" goes through
        ' the PrintText page path instead of raw commands.
        If validator.PrinterName.ToLower.Contains("epson") Then
            Dim report As New PrintText(text)
            report.DefaultPageSettings.PrinterSettings.PrinterName = validator.PrinterName
            report.PrintWidth = 275
            report.PrintHeight = 300
            report.LeftMargin = 55
            report.TopMargin = 0
            report.RightMargin = 0
            report.BottomMargin = 0
            report.Print()
        Else
            'The project says "SP312", after testing on requested machine the driver shows as "Star SP312-U"...
            If WMIPrinter.GetDriverName(validator.PrinterName).Contains("SP312") Then
                ' The driver-name check uses a case-sensitive Contains, so "Star SP312-U" matches
                ' while a lowercase "sp312" would fall to the other command string.
                output = Chr(29) & text & vbLf
            Else
                output = Chr(27) & "+A" & Chr(3) & Chr(27) & Chr(108) & vbCr & text & Chr(27) & Chr(12) & Chr(5) & Chr(27) & "+A" & Chr(0)
            End If

            ' The non-Epson path sends raw commands to the configured endorse printer, not to the
            ' fixed spool printer used by PrintValidation.
            WLCustomerPrinter.Protocol = WLStarComm.Protocols.OPOS
            WLCustomerPrinter.SpoolPrinter = validator.PrinterName


            WLCustomerPrinter.StarComm_InitializePrintJob()
            WLCustomerPrinter.StarComm_Output(output)
            WLCustomerPrinter.StarComm_Print()
        End If

    End Sub

    Public Sub PrintReceipt(ReceiptID As Integer)
        ' Matches are exact and case-sensitive; any other value, including an empty option, prints
        ' nothing.
        Dim Size As String = GetOptionByWorkstation("receipt_size")

        If Size = "Letter" Then
            PrintLargeReceipt(ReceiptID)
        ElseIf Size = "Continuous" Then
            PrintSmallReceipt(ReceiptID)

        ElseIf Size.EndsWith(".dpr") Then
            Dim def As New CustomLayouts.ReceiptLayout
            ' Open's result is not checked here, so Print runs on whatever Open left in the
            ' layout.
            def.Open(Size)
            def.Print(ReceiptID, False)
        End If
    End Sub

    Public Sub PrintTrackingReceipt(ReceiptID As Integer)
        ' ReceiptID is acctually a TransactionID

        Dim sReceiptSize As String = GetOptionByWorkstation("suspended_receipt_size")
        ' Only a .dpr layout path prints; for any other option value this does nothing.
        If sReceiptSize.EndsWith(".dpr") Then
            Dim def As New CustomLayouts.ReceiptLayout
            def.Open(sReceiptSize)
            def.Print(ReceiptID, False)
        End If

    End Sub

    Public Sub PrintPOA(ReceiptID As Integer)
        Dim def As New CustomLayouts.ReceiptLayout
        ' ReceiptID is acctually a TransactionID
        Dim sPOAType As String = GetOptionByWorkstation("poa_type")
        ' poa_type must hold the path of an existing layout file; otherwise nothing prints.
        If IO.File.Exists(sPOAType) Then
            def.Open(sPOAType)
            def.Print(ReceiptID, False)
        End If
    End Sub

    Public Sub PrintSmallReceipt(ReceiptID As Integer)
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim sSQL As String
        Dim dReceipt As New rptMyReceipt
        Dim dtReport As New DataTable
        Dim dTotal As Double
        Dim amt As Double, Change As Double
        Dim printer As New PrinterDefinition()
        Dim sPrinterName As String = GetOptionByWorkstation("receipt_printer")
        printer.SetValue(sPrinterName)
        ' These four string columns form the rows that become the report's DataSource once all the
        ' queries are done.
        dtReport.Columns.Add("DocNumber")
        dtReport.Columns.Add("Instrument")
        dtReport.Columns.Add("Pages")
        dtReport.Columns.Add("Fees")
        Conn.ConnectionString = DBConStr
        Try
        ' The Finally below closes the connection even if a query throws; the exception then
        ' propagates and no printing happens.
        Conn.Open()
        Cmd.Connection = Conn

        ' Get receipt header
        sSQL = "SELECT Receipts.ReceiptNumber, Receipts.CustomerName, Receipts.Printed, " & _
               "Receipts.ReceiptDateTime, Users.FullName, CashDrawers.Name AS CashDrawer, Receipts.Void " & _
               "FROM (Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) LEFT JOIN " & _
               "CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID " & _
               "WHERE ReceiptID = " & ReceiptID

        ' If no receipt row matches, the header labels keep their designer defaults.
        Dim rsRecHeader As OleDbDataReader

        Cmd.CommandText = sSQL

        rsRecHeader = Cmd.ExecuteReader

        If rsRecHeader.Read Then
            dReceipt.lblReceiptNumber.Text = "Receipt #" & rsRecHeader("ReceiptNumber") & ""

            dReceipt.lblDateTime.Text = Format(rsRecHeader("ReceiptDateTime"), "MM/dd/yyyy h:mm tt")
            dReceipt.lblCounty.Text = GetOption("county_name")
            dReceipt.lblOffice.Text = GetOption("office_name")
            dReceipt.lblCountySeat.Text = GetOption("county_seat")
            dReceipt.lblCustomer.Text = "Cust: " & rsRecHeader("CustomerName") & ""
            dReceipt.lblUser.Text = "User: " & rsRecHeader("FullName") & ""
            dReceipt.lblDrawer.Text = "Drawer: " & rsRecHeader("CashDrawer") & ""
            ' VOID takes priority over Reprint, and both stamps show the current time rather than
            ' the receipt's time.
            If rsRecHeader("Void") = SQL_TRUE Then
                dReceipt.lblReprint.Text = "VOID: " & Format(Now(), "MM/dd/yyyy h:mm tt") & ""
                dReceipt.lblReprint.Visible = True
            ElseIf (rsRecHeader("Printed") & "") = "True" Then
                dReceipt.lblReprint.Text = "Reprint: " & Format(Now, "MM/dd/yyyy h:mm tt") & ""
                dReceipt.lblReprint.Visible = True
            Else
                dReceipt.lblReprint.Visible = False
            End If
        End If

        rsRecHeader.Close()


        ' LEFT JOINs keep fee-only items that have no document. The FeeInputID = 1 join condition
        ' picks the one input used as the page count.
        sSQL = "SELECT ReceiptItems.DocID, ReceiptItems.Description, ReceiptItems.ChargeTotal, " & _
               "Documents.DocNumber, Instruments.Name AS Instrument, ReceiptInputs.Value " & _
               "AS Pages " & _
               "FROM (((ReceiptItems LEFT JOIN Documents ON " & _
               "ReceiptItems.DocID = Documents.DocID) LEFT JOIN ReceiptInputs ON " & _
               "ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID AND " & _
               "FeeInputID = 1) LEFT JOIN DocInstruments ON Documents.DocID = " & _
               "DocInstruments.DocID) LEFT JOIN Instruments ON " & _
               "DocInstruments.InstrumentID = Instruments.InstrumentID WHERE " & _
               "ReceiptItems.ReceiptID = " & ReceiptID

        Dim rsDetails As OleDbDataReader, itemAmt As Double, pages As Integer

        Cmd.CommandText = sSQL
        rsDetails = Cmd.ExecuteReader
        Do While rsDetails.Read
            itemAmt = rsDetails("ChargeTotal") & ""
            dTotal += itemAmt
            ' A missing pages input gives Val("") = 0, so the row reads "0 pages".
            pages = Val(rsDetails("Pages").ToString)

            Dim dr As DataRow
            dr = dtReport.NewRow

            ' Only exactly one page takes the singular, so 0 and 3 give "0 pages" and "3 pages".
            If pages = 1 Then
                dr("Pages") = CStr(pages) & " page"
            Else
                dr("Pages") = CStr(pages) & " pages"
            End If

            dr("Fees") = Format(itemAmt, "Currency")

            ' Items with no DocID show their Description in the Instrument column with an empty
            ' document number.
            If Val(rsDetails("DocID") & "") = 0 Then
                dr("DocNumber") = ""
                dr("Instrument") = rsDetails("Description") & ""
            Else
                dr("DocNumber") = "Doc# " & rsDetails("DocNumber") & ""
                dr("Instrument") = rsDetails("Instrument") & ""
            End If

            dtReport.Rows.Add(dr)
        Loop

        rsDetails.Close()

        ' Queries containing the <FALSE /> and <TRUE /> tokens are passed through SQLCompat before
        ' they run, unlike the header and detail queries.
        sSQL = "SELECT Sum(Amount) as Total FROM Transactions WHERE ReceiptID = " & ReceiptID & " AND Void = <FALSE /> AND TransactionType = 'Refund'"

        Cmd.CommandText = SQLCompat(sSQL)
        ' A Sum over no rows comes back null, which becomes "" here, so Change falls back to 0.
        Dim sTemp As String = Cmd.ExecuteScalar & ""
        If sTemp <> "" Then
            Change = CDbl(sTemp)
        Else
            Change = 0
        End If

        ' Get cash paid amount for validation
        sSQL = "SELECT Sum(Amount) AS Total FROM Transactions WHERE ReceiptID = " & ReceiptID & " AND Void = <FALSE /> AND Amount > 0"

        ' Every non-void positive transaction on the receipt counts toward the amount received.
        Cmd.CommandText = SQLCompat(sSQL)
        sTemp = Cmd.ExecuteScalar & ""
        If sTemp <> "" Then
            amt = CDbl(sTemp)
        Else
            amt = 0
        End If

        dReceipt.lblTotalFees.Text = Format(dTotal, "Currency")
        dReceipt.lblAmountReceived.Text = Format(amt, "Currency")
        ' The absolute value makes a refund sum of -5.25 print as $5.25.
        dReceipt.lblChange.Text = Format(Math.Abs(Change), "Currency")

        sSQL = "UPDATE Receipts SET Printed = <TRUE /> WHERE ReceiptID = " & ReceiptID

        Cmd.CommandText = SQLCompat(sSQL)
        Cmd.ExecuteNonQuery()

        Finally
            Cmd.Dispose()
            Conn.Close()
            Conn.Dispose()
        End Try

        ' Print the report
        dReceipt.DataSource = dtReport
        ' Printing happens after the connection is closed, using the DataTable filled above.
        dReceipt.PrintingSystem.ShowMarginsWarning = False
        dReceipt.Name = "Document Pro Receipt"
        ' An empty configured printer name falls back to the interactive print dialog.
        If printer.PrinterName <> "" Then
            dReceipt.Print(printer.PrinterName)
        Else
            dReceipt.PrintDialog()
        End If

    End Sub

    Public Sub PrintLargeReceipt(ReceiptID As Integer)
        Dim printer As New PrinterDefinition()
        Dim report As New rptReceiptLetter()
        Dim sPrinterName As String = GetOptionByWorkstation("receipt_printer")
        printer.SetValue(sPrinterName)

        ' GetReportData must load the receipt before Run, and Run must finish before the Document
        ' can be named or printed.
        report.GetReportData(ReceiptID)
        report.Run()
        report.Document.Name = "Document Pro Receipt"

        ' A configured printer is printed to directly with both Print flags False; with no printer
        ' set, both flags are True.
        If printer.PrinterName <> "" Then
            report.Document.Printer.PrinterName = printer.PrinterName
            report.Document.Print(False, False)
        Else
            report.Document.Print(True, True)
        End If

    End Sub

    ''' <summary>
    ''' Returns True when any non-void transaction on another receipt shares a ReceiptItemID with a
    ''' transaction on this receipt. For example, receipt 10 has item 55, and receipt 12 has a
    ''' non-void payment on item 55, so the count is 1.
    ''' </summary>
    Public Function ReceiptHasDependencies(ReceiptID As Integer) As Boolean
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim SQL As String = "SELECT Count(TransactionID) as ItemCount FROM Transactions WHERE ReceiptItemID " & _
                            "IN (SELECT DISTINCT ReceiptItemID FROM Transactions WHERE ReceiptID = " & ReceiptID & _
                            " ) AND ReceiptID <> " & ReceiptID & " AND Transactions.Void = <FALSE />"

        Conn.ConnectionString = DBConStr
        Conn.Open()
        Cmd.Connection = Conn
        Cmd.CommandText = SQLCompat(SQL)
        If Val(Cmd.ExecuteScalar & "") > 0 Then
            ReceiptHasDependencies = True
        Else
            ReceiptHasDependencies = False
        End If

        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

    End Function

    ' Checks the database to see if the specified docID was previously receipted.
    Public Function DocumentWasReceipted(docID As Integer) As Boolean
        ' ReceiptID > 0 marks a document as already receipted, and Any stops at the first matching
        ' row.
        Dim ctx As New ServerDataDC
        Dim docs = From d In ctx.Documents Where d.DocID = docID And d.ReceiptID > 0
        Return docs.Any
    End Function

    Public Function GetReceiptDependencies(ReceiptID As Integer) As Collection
        Dim Conn As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim col As New Collection

        ' This uses the same item-sharing test as ReceiptHasDependencies but without the Void
        ' filter, so voided transactions on other receipts are listed too.
        Dim SQL As String = "SELECT TransactionID " & _
                            "FROM Transactions WHERE ReceiptItemID " & _
                            "IN (SELECT DISTINCT ReceiptItemID FROM Transactions WHERE ReceiptID = " & ReceiptID & _
                            " ) AND ReceiptID <> " & ReceiptID
        Dim rsDep As OleDbDataReader
        Dim RecID As Integer

        Conn.ConnectionString = DBConStr
        Conn.Open()

        Cmd.Connection = Conn
        Cmd.CommandText = SQLCompat(SQL)

        rsDep = Cmd.ExecuteReader()
        While rsDep.Read
            RecID = Val(rsDep("TransactionID").ToString)
            ' The IDs are stored as strings, keyed by themselves, so each TransactionID appears
            ' only once.
            If Not col.Contains(RecID.ToString) Then
                col.Add(RecID.ToString, RecID.ToString)
            End If
        End While

        rsDep.Close()
        Cmd.Dispose()
        Conn.Close()
        Conn.Dispose()

        Return col
    End Function

    Public Sub DeleteDocument(DocID As Integer)
        Dim oConn As New OleDbConnection
        oConn.ConnectionString = DBConStr
        oConn.Open()
        ' A single transaction covers all the deletion work done by the overload, so either
        ' everything is committed or any exception rolls all of it back.
        Dim oTrans As OleDbTransaction = oConn.BeginTransaction
        Try
            DeleteDocument(DocID, oConn, oTrans)
            oTrans.Commit()
        Catch
            oTrans.Rollback()
            ' Throw rethrows the original exception with its stack after the rollback, and Finally
            ' then releases the transaction and connection.
            Throw
        Finally
            oTrans.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
    End Sub

End Module
