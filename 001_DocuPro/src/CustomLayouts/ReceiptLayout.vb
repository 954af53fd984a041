' A receipt layout file (*.dpr in <resource_path>\Receipts; modMain.ReceiptPrinting.vb GetReceiptList,
' PrintReceipt, PrintTrackingReceipt, PrintPOA): XML of the form
'   <ReceiptLayout DisplayName="Tracking Receipt" FontName="Courier New" FontSize="9">
'     <Line>Receipt #[ReceiptNumber]</Line>
'     <ItemLine>[DocNumber] [Description] [ChargeTotal]</ItemLine>
'     <Line>Total: [Total]</Line>
'   </ReceiptLayout>
' Print fills each [Column] of the receipt (Receipts columns, User, CashDrawer, Total,
' [option:key]) and prints the lines, an ItemLine once per receipt item, on the workstation's
' receipt printer.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Namespace CustomLayouts

    ''' <summary>
    ''' Open must succeed before GetLines or Print is called, because both read _layout, which only
    ''' Open sets.
    ''' </summary>
    Public Class ReceiptLayout
        Public Property DisplayName As String = ""
        Public Property FileName As String = ""
        ''' <summary>
        ''' The root element of the loaded layout file. It is Nothing until an Open call succeeds.
        ''' </summary>
        Private _layout As XElement

        ''' <summary>False when the file is not a receipt layout.</summary>
        Public Function Open(ByVal fileName As String) As Boolean
            Try
                Dim x = XElement.Load(fileName)
                ' A well-formed XML file with a different root returns False and leaves the
                ' earlier layout, FileName and DisplayName untouched.
                If x.Name.LocalName <> "ReceiptLayout" Then Return False
                _layout = x
                Me.FileName = fileName
                ' With no DisplayName attribute, the file name without its extension is used; for
                ' example, Tracking.dpr becomes "Tracking".
                DisplayName = If(x.@DisplayName, IO.Path.GetFileNameWithoutExtension(fileName))
                Return True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

        ''' <summary>The lines of the receipt as they print.</summary>
        Public Function GetLines(ByVal ReceiptID As Integer) As List(Of String)
            Dim lines As New List(Of String)
            ' Case-insensitive keys let [total] and [Total] in the layout find the same value.
            Dim header As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim items As New List(Of Dictionary(Of String, String))
            Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("", cn)
                cn.Open()
                cmd.CommandText = "SELECT Receipts.*, Users.FullName AS [User], CashDrawers.Name AS CashDrawer FROM (Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE ReceiptID = ?"
                cmd.Parameters.AddWithValue("?", ReceiptID)
                Using r = cmd.ExecuteReader()
                    If r.Read() Then
                        For i As Integer = 0 To r.FieldCount - 1
                            ' Appending "" turns DBNull into an empty string. When no receipt row
                            ' exists, the header stays empty apart from Total.
                            header(r.GetName(i)) = r(i) & ""
                        Next
                    End If
                End Using
                ' The command is reused with its ? parameter still bound to ReceiptID, so the
                ' second query needs no new parameter.
                cmd.CommandText = "SELECT ReceiptItems.*, Documents.DocNumber, Documents.Pages, Instruments.Name AS Instrument FROM (ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID) LEFT JOIN Instruments ON ReceiptItems.InstrumentID = Instruments.InstrumentID WHERE ReceiptItems.ReceiptID = ? ORDER BY ReceiptItems.SortOrder"
                Dim total As Decimal
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim item As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        For i As Integer = 0 To r.FieldCount - 1
                            item(r.GetName(i)) = r(i) & ""
                        Next
                        ' The item query must return a ChargeTotal column, or this lookup throws.
                        ' Val reads the leading number, so an empty value adds 0. The sum is taken
                        ' before the next line turns the value into currency text.
                        total += CDec(Val(item("ChargeTotal")))
                        item("ChargeTotal") = Format(Val(item("ChargeTotal")), "Currency")
                        items.Add(item)
                    End While
                End Using
                ' Total is set after all items are read, and it replaces any Receipts column that
                ' is also named Total.
                header("Total") = Format(total, "Currency")
            End Using
            ' Elements are handled in file order, and elements other than Line and ItemLine are
            ' skipped.
            For Each el In _layout.Elements
                If el.Name.LocalName = "ItemLine" Then
                    For Each item In items
                        ' Item values are filled first and header values second, so an item column
                        ' wins over a header column with the same name. An ItemLine yields no
                        ' lines when the receipt has no items.
                        lines.Add(Fill(Fill(el.Value, item), header))
                    Next
                ElseIf el.Name.LocalName = "Line" Then
                    lines.Add(Fill(el.Value, header))
                End If
            Next
            Return lines
        End Function

        Private Shared Function Fill(ByVal text As String, ByVal values As Dictionary(Of String, String)) As String
            ' A placeholder is any bracketed text without "]" inside. Keys with the "option:"
            ' prefix, which is 7 characters long, are read through GetOption: [option:abc] looks
            ' up "abc". Unknown keys stay as written, so a later Fill pass can still fill them.
            Return System.Text.RegularExpressions.Regex.Replace(text, "\[([^\]]+)\]",
                Function(m)
                    Dim key = m.Groups(1).Value
                    If key.StartsWith("option:", StringComparison.OrdinalIgnoreCase) Then Return GetOption(key.Substring(7))
                    Return If(values.ContainsKey(key), values(key), m.Value)
                End Function)
        End Function

        ''' <summary>Prints the receipt on the workstation's receipt printer; preview shows it first.</summary>
        Public Sub Print(ByVal ReceiptID As Integer, ByVal preview As Boolean)
            Dim lines = GetLines(ReceiptID)
            Dim printer As New PrinterDefinition
            printer.SetValue(GetOptionByWorkstation("receipt_printer"))
            ' A FontSize that is not a number gives 0 from Val and falls back to 9 below; "10.5"
            ' gives 10.5.
            Dim fontSize = CSng(Val(If(_layout.@FontSize, "9")))
            Dim fontName = If(_layout.@FontName, "Courier New")
            If fontSize <= 0 Then fontSize = 9
            Using pd As New PrintDocument
                pd.DocumentName = DisplayName
                ' An empty printer name keeps the PrintDocument's default printer.
                If printer.PrinterName <> "" Then pd.PrinterSettings.PrinterName = printer.PrinterName
                ' The lambda captures index, so each PrintPage call starts at the first line the
                ' previous page did not print.
                Dim index As Integer = 0
                AddHandler pd.PrintPage, Sub(s, e)
                                             Dim g = e.Graphics
                                             If Not pd.PrintController.IsPreview Then DrawInHundredths(g)
                                             Using font = PageFont(g, fontName, fontSize)
                                                 Dim y As Single = e.MarginBounds.Top
                                                 ' A line is drawn only if its full height fits above
                                                 ' the bottom margin. Margins from 100 to 1000 with a
                                                 ' 15-unit font give 60 lines per page.
                                                 While index < lines.Count AndAlso y + font.GetHeight(g) <= e.MarginBounds.Bottom
                                                     g.DrawString(lines(index), font, Brushes.Black, e.MarginBounds.Left, y)
                                                     y += font.GetHeight(g)
                                                     index += 1
                                                 End While
                                             End Using
                                             e.HasMorePages = index < lines.Count
                                         End Sub
                If preview Then
                    Using dlg As New PrintPreviewDialog With {.Document = pd}
                        dlg.ShowDialog()
                    End Using
                Else
                    ' StandardPrintController prints without the progress dialog that the default
                    ' controller shows.
                    pd.PrintController = New StandardPrintController
                    pd.Print()
                End If
            End Using
        End Sub
    End Class

End Namespace
