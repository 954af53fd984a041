<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptTractIndex
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the ActiveReport Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    'NOTE: The following procedure is required by the ActiveReport Designer
    'It can be modified using the ActiveReport Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptTractIndex))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.lblNotes = New DataDynamics.ActiveReports.Label
        Me.Label15 = New DataDynamics.ActiveReports.Label
        Me.Label14 = New DataDynamics.ActiveReports.Label
        Me.Label12 = New DataDynamics.ActiveReports.Label
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.Line = New DataDynamics.ActiveReports.Line
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label13 = New DataDynamics.ActiveReports.Label
        Me.lblCust1 = New DataDynamics.ActiveReports.Label
        Me.lblCust2 = New DataDynamics.ActiveReports.Label
        Me.lblCust3 = New DataDynamics.ActiveReports.Label
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.subRelateTo = New DataDynamics.ActiveReports.SubReport
        Me.subRelateFrom = New DataDynamics.ActiveReports.SubReport
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox10 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.TextBox12 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox13 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox14 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox15 = New DataDynamics.ActiveReports.TextBox
        Me.txtDocID = New DataDynamics.ActiveReports.TextBox
        Me.txtCust1 = New DataDynamics.ActiveReports.TextBox
        Me.txtCust2 = New DataDynamics.ActiveReports.TextBox
        Me.txtCust3 = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtDisclaimer = New DataDynamics.ActiveReports.TextBox
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line2, Me.Label3, Me.Label4, Me.lblNotes, Me.Label15, Me.Label14, Me.Label12, Me.PageReportLabel, Me.BookReportLabel, Me.Label6, Me.Label2, Me.Label1, Me.Label, Me.Label5, Me.lblCriteria, Me.Line, Me.lblDate, Me.lblCountyName, Me.Label9, Me.Label10, Me.Label11, Me.Label13, Me.lblCust1, Me.lblCust2, Me.lblCust3})
        Me.PageHeader1.Height = 1.135417!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.125!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 9.9375!
        Me.Line2.Y1 = 1.125!
        Me.Line2.Y2 = 1.125!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.1875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Grantor"
        Me.Label3.Top = 0.75!
        Me.Label3.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.375!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Grantee"
        Me.Label4.Top = 0.75!
        Me.Label4.Width = 1.0!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.156!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 8.3125!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.Top = 0.9375!
        Me.lblNotes.Width = 0.625!
        '
        'Label15
        '
        Me.Label15.Height = 0.156!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 9.0625!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Legal"
        Me.Label15.Top = 0.75!
        Me.Label15.Width = 0.375!
        '
        'Label14
        '
        Me.Label14.Height = 0.1875!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 8.6875!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Sec"
        Me.Label14.Top = 0.75!
        Me.Label14.Width = 0.3125!
        '
        'Label12
        '
        Me.Label12.Height = 0.15625!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 7.75!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Twp"
        Me.Label12.Top = 0.75!
        Me.Label12.Width = 0.4375!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.15625!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 7.187!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.7500001!
        Me.PageReportLabel.Width = 0.5630002!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.15625!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 6.562!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.7500001!
        Me.BookReportLabel.Width = 0.5620003!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 1.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Type"
        Me.Label6.Top = 0.75!
        Me.Label6.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.156!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 8.25!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Rge"
        Me.Label2.Top = 0.75!
        Me.Label2.Width = 0.375!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.8125!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Recorded"
        Me.Label1.Top = 0.9375!
        Me.Label1.Width = 1.0!
        '
        'Label
        '
        Me.Label.Height = 0.1875!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0625!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Doc #"
        Me.Label.Top = 0.75!
        Me.Label.Width = 0.8125!
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0625!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Tract Index Report"
        Me.Label5.Top = 0.0625!
        Me.Label5.Width = 3.0625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.375!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 6.9375!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineColor = System.Drawing.Color.Gray
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.6875!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.6875!
        Me.Line.Y2 = 0.6875!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.5625!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" & "-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.0625!
        Me.lblCountyName.Width = 2.5625!
        '
        'Label9
        '
        Me.Label9.Height = 0.156!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.0625!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label9.Text = "City"
        Me.Label9.Top = 0.9375!
        Me.Label9.Width = 0.625!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 3.6875!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Subdivision"
        Me.Label10.Top = 0.9375!
        Me.Label10.Width = 0.9375!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.25!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "Block"
        Me.Label11.Top = 0.9375!
        Me.Label11.Width = 0.375!
        '
        'Label13
        '
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 5.6875!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Lot"
        Me.Label13.Top = 0.9375!
        Me.Label13.Width = 0.375!
        '
        'lblCust1
        '
        Me.lblCust1.Height = 0.1875!
        Me.lblCust1.HyperLink = Nothing
        Me.lblCust1.Left = 6.125!
        Me.lblCust1.Name = "lblCust1"
        Me.lblCust1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCust1.Text = "Custom1"
        Me.lblCust1.Top = 0.9375!
        Me.lblCust1.Width = 0.5625!
        '
        'lblCust2
        '
        Me.lblCust2.Height = 0.1875!
        Me.lblCust2.HyperLink = Nothing
        Me.lblCust2.Left = 6.8125!
        Me.lblCust2.Name = "lblCust2"
        Me.lblCust2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCust2.Text = "Custom2"
        Me.lblCust2.Top = 0.9375!
        Me.lblCust2.Width = 0.5625!
        '
        'lblCust3
        '
        Me.lblCust3.Height = 0.1875!
        Me.lblCust3.HyperLink = Nothing
        Me.lblCust3.Left = 7.5!
        Me.lblCust3.Name = "lblCust3"
        Me.lblCust3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCust3.Text = "Custom3"
        Me.lblCust3.Top = 0.9375!
        Me.lblCust3.Width = 0.625!
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.subRelateTo, Me.subRelateFrom, Me.TextBox, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox3, Me.TextBox4, Me.TextBox1, Me.TextBox2, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.Line1, Me.TextBox12, Me.TextBox13, Me.TextBox14, Me.TextBox15, Me.txtDocID, Me.txtCust1, Me.txtCust2, Me.txtCust3})
        Me.Detail1.Height = 0.5416667!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'subRelateTo
        '
        Me.subRelateTo.CloseBorder = False
        Me.subRelateTo.Height = 0.063!
        Me.subRelateTo.Left = 0.0625!
        Me.subRelateTo.Name = "subRelateTo"
        Me.subRelateTo.Report = Nothing
        Me.subRelateTo.ReportName = "SubReport1"
        Me.subRelateTo.Top = 0.4375!
        Me.subRelateTo.Width = 3.5!
        '
        'subRelateFrom
        '
        Me.subRelateFrom.CloseBorder = False
        Me.subRelateFrom.Height = 0.063!
        Me.subRelateFrom.Left = 3.6875!
        Me.subRelateFrom.Name = "subRelateFrom"
        Me.subRelateFrom.Report = Nothing
        Me.subRelateFrom.ReportName = "SubReport2"
        Me.subRelateFrom.Top = 0.4375!
        Me.subRelateFrom.Width = 3.5!
        '
        'TextBox
        '
        Me.TextBox.CanGrow = False
        Me.TextBox.DataField = "DocNumber"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 0.0625!
        Me.TextBox.MultiLine = False
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 0.8125!
        '
        'TextBox5
        '
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "Instrument"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 1.0!
        Me.TextBox5.MultiLine = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.125!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 6.562!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 0.5625!
        '
        'TextBox7
        '
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "Page"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 7.187!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.375!
        '
        'TextBox3
        '
        Me.TextBox3.CanGrow = False
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 2.1875!
        Me.TextBox3.MultiLine = False
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; white-space: nowr" & "ap; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 2.125!
        '
        'TextBox4
        '
        Me.TextBox4.CanGrow = False
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 4.375!
        Me.TextBox4.MultiLine = False
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; white-space: nowr" & "ap; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 2.125!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 0.8125!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.1875!
        Me.TextBox1.Width = 1.125!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "LegalNotes"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 8.3125!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.1875!
        Me.TextBox2.Width = 1.625!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "Lot"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 5.6875!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.1875!
        Me.TextBox8.Width = 0.375!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "Block"
        Me.TextBox9.Height = 0.1875!
        Me.TextBox9.Left = 5.25!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox9.Text = Nothing
        Me.TextBox9.Top = 0.1875!
        Me.TextBox9.Width = 0.375!
        '
        'TextBox10
        '
        Me.TextBox10.DataField = "SubdivisionName"
        Me.TextBox10.Height = 0.1875!
        Me.TextBox10.Left = 3.6875!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox10.Text = Nothing
        Me.TextBox10.Top = 0.1875!
        Me.TextBox10.Width = 1.5!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "CityName"
        Me.TextBox11.Height = 0.1875!
        Me.TextBox11.Left = 2.0625!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.1875!
        Me.TextBox11.Width = 1.5!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineColor = System.Drawing.Color.Gray
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 9.9375!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'TextBox12
        '
        Me.TextBox12.DataField = "Twp"
        Me.TextBox12.Height = 0.1875!
        Me.TextBox12.Left = 7.75!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox12.Text = Nothing
        Me.TextBox12.Top = 0.0!
        Me.TextBox12.Width = 0.3125!
        '
        'TextBox13
        '
        Me.TextBox13.DataField = "Rge"
        Me.TextBox13.Height = 0.1875!
        Me.TextBox13.Left = 8.1875!
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.0!
        Me.TextBox13.Width = 0.4375!
        '
        'TextBox14
        '
        Me.TextBox14.DataField = "Sec"
        Me.TextBox14.Height = 0.1875!
        Me.TextBox14.Left = 8.6875!
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.0!
        Me.TextBox14.Width = 0.3125!
        '
        'TextBox15
        '
        Me.TextBox15.DataField = "Legal"
        Me.TextBox15.Height = 0.1875!
        Me.TextBox15.Left = 9.0625!
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox15.Text = Nothing
        Me.TextBox15.Top = 0.0!
        Me.TextBox15.Width = 0.875!
        '
        'txtDocID
        '
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.1875!
        Me.txtDocID.Left = 0.0625!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Text = "TextBox16"
        Me.txtDocID.Top = 0.25!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.125!
        '
        'txtCust1
        '
        Me.txtCust1.CanShrink = True
        Me.txtCust1.DataField = "custom1"
        Me.txtCust1.Height = 0.1875!
        Me.txtCust1.Left = 6.125!
        Me.txtCust1.Name = "txtCust1"
        Me.txtCust1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust1.Text = Nothing
        Me.txtCust1.Top = 0.1875!
        Me.txtCust1.Width = 0.625!
        '
        'txtCust2
        '
        Me.txtCust2.CanShrink = True
        Me.txtCust2.DataField = "custom2"
        Me.txtCust2.Height = 0.1875!
        Me.txtCust2.Left = 6.8125!
        Me.txtCust2.Name = "txtCust2"
        Me.txtCust2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust2.Text = Nothing
        Me.txtCust2.Top = 0.1875!
        Me.txtCust2.Width = 0.625!
        '
        'txtCust3
        '
        Me.txtCust3.CanShrink = True
        Me.txtCust3.DataField = "Custom3"
        Me.txtCust3.Height = 0.1875!
        Me.txtCust3.Left = 7.5!
        Me.txtCust3.Name = "txtCust3"
        Me.txtCust3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust3.Text = Nothing
        Me.txtCust3.Top = 0.1875!
        Me.txtCust3.Width = 0.75!
        '
        'PageFooter1
        '
        Me.PageFooter1.CanShrink = True
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture, Me.txtDisclaimer})
        Me.PageFooter1.Height = 0.6458333!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 8.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.1875!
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
        Me.txtPage.Top = 0.25!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.25!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0625!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.125!
        Me.Picture.Width = 2.0!
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.CanShrink = True
        Me.txtDisclaimer.Height = 0.0625!
        Me.txtDisclaimer.Left = 0.1875!
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtDisclaimer.Text = Nothing
        Me.txtDisclaimer.Top = 0.0!
        Me.txtDisclaimer.Visible = False
        Me.txtDisclaimer.Width = 9.75!
        '
        'rptTractIndex
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic" & _
                    "", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents lblNotes As DataDynamics.ActiveReports.Label
    Private WithEvents Label15 As DataDynamics.ActiveReports.Label
    Private WithEvents Label14 As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Friend WithEvents Line As DataDynamics.ActiveReports.Line
    Private WithEvents lblDate As DataDynamics.ActiveReports.Label
    Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Friend WithEvents subRelateTo As DataDynamics.ActiveReports.SubReport
    Friend WithEvents subRelateFrom As DataDynamics.ActiveReports.SubReport
    Private WithEvents TextBox As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox6 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox7 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label9 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label10 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label11 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label13 As DataDynamics.ActiveReports.Label
    Friend WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox8 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox9 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox10 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Friend WithEvents TextBox12 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox13 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox14 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox15 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDocID As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblCust1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCust2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCust3 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCust1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCust2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCust3 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDisclaimer As DataDynamics.ActiveReports.TextBox
End Class
