'DDAR110
#Region "DDAR Help"
'Property	Description	Property	Description
'BackColor	background color	Border	object border
'ColumnLayout	prints multiple column report	ColumnLayout.ColumnCount	number of columns
'ControlName	specifies field to display data	DataField	data source field name
'DataSource	stores data for the report	Detail	the primary section for printing data
'Fields	user defined fields for data calculation	FixedSize	fixed height/width of section in twips
'Format	format event	GroupHeader	section appearing at top of grouping
'GroupFooter	section appearing at bottom of grouping	Header	header section for the report
'Height	height of the section in twips	Interval	ruler increments in twips
'Left	position from the left edge of the page	Name	object name
'NavigationBar	the vertical strip on the left of the viewer	NewPage	specifies if new page printed before section
'NewPage.Conditional	conditionally allow a new page	NewPage.None	do not page break
'NewPage.After	page break after the section	NewPage.Before	page break before the section
'NewPage.Before And After	page breaks before and after the section	PageNumberDisplayFormat	format string for all page fields
'PageSetup	sets internal report options	Detail.Pages	all items printed on one page
'Page Width	width of the printing area	Scripts	collection of ReportScript objects
'Sections	collection of Section objects	SelectionOrder	tab navigation order
'StyleSheet	styles for the section	Tag	stores extra information for a control
'Text	string to initialize a bound field	Top	distance from the top edge of the page
'Value	assign values to unbound fields	Visible	enable / disable section
'Width	width of the object	
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptIndexByGrantorLglSize
    Inherits DataDynamics.ActiveReports.ActiveReport

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Active Reports Designer
	Private components As System.ComponentModel.IContainer
	
	'NOTE: The following procedure is required by the ActiveReport Designer
	'It can be modified using the ActiveReport Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptIndexByGrantorLglSize))
		Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
		Me.lblDate = New DataDynamics.ActiveReports.Label
		Me.Label14 = New DataDynamics.ActiveReports.Label
		Me.Label13 = New DataDynamics.ActiveReports.Label
		Me.Label12 = New DataDynamics.ActiveReports.Label
		Me.Label15 = New DataDynamics.ActiveReports.Label
		Me.Label10 = New DataDynamics.ActiveReports.Label
		Me.Label11 = New DataDynamics.ActiveReports.Label
		Me.PageReportLabel = New DataDynamics.ActiveReports.Label
		Me.Label8 = New DataDynamics.ActiveReports.Label
		Me.BookReportLabel = New DataDynamics.ActiveReports.Label
		Me.Label6 = New DataDynamics.ActiveReports.Label
		Me.Label5 = New DataDynamics.ActiveReports.Label
		Me.Label4 = New DataDynamics.ActiveReports.Label
		Me.Label3 = New DataDynamics.ActiveReports.Label
		Me.Label2 = New DataDynamics.ActiveReports.Label
		Me.Label1 = New DataDynamics.ActiveReports.Label
		Me.lblCriteria = New DataDynamics.ActiveReports.Label
		Me.Line = New DataDynamics.ActiveReports.Line
		Me.Label = New DataDynamics.ActiveReports.Label
		Me.lblCountyName = New DataDynamics.ActiveReports.Label
		Me.Line2 = New DataDynamics.ActiveReports.Line
		Me.lblVol = New DataDynamics.ActiveReports.Label
		Me.lblBlank = New DataDynamics.ActiveReports.Label
		Me.Detail1 = New DataDynamics.ActiveReports.Detail
		Me.lblCollateral = New DataDynamics.ActiveReports.Label
		Me.subRelateFrom = New DataDynamics.ActiveReports.SubReport
		Me.txtCollateral = New DataDynamics.ActiveReports.TextBox
		Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox10 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
		Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
		Me.SubGrantees = New DataDynamics.ActiveReports.SubReport
		Me.txtPartyID = New DataDynamics.ActiveReports.TextBox
		Me.Line1 = New DataDynamics.ActiveReports.Line
		Me.txtGrantor = New DataDynamics.ActiveReports.TextBox
		Me.subGrantors = New DataDynamics.ActiveReports.SubReport
		Me.subRelateTo = New DataDynamics.ActiveReports.SubReport
		Me.txtDocID = New DataDynamics.ActiveReports.TextBox
		Me.pbDuplex = New DataDynamics.ActiveReports.PageBreak
		Me.subLegals = New DataDynamics.ActiveReports.SubReport
		Me.txtVol = New DataDynamics.ActiveReports.TextBox
		Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
		Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
		Me.txtPage = New DataDynamics.ActiveReports.TextBox
		Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
		Me.txtLetter = New DataDynamics.ActiveReports.TextBox
		Me.Picture = New DataDynamics.ActiveReports.Picture
		Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
		Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
		CType(Me.lblDate,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label14,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label13,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label12,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label15,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label10,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label11,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.PageReportLabel,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label8,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.BookReportLabel,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label6,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label5,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label4,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label3,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label2,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label1,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.lblCriteria,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Label,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.lblCountyName,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.lblVol,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.lblBlank,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.lblCollateral,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtCollateral,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox11,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox9,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox10,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox8,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox6,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox7,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtPartyID,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtGrantor,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtDocID,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtVol,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtPageOf,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtPage,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtPageCount,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.txtLetter,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.Picture,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me,System.ComponentModel.ISupportInitialize).BeginInit
		'
		'PageHeader1
		'
		Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblDate, Me.Label14, Me.Label13, Me.Label12, Me.Label15, Me.Label10, Me.Label11, Me.PageReportLabel, Me.Label8, Me.BookReportLabel, Me.Label6, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1, Me.lblCriteria, Me.Line, Me.Label, Me.lblCountyName, Me.Line2, Me.lblVol})
		Me.PageHeader1.Height = 0.9583333!
		Me.PageHeader1.Name = "PageHeader1"
		'
		'lblDate
		'
		Me.lblDate.Height = 0.2!
		Me.lblDate.HyperLink = Nothing
		Me.lblDate.Left = 10.375!
		Me.lblDate.Name = "lblDate"
		Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
		Me.lblDate.Text = ""
		Me.lblDate.Top = 0.25!
		Me.lblDate.Width = 2.5625!
		'
		'Label14
		'
		Me.Label14.Height = 0.1875!
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 12.625!
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label14.Text = "Page"
		Me.Label14.Top = 0.75!
		Me.Label14.Visible = false
		Me.Label14.Width = 0.3125!
		'
		'Label13
		'
		Me.Label13.Height = 0.1875!
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 12!
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label13.Text = "Book"
		Me.Label13.Top = 0.75!
		Me.Label13.Visible = false
		Me.Label13.Width = 0.5!
		'
		'Label12
		'
		Me.Label12.Height = 0.1875!
		Me.Label12.HyperLink = Nothing
		Me.Label12.Left = 11.8125!
		Me.Label12.Name = "Label12"
		Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label12.Text = "Released By"
		Me.Label12.Top = 0.5625!
		Me.Label12.Width = 0.875!
		'
		'Label15
		'
		Me.Label15.Height = 0.1875!
		Me.Label15.HyperLink = Nothing
		Me.Label15.Left = 11.25!
		Me.Label15.Name = "Label15"
		Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label15.Text = "Related"
		Me.Label15.Top = 0.75!
		Me.Label15.Visible = false
		Me.Label15.Width = 0.5!
		'
		'Label10
		'
		Me.Label10.Height = 0.1875!
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 11!
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label10.Text = "DocDate"
		Me.Label10.Top = 0.563!
		Me.Label10.Width = 0.75!
		'
		'Label11
		'
		Me.Label11.Height = 0.1875!
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 8.688!
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label11.Text = "RecDateTime"
		Me.Label11.Top = 0.75!
		Me.Label11.Width = 1!
		'
		'PageReportLabel
		'
		Me.PageReportLabel.Height = 0.1875!
		Me.PageReportLabel.HyperLink = Nothing
		Me.PageReportLabel.Left = 9.915001!
		Me.PageReportLabel.Name = "PageReportLabel"
		Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.PageReportLabel.Text = "Page"
		Me.PageReportLabel.Top = 0.562!
		Me.PageReportLabel.Width = 0.9579992!
		'
		'Label8
		'
		Me.Label8.Height = 0.1875!
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 7.688!
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label8.Text = "Consideration"
		Me.Label8.Top = 0.75!
		Me.Label8.Width = 0.875!
		'
		'BookReportLabel
		'
		Me.BookReportLabel.Height = 0.1875!
		Me.BookReportLabel.HyperLink = Nothing
		Me.BookReportLabel.Left = 8.771001!
		Me.BookReportLabel.Name = "BookReportLabel"
		Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.BookReportLabel.Text = "Book"
		Me.BookReportLabel.Top = 0.565!
		Me.BookReportLabel.Width = 0.9789991!
		'
		'Label6
		'
		Me.Label6.Height = 0.1875!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 6.6875!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label6.Text = "FileNo"
		Me.Label6.Top = 0.75!
		Me.Label6.Width = 0.6875!
		'
		'Label5
		'
		Me.Label5.Height = 0.1875!
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 6.374!
		Me.Label5.Name = "Label5"
		Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label5.Text = "Doc #"
		Me.Label5.Top = 0.564!
		Me.Label5.Width = 0.625!
		'
		'Label4
		'
		Me.Label4.Height = 0.1875!
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 4.375!
		Me.Label4.Name = "Label4"
		Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label4.Text = "Description"
		Me.Label4.Top = 0.75!
		Me.Label4.Width = 0.875!
		'
		'Label3
		'
		Me.Label3.Height = 0.1875!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 4.187!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label3.Text = "Type"
		Me.Label3.Top = 0.564!
		Me.Label3.Width = 0.6875!
		'
		'Label2
		'
		Me.Label2.Height = 0.2!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 2.375!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label2.Text = "Grantee"
		Me.Label2.Top = 0.75!
		Me.Label2.Width = 1.375!
		'
		'Label1
		'
		Me.Label1.Height = 0.1875!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0.0625!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.Label1.Text = "Grantor"
		Me.Label1.Top = 0.75!
		Me.Label1.Width = 1.25!
		'
		'lblCriteria
		'
		Me.lblCriteria.Height = 0.2!
		Me.lblCriteria.HyperLink = Nothing
		Me.lblCriteria.Left = 0.0625!
		Me.lblCriteria.Name = "lblCriteria"
		Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
		Me.lblCriteria.Text = ""
		Me.lblCriteria.Top = 0.25!
		Me.lblCriteria.Width = 7.1875!
		'
		'Line
		'
		Me.Line.Height = 0!
		Me.Line.Left = 0!
		Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
		Me.Line.LineWeight = 4!
		Me.Line.Name = "Line"
		Me.Line.Top = 0.5!
		Me.Line.Width = 12.9375!
		Me.Line.X1 = 0!
		Me.Line.X2 = 12.9375!
		Me.Line.Y1 = 0.5!
		Me.Line.Y2 = 0.5!
		'
		'Label
		'
		Me.Label.Height = 0.3125!
		Me.Label.HyperLink = Nothing
		Me.Label.Left = 0.0625!
		Me.Label.Name = "Label"
		Me.Label.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
		Me.Label.Text = "Index Report By Grantor"
		Me.Label.Top = 0!
		Me.Label.Width = 2.5625!
		'
		'lblCountyName
		'
		Me.lblCountyName.Height = 0.2!
		Me.lblCountyName.HyperLink = Nothing
		Me.lblCountyName.Left = 10.375!
		Me.lblCountyName.Name = "lblCountyName"
		Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" &
			"-char-set: 0"
		Me.lblCountyName.Text = "County Name"
		Me.lblCountyName.Top = 0.0625!
		Me.lblCountyName.Width = 2.5625!
		'
		'Line2
		'
		Me.Line2.Height = 0!
		Me.Line2.Left = 0.06!
		Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
		Me.Line2.LineWeight = 1!
		Me.Line2.Name = "Line2"
		Me.Line2.Top = 0.95!
		Me.Line2.Width = 12.8775!
		Me.Line2.X1 = 0.06!
		Me.Line2.X2 = 12.9375!
		Me.Line2.Y1 = 0.95!
		Me.Line2.Y2 = 0.95!
		'
		'lblVol
		'
		Me.lblVol.Height = 0.188!
		Me.lblVol.HyperLink = Nothing
		Me.lblVol.Left = 7.438!
		Me.lblVol.Name = "lblVol"
		Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.lblVol.Text = "Volume"
		Me.lblVol.Top = 0.564!
		Me.lblVol.Width = 1.041!
		'
		'lblBlank
		'
		Me.lblBlank.Height = 0.05250001!
		Me.lblBlank.HyperLink = Nothing
		Me.lblBlank.Left = 3.479!
		Me.lblBlank.Name = "lblBlank"
		Me.lblBlank.Style = "color: Transparent; font-family: Tahoma; font-size: 8.25pt; font-weight: normal; t"& _ 
			"ext-align: center; vertical-align: middle; ddo-char-set: 0"
		Me.lblBlank.Text = "The next group of records begins on the following page."
		Me.lblBlank.Top = 0!
		Me.lblBlank.Width = 5!
		'
		'Detail1
		'
		Me.Detail1.CanShrink = true
		Me.Detail1.ColumnSpacing = 0!
		Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblCollateral, Me.subRelateFrom, Me.txtCollateral, Me.TextBox11, Me.TextBox9, Me.TextBox10, Me.TextBox8, Me.TextBox6, Me.TextBox7, Me.TextBox5, Me.TextBox4, Me.TextBox3, Me.TextBox2, Me.SubGrantees, Me.txtPartyID, Me.Line1, Me.txtGrantor, Me.subGrantors, Me.subRelateTo, Me.txtDocID, Me.pbDuplex, Me.subLegals, Me.txtVol})
		Me.Detail1.Height = 0.8541667!
		Me.Detail1.Name = "Detail1"
		'
		'lblCollateral
		'
		Me.lblCollateral.Height = 0.1875!
		Me.lblCollateral.HyperLink = Nothing
		Me.lblCollateral.Left = 0.124!
		Me.lblCollateral.Name = "lblCollateral"
		Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
		Me.lblCollateral.Text = "Collateral Info:"
		Me.lblCollateral.Top = 0.632!
		Me.lblCollateral.Width = 0.9375!
		'
		'subRelateFrom
		'
		Me.subRelateFrom.CloseBorder = false
		Me.subRelateFrom.Height = 0.063!
		Me.subRelateFrom.Left = 6.874!
		Me.subRelateFrom.Name = "subRelateFrom"
		Me.subRelateFrom.Report = Nothing
		Me.subRelateFrom.Top = 0.41!
		Me.subRelateFrom.Width = 6.063!
		'
		'txtCollateral
		'
		Me.txtCollateral.DataField = "Collateral"
		Me.txtCollateral.Height = 0.1875!
		Me.txtCollateral.Left = 1.062!
		Me.txtCollateral.Name = "txtCollateral"
		Me.txtCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.txtCollateral.Text = Nothing
		Me.txtCollateral.Top = 0.632!
		Me.txtCollateral.Width = 11.875!
		'
		'TextBox11
		'
		Me.TextBox11.DataField = "ReleasedBy"
		Me.TextBox11.Height = 0.1875!
		Me.TextBox11.Left = 11.812!
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox11.Text = "RelsdBy"
		Me.TextBox11.Top = 0.01!
		Me.TextBox11.Width = 1.125!
		'
		'TextBox9
		'
		Me.TextBox9.DataField = "DocumentDate"
		Me.TextBox9.Height = 0.1875!
		Me.TextBox9.Left = 11!
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
		Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox9.Text = "DocDate"
		Me.TextBox9.Top = 0.01!
		Me.TextBox9.Width = 0.75!
		'
		'TextBox10
		'
		Me.TextBox10.DataField = "RecordDateTime"
		Me.TextBox10.Height = 0.1875!
		Me.TextBox10.Left = 8.687!
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
		Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox10.Text = "RecDateTime"
		Me.TextBox10.Top = 0.198!
		Me.TextBox10.Width = 1.5!
		'
		'TextBox8
		'
		Me.TextBox8.DataField = "Page"
		Me.TextBox8.Height = 0.1875!
		Me.TextBox8.Left = 9.915001!
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox8.Text = "8888888888"
		Me.TextBox8.Top = 0!
		Me.TextBox8.Width = 0.8649998!
		'
		'TextBox6
		'
		Me.TextBox6.DataField = "Book"
		Me.TextBox6.Height = 0.1875!
		Me.TextBox6.Left = 8.771001!
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox6.Text = "8888888888"
		Me.TextBox6.Top = 0!
		Me.TextBox6.Width = 0.9169998!
		'
		'TextBox7
		'
		Me.TextBox7.DataField = "Consideration"
		Me.TextBox7.Height = 0.1875!
		Me.TextBox7.Left = 7.687!
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
		Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox7.Text = "Consideration"
		Me.TextBox7.Top = 0.198!
		Me.TextBox7.Width = 0.9375!
		'
		'TextBox5
		'
		Me.TextBox5.DataField = "FileNumber"
		Me.TextBox5.Height = 0.1875!
		Me.TextBox5.Left = 6.687!
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox5.Text = "FileNumber"
		Me.TextBox5.Top = 0.198!
		Me.TextBox5.Width = 0.875!
		'
		'TextBox4
		'
		Me.TextBox4.DataField = "DocNumber"
		Me.TextBox4.Height = 0.1875!
		Me.TextBox4.Left = 6.374!
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.TextBox4.Text = "DocNumber"
		Me.TextBox4.Top = 0!
		Me.TextBox4.Width = 0.9375!
		'
		'TextBox3
		'
		Me.TextBox3.DataField = "UCCDesc"
		Me.TextBox3.Height = 0.1875!
		Me.TextBox3.Left = 4.375!
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
		Me.TextBox3.Text = "Description"
		Me.TextBox3.Top = 0.198!
		Me.TextBox3.Width = 2.0625!
		'
		'TextBox2
		'
		Me.TextBox2.DataField = "Type"
		Me.TextBox2.Height = 0.1875!
		Me.TextBox2.Left = 4.187!
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
		Me.TextBox2.Text = "Type"
		Me.TextBox2.Top = 0.01!
		Me.TextBox2.Width = 2.125!
		'
		'SubGrantees
		'
		Me.SubGrantees.CloseBorder = false
		Me.SubGrantees.Height = 0.1875!
		Me.SubGrantees.Left = 2.375!
		Me.SubGrantees.Name = "SubGrantees"
		Me.SubGrantees.Report = Nothing
		Me.SubGrantees.ReportName = "rptSubParty"
		Me.SubGrantees.Top = 0.01!
		Me.SubGrantees.Width = 1.8125!
		'
		'txtPartyID
		'
		Me.txtPartyID.DataField = "PartyID"
		Me.txtPartyID.Height = 0.1875!
		Me.txtPartyID.Left = 2.1875!
		Me.txtPartyID.Name = "txtPartyID"
		Me.txtPartyID.Style = "ddo-char-set: 0"
		Me.txtPartyID.Text = "TextBox"
		Me.txtPartyID.Top = 0.125!
		Me.txtPartyID.Visible = false
		Me.txtPartyID.Width = 0.125!
		'
		'Line1
		'
		Me.Line1.Height = 0!
		Me.Line1.Left = 0.0625!
		Me.Line1.LineWeight = 1!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 0!
		Me.Line1.Visible = false
		Me.Line1.Width = 12.875!
		Me.Line1.X1 = 0.0625!
		Me.Line1.X2 = 12.9375!
		Me.Line1.Y1 = 0!
		Me.Line1.Y2 = 0!
		'
		'txtGrantor
		'
		Me.txtGrantor.DataField = "Grantor"
		Me.txtGrantor.Height = 0.1875!
		Me.txtGrantor.Left = 0.062!
		Me.txtGrantor.Name = "txtGrantor"
		Me.txtGrantor.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
		Me.txtGrantor.Text = "Grantor"
		Me.txtGrantor.Top = 0.01!
		Me.txtGrantor.Width = 2.0625!
		'
		'subGrantors
		'
		Me.subGrantors.CloseBorder = false
		Me.subGrantors.Height = 0.1875!
		Me.subGrantors.Left = 0.062!
		Me.subGrantors.Name = "subGrantors"
		Me.subGrantors.Report = Nothing
		Me.subGrantors.ReportName = "rptSubParty"
		Me.subGrantors.Top = 0.165!
		Me.subGrantors.Width = 2.0625!
		'
		'subRelateTo
		'
		Me.subRelateTo.CloseBorder = false
		Me.subRelateTo.Height = 0.063!
		Me.subRelateTo.Left = 0.124!
		Me.subRelateTo.Name = "subRelateTo"
		Me.subRelateTo.Report = Nothing
		Me.subRelateTo.Top = 0.41!
		Me.subRelateTo.Width = 6!
		'
		'txtDocID
		'
		Me.txtDocID.DataField = "DocID"
		Me.txtDocID.Height = 0.125!
		Me.txtDocID.Left = 2.1875!
		Me.txtDocID.Name = "txtDocID"
		Me.txtDocID.Style = "ddo-char-set: 0"
		Me.txtDocID.Text = "TextBox"
		Me.txtDocID.Top = 0!
		Me.txtDocID.Visible = false
		Me.txtDocID.Width = 0.125!
		'
		'pbDuplex
		'
		Me.pbDuplex.Height = 0.03125!
		Me.pbDuplex.Left = 0!
		Me.pbDuplex.Name = "pbDuplex"
		Me.pbDuplex.Size = New System.Drawing.SizeF(6.5!, 0.03125!)
		Me.pbDuplex.Top = 0!
		Me.pbDuplex.Width = 6.5!
		'
		'subLegals
		'
		Me.subLegals.CloseBorder = false
		Me.subLegals.Height = 0.08366668!
		Me.subLegals.Left = 0.124!
		Me.subLegals.Name = "subLegals"
		Me.subLegals.Report = Nothing
		Me.subLegals.ReportName = ""
		Me.subLegals.Top = 0.513!
		Me.subLegals.Width = 12.813!
		'
		'txtVol
		'
		Me.txtVol.DataField = "VolCert"
		Me.txtVol.Height = 0.177!
		Me.txtVol.Left = 7.438!
		Me.txtVol.Name = "txtVol"
		Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
		Me.txtVol.Text = "8888888888"
		Me.txtVol.Top = 0!
		Me.txtVol.Width = 0.9789991!
		'
		'PageFooter1
		'
		Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.txtLetter, Me.Picture})
		Me.PageFooter1.Height = 0.458!
		Me.PageFooter1.Name = "PageFooter1"
		'
		'txtPageOf
		'
		Me.txtPageOf.Height = 0.2!
		Me.txtPageOf.Left = 11.25!
		Me.txtPageOf.Name = "txtPageOf"
		Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
		Me.txtPageOf.Text = Nothing
		Me.txtPageOf.Top = 0.125!
		Me.txtPageOf.Width = 1.6875!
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
		Me.txtPage.Visible = false
		Me.txtPage.Width = 0.375!
		'
		'txtPageCount
		'
		Me.txtPageCount.Height = 0.2!
		Me.txtPageCount.Left = 2.625!
		Me.txtPageCount.Name = "txtPageCount"
		Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
		Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
		Me.txtPageCount.Text = Nothing
		Me.txtPageCount.Top = 0.125!
		Me.txtPageCount.Visible = false
		Me.txtPageCount.Width = 0.375!
		'
		'txtLetter
		'
		Me.txtLetter.Height = 0.3125!
		Me.txtLetter.Left = 6.25!
		Me.txtLetter.Name = "txtLetter"
		Me.txtLetter.Style = "font-family: Tahoma; font-size: 14.25pt; font-weight: bold; text-align: center; d"& _ 
			"do-char-set: 0"
		Me.txtLetter.Text = Nothing
		Me.txtLetter.Top = 0.0625!
		Me.txtLetter.Width = 0.5!
		'
		'Picture
		'
		Me.Picture.Height = 0.4375!
		Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"),System.IO.Stream)
		Me.Picture.Left = 0.0625!
		Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
		Me.Picture.Name = "Picture"
		Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
		Me.Picture.Top = 0!
		Me.Picture.Width = 2!
		'
		'GroupHeader1
		'
		Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblBlank})
		Me.GroupHeader1.DataField = "GrantorInitial"
		Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
		Me.GroupHeader1.Height = 0.0625!
		Me.GroupHeader1.Name = "GroupHeader1"
		'
		'GroupFooter1
		'
		Me.GroupFooter1.Height = 0!
		Me.GroupFooter1.Name = "GroupFooter1"
		'
		'rptIndexByGrantorLglSize
		'
		Me.MasterReport = false
		Me.PageSettings.DefaultPaperSize = false
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Left = 0.5!
		Me.PageSettings.Margins.Right = 0.5!
		Me.PageSettings.Margins.Top = 0.5!
		Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
		Me.PageSettings.PaperHeight = 14!
		Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Legal
		Me.PageSettings.PaperWidth = 8.5!
		Me.PrintWidth = 13!
		Me.Sections.Add(Me.PageHeader1)
		Me.Sections.Add(Me.GroupHeader1)
		Me.Sections.Add(Me.Detail1)
		Me.Sections.Add(Me.GroupFooter1)
		Me.Sections.Add(Me.PageFooter1)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: "& _ 
			"10pt; color: Black", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital"& _ 
			"ic", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
		CType(Me.lblDate,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label14,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label13,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label12,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label15,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label10,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label11,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.PageReportLabel,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label8,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.BookReportLabel,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label6,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label5,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label4,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label3,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label2,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.lblCriteria,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Label,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.lblCountyName,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.lblVol,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.lblBlank,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.lblCollateral,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtCollateral,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox11,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox9,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox10,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox8,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox6,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox7,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtPartyID,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtGrantor,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtDocID,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtVol,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtPageOf,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtPage,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtPageCount,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtLetter,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.Picture,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me,System.ComponentModel.ISupportInitialize).EndInit

