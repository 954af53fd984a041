' DocuPro.CustomLayouts.MarriageLayout: prints a marriage license (or a blank application) on one
' page with System.Drawing.Printing: the office, the license number and dates, both applicants and
' the ceremony part the officiant fills in. Written from the calls in frmStartPage (PrintReport)
' and frmMarriageLicense. The printer is the workstation's license printer option, else the
' default printer.
Imports System.Drawing.Printing
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Data

Namespace CustomLayouts

    Public Class MarriageLayout

        ''' <summary>True prints the labels with empty values (a form to fill in by hand).</summary>
        Public Property BlankForm As Boolean
        ''' <summary>The layout file named in the settings; this layout draws the same page for
        ''' any file.</summary>
        Public Property LayoutName As String = ""
        ''' <summary>The printer; empty: the workstation's license printer option, else the default.</summary>
        Public Property PrinterName As String = ""
        Public Property Copies As Short = 1

        Private _license As Global.MarriageLicenseModule.Domain.MarriageLicense

        ''' <summary>Takes the layout the report request names (a file name or nothing).</summary>
        Public Sub Load(ByVal adapter As Object)
            LayoutName = If(adapter Is Nothing, "", adapter.ToString)
        End Sub

        ''' <summary>The page as a PrintDocument (for a preview or a print).</summary>
        Public Function CreateDocument(ByVal license As Global.MarriageLicenseModule.Domain.MarriageLicense) As PrintDocument
            _license = If(license, New Global.MarriageLicenseModule.Domain.MarriageLicense With {.ApplicationDate = Nothing})
            Dim doc As New PrintDocument
            doc.DocumentName = If(BlankForm OrElse String.IsNullOrEmpty(_license.LicenseNumber), "Marriage License Application", "Marriage License " & _license.LicenseNumber)
            Dim printer = PrinterName
            If printer = "" Then
                Try
                    printer = Global.DocuPro.modMain.GetOptionByWorkstation(PrinterOptionKeys.Keys(LicenseReportType.License))
                Catch
                    printer = ""
                End Try
                ' A stored printer definition keeps the name before its first "|".
                printer = If(printer, "").Split("|"c)(0)
            End If
            If printer <> "" Then doc.PrinterSettings.PrinterName = printer
            doc.PrinterSettings.Copies = Copies
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Public Sub Print(ByVal license As Global.MarriageLicenseModule.Domain.MarriageLicense, ByVal preview As Boolean)
            Using doc = CreateDocument(license)
                If preview Then
                    Using dlg As New PrintPreviewDialog With {.Document = doc, .Width = 800, .Height = 900}
                        dlg.ShowDialog()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

        ''' <summary>The lines of the page as (label, value) pairs; a label with no value that
        ''' starts with "#" is a heading.</summary>
        Public Function GetLines() As List(Of KeyValuePair(Of String, String))
            Dim l = _license
            Dim lines As New List(Of KeyValuePair(Of String, String))
            Dim add = Sub(label As String, value As String) lines.Add(New KeyValuePair(Of String, String)(label, If(BlankForm, "", If(value, ""))))
            Dim fmt = Function(d As Date?) If(d.HasValue, d.Value.ToShortDateString, "")
            add("License Number", l.LicenseNumber)
            add("Application Date", fmt(l.ApplicationDate))
            add("Issue Date", fmt(l.IssueDate))
            add("Expires", fmt(l.ExpirationDate))
            Dim n = 1
            For Each a In {l.Applicant1, l.Applicant2}
                lines.Add(New KeyValuePair(Of String, String)("#Applicant " & n, ""))
                add("Name", a.FullName)
                add("Last Name After Marriage", a.NewLastName)
                add("Date of Birth", fmt(a.BirthDate))
                add("Age", If(a.AgeOn(If(l.ApplicationDate, Today)), "").ToString)
                add("Place of Birth", a.BirthPlace)
                add("Address", String.Join(", ", New String() {a.Address, a.City, Trim(a.State & " " & a.Zip)}.Where(Function(s) s <> "")))
                add("Race", LookupText(a.RaceId))
                add("Previous Marriages", a.PreviousMarriages.ToString)
                add("Last Marriage Ended By", LookupText(a.EndReasonId))
                add("Proof of Age / Identity", Trim(LookupText(a.ProofId) & " " & a.ProofNumber))
                n += 1
            Next
            lines.Add(New KeyValuePair(Of String, String)("#Ceremony", ""))
            add("Date of Marriage", fmt(l.MarriageDate))
            add("City", l.CeremonyCity)
            add("County", l.CeremonyCounty)
            add("Officiant", l.OfficiantName)
            add("Title", l.OfficiantTitle)
            Return lines
        End Function

        Private Function LookupText(ByVal id As Integer) As String
            If BlankForm OrElse id <= 0 Then Return ""
            Try
                Return MarriageDataFactory.GetLookupDescription(id)
            Catch
                Return ""
            End Try
        End Function

        Private Function OfficeText(ByVal key As String) As String
            Try
                Return Global.DocuPro.modMain.GetOption(key)
            Catch
                Return ""
            End Try
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g = e.Graphics
            Dim m = e.MarginBounds
            Using titleFont As New Font("Arial", 16, FontStyle.Bold), headFont As New Font("Arial", 11, FontStyle.Bold),
                  labelFont As New Font("Arial", 9), valueFont As New Font("Arial", 10, FontStyle.Bold), pen As New Pen(Color.Black, 1)
                Dim y As Single = m.Top
                Dim center As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim office = OfficeText("office_name")
                Dim county = OfficeText("county_name")
                If office <> "" Then
                    g.DrawString(office, headFont, Brushes.Black, New RectangleF(m.Left, y, m.Width, 20), center)
                    y += 20
                End If
                If county <> "" Then
                    g.DrawString(county & " County", labelFont, Brushes.Black, New RectangleF(m.Left, y, m.Width, 18), center)
                    y += 18
                End If
                g.DrawString(If(BlankForm, "Application for Marriage License", "Marriage License"), titleFont, Brushes.Black, New RectangleF(m.Left, y, m.Width, 30), center)
                y += 40
                Dim labelWidth As Single = 190
                For Each line In GetLines()
                    If line.Key.StartsWith("#") Then
                        y += 8
                        g.DrawString(line.Key.Substring(1), headFont, Brushes.Black, m.Left, y)
                        y += 20
                        g.DrawLine(pen, m.Left, y, m.Right, y)
                        y += 4
                    Else
                        g.DrawString(line.Key, labelFont, Brushes.Black, m.Left, y + 2)
                        g.DrawString(line.Value, valueFont, Brushes.Black, m.Left + labelWidth, y)
                        g.DrawLine(Pens.Gray, m.Left + labelWidth, y + 17, m.Right, y + 17)
                        y += 22
                    End If
                Next
                y += 30
                g.DrawLine(pen, m.Left, y, m.Left + 250, y)
                g.DrawLine(pen, m.Right - 250, y, m.Right, y)
                g.DrawString("Signature of Officiant", labelFont, Brushes.Black, m.Left, y + 2)
                g.DrawString(If(BlankForm, "Signature of Applicants", "Clerk"), labelFont, Brushes.Black, m.Right - 250, y + 2)
            End Using
            e.HasMorePages = False
        End Sub

    End Class

End Namespace
