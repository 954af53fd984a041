<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptePackageFeesAndTaxes
    Inherits DataDynamics.ActiveReports.ActiveReport

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptePackageFeesAndTaxes))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Label5 = New DataDynamics.ActiveReports.Label()
        Me.lblCriteria = New DataDynamics.ActiveReports.Label()
        Me.lblCountyName = New DataDynamics.ActiveReports.Label()
        Me.lblDate = New DataDynamics.ActiveReports.Label()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.txtRecordingFees = New DataDynamics.ActiveReports.TextBox()
        Me.txtMortgageTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtDeedTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtSubmitter = New DataDynamics.ActiveReports.TextBox()
        Me.txtPackageNumber = New DataDynamics.ActiveReports.TextBox()
        Me.txtDate = New DataDynamics.ActiveReports.TextBox()
        Me.txtReceiptNumber = New DataDynamics.ActiveReports.TextBox()
        Me.txtTrustTax = New DataDynamics.ActiveReports.TextBox()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox()
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox()
        Me.txtPage = New DataDynamics.ActiveReports.TextBox()
        Me.Picture = New DataDynamics.ActiveReports.Picture()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        Me.txtGrandTotalDeedTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtGrandTotalMortgageTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtGrandTotalRecordingFees = New DataDynamics.ActiveReports.TextBox()
        Me.Label7 = New DataDynamics.ActiveReports.Label()
        Me.Line2 = New DataDynamics.ActiveReports.Line()
        Me.txtGrandTotalTrustTax = New DataDynamics.ActiveReports.TextBox()
        Me.GroupHeader2 = New DataDynamics.ActiveReports.GroupHeader()
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.lblRecFees = New DataDynamics.ActiveReports.Label()
        Me.lblMortgageTax = New DataDynamics.ActiveReports.Label()
        Me.lblDeedTax = New DataDynamics.ActiveReports.Label()
        Me.Label8 = New DataDynamics.ActiveReports.Label()
        Me.txtVendor = New DataDynamics.ActiveReports.TextBox()
        Me.Label9 = New DataDynamics.ActiveReports.Label()
        Me.Label10 = New DataDynamics.ActiveReports.Label()
        Me.Label6 = New DataDynamics.ActiveReports.Label()
        Me.lblTrustTax = New DataDynamics.ActiveReports.Label()
        Me.GroupFooter2 = New DataDynamics.ActiveReports.GroupFooter()
        Me.VendorTotalTextBox = New DataDynamics.ActiveReports.TextBox()
        Me.txtTotalDeedTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtTotalMortgageTax = New DataDynamics.ActiveReports.TextBox()
        Me.txtTotalRecordingFees = New DataDynamics.ActiveReports.TextBox()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.txtTotalTrustTax = New DataDynamics.ActiveReports.TextBox()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubmitter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackageNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReceiptNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRecFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVendor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorTotalTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label5, Me.lblCriteria, Me.lblCountyName, Me.lblDate})
        Me.PageHeader1.Height = 0.396!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "eRecording Fees Summary"
        Me.Label5.Top = 0!
        Me.Label5.Width = 3.0625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.187!
        Me.lblCriteria.Width = 4.406!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.875!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.5625!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtRecordingFees, Me.txtMortgageTax, Me.txtDeedTax, Me.txtSubmitter, Me.txtPackageNumber, Me.txtDate, Me.txtReceiptNumber, Me.txtTrustTax})
        Me.Detail1.Height = 0.2083334!
        Me.Detail1.Name = "Detail1"
        '
        'txtRecordingFees
        '
        Me.txtRecordingFees.DataField = "RecordingFees"
        Me.txtRecordingFees.Height = 0.1875!
        Me.txtRecordingFees.Left = 5.384!
        Me.txtRecordingFees.Name = "txtRecordingFees"
        Me.txtRecordingFees.OutputFormat = resources.GetString("txtRecordingFees.OutputFormat")
        Me.txtRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtRecordingFees.Text = Nothing
        Me.txtRecordingFees.Top = 0!
        Me.txtRecordingFees.Width = 0.72925!
        '
        'txtMortgageTax
        '
        Me.txtMortgageTax.DataField = "MortgageTax"
        Me.txtMortgageTax.Height = 0.188!
        Me.txtMortgageTax.Left = 6.167!
        Me.txtMortgageTax.Name = "txtMortgageTax"
        Me.txtMortgageTax.OutputFormat = resources.GetString("txtMortgageTax.OutputFormat")
        Me.txtMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtMortgageTax.Text = Nothing
        Me.txtMortgageTax.Top = 0!
        Me.txtMortgageTax.Width = 0.6230001!
        '
        'txtDeedTax
        '
        Me.txtDeedTax.DataField = "DeedTax"
        Me.txtDeedTax.Height = 0.188!
        Me.txtDeedTax.Left = 6.79!
        Me.txtDeedTax.Name = "txtDeedTax"
        Me.txtDeedTax.OutputFormat = resources.GetString("txtDeedTax.OutputFormat")
        Me.txtDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtDeedTax.Text = Nothing
        Me.txtDeedTax.Top = 0!
        Me.txtDeedTax.Width = 0.5939989!
        '
        'txtSubmitter
        '
        Me.txtSubmitter.DataField = "SubmitterName"
        Me.txtSubmitter.Height = 0.1875!
        Me.txtSubmitter.Left = 1.781!
        Me.txtSubmitter.Name = "txtSubmitter"
        Me.txtSubmitter.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.txtSubmitter.Text = Nothing
        Me.txtSubmitter.Top = 0!
        Me.txtSubmitter.Width = 1.698!
        '
        'txtPackageNumber
        '
        Me.txtPackageNumber.DataField = "PackageNumber"
        Me.txtPackageNumber.Height = 0.187!
        Me.txtPackageNumber.Left = 3.53!
        Me.txtPackageNumber.Name = "txtPackageNumber"
        Me.txtPackageNumber.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.txtPackageNumber.Text = Nothing
        Me.txtPackageNumber.Top = 0!
        Me.txtPackageNumber.Width = 1.802!
        '
        'txtDate
        '
        Me.txtDate.DataField = "ReceiptDateTime"
        Me.txtDate.Height = 0.1875!
        Me.txtDate.Left = 0.854!
        Me.txtDate.Name = "txtDate"
        Me.txtDate.OutputFormat = resources.GetString("txtDate.OutputFormat")
        Me.txtDate.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtDate.Text = Nothing
        Me.txtDate.Top = 0!
        Me.txtDate.Width = 0.854!
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.DataField = "ReceiptNumber"
        Me.txtReceiptNumber.Height = 0.187!
        Me.txtReceiptNumber.Left = 0!
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.txtReceiptNumber.Text = Nothing
        Me.txtReceiptNumber.Top = 0!
        Me.txtReceiptNumber.Width = 1.052!
        '
        'txtTrustTax
        '
        Me.txtTrustTax.DataField = "TrustTax"
        Me.txtTrustTax.Height = 0.187!
        Me.txtTrustTax.Left = 6.905!
        Me.txtTrustTax.Name = "txtTrustTax"
        Me.txtTrustTax.OutputFormat = resources.GetString("txtTrustTax.OutputFormat")
        Me.txtTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTrustTax.Text = Nothing
        Me.txtTrustTax.Top = 0!
        Me.txtTrustTax.Width = 0.5319996!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPageCount, Me.txtPage, Me.Picture})
        Me.PageFooter1.Height = 0.542!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.HyperLink = Nothing
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.02083333!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtGrandTotalDeedTax, Me.txtGrandTotalMortgageTax, Me.txtGrandTotalRecordingFees, Me.Label7, Me.Line2, Me.txtGrandTotalTrustTax})
        Me.GroupFooter1.Height = 0.2501667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtGrandTotalDeedTax
        '
        Me.txtGrandTotalDeedTax.DataField = "DeedTax"
        Me.txtGrandTotalDeedTax.Height = 0.2291667!
        Me.txtGrandTotalDeedTax.Left = 6.79!
        Me.txtGrandTotalDeedTax.Name = "txtGrandTotalDeedTax"
        Me.txtGrandTotalDeedTax.OutputFormat = resources.GetString("txtGrandTotalDeedTax.OutputFormat")
        Me.txtGrandTotalDeedTax.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalDeedTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalDeedTax.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.txtGrandTotalDeedTax.Text = Nothing
        Me.txtGrandTotalDeedTax.Top = 0!
        Me.txtGrandTotalDeedTax.Width = 0.6465826!
        '
        'txtGrandTotalMortgageTax
        '
        Me.txtGrandTotalMortgageTax.DataField = "MortgageTax"
        Me.txtGrandTotalMortgageTax.Height = 0.2291667!
        Me.txtGrandTotalMortgageTax.Left = 6.167!
        Me.txtGrandTotalMortgageTax.Name = "txtGrandTotalMortgageTax"
        Me.txtGrandTotalMortgageTax.OutputFormat = resources.GetString("txtGrandTotalMortgageTax.OutputFormat")
        Me.txtGrandTotalMortgageTax.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalMortgageTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalMortgageTax.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.txtGrandTotalMortgageTax.Text = Nothing
        Me.txtGrandTotalMortgageTax.Top = 0!
        Me.txtGrandTotalMortgageTax.Width = 0.6230831!
        '
        'txtGrandTotalRecordingFees
        '
        Me.txtGrandTotalRecordingFees.DataField = "RecordingFees"
        Me.txtGrandTotalRecordingFees.Height = 0.2291667!
        Me.txtGrandTotalRecordingFees.Left = 5.384!
        Me.txtGrandTotalRecordingFees.Name = "txtGrandTotalRecordingFees"
        Me.txtGrandTotalRecordingFees.OutputFormat = resources.GetString("txtGrandTotalRecordingFees.OutputFormat")
        Me.txtGrandTotalRecordingFees.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalRecordingFees.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalRecordingFees.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.txtGrandTotalRecordingFees.Text = Nothing
        Me.txtGrandTotalRecordingFees.Top = 0!
        Me.txtGrandTotalRecordingFees.Width = 0.7294168!
        '
        'Label7
        '
        Me.Label7.Height = 0.2291667!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 2.63!
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New DataDynamics.ActiveReports.PaddingEx(CType(2, Short), CType(0, Short), CType(2, Short), CType(2, Short))
        Me.Label7.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold; text-align: right"
        Me.Label7.Text = "Grand Total:"
        Me.Label7.Top = 0!
        Me.Label7.Width = 2.702!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 5.384!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 2.053!
        Me.Line2.X1 = 5.384!
        Me.Line2.X2 = 7.437!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0!
        '
        'txtGrandTotalTrustTax
        '
        Me.txtGrandTotalTrustTax.DataField = "TrustTax"
        Me.txtGrandTotalTrustTax.Height = 0.229!
        Me.txtGrandTotalTrustTax.Left = 6.812!
        Me.txtGrandTotalTrustTax.Name = "txtGrandTotalTrustTax"
        Me.txtGrandTotalTrustTax.OutputFormat = resources.GetString("txtGrandTotalTrustTax.OutputFormat")
        Me.txtGrandTotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtGrandTotalTrustTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalTrustTax.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.txtGrandTotalTrustTax.Text = Nothing
        Me.txtGrandTotalTrustTax.Top = 0!
        Me.txtGrandTotalTrustTax.Width = 0.6249995!
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.lblRecFees, Me.lblMortgageTax, Me.lblDeedTax, Me.Label8, Me.txtVendor, Me.Label9, Me.Label10, Me.Label6, Me.lblTrustTax})
        Me.GroupHeader2.DataField = "VendorName"
        Me.GroupHeader2.Height = 0.5839167!
        Me.GroupHeader2.Name = "GroupHeader2"
        Me.GroupHeader2.RepeatStyle = DataDynamics.ActiveReports.RepeatStyle.OnPage
        '
        'Label1
        '
        Me.Label1.Height = 0.186!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.781!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label1.Text = "Submitter"
        Me.Label1.Top = 0.376!
        Me.Label1.Width = 0.76!
        '
        'lblRecFees
        '
        Me.lblRecFees.Height = 0.3006667!
        Me.lblRecFees.HyperLink = Nothing
        Me.lblRecFees.Left = 5.384!
        Me.lblRecFees.Name = "lblRecFees"
        Me.lblRecFees.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblRecFees.Text = "Recording Fees"
        Me.lblRecFees.Top = 0.252!
        Me.lblRecFees.Width = 0.7290001!
        '
        'lblMortgageTax
        '
        Me.lblMortgageTax.Height = 0.30125!
        Me.lblMortgageTax.HyperLink = Nothing
        Me.lblMortgageTax.Left = 6.167!
        Me.lblMortgageTax.Name = "lblMortgageTax"
        Me.lblMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblMortgageTax.Text = "Mortgage Tax"
        Me.lblMortgageTax.Top = 0.251!
        Me.lblMortgageTax.Width = 0.6229997!
        '
        'lblDeedTax
        '
        Me.lblDeedTax.Height = 0.30025!
        Me.lblDeedTax.HyperLink = Nothing
        Me.lblDeedTax.Left = 6.905!
        Me.lblDeedTax.Name = "lblDeedTax"
        Me.lblDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblDeedTax.Text = "Deed Tax"
        Me.lblDeedTax.Top = 0.251!
        Me.lblDeedTax.Width = 0.5309172!
        '
        'Label8
        '
        Me.Label8.Height = 0.177!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label8.Text = "Vendor:"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.604!
        '
        'txtVendor
        '
        Me.txtVendor.DataField = "VendorName"
        Me.txtVendor.Height = 0.1666667!
        Me.txtVendor.Left = 0.604!
        Me.txtVendor.Name = "txtVendor"
        Me.txtVendor.Style = "font-family: Tahoma; font-size: 9.75pt"
        Me.txtVendor.Text = Nothing
        Me.txtVendor.Top = 0!
        Me.txtVendor.Width = 3.167!
        '
        'Label9
        '
        Me.Label9.Height = 0.186!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 3.541!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label9.Text = "Package #"
        Me.Label9.Top = 0.376!
        Me.Label9.Width = 0.8650001!
        '
        'Label10
        '
        Me.Label10.Height = 0.186!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.876!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label10.Text = "Receipt Date"
        Me.Label10.Top = 0.376!
        Me.Label10.Width = 0.832!
        '
        'Label6
        '
        Me.Label6.Height = 0.186!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label6.Text = "Receipt #"
        Me.Label6.Top = 0.376!
        Me.Label6.Width = 0.719!
        '
        'lblTrustTax
        '
        Me.lblTrustTax.Height = 0.302!
        Me.lblTrustTax.HyperLink = Nothing
        Me.lblTrustTax.Left = 6.812!
        Me.lblTrustTax.Name = "lblTrustTax"
        Me.lblTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblTrustTax.Text = "Public Trust Tax"
        Me.lblTrustTax.Top = 0.251!
        Me.lblTrustTax.Width = 0.625!
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.VendorTotalTextBox, Me.txtTotalDeedTax, Me.txtTotalMortgageTax, Me.txtTotalRecordingFees, Me.Line1, Me.txtTotalTrustTax})
        Me.GroupFooter2.Height = 0.2291667!
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'VendorTotalTextBox
        '
        Me.VendorTotalTextBox.DataField = "VendorName"
        Me.VendorTotalTextBox.Height = 0.219!
        Me.VendorTotalTextBox.Left = 2.63!
        Me.VendorTotalTextBox.Name = "VendorTotalTextBox"
        Me.VendorTotalTextBox.Padding = New DataDynamics.ActiveReports.PaddingEx(CType(2, Short), CType(2, Short), CType(2, Short), CType(2, Short))
        Me.VendorTotalTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.VendorTotalTextBox.Text = Nothing
        Me.VendorTotalTextBox.Top = 0!
        Me.VendorTotalTextBox.Width = 2.702!
        '
        'txtTotalDeedTax
        '
        Me.txtTotalDeedTax.DataField = "DeedTax"
        Me.txtTotalDeedTax.Height = 0.21875!
        Me.txtTotalDeedTax.Left = 6.79!
        Me.txtTotalDeedTax.Name = "txtTotalDeedTax"
        Me.txtTotalDeedTax.OutputFormat = resources.GetString("txtTotalDeedTax.OutputFormat")
        Me.txtTotalDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalDeedTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalDeedTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtTotalDeedTax.Text = Nothing
        Me.txtTotalDeedTax.Top = 0!
        Me.txtTotalDeedTax.Width = 0.6461654!
        '
        'txtTotalMortgageTax
        '
        Me.txtTotalMortgageTax.DataField = "MortgageTax"
        Me.txtTotalMortgageTax.Height = 0.2291667!
        Me.txtTotalMortgageTax.Left = 6.167!
        Me.txtTotalMortgageTax.Name = "txtTotalMortgageTax"
        Me.txtTotalMortgageTax.OutputFormat = resources.GetString("txtTotalMortgageTax.OutputFormat")
        Me.txtTotalMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalMortgageTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalMortgageTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtTotalMortgageTax.Text = Nothing
        Me.txtTotalMortgageTax.Top = 0!
        Me.txtTotalMortgageTax.Width = 0.6230001!
        '
        'txtTotalRecordingFees
        '
        Me.txtTotalRecordingFees.DataField = "RecordingFees"
        Me.txtTotalRecordingFees.Height = 0.21875!
        Me.txtTotalRecordingFees.Left = 5.384!
        Me.txtTotalRecordingFees.Name = "txtTotalRecordingFees"
        Me.txtTotalRecordingFees.OutputFormat = resources.GetString("txtTotalRecordingFees.OutputFormat")
        Me.txtTotalRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalRecordingFees.SummaryGroup = "GroupHeader2"
        Me.txtTotalRecordingFees.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtTotalRecordingFees.Text = Nothing
        Me.txtTotalRecordingFees.Top = 0!
        Me.txtTotalRecordingFees.Width = 0.72925!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 5.384!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 2.053!
        Me.Line1.X1 = 5.384!
        Me.Line1.X2 = 7.437!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'txtTotalTrustTax
        '
        Me.txtTotalTrustTax.DataField = "TrustTax"
        Me.txtTotalTrustTax.Height = 0.219!
        Me.txtTotalTrustTax.Left = 6.812!
        Me.txtTotalTrustTax.Name = "txtTotalTrustTax"
        Me.txtTotalTrustTax.OutputFormat = resources.GetString("txtTotalTrustTax.OutputFormat")
        Me.txtTotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalTrustTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalTrustTax.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.txtTotalTrustTax.Text = Nothing
        Me.txtTotalTrustTax.Top = 0!
        Me.txtTotalTrustTax.Width = 0.6249995!
        '
        'rptePackageFeesAndTaxes
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal" & _
                    "; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubmitter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackageNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReceiptNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRecFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVendor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorTotalTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Private WithEvents lblDate As DataDynamics.ActiveReports.Label
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents txtRecordingFees As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtMortgageTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtDeedTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGrandTotalDeedTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGrandTotalMortgageTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGrandTotalRecordingFees As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents txtSubmitter As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblRecFees As DataDynamics.ActiveReports.Label
    Private WithEvents lblMortgageTax As DataDynamics.ActiveReports.Label
    Private WithEvents lblDeedTax As DataDynamics.ActiveReports.Label
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents txtTotalDeedTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtTotalMortgageTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtTotalRecordingFees As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents txtVendor As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPackageNumber As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtDate As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label9 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents txtReceiptNumber As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents txtTrustTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGrandTotalTrustTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblTrustTax As DataDynamics.ActiveReports.Label
    Private WithEvents txtTotalTrustTax As DataDynamics.ActiveReports.TextBox
    Private WithEvents VendorTotalTextBox As DataDynamics.ActiveReports.TextBox
End Class
