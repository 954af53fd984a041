' The continuous (roll paper) receipt that modMain.PrintSmallReceipt fills: header labels, one
' detail line per item bound to DocNumber, Instrument, Pages and Fees of its DataSource, and the
' totals. Print(printerName) and PrintDialog() run the report and print its pages.
Imports DataDynamics.ActiveReports

Public Class rptMyReceipt
    Inherits ActiveReport

    ''' <summary>
    ''' This holds one flag, ShowMarginsWarning, which defaults to True.
    ''' </summary>
    Public Class PrintingSystemSettings
        Public Property ShowMarginsWarning As Boolean = True
    End Class

    Public ReadOnly Property PrintingSystem As New PrintingSystemSettings
    ''' <summary>
    ''' Print and PrintDialog copy this value into Document.Name before printing.
    ''' </summary>
    Public Property Name As String = ""

    ''' <summary>
    ''' These labels are Friend so the code that fills the receipt can set their Text. They start
    ''' with no text.
    ''' </summary>
    Friend lblCounty, lblOffice, lblCountySeat, lblReceiptNumber, lblDateTime, lblCustomer, lblUser, lblDrawer, lblReprint As Label
    Friend lblTotalFees, lblAmountReceived, lblChange As Label

    Public Sub New()
        ' The paper is 3.2 wide, and 0.2 margins on each side leave the 2.8 print width that every
        ' label and row spans.
        PrintWidth = 2.8F
        PageSettings.PaperWidth = 3.2F
        PageSettings.PaperHeight = 11
        PageSettings.Margins.Left = 0.2F : PageSettings.Margins.Right = 0.2F
        PageSettings.Margins.Top = 0.2F : PageSettings.Margins.Bottom = 0.2F
        Dim header = Sections.Add(SectionType.ReportHeader, "ReportHeader1")
        Const bold As String = "text-align: center; font-weight: bold"
        lblCounty = NewLabel(header, "lblCounty", 0, 0, 2.8F, bold)
        lblOffice = NewLabel(header, "lblOffice", 0, 0.2F, 2.8F, bold)
        lblCountySeat = NewLabel(header, "lblCountySeat", 0, 0.4F, 2.8F, "text-align: center")
        ' The header lines step by 0.2, with an extra 0.1 gap after the office block. lblReprint
        ' ends at 1.9, inside the 2.0 header height.
        lblReceiptNumber = NewLabel(header, "lblReceiptNumber", 0, 0.7F, 2.8F, "font-weight: bold")
        lblDateTime = NewLabel(header, "lblDateTime", 0, 0.9F, 2.8F, "")
        lblCustomer = NewLabel(header, "lblCustomer", 0, 1.1F, 2.8F, "")
        lblUser = NewLabel(header, "lblUser", 0, 1.3F, 2.8F, "")
        lblDrawer = NewLabel(header, "lblDrawer", 0, 1.5F, 2.8F, "")
        lblReprint = NewLabel(header, "lblReprint", 0, 1.7F, 2.8F, "font-weight: bold")
        header.Height = 2.0F

        Dim detail = Sections.Add(SectionType.Detail, "Detail1")
        ' Each item takes two 0.2 lines: DocNumber and Fees on the first, and Instrument (indented
        ' 0.1) and Pages on the second.
        detail.Height = 0.4F
        detail.Controls.Add(New TextBox With {.Name = "txtDocNumber", .DataField = "DocNumber", .Left = 0, .Top = 0, .Width = 1.7F, .Height = 0.2F})
        detail.Controls.Add(New TextBox With {.Name = "txtFees", .DataField = "Fees", .Left = 1.8F, .Top = 0, .Width = 1.0F, .Height = 0.2F, .Style = "text-align: right"})
        detail.Controls.Add(New TextBox With {.Name = "txtInstrument", .DataField = "Instrument", .Left = 0.1F, .Top = 0.2F, .Width = 1.7F, .Height = 0.2F})
        detail.Controls.Add(New TextBox With {.Name = "txtPages", .DataField = "Pages", .Left = 1.8F, .Top = 0.2F, .Width = 1.0F, .Height = 0.2F, .Style = "text-align: right"})

        Dim footer = Sections.Add(SectionType.ReportFooter, "ReportFooter1")
        NewLabel(footer, "lblTotalFeesCaption", 0, 0.1F, 1.6F, "font-weight: bold").Text = "Total Fees:"
        NewLabel(footer, "lblAmountReceivedCaption", 0, 0.3F, 1.6F, "font-weight: bold").Text = "Amount Received:"
        NewLabel(footer, "lblChangeCaption", 0, 0.5F, 1.6F, "font-weight: bold").Text = "Change:"
        ' The value labels run from 1.6 to 2.8, right-aligned beside the captions, and the caller
        ' sets their text.
        lblTotalFees = NewLabel(footer, "lblTotalFees", 1.6F, 0.1F, 1.2F, "text-align: right")
        lblAmountReceived = NewLabel(footer, "lblAmountReceived", 1.6F, 0.3F, 1.2F, "text-align: right")
        lblChange = NewLabel(footer, "lblChange", 1.6F, 0.5F, 1.2F, "text-align: right")
        footer.Height = 0.9F
    End Sub

    ''' <summary>
    ''' Every label is 0.2 high. The label is returned so the caller can keep it in a field or set
    ''' its Text.
    ''' </summary>
    Private Shared Function NewLabel(ByVal section As Section, ByVal name As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal style As String) As Label
        Dim l As New Label With {.Name = name, .Left = x, .Top = y, .Width = w, .Height = 0.2F, .Style = style}
        section.Controls.Add(l)
        Return l
    End Function

    ''' <summary>Runs the report and prints it on the named printer.</summary>
    Public Sub Print(ByVal printerName As String)
        ' Run renders the pages into Document. It must come before Document's name, printer or
        ' Print are used.
        Run()
        Document.Name = Name
        Document.Printer.PrinterName = printerName
        ' False for both arguments prints without the print and status dialogs. PrintDialog passes
        ' True for both.
        Document.Print(False, False)
    End Sub

    ''' <summary>Runs the report and prints it on the printer the user picks.</summary>
    Public Sub PrintDialog()
        Run()
        Document.Name = Name
        Document.Print(True, True)
    End Sub
End Class
