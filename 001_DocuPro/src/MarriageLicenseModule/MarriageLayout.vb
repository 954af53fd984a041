' DocuPro.CustomLayouts.MarriageLayout: prints a marriage license (or a blank application) on one
' page with System.Drawing.Printing: the office, county and title, the lines of the license layout,
' then the signature lines. Written from the calls in frmStartPage (PrintReport) and
' frmMarriageLicense. The layout is a file made in the marriage designer (frmLayoutDesigner,
' <resource_path>\Marriage\*.xml), named by the ml_license_layout option as a path or as a name in
' that folder; with none, DefaultLayout (also the designer's template for a new layout):
'   <MarriageLayout DisplayName="County License">
'     <Heading>Applicant 1</Heading>
'     <Field Label="Name">[Applicant1.FullName]</Field>
'     <Line>Married at [CeremonyCity] on [MarriageDate]</Line>
'   </MarriageLayout>
' A [Name] is a property of the license, [Applicant1.Name] and [Applicant2.Name] one of an
' applicant (also Age, FullAddress, Race, EndReason and Proof), [option:key] an option.
' The printer is the workstation's license printer option, else the default printer.
Imports System.Drawing.Printing
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Data

Namespace CustomLayouts

    Public Class MarriageLayout

        ''' <summary>The plain page; {0} and {1} take the applicants' parts.</summary>
        Private Const PageLayout As String =
            "<MarriageLayout>" & vbCrLf &
            "  <Field Label=""License Number"">[LicenseNumber]</Field>" & vbCrLf &
            "  <Field Label=""Application Date"">[ApplicationDate]</Field>" & vbCrLf &
            "  <Field Label=""Issue Date"">[IssueDate]</Field>" & vbCrLf &
            "  <Field Label=""Expires"">[ExpirationDate]</Field>" & vbCrLf & "{0}{1}" &
            "  <Heading>Ceremony</Heading>" & vbCrLf &
            "  <Field Label=""Date of Marriage"">[MarriageDate]</Field>" & vbCrLf &
            "  <Field Label=""City"">[CeremonyCity]</Field>" & vbCrLf &
            "  <Field Label=""County"">[CeremonyCounty]</Field>" & vbCrLf &
            "  <Field Label=""Officiant"">[OfficiantName]</Field>" & vbCrLf &
            "  <Field Label=""Title"">[OfficiantTitle]</Field>" & vbCrLf &
            "</MarriageLayout>"

        ''' <summary>One applicant's part of the plain page; {0} takes 1 or 2.</summary>
        Private Const ApplicantLayout As String =
            "  <Heading>Applicant {0}</Heading>" & vbCrLf &
            "  <Field Label=""Name"">[Applicant{0}.FullName]</Field>" & vbCrLf &
            "  <Field Label=""Last Name After Marriage"">[Applicant{0}.NewLastName]</Field>" & vbCrLf &
            "  <Field Label=""Date of Birth"">[Applicant{0}.BirthDate]</Field>" & vbCrLf &
            "  <Field Label=""Age"">[Applicant{0}.Age]</Field>" & vbCrLf &
            "  <Field Label=""Place of Birth"">[Applicant{0}.BirthPlace]</Field>" & vbCrLf &
            "  <Field Label=""Address"">[Applicant{0}.FullAddress]</Field>" & vbCrLf &
            "  <Field Label=""Race"">[Applicant{0}.Race]</Field>" & vbCrLf &
            "  <Field Label=""Previous Marriages"">[Applicant{0}.PreviousMarriages]</Field>" & vbCrLf &
            "  <Field Label=""Last Marriage Ended By"">[Applicant{0}.EndReason]</Field>" & vbCrLf &
            "  <Field Label=""Proof of Age / Identity"">[Applicant{0}.Proof] [Applicant{0}.ProofNumber]</Field>" & vbCrLf

        Public Shared ReadOnly DefaultLayout As String = String.Format(PageLayout, String.Format(ApplicantLayout, 1), String.Format(ApplicantLayout, 2))

        ''' <summary>True prints the labels with empty values (a form to fill in by hand).</summary>
        Public Property BlankForm As Boolean
        ''' <summary>The layout file named in the settings; empty or not a layout: DefaultLayout.</summary>
        Public Property LayoutName As String = ""
        ''' <summary>The printer; empty: the workstation's license printer option, else the default.</summary>
        Public Property PrinterName As String = ""
        Public Property Copies As Short = 1

        Private _license As Global.MarriageLicenseModule.Domain.MarriageLicense
        Private _layout As XElement = XElement.Parse(DefaultLayout)

        ''' <summary>Takes the layout the report request names (a file path, a layout name or nothing).</summary>
        Public Sub Load(ByVal adapter As Object)
            LayoutName = If(adapter Is Nothing, "", adapter.ToString)
            _layout = XElement.Parse(DefaultLayout)
            If LayoutName = "" Then Return
            Dim file = LayoutName
            Dim mode = frmLayoutDesigner.DesignerModeEnum.MarriageLicenseMode
            If Not IO.File.Exists(file) Then file = IO.Path.Combine(frmLayoutDesigner.LayoutFolder(mode), IO.Path.ChangeExtension(file, frmLayoutDesigner.LayoutExtension(mode)))
            Open(file)
        End Sub

        ''' <summary>False when the file is not a marriage license layout.</summary>
        Public Function Open(ByVal fileName As String) As Boolean
            Try
                Dim x = XElement.Load(fileName)
                If x.Name.LocalName <> "MarriageLayout" Then Return False
                _layout = x
                Return True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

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

        ''' <summary>The lines of the page as (label, value) pairs: a label with no value that
        ''' starts with "#" is a heading, an empty label a line of text.</summary>
        Public Function GetLines() As List(Of KeyValuePair(Of String, String))
            Dim values = GetValues()
            Dim lines As New List(Of KeyValuePair(Of String, String))
            For Each el In _layout.Elements
                Select Case el.Name.LocalName
                    Case "Heading" : lines.Add(New KeyValuePair(Of String, String)("#" & Fill(el.Value, values), ""))
                    Case "Field" : lines.Add(New KeyValuePair(Of String, String)(If(el.@Label, ""), Fill(el.Value, values).Trim))
                    Case "Line" : lines.Add(New KeyValuePair(Of String, String)("", Fill(el.Value, values)))
                End Select
            Next
            Return lines
        End Function

        ''' <summary>The values of the license's fields by name.</summary>
        Private Function GetValues() As Dictionary(Of String, String)
            Dim l = _license
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            AddValues(values, "", l)
            Dim n = 1
            For Each a In {l.Applicant1, l.Applicant2}
                Dim prefix = "Applicant" & n & "."
                AddValues(values, prefix, a)
                values(prefix & "Age") = If(a.AgeOn(If(l.ApplicationDate, Today)), "").ToString
                values(prefix & "FullAddress") = String.Join(", ", New String() {a.Address, a.City, Trim(a.State & " " & a.Zip)}.Where(Function(s) s <> ""))
                values(prefix & "Race") = LookupText(a.RaceId)
                values(prefix & "EndReason") = LookupText(a.EndReasonId)
                values(prefix & "Proof") = LookupText(a.ProofId)
                n += 1
            Next
            Return values
        End Function

        Private Shared Sub AddValues(ByVal values As Dictionary(Of String, String), ByVal prefix As String, ByVal item As Object)
            For Each p In item.GetType.GetProperties
                Dim v = p.GetValue(item, Nothing)
                values(prefix & p.Name) = If(TypeOf v Is Date, CDate(v).ToShortDateString, If(v, "").ToString)
            Next
        End Sub

        ''' <summary>Fills each [field] of the text; a blank form leaves all but the options empty.</summary>
        Private Function Fill(ByVal text As String, ByVal values As Dictionary(Of String, String)) As String
            Return System.Text.RegularExpressions.Regex.Replace(text, "\[([^\]]+)\]",
                Function(m)
                    Dim key = m.Groups(1).Value
                    If key.StartsWith("option:", StringComparison.OrdinalIgnoreCase) Then Return OfficeText(key.Substring(7))
                    If BlankForm Then Return ""
                    Return If(values.ContainsKey(key), values(key), m.Value)
                End Function)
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
            ' The page is laid out in hundredths of an inch.
            If Not DirectCast(sender, PrintDocument).PrintController.IsPreview Then DrawInHundredths(g)
            Dim m = e.MarginBounds
            Using titleFont = PageFont(g, "Arial", 16, FontStyle.Bold), headFont = PageFont(g, "Arial", 11, FontStyle.Bold),
                  labelFont = PageFont(g, "Arial", 9), valueFont = PageFont(g, "Arial", 10, FontStyle.Bold), pen As New Pen(Color.Black, 1)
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
                    ElseIf line.Key = "" Then
                        g.DrawString(line.Value, labelFont, Brushes.Black, m.Left, y + 2)
                        y += 22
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
