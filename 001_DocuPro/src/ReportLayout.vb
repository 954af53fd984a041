Imports DataDynamics.ActiveReports

''' <summary>
''' Builds the plain list reports and subreports that have no designer layout: a page header with
''' the county, the title, the print date and the criteria, column headings, one detail line of
''' bound fields and a "Page N of M" footer. Sizes are in inches.
''' </summary>
Friend Module ReportLayout

    Friend Const TextStyle As String = "font-family: Arial; font-size: 8pt"
    Friend Const HeadingStyle As String = "font-family: Arial; font-size: 8pt; font-weight: bold"

    Friend Function AddLabel(ByVal sec As Section, ByVal text As String, ByVal left As Single, ByVal top As Single, ByVal width As Single, Optional ByVal style As String = TextStyle, Optional ByVal height As Single = 0.18!) As Label
        Dim l As New Label With {.Name = "lbl" & sec.Controls.Count, .Text = text, .Left = left, .Top = top, .Width = width, .Height = height, .Style = style}
        sec.Controls.Add(l)
        Return l
    End Function

    Friend Function AddField(ByVal sec As Section, ByVal field As String, ByVal left As Single, ByVal top As Single, ByVal width As Single, Optional ByVal outputFormat As String = "", Optional ByVal style As String = TextStyle) As TextBox
        Dim t As New TextBox With {.Name = "txt" & field & sec.Controls.Count, .DataField = field, .OutputFormat = outputFormat, .Left = left, .Top = top, .Width = width, .Height = 0.18!, .Style = style, .CanGrow = True}
        sec.Controls.Add(t)
        Return t
    End Function

    Friend Function AddLine(ByVal sec As Section, ByVal top As Single, ByVal left As Single, ByVal right As Single) As Line
        Dim l As New Line With {.Name = "line" & sec.Controls.Count, .X1 = left, .X2 = right, .Y1 = top, .Y2 = top, .Left = left, .Top = top, .Width = right - left, .Height = 0}
        sec.Controls.Add(l)
        Return l
    End Function

    ''' <summary>The rows of a query (its tokens made SQL by SQLCompat); values are passed for the ? markers in order.</summary>
    Friend Function ReportTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return AdminDb.Table(SQLCompat(sql), values)
    End Function

End Module

