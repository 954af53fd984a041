''' <summary>
''' Groups on ePackageID, so rows of one package must arrive adjacent. The subtotals restart at each
''' package.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptePackageDocumentDetails
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Report overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing branch does no work of its own, so all disposal happens in the base call
        ' below.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the ActiveReports Designer
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    'Required by the ActiveReports Designer
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    'Required by the ActiveReports Designer
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptePackageDocumentDetails))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.lblDeedTax = New DataDynamics.ActiveReports.Label
        Me.lblMortgageTax = New DataDynamics.ActiveReports.Label
        Me.lblRecordingFees = New DataDynamics.ActiveReports.Label
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.txtRecordingFees = New DataDynamics.ActiveReports.TextBox
        Me.txtDeedTax = New DataDynamics.ActiveReports.TextBox
        Me.txtMortgageTax = New DataDynamics.ActiveReports.TextBox
        Me.txtTrustTax = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.lblTrustTax = New DataDynamics.ActiveReports.Label
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.txtSubtotalRecordingFees = New DataDynamics.ActiveReports.TextBox
        Me.txtSubtotalMortgageTax = New DataDynamics.ActiveReports.TextBox
        Me.txtSubtotalDeedTax = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.txtSubtotalTrustTax = New DataDynamics.ActiveReports.TextBox
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.001000032!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label3
        '
        Me.Label3.Height = 0.1979167!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.395!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label3.Text = "Record Date/Time"
        Me.Label3.Top = 0.08400001!
        Me.Label3.Width = 1.271!
        '
        'lblDeedTax
        '
        Me.lblDeedTax.Height = 0.282!
        Me.lblDeedTax.HyperLink = Nothing
        Me.lblDeedTax.Left = 6.51!
        Me.lblDeedTax.Name = "lblDeedTax"
        Me.lblDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblDeedTax.Text = "Deed Tax"
        Me.lblDeedTax.Top = 0!
        Me.lblDeedTax.Width = 0.4899998!
        '
        'lblMortgageTax
        '
        Me.lblMortgageTax.Height = 0.282!
        Me.lblMortgageTax.HyperLink = Nothing
        Me.lblMortgageTax.Left = 5.655!
        Me.lblMortgageTax.Name = "lblMortgageTax"
        Me.lblMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblMortgageTax.Text = "Mortgage Tax"
        Me.lblMortgageTax.Top = 0!
        Me.lblMortgageTax.Width = 0.6249995!
        '
        'lblRecordingFees
        '
        Me.lblRecordingFees.Height = 0.281!
        Me.lblRecordingFees.HyperLink = Nothing
        Me.lblRecordingFees.Left = 4.865!
        Me.lblRecordingFees.Name = "lblRecordingFees"
        Me.lblRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblRecordingFees.Text = "Recording Fees"
        Me.lblRecordingFees.Top = 0.001!
        Me.lblRecordingFees.Width = 0.7089996!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1979167!
        Me.TextBox2.Left = 1.053!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.TextBox2.Text = "Type"
        Me.TextBox2.Top = 0.08400001!
        Me.TextBox2.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.1979167!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label2.Text = "Document #"
        Me.Label2.Top = 0.08400001!
        Me.Label2.Width = 1.0!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.txtRecordingFees, Me.txtDeedTax, Me.txtMortgageTax, Me.txtTrustTax})
        Me.Detail1.Height = 0.198!
        Me.Detail1.Name = "Detail1"
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "DocNumber"
        Me.TextBox3.Height = 0.1979167!
        Me.TextBox3.Left = 0!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 1.0!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "InstrumentType"
        Me.TextBox4.Height = 0.1979167!
        Me.TextBox4.Left = 1.053!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 2.281!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "RecordDateTime"
        Me.TextBox5.Height = 0.1979167!
        Me.TextBox5.Left = 3.395!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 1.271!
        '
        'txtRecordingFees
        '
        Me.txtRecordingFees.DataField = "RecordingFees"
        Me.txtRecordingFees.Height = 0.198!
        Me.txtRecordingFees.Left = 4.855!
        Me.txtRecordingFees.Name = "txtRecordingFees"
        Me.txtRecordingFees.OutputFormat = resources.GetString("txtRecordingFees.OutputFormat")
        Me.txtRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtRecordingFees.Text = Nothing
        Me.txtRecordingFees.Top = 0!
        Me.txtRecordingFees.Width = 0.7189994!
        '
        'txtDeedTax
        '
        Me.txtDeedTax.DataField = "DeedTax"
        Me.txtDeedTax.Height = 0.198!
        Me.txtDeedTax.Left = 6.332!
        Me.txtDeedTax.Name = "txtDeedTax"
        Me.txtDeedTax.OutputFormat = resources.GetString("txtDeedTax.OutputFormat")
        Me.txtDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtDeedTax.Text = Nothing
        Me.txtDeedTax.Top = 0!
        Me.txtDeedTax.Width = 0.6459994!
        '
        'txtMortgageTax
        '
        Me.txtMortgageTax.DataField = "MortgageTax"
        Me.txtMortgageTax.Height = 0.1979167!
        Me.txtMortgageTax.Left = 5.574!
        Me.txtMortgageTax.Name = "txtMortgageTax"
        Me.txtMortgageTax.OutputFormat = resources.GetString("txtMortgageTax.OutputFormat")
        Me.txtMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtMortgageTax.Text = Nothing
        Me.txtMortgageTax.Top = 0!
        Me.txtMortgageTax.Width = 0.7060003!
        '
        'txtTrustTax
        '
        Me.txtTrustTax.DataField = "TrustTax"
        Me.txtTrustTax.Height = 0.1979167!
        Me.txtTrustTax.Left = 6.415!
        Me.txtTrustTax.Name = "txtTrustTax"
        Me.txtTrustTax.OutputFormat = resources.GetString("txtTrustTax.OutputFormat")
        Me.txtTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTrustTax.Text = Nothing
        Me.txtTrustTax.Top = 0!
        Me.txtTrustTax.Width = 0.585!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblDeedTax, Me.TextBox2, Me.Label3, Me.lblRecordingFees, Me.lblMortgageTax, Me.Label2, Me.Line2, Me.lblTrustTax})
        Me.GroupHeader1.DataField = "ePackageID"
        Me.GroupHeader1.Height = 0.282!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.282!
        Me.Line2.Visible = False
        Me.Line2.Width = 7.031!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 7.031!
        Me.Line2.Y1 = 0.282!
        Me.Line2.Y2 = 0.282!
        '
        'lblTrustTax
        '
        Me.lblTrustTax.Height = 0.282!
        Me.lblTrustTax.HyperLink = Nothing
        Me.lblTrustTax.Left = 6.415!
        Me.lblTrustTax.Name = "lblTrustTax"
        Me.lblTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblTrustTax.Text = "Public Trust Tax"
        Me.lblTrustTax.Top = 0!
        Me.lblTrustTax.Width = 0.5849996!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.txtSubtotalRecordingFees, Me.txtSubtotalMortgageTax, Me.txtSubtotalDeedTax, Me.Line1, Me.txtSubtotalTrustTax})
        Me.GroupFooter1.Height = 0.198!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1979167!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.666!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label1.Text = "Sub Total:"
        Me.Label1.Top = 0!
        Me.Label1.Visible = False
        Me.Label1.Width = 1.0!
        '
        'txtSubtotalRecordingFees
        '
        Me.txtSubtotalRecordingFees.DataField = "RecordingFees"
        Me.txtSubtotalRecordingFees.Height = 0.198!
        Me.txtSubtotalRecordingFees.Left = 4.855!
        Me.txtSubtotalRecordingFees.Name = "txtSubtotalRecordingFees"
        Me.txtSubtotalRecordingFees.OutputFormat = resources.GetString("txtSubtotalRecordingFees.OutputFormat")
        Me.txtSubtotalRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalRecordingFees.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalRecordingFees.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.txtSubtotalRecordingFees.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtSubtotalRecordingFees.Text = Nothing
        Me.txtSubtotalRecordingFees.Top = 0!
        Me.txtSubtotalRecordingFees.Width = 0.7189994!
        '
        'txtSubtotalMortgageTax
        '
        Me.txtSubtotalMortgageTax.DataField = "MortgageTax"
        Me.txtSubtotalMortgageTax.Height = 0.198!
        Me.txtSubtotalMortgageTax.Left = 5.574!
        Me.txtSubtotalMortgageTax.Name = "txtSubtotalMortgageTax"
        Me.txtSubtotalMortgageTax.OutputFormat = resources.GetString("txtSubtotalMortgageTax.OutputFormat")
        Me.txtSubtotalMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalMortgageTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalMortgageTax.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.txtSubtotalMortgageTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtSubtotalMortgageTax.Text = Nothing
        Me.txtSubtotalMortgageTax.Top = 0!
        Me.txtSubtotalMortgageTax.Width = 0.7059994!
        '
        'txtSubtotalDeedTax
        '
        Me.txtSubtotalDeedTax.DataField = "DeedTax"
        Me.txtSubtotalDeedTax.Height = 0.1979167!
        Me.txtSubtotalDeedTax.Left = 6.332!
        Me.txtSubtotalDeedTax.Name = "txtSubtotalDeedTax"
        Me.txtSubtotalDeedTax.OutputFormat = resources.GetString("txtSubtotalDeedTax.OutputFormat")
        Me.txtSubtotalDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalDeedTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalDeedTax.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.txtSubtotalDeedTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtSubtotalDeedTax.Text = Nothing
        Me.txtSubtotalDeedTax.Top = 0!
        Me.txtSubtotalDeedTax.Width = 0.6460004!
        '
        'Line1
        '
        Me.Line1.Height = 0.0001666732!
        Me.Line1.Left = 4.803!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 2.196833!
        Me.Line1.X1 = 4.803!
        Me.Line1.X2 = 6.999833!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0.0001666732!
        '
        'txtSubtotalTrustTax
        '
        Me.txtSubtotalTrustTax.DataField = "TrustTax"
        Me.txtSubtotalTrustTax.Height = 0.1979167!
        Me.txtSubtotalTrustTax.Left = 6.332!
        Me.txtSubtotalTrustTax.Name = "txtSubtotalTrustTax"
        Me.txtSubtotalTrustTax.OutputFormat = resources.GetString("txtSubtotalTrustTax.OutputFormat")
        Me.txtSubtotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalTrustTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalTrustTax.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.txtSubtotalTrustTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtSubtotalTrustTax.Text = Nothing
        Me.txtSubtotalTrustTax.Top = 0!
        Me.txtSubtotalTrustTax.Width = 0.6679997!
        '
        'rptePackageDocumentDetails
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.031!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' These three detail boxes bind to DocNumber, InstrumentType and RecordDateTime. TextBox5 has
    ''' no designer format, because ReportStart supplies it.
    ''' </summary>
    Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The detail tax boxes are bound to their fields whatever the layout, and ReportStart only
    ''' changes which of them are visible.
    ''' </summary>
    Private WithEvents txtRecordingFees As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtDeedTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtMortgageTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents lblDeedTax As DataDynamics.ActiveReports.Label
    Private WithEvents lblMortgageTax As DataDynamics.ActiveReports.Label
    Private WithEvents lblRecordingFees As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' This is a TextBox holding the fixed header text "Type" rather than a bound field.
    ''' </summary>
    Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' The subtotal boxes name this section by the string "GroupHeader1" in SummaryGroup, so
    ''' renaming it without updating them detaches the subtotals from the package grouping.
    ''' </summary>
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    ''' <summary>
    ''' The designer hides this label, and ReportStart never changes it, so the footer shows totals
    ''' without a caption.
    ''' </summary>
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Each subtotal binds the same field as its detail column, and SummaryRunning.Group resets the
    ''' sum at every new ePackageID.
    ''' </summary>
    Private WithEvents txtSubtotalRecordingFees As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSubtotalMortgageTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSubtotalDeedTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' The trust tax column overlaps the deed tax column (6.415 against 6.332), which works because
    ''' every ReportStart branch shows at most one of the two.
    ''' </summary>
    Private WithEvents txtTrustTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblTrustTax As DataDynamics.ActiveReports.Label
    Private WithEvents txtSubtotalTrustTax As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Sets the time format and the tax columns once, before any rows print.
    ''' </summary>
    Private Sub rptePackageDocumentDetails_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim bUseLongTime As Boolean = GetOption("use_long_time_format") = "yes"
        ' Only the exact value "yes" adds seconds, as in 2:07:09 PM rather than 2:07 PM.
        If bUseLongTime = True Then TextBox5.OutputFormat = "M/d/yyyy h:mm:ss tt" Else TextBox5.OutputFormat = "M/d/yyyy h:mm tt"

        ' Works only as a sub-report of rptePackageDocuments. Any other parent throws
        ' InvalidCastException, and with no parent the flag read below throws
        ' NullReferenceException.
        Dim RptParent As rptePackageDocuments = CType(Me.ParentReport, rptePackageDocuments)

        ' Trust tax takes precedence, so if both flags are set, mortgage and deed tax stay hidden.
        If RptParent.bShowTrustTax Then
            ' Label, detail box and subtotal are switched as a set, so the header, the rows and
            ' the footer always show the same columns.
            lblTrustTax.Visible = True
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False
            txtTrustTax.Visible = True
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False
            txtSubtotalTrustTax.Visible = True
            txtSubtotalMortgageTax.Visible = False
            txtSubtotalDeedTax.Visible = False
            ' Recording fees move right into the space freed by the hidden tax columns. Each label
            ' stays 0.01 in right of its text box, and the subtotal box must keep the detail box's
            ' Left so the columns line up.
            lblRecordingFees.Left = 5.615
            ' For example, 5.605 plus the 0.719 width ends at 6.324, just left of the trust column
            ' at 6.415.
            txtRecordingFees.Left = 5.605
            txtSubtotalRecordingFees.Left = 5.605
        ElseIf RptParent.bShowMortgageTax Then
            ' Every branch sets all nine visibilities and all three Left values, so the result
            ' never depends on what the designer left in place.
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = True
            lblDeedTax.Visible = True
            txtTrustTax.Visible = False
            txtMortgageTax.Visible = True
            txtDeedTax.Visible = True
            txtSubtotalTrustTax.Visible = False
            txtSubtotalMortgageTax.Visible = True
            txtSubtotalDeedTax.Visible = True
            lblRecordingFees.Left = 4.865
            ' These are the designer positions: 4.855 plus 0.719 ends at 5.574, exactly where the
            ' mortgage tax column begins.
            txtRecordingFees.Left = 4.855
            txtSubtotalRecordingFees.Left = 4.855
        Else 'if not mortgage tax or trust tax
            ' With neither parent flag set, every tax column and its subtotal is hidden, and only
            ' recording fees remain.
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False
            txtTrustTax.Visible = False
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False
            txtSubtotalTrustTax.Visible = False
            txtSubtotalMortgageTax.Visible = False
            txtSubtotalDeedTax.Visible = False
            ' With only fees shown, 6.269 plus the 0.719 width ends near 6.99, flush with the
            ' 7.031 print width.
            lblRecordingFees.Left = 6.279
            txtRecordingFees.Left = 6.269
            txtSubtotalRecordingFees.Left = 6.269
        End If
    End Sub
End Class