End Sub
	Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
	Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
	Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
	Private WithEvents lblDate As DataDynamics.ActiveReports.Label
	Private WithEvents Label14 As DataDynamics.ActiveReports.Label
	Private WithEvents Label13 As DataDynamics.ActiveReports.Label
	Private WithEvents Label12 As DataDynamics.ActiveReports.Label
	Private WithEvents Label15 As DataDynamics.ActiveReports.Label
	Private WithEvents Label10 As DataDynamics.ActiveReports.Label
	Private WithEvents Label11 As DataDynamics.ActiveReports.Label
	Private WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
	Private WithEvents Label8 As DataDynamics.ActiveReports.Label
	Private WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
	Private WithEvents Label6 As DataDynamics.ActiveReports.Label
	Private WithEvents Label5 As DataDynamics.ActiveReports.Label
	Private WithEvents Label4 As DataDynamics.ActiveReports.Label
	Private WithEvents Label3 As DataDynamics.ActiveReports.Label
	Private WithEvents Label2 As DataDynamics.ActiveReports.Label
	Private WithEvents Label1 As DataDynamics.ActiveReports.Label
	Private WithEvents lblCriteria As DataDynamics.ActiveReports.Label
	Private WithEvents Line As DataDynamics.ActiveReports.Line
	Private WithEvents Label As DataDynamics.ActiveReports.Label
	Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
	Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Friend WithEvents lblCollateral As DataDynamics.ActiveReports.Label
    Private WithEvents subRelateFrom As DataDynamics.ActiveReports.SubReport
    Friend WithEvents txtCollateral As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox11 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox9 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox10 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox8 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox6 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox7 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
	Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
	Private WithEvents SubGrantees As DataDynamics.ActiveReports.SubReport
	Private WithEvents txtPartyID As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Line1 As DataDynamics.ActiveReports.Line
	Private WithEvents txtGrantor As DataDynamics.ActiveReports.TextBox
	Private WithEvents subGrantors As DataDynamics.ActiveReports.SubReport
	Private WithEvents subRelateTo As DataDynamics.ActiveReports.SubReport
	Private WithEvents txtDocID As DataDynamics.ActiveReports.TextBox
	Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
	Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
	Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtLetter As DataDynamics.ActiveReports.TextBox
	Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Friend WithEvents lblBlank As DataDynamics.ActiveReports.Label
    Friend WithEvents pbDuplex As DataDynamics.ActiveReports.PageBreak
    Friend WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents subLegals As DataDynamics.ActiveReports.SubReport
    Private WithEvents lblVol As DataDynamics.ActiveReports.Label
    Private WithEvents txtVol As DataDynamics.ActiveReports.TextBox
End Class