''' <summary>
''' A report of one list: title block and column headings on each page (a subreport prints its
''' headings once, above its rows), a detail line per record and an optional group on one field.
''' </summary>
Public MustInherit Class SimpleListReport
    Inherits ActiveReport

    Public CriteriaString As String = ""
    Protected ReadOnly PageHeaderSection As PageHeader
    Protected ReadOnly Heading As Section
    Protected ReadOnly DetailSection As Detail
    Protected ReadOnly PageFooterSection As PageFooter
    Protected ReadOnly lblTitle As Label
    Private ReadOnly lblCounty As Label
    Private ReadOnly lblDate As Label
    Private ReadOnly lblCriteria As Label
    Private ReadOnly _isSubreport As Boolean
    Private _headingTop As Single

    ''' <summary>A report with its page header (title) and footer, or with isSubreport a subreport with a title line.</summary>
    Protected Sub New(ByVal title As String, ByVal width As Single, Optional ByVal isSubreport As Boolean = False)
        _isSubreport = isSubreport
        PrintWidth = width
        PageSettings.Margins.Left = 0.5! : PageSettings.Margins.Right = 0.5!
        PageSettings.Margins.Top = 0.5! : PageSettings.Margins.Bottom = 0.5!
        If width > 7.5! Then PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        DetailSection = New Detail With {.Name = "Detail", .Height = 0.2!}
        If isSubreport Then
            Dim gh As New GroupHeader With {.Name = "GroupHeader", .Height = 0.2!}
            Heading = gh
            lblTitle = AddLabel(gh, title, 0, 0, width, HeadingStyle)
            _headingTop = If(title = "", 0, 0.2!)
            Sections.Add(gh)
            Sections.Add(DetailSection)
        Else
            PageHeaderSection = New PageHeader With {.Name = "PageHeader", .Height = 1.0!}
            PageFooterSection = New PageFooter With {.Name = "PageFooter", .Height = 0.3!}
            Heading = PageHeaderSection
            lblCounty = AddLabel(PageHeaderSection, "", 0, 0, width, "font-family: Arial; font-size: 10pt; font-weight: bold; text-align: center")
            lblTitle = AddLabel(PageHeaderSection, title, 0, 0.2!, width, "font-family: Arial; font-size: 12pt; font-weight: bold; text-align: center", 0.25!)
            lblDate = AddLabel(PageHeaderSection, "", 0, 0.45!, width, "font-family: Arial; font-size: 8pt; text-align: center")
            lblCriteria = AddLabel(PageHeaderSection, "", 0, 0.62!, width, "font-family: Arial; font-size: 8pt; text-align: center")
            _headingTop = 0.8!
            AddLine(PageFooterSection, 0.02!, 0, width)
            Dim page = AddField(PageFooterSection, "", width - 1.5!, 0.05!, 0.5!, "", "font-family: Arial; font-size: 8pt; text-align: right")
            page.SummaryType = SummaryType.PageCount : page.SummaryRunning = SummaryRunning.All
            AddLabel(PageFooterSection, "of", width - 0.95!, 0.05!, 0.2!, "font-family: Arial; font-size: 8pt; text-align: center")
            Dim pages = AddField(PageFooterSection, "", width - 0.7!, 0.05!, 0.5!)
            pages.SummaryType = SummaryType.PageCount
            AddLabel(PageFooterSection, "Page", width - 1.95!, 0.05!, 0.4!, "font-family: Arial; font-size: 8pt; text-align: right")
            Sections.Add(PageHeaderSection)
            Sections.Add(DetailSection)
            Sections.Add(PageFooterSection)
        End If
        AddHandler ReportStart, AddressOf SimpleListReport_ReportStart
    End Sub

    Private Sub SimpleListReport_ReportStart(ByVal sender As Object, ByVal e As EventArgs)
        If _isSubreport Then Return
        lblCounty.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

    ''' <summary>Adds a heading and a bound field below it.</summary>
    Protected Function AddColumn(ByVal caption As String, ByVal field As String, ByVal left As Single, ByVal width As Single, Optional ByVal outputFormat As String = "", Optional ByVal alignRight As Boolean = False) As TextBox
        Dim align = If(alignRight, "; text-align: right", "")
        AddLabel(Heading, caption, left, _headingTop, width, HeadingStyle & align)
        Heading.Height = Math.Max(Heading.Height, _headingTop + 0.2!)
        Return AddField(DetailSection, field, left, 0, width, outputFormat, TextStyle & align)
    End Function

    ''' <summary>Starts a group on field, with a header line showing caption and its value.</summary>
    Protected Function AddGroup(ByVal field As String, ByVal caption As String) As GroupHeader
        Dim gh As New GroupHeader With {.Name = "Group" & field, .DataField = field, .Height = 0.22!}
        AddLabel(gh, caption, 0, 0.02!, 1.2!, HeadingStyle)
        AddField(gh, field, 1.2!, 0.02!, PrintWidth - 1.2!, "", HeadingStyle)
        Sections.Insert(Sections.IndexOf(DetailSection), gh)
        Dim gf As New GroupFooter With {.Name = "GroupFooter" & field, .Height = 0.05!}
        Sections.Insert(Sections.IndexOf(DetailSection) + 1, gf)
        Return gh
    End Function

    ''' <summary>A report footer line with a count of the records and optional totals.</summary>
    Protected Function AddTotal(ByVal caption As String, ByVal field As String, ByVal left As Single, ByVal width As Single, Optional ByVal outputFormat As String = "", Optional ByVal func As SummaryFunc = SummaryFunc.Sum) As TextBox
        Dim rf = Sections.OfType(Of ReportFooter)().FirstOrDefault()
        If rf Is Nothing Then
            rf = New ReportFooter With {.Name = "ReportFooter", .Height = 0.25!}
            AddLine(rf, 0.02!, 0, PrintWidth)
            Sections.Insert(Sections.IndexOf(DetailSection) + 1, rf)
        End If
        If caption <> "" Then AddLabel(rf, caption, Math.Max(0, left - 1.5!), 0.05!, 1.5!, HeadingStyle & "; text-align: right")
        Dim t = AddField(rf, field, left, 0.05!, width, outputFormat, HeadingStyle & "; text-align: right")
        t.SummaryType = SummaryType.GrandTotal
        t.SummaryFunc = func
        Return t
    End Function

End Class
