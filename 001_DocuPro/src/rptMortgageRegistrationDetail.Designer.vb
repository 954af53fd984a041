<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptMortgageRegistrationDetail
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    'NOTE: The following procedure Is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do Not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptMortgageRegistrationDetail))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Label = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.Line = New DataDynamics.ActiveReports.Line
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label12 = New DataDynamics.ActiveReports.Label
        Me.Label14 = New DataDynamics.ActiveReports.Label
        Me.Label15 = New DataDynamics.ActiveReports.Label
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox14 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox13 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox10 = New DataDynamics.ActiveReports.TextBox
        Me.subLegals = New DataDynamics.ActiveReports.SubReport
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.Shape = New DataDynamics.ActiveReports.Shape
        Me.Label13 = New DataDynamics.ActiveReports.Label
        Me.Label16 = New DataDynamics.ActiveReports.Label
        Me.Label17 = New DataDynamics.ActiveReports.Label
        Me.Label18 = New DataDynamics.ActiveReports.Label
        Me.txtTotalDocs = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalPages = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalFees = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalMortgageFees = New DataDynamics.ActiveReports.TextBox
        Me.Label19 = New DataDynamics.ActiveReports.Label
        Me.Label20 = New DataDynamics.ActiveReports.Label
        Me.txtTotalHeritageTax = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalIndebtedness = New DataDynamics.ActiveReports.TextBox
        Me.Label21 = New DataDynamics.ActiveReports.Label
        Me.txtDisclaimer = New DataDynamics.ActiveReports.TextBox
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMortgageFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalHeritageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalIndebtedness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.lblCountyName, Me.lblDate, Me.lblCriteria, Me.Line, Me.Label6, Me.BookReportLabel, Me.PageReportLabel, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label14, Me.Label15, Me.Line2})
        Me.PageHeader1.Height = 0.9278334!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label
        '
        Me.Label.Height = 0.15625!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.052!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Doc #"
        Me.Label.Top = 0.636!
        Me.Label.Width = 1.0!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.1145!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Recorded"
        Me.Label1.Top = 0.636!
        Me.Label1.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.239!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Doc Date"
        Me.Label2.Top = 0.605!
        Me.Label2.Visible = False
        Me.Label2.Width = 0.1875!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.177!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Mortgagor"
        Me.Label3.Top = 0.761!
        Me.Label3.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.426!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Mortgagee"
        Me.Label4.Top = 0.761!
        Me.Label4.Width = 1.0!
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.052!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Mortgage Registration Detail Report"
        Me.Label5.Top = 0.07350001!
        Me.Label5.Width = 4.573!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.3645!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.07350001!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.3645!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.261!
        Me.lblDate.Width = 2.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.2!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.052!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.261!
        Me.lblCriteria.Width = 7.1875!
        '
        'Line
        '
        Me.Line.Height = 0!
        Me.Line.Left = 0.052!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.511!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.052!
        Me.Line.X2 = 9.927!
        Me.Line.Y1 = 0.511!
        Me.Line.Y2 = 0.511!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 2.781!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Type"
        Me.Label6.Top = 0.605!
        Me.Label6.Width = 1.0!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.15625!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 4.552!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.636!
        Me.BookReportLabel.Width = 0.6880002!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.15625!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 5.24!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.636!
        Me.PageReportLabel.Width = 0.7290006!
        '
        'Label9
        '
        Me.Label9.Height = 0.15625!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 8.896001!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label9.Text = "Registration Fee"
        Me.Label9.Top = 0.636!
        Me.Label9.Width = 1.030999!
        '
        'Label10
        '
        Me.Label10.Height = 0.15625!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 7.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label10.Text = "Mortgage Amount"
        Me.Label10.Top = 0.761!
        Me.Label10.Width = 1.1355!
        '
        'Label11
        '
        Me.Label11.Height = 0.15625!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 7.969!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label11.Text = "Heritage Tax"
        Me.Label11.Top = 0.636!
        Me.Label11.Width = 0.7905002!
        '
        'Label12
        '
        Me.Label12.Height = 0.15625!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.989!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Reg #"
        Me.Label12.Top = 0.761!
        Me.Label12.Width = 0.4375!
        '
        'Label14
        '
        Me.Label14.Height = 0.15625!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 5.802!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label14.Text = "Consideration"
        Me.Label14.Top = 0.761!
        Me.Label14.Width = 0.9375005!
        '
        'Label15
        '
        Me.Label15.Height = 0.15625!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 6.677001!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Description"
        Me.Label15.Top = 0.605!
        Me.Label15.Visible = False
        Me.Label15.Width = 0.1979995!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0.125!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.9170001!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.125!
        Me.Line2.X2 = 10.0!
        Me.Line2.Y1 = 0.9170001!
        Me.Line2.Y2 = 0.9170001!
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox9, Me.TextBox8, Me.TextBox14, Me.TextBox13, Me.TextBox11, Me.TextBox4, Me.TextBox3, Me.TextBox10, Me.subLegals})
        Me.Detail1.Height = 0.490375!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'TextBox
        '
        Me.TextBox.CanGrow = False
        Me.TextBox.DataField = "DocNumber"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 0.05250001!
        Me.TextBox.MultiLine = False
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 1.0!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.114!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.594!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "DocumentDate"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 9.291!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.188!
        Me.TextBox2.Visible = False
        Me.TextBox2.Width = 0.1994998!
        '
        'TextBox5
        '
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "Instrument"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 2.781!
        Me.TextBox5.MultiLine = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.709!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 4.5525!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 0.625!
        '
        'TextBox7
        '
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "Page"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 5.24!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.4375!
        '
        'TextBox9
        '
        Me.TextBox9.CanGrow = False
        Me.TextBox9.DataField = "Indebtedness"
        Me.TextBox9.Height = 0.1875!
        Me.TextBox9.Left = 6.823!
        Me.TextBox9.MultiLine = False
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.TextBox9.Text = Nothing
        Me.TextBox9.Top = 0.187!
        Me.TextBox9.Width = 1.312001!
        '
        'TextBox8
        '
        Me.TextBox8.CanGrow = False
        Me.TextBox8.DataField = "RegistrationFee"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 9.031!
        Me.TextBox8.MultiLine = False
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.0!
        Me.TextBox8.Width = 0.9069166!
        '
        'TextBox14
        '
        Me.TextBox14.CanGrow = False
        Me.TextBox14.CanShrink = True
        Me.TextBox14.DataField = "UCCDesc"
        Me.TextBox14.Height = 0.1875!
        Me.TextBox14.Left = 9.593!
        Me.TextBox14.MultiLine = False
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.187!
        Me.TextBox14.Visible = False
        Me.TextBox14.Width = 0.2190003!
        '
        'TextBox13
        '
        Me.TextBox13.CanGrow = False
        Me.TextBox13.CanShrink = True
        Me.TextBox13.DataField = "Consideration"
        Me.TextBox13.Height = 0.1875!
        Me.TextBox13.Left = 5.677!
        Me.TextBox13.MultiLine = False
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.187!
        Me.TextBox13.Width = 1.063!
        '
        'TextBox11
        '
        Me.TextBox11.CanGrow = False
        Me.TextBox11.DataField = "FileNumber"
        Me.TextBox11.Height = 0.188!
        Me.TextBox11.Left = 4.989!
        Me.TextBox11.MultiLine = False
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.186!
        Me.TextBox11.Width = 0.4999998!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.188!
        Me.TextBox4.Left = 2.426!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.187!
        Me.TextBox4.Width = 2.275!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.188!
        Me.TextBox3.Left = 0.177!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.187!
        Me.TextBox3.Width = 2.17!
        '
        'TextBox10
        '
        Me.TextBox10.DataField = "HeritageTax"
        Me.TextBox10.Height = 0.1875!
        Me.TextBox10.Left = 7.969!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.TextBox10.Text = Nothing
        Me.TextBox10.Top = 0.0!
        Me.TextBox10.Width = 0.7914166!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.047375!
        Me.subLegals.Left = 0.052!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.Top = 0.443!
        Me.subLegals.Width = 9.5!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter1.Height = 0.447!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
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
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 8.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape, Me.Label13, Me.Label16, Me.Label17, Me.Label18, Me.txtTotalDocs, Me.txtTotalPages, Me.txtTotalFees, Me.txtTotalMortgageFees, Me.Label19, Me.Label20, Me.txtTotalHeritageTax, Me.txtTotalIndebtedness, Me.Label21, Me.txtDisclaimer})
        Me.GroupFooter1.Height = 1.719251!
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Shape
        '
        Me.Shape.Height = 1.376!
        Me.Shape.Left = 6.938!
        Me.Shape.Name = "Shape"
        Me.Shape.RoundingRadius = 9.999999!
        Me.Shape.Top = 0.177!
        Me.Shape.Width = 2.9895!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 7.032!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Summary"
        Me.Label13.Top = 0.229!
        Me.Label13.Width = 1.0!
        '
        'Label16
        '
        Me.Label16.Height = 0.15625!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 7.208!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label16.Text = "Total Documents:"
        Me.Label16.Top = 0.5100001!
        Me.Label16.Width = 1.521!
        '
        'Label17
        '
        Me.Label17.Height = 0.15625!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 4.875!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label17.Text = "Total Pages:"
        Me.Label17.Top = 0.541!
        Me.Label17.Visible = False
        Me.Label17.Width = 0.8020002!
        '
        'Label18
        '
        Me.Label18.Height = 0.156!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 7.208!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "Total Fees:"
        Me.Label18.Top = 1.071!
        Me.Label18.Width = 1.531!
        '
        'txtTotalDocs
        '
        Me.txtTotalDocs.CanGrow = False
        Me.txtTotalDocs.Height = 0.1875!
        Me.txtTotalDocs.Left = 8.739!
        Me.txtTotalDocs.MultiLine = False
        Me.txtTotalDocs.Name = "txtTotalDocs"
        Me.txtTotalDocs.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalDocs.Text = Nothing
        Me.txtTotalDocs.Top = 0.5100001!
        Me.txtTotalDocs.Width = 1.0!
        '
        'txtTotalPages
        '
        Me.txtTotalPages.CanGrow = False
        Me.txtTotalPages.Height = 0.1875!
        Me.txtTotalPages.Left = 5.677!
        Me.txtTotalPages.MultiLine = False
        Me.txtTotalPages.Name = "txtTotalPages"
        Me.txtTotalPages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalPages.Text = Nothing
        Me.txtTotalPages.Top = 0.541!
        Me.txtTotalPages.Visible = False
        Me.txtTotalPages.Width = 1.0!
        '
        'txtTotalFees
        '
        Me.txtTotalFees.CanGrow = False
        Me.txtTotalFees.Height = 0.1875!
        Me.txtTotalFees.Left = 8.739!
        Me.txtTotalFees.MultiLine = False
        Me.txtTotalFees.Name = "txtTotalFees"
        Me.txtTotalFees.OutputFormat = resources.GetString("txtTotalFees.OutputFormat")
        Me.txtTotalFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalFees.Text = Nothing
        Me.txtTotalFees.Top = 1.071!
        Me.txtTotalFees.Width = 1.0!
        '
        'txtTotalMortgageFees
        '
        Me.txtTotalMortgageFees.CanGrow = False
        Me.txtTotalMortgageFees.Height = 0.1875!
        Me.txtTotalMortgageFees.Left = 8.739!
        Me.txtTotalMortgageFees.MultiLine = False
        Me.txtTotalMortgageFees.Name = "txtTotalMortgageFees"
        Me.txtTotalMortgageFees.OutputFormat = resources.GetString("txtTotalMortgageFees.OutputFormat")
        Me.txtTotalMortgageFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalMortgageFees.Text = Nothing
        Me.txtTotalMortgageFees.Top = 0.7!
        Me.txtTotalMortgageFees.Width = 1.0!
        '
        'Label19
        '
        Me.Label19.Height = 0.15625!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 7.208!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label19.Text = "Mortgage Fees:"
        Me.Label19.Top = 0.7!
        Me.Label19.Width = 1.521!
        '
        'Label20
        '
        Me.Label20.Height = 0.1562499!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 7.208!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label20.Text = "Heritage Tax:"
        Me.Label20.Top = 0.89!
        Me.Label20.Width = 1.521!
        '
        'txtTotalHeritageTax
        '
        Me.txtTotalHeritageTax.CanGrow = False
        Me.txtTotalHeritageTax.Height = 0.1875001!
        Me.txtTotalHeritageTax.Left = 8.739!
        Me.txtTotalHeritageTax.MultiLine = False
        Me.txtTotalHeritageTax.Name = "txtTotalHeritageTax"
        Me.txtTotalHeritageTax.OutputFormat = resources.GetString("txtTotalHeritageTax.OutputFormat")
        Me.txtTotalHeritageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalHeritageTax.Text = Nothing
        Me.txtTotalHeritageTax.Top = 0.89!
        Me.txtTotalHeritageTax.Width = 1.0!
        '
        'txtTotalIndebtedness
        '
        Me.txtTotalIndebtedness.Height = 0.1979167!
        Me.txtTotalIndebtedness.Left = 8.739!
        Me.txtTotalIndebtedness.Name = "txtTotalIndebtedness"
        Me.txtTotalIndebtedness.OutputFormat = resources.GetString("txtTotalIndebtedness.OutputFormat")
        Me.txtTotalIndebtedness.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalIndebtedness.Text = Nothing
        Me.txtTotalIndebtedness.Top = 1.259!
        Me.txtTotalIndebtedness.Width = 0.9997501!
        '
        'Label21
        '
        Me.Label21.Height = 0.1979167!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 7.208!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label21.Text = "Total Mortgage Amount:"
        Me.Label21.Top = 1.259!
        Me.Label21.Width = 1.530998!
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.CanShrink = True
        Me.txtDisclaimer.Height = 0.08375017!
        Me.txtDisclaimer.Left = 0.05299997!
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.txtDisclaimer.Text = Nothing
        Me.txtDisclaimer.Top = 1.616!
        Me.txtDisclaimer.Visible = False
        Me.txtDisclaimer.Width = 9.874001!
        '
        'rptMortgageRegistrationDetail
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
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-s" & _
                    "ize: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMortgageFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalHeritageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalIndebtedness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Label As DataDynamics.ActiveReports.Label
    Friend WithEvents Label1 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label2 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label4 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label5 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Friend WithEvents lblDate As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Friend WithEvents Line As DataDynamics.ActiveReports.Line
    Friend WithEvents Label6 As DataDynamics.ActiveReports.Label
    Friend WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
    Friend WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
    Friend WithEvents Label9 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label10 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label11 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label12 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label14 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label15 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line2 As DataDynamics.ActiveReports.Line
    Friend WithEvents Picture As DataDynamics.ActiveReports.Picture
    Friend WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Friend WithEvents Shape As DataDynamics.ActiveReports.Shape
    Friend WithEvents Label13 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label16 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label17 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label18 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtTotalDocs As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotalPages As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotalFees As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotalMortgageFees As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label19 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label20 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtTotalHeritageTax As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox6 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox7 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox9 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox8 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox14 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox13 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox11 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtTotalIndebtedness As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label21 As DataDynamics.ActiveReports.Label
    Private WithEvents txtDisclaimer As DataDynamics.ActiveReports.TextBox
    Private WithEvents subLegals As DataDynamics.ActiveReports.SubReport
End Class
