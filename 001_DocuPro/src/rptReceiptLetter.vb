' The letter-size receipt that modMain.PrintLargeReceipt runs: GetReportData reads the receipt, its
' items (document number, instrument, book/page, pages, fee) and its payments; Run lays them out.
Imports System.Data.OleDb
Imports DataDynamics.ActiveReports

Public Class rptReceiptLetter
    Inherits ActiveReport

    Friend lblOffice, lblReceipt, lblCustomer, lblReturnTo, lblPayments, lblTotals, lblVoid As Label

    Public Sub New()
        ' A 7.5 print width with 0.5 margins on each side comes to 8.5 inches across.
        PrintWidth = 7.5F
        PageSettings.Margins.Left = 0.5F : PageSettings.Margins.Right = 0.5F
        PageSettings.Margins.Top = 0.5F : PageSettings.Margins.Bottom = 0.5F
        Dim header = Sections.Add(SectionType.ReportHeader, "ReportHeader1")
        lblOffice = NewLabel(header, "lblOffice", 0, 0, 7.5F, 0.5F, "text-align: center; font-size: 12pt; font-weight: bold")
        lblReceipt = NewLabel(header, "lblReceipt", 0, 0.6F, 3.6F, 0.8F, "")
        lblVoid = NewLabel(header, "lblVoid", 3.9F, 0.6F, 3.6F, 0.25F, "font-weight: bold; color: Red")
        lblCustomer = NewLabel(header, "lblCustomer", 0, 1.5F, 3.6F, 0.9F, "")
        lblReturnTo = NewLabel(header, "lblReturnTo", 3.9F, 1.5F, 3.6F, 0.9F, "")
        Dim x As Single = 0
        ' The widths are kept as text and parsed with Val. They add up to 7.5, and the running x
        ' gives lefts of 0, 1.4, 4.0, 5.3 and 6.1.
        For Each col In {({"Document #", "1.4"}), ({"Instrument", "2.6"}), ({"Book/Page", "1.3"}), ({"Pages", "0.8"}), ({"Fee", "1.4"})}
            NewLabel(header, "cap" & col(0), x, 2.5F, CSng(Val(col(1))), 0.2F, "font-weight: bold").Text = col(0)
            x += CSng(Val(col(1)))
        Next
        header.Height = 2.75F

        Dim detail = Sections.Add(SectionType.Detail, "Detail1")
        detail.Height = 0.22F
        x = 0
        ' The same widths put each detail box under its caption. The DataField names match the
        ' columns of the items table that GetReportData builds.
        For Each col In {({"DocNumber", "1.4"}), ({"Instrument", "2.6"}), ({"BookPage", "1.3"}), ({"Pages", "0.8"}), ({"Fee", "1.4"})}
            detail.Controls.Add(New TextBox With {.Name = "txt" & col(0), .DataField = col(0), .Left = x, .Top = 0, .Width = CSng(Val(col(1))), .Height = 0.2F})
            x += CSng(Val(col(1)))
        Next

        Dim footer = Sections.Add(SectionType.ReportFooter, "ReportFooter1")
        ' The totals sit on the right from 4.5 to 7.5, and the payments on the left end at 4.3.
        lblTotals = NewLabel(footer, "lblTotals", 4.5F, 0.2F, 3.0F, 0.8F, "text-align: right; font-weight: bold")
        lblPayments = NewLabel(footer, "lblPayments", 0, 0.2F, 4.3F, 1.2F, "")
        footer.Height = 1.5F
    End Sub

    Private Shared Function NewLabel(ByVal section As Section, ByVal name As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal style As String) As Label
        Dim l As New Label With {.Name = name, .Left = x, .Top = y, .Width = w, .Height = h, .Style = style}
        section.Controls.Add(l)
        Return l
    End Function

    ''' <summary>Reads the receipt into the labels and the item table that Run prints.</summary>
    Public Sub GetReportData(ByVal ReceiptID As Integer)
        ' The columns are added without a type, so they hold strings, and Fee is stored as text
        ' already formatted as currency.
        Dim items As New DataTable
        For Each c In {"DocNumber", "Instrument", "BookPage", "Pages", "Fee"}
            items.Columns.Add(c)
        Next
        Dim total As Decimal
        ' One connection and one command serve all three queries. Only CommandText changes, and
        ' the single "?" parameter keeps ReceiptID for each query.
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("", cn)
            cn.Open()
            cmd.CommandText = "SELECT Receipts.*, Users.FullName, CashDrawers.Name AS CashDrawer FROM (Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE ReceiptID = ?"
            cmd.Parameters.AddWithValue("?", ReceiptID)
            Using r = cmd.ExecuteReader()
                ' If no receipt matches, the header labels keep their previous text.
                If r.Read() Then
                    lblOffice.Text = GetOption("county_name") & vbCrLf & GetOption("office_name")
                    lblReceipt.Text = "Receipt #" & r("ReceiptNumber") & vbCrLf & Format(r("ReceiptDateTime"), "MM/dd/yyyy h:mm tt") & vbCrLf & "User: " & r("FullName") & vbCrLf & "Drawer: " & r("CashDrawer")
                    lblCustomer.Text = "Customer:" & vbCrLf & r("CustomerName") & vbCrLf & Trim(r("CustomerAdd1") & " " & r("CustomerAdd2")) & vbCrLf & r("CustomerCity") & " " & r("CustomerState") & " " & r("CustomerZip")
                    lblReturnTo.Text = "Return To:" & vbCrLf & r("ReturnName") & vbCrLf & Trim(r("ReturnAdd1") & " " & r("ReturnAdd2")) & vbCrLf & r("ReturnCity") & " " & r("ReturnState") & " " & r("ReturnZip")
                    ' The receipt counts as void when Void reads "True" or any nonzero number, so
                    ' -1 or 1 prints VOID.
                    lblVoid.Text = If(r("Void") & "" = "True" OrElse Val(r("Void") & "") <> 0, "VOID", "")
                End If
            End Using
            ' Left joins keep items that have no document, primary instrument or instrument, and
            ' SortOrder sets the printed order.
            cmd.CommandText = "SELECT ReceiptItems.Description, ReceiptItems.ChargeTotal, Documents.DocNumber, Documents.Pages, Instruments.Name AS Instrument, DocInstruments.Book, DocInstruments.Page FROM ((ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID) LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = 1) LEFT JOIN Instruments ON ReceiptItems.InstrumentID = Instruments.InstrumentID WHERE ReceiptItems.ReceiptID = ? ORDER BY ReceiptItems.SortOrder"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim fee As Decimal = CDec(Val(r("ChargeTotal") & ""))
                    total += fee
                    Dim book As String = r("Book") & ""
                    ' A missing instrument name falls back to the item's description. Book/page is
                    ' shown as "Book/Page" only when Book is set.
                    items.Rows.Add(r("DocNumber") & "", If(r("Instrument") & "" <> "", r("Instrument") & "", r("Description") & ""), If(book <> "", book & "/" & r("Page"), ""), r("Pages") & "", Format(fee, "Currency"))
                End While
            End Using
            ' Charge rows are left out. Voided transactions count only when ReceiptVoid is 1, so a
            ' voided receipt still lists its payments.
            cmd.CommandText = "SELECT PaymentType, PaymentReference, TransactionType, SUM(Amount) AS Amount FROM Transactions WHERE ReceiptID = ? AND PaymentType <> 'Charge' AND (Void = 0 OR ReceiptVoid = 1) GROUP BY PaymentType, PaymentReference, TransactionType"
            Dim paid As Decimal, change As Decimal
            Dim lines As New Text.StringBuilder("Payments:" & vbCrLf)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim amount As Decimal = CDec(Val(r("Amount") & ""))
                    ' Refund rows are negated into change and not listed, so a refund of -5.00
                    ' makes Change 5.00. Every other row is added to paid and gets a line.
                    If r("TransactionType") & "" = "Refund" Then
                        change += -amount
                    Else
                        paid += amount
                        lines.AppendLine(r("PaymentType") & " " & r("PaymentReference") & "  " & Format(amount, "Currency"))
                    End If
                End While
            End Using
            lblPayments.Text = lines.ToString
            lblTotals.Text = "Total Fees: " & Format(total, "Currency") & vbCrLf & "Amount Received: " & Format(paid, "Currency") & vbCrLf & "Change: " & Format(change, "Currency")
        End Using
        ' DataSource is assigned after the labels are filled, and Run prints one detail row per
        ' item.
        DataSource = items
    End Sub
End Class
