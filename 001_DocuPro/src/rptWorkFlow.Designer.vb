<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptWorkFlow
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Active Reports Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptWorkFlow))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.txtUser = New DataDynamics.ActiveReports.TextBox
        Me.txtCol1 = New DataDynamics.ActiveReports.TextBox
        Me.txtCol2 = New DataDynamics.ActiveReports.TextBox
        Me.txtCol3 = New DataDynamics.ActiveReports.TextBox
        Me.txtCol4 = New DataDynamics.ActiveReports.TextBox
        Me.txtCol5 = New DataDynamics.ActiveReports.TextBox
        Me.txtPercent1 = New DataDynamics.ActiveReports.TextBox
        Me.txtPercent2 = New DataDynamics.ActiveReports.TextBox
        Me.txtPercent3 = New DataDynamics.ActiveReports.TextBox
        Me.txtPercent4 = New DataDynamics.ActiveReports.TextBox
        Me.txtPercent5 = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.txtTotal1 = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal2 = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal3 = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal4 = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal5 = New DataDynamics.ActiveReports.TextBox
        Me.Label8 = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.txtTotal1Percent = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal2Percent = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal3Percent = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal4Percent = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal5Percent = New DataDynamics.ActiveReports.TextBox
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCol2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCol3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCol4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCol5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercent4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercent5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal1Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal2Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal3Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal4Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal5Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.lblCountyName, Me.lblDate, Me.lblCriteria, Me.Line2})
        Me.PageHeader1.Height = 0.5625!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.25!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 14.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Workflow Statistics Report"
        Me.Label1.Top = 0.0625!
        Me.Label1.Width = 3.0625!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 5.3125!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.125!
        Me.lblCountyName.Width = 2.125!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 5.3125!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.3125!
        Me.lblDate.Width = 2.125!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.3125!
        Me.lblCriteria.Width = 5.1875!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineColor = System.Drawing.Color.Gray
        Me.Line2.LineWeight = 4.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.5625!
        Me.Line2.Width = 7.5!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.5!
        Me.Line2.Y1 = 0.5625!
        Me.Line2.Y2 = 0.5625!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtUser, Me.txtCol1, Me.txtCol2, Me.txtCol3, Me.txtCol4, Me.txtCol5, Me.txtPercent1, Me.txtPercent2, Me.txtPercent3, Me.txtPercent4, Me.txtPercent5})
        Me.Detail1.Height = 0.3229167!
        Me.Detail1.Name = "Detail1"
        '
        'txtUser
        '
        Me.txtUser.DataField = "UserName"
        Me.txtUser.Height = 0.1875!
        Me.txtUser.Left = 0.0625!
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtUser.Text = Nothing
        Me.txtUser.Top = 0.0!
        Me.txtUser.Width = 0.9375!
        '
        'txtCol1
        '
        Me.txtCol1.Height = 0.1875!
        Me.txtCol1.Left = 1.0625!
        Me.txtCol1.Name = "txtCol1"
        Me.txtCol1.OutputFormat = resources.GetString("txtCol1.OutputFormat")
        Me.txtCol1.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtCol1.Text = Nothing
        Me.txtCol1.Top = 0.0!
        Me.txtCol1.Width = 0.5625!
        '
        'txtCol2
        '
        Me.txtCol2.Height = 0.1875!
        Me.txtCol2.Left = 2.375!
        Me.txtCol2.Name = "txtCol2"
        Me.txtCol2.OutputFormat = resources.GetString("txtCol2.OutputFormat")
        Me.txtCol2.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtCol2.Text = Nothing
        Me.txtCol2.Top = 0.0!
        Me.txtCol2.Width = 0.5!
        '
        'txtCol3
        '
        Me.txtCol3.Height = 0.1875!
        Me.txtCol3.Left = 3.625!
        Me.txtCol3.Name = "txtCol3"
        Me.txtCol3.OutputFormat = resources.GetString("txtCol3.OutputFormat")
        Me.txtCol3.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtCol3.Text = Nothing
        Me.txtCol3.Top = 0.0!
        Me.txtCol3.Width = 0.5!
        '
        'txtCol4
        '
        Me.txtCol4.Height = 0.1875!
        Me.txtCol4.Left = 4.875!
        Me.txtCol4.Name = "txtCol4"
        Me.txtCol4.OutputFormat = resources.GetString("txtCol4.OutputFormat")
        Me.txtCol4.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtCol4.Text = Nothing
        Me.txtCol4.Top = 0.0!
        Me.txtCol4.Width = 0.5!
        '
        'txtCol5
        '
        Me.txtCol5.Height = 0.1875!
        Me.txtCol5.Left = 6.125!
        Me.txtCol5.Name = "txtCol5"
        Me.txtCol5.OutputFormat = resources.GetString("txtCol5.OutputFormat")
        Me.txtCol5.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtCol5.Text = Nothing
        Me.txtCol5.Top = 0.0!
        Me.txtCol5.Width = 0.5!
        '
        'txtPercent1
        '
        Me.txtPercent1.Height = 0.1875!
        Me.txtPercent1.Left = 1.75!
        Me.txtPercent1.Name = "txtPercent1"
        Me.txtPercent1.OutputFormat = resources.GetString("txtPercent1.OutputFormat")
        Me.txtPercent1.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtPercent1.Text = Nothing
        Me.txtPercent1.Top = 0.0!
        Me.txtPercent1.Width = 0.5!
        '
        'txtPercent2
        '
        Me.txtPercent2.Height = 0.1875!
        Me.txtPercent2.Left = 3.0!
        Me.txtPercent2.Name = "txtPercent2"
        Me.txtPercent2.OutputFormat = resources.GetString("txtPercent2.OutputFormat")
        Me.txtPercent2.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtPercent2.Text = Nothing
        Me.txtPercent2.Top = 0.0!
        Me.txtPercent2.Width = 0.4375!
        '
        'txtPercent3
        '
        Me.txtPercent3.Height = 0.1875!
        Me.txtPercent3.Left = 4.25!
        Me.txtPercent3.Name = "txtPercent3"
        Me.txtPercent3.OutputFormat = resources.GetString("txtPercent3.OutputFormat")
        Me.txtPercent3.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtPercent3.Text = Nothing
        Me.txtPercent3.Top = 0.0!
        Me.txtPercent3.Width = 0.4375!
        '
        'txtPercent4
        '
        Me.txtPercent4.Height = 0.1875!
        Me.txtPercent4.Left = 5.5!
        Me.txtPercent4.Name = "txtPercent4"
        Me.txtPercent4.OutputFormat = resources.GetString("txtPercent4.OutputFormat")
        Me.txtPercent4.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtPercent4.Text = Nothing
        Me.txtPercent4.Top = 0.0!
        Me.txtPercent4.Width = 0.4375!
        '
        'txtPercent5
        '
        Me.txtPercent5.Height = 0.1875!
        Me.txtPercent5.Left = 6.75!
        Me.txtPercent5.Name = "txtPercent5"
        Me.txtPercent5.OutputFormat = resources.GetString("txtPercent5.OutputFormat")
        Me.txtPercent5.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; white-space: nowrap; ddo-char-set: 0"
        Me.txtPercent5.Text = Nothing
        Me.txtPercent5.Top = 0.0!
        Me.txtPercent5.Width = 0.4375!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPage, Me.Picture, Me.txtPageCount})
        Me.PageFooter1.Height = 0.4375!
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
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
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
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Line3})
        Me.GroupHeader1.Height = 0.21875!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "User"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.6875!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.25!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Created"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.5!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Scanned"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.9370003!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.75!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Indexed"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.9370003!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Validated"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 0.9370003!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 6.25!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Returned"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 0.9900002!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineColor = System.Drawing.Color.Gray
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.1875!
        Me.Line3.Width = 7.5!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 7.5!
        Me.Line3.Y1 = 0.1875!
        Me.Line3.Y2 = 0.1875!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtTotal1, Me.txtTotal2, Me.txtTotal3, Me.txtTotal4, Me.txtTotal5, Me.Label8, Me.Line1, Me.txtTotal1Percent, Me.txtTotal2Percent, Me.txtTotal3Percent, Me.txtTotal4Percent, Me.txtTotal5Percent})
        Me.GroupFooter1.Height = 0.21875!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtTotal1
        '
        Me.txtTotal1.DataField = "Created"
        Me.txtTotal1.Height = 0.1875!
        Me.txtTotal1.Left = 1.0625!
        Me.txtTotal1.Name = "txtTotal1"
        Me.txtTotal1.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal1.Text = Nothing
        Me.txtTotal1.Top = 0.0!
        Me.txtTotal1.Width = 0.5625!
        '
        'txtTotal2
        '
        Me.txtTotal2.DataField = "Scanned"
        Me.txtTotal2.Height = 0.1875!
        Me.txtTotal2.Left = 2.375!
        Me.txtTotal2.Name = "txtTotal2"
        Me.txtTotal2.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal2.Text = Nothing
        Me.txtTotal2.Top = 0.0!
        Me.txtTotal2.Width = 0.5!
        '
        'txtTotal3
        '
        Me.txtTotal3.DataField = "Indexed"
        Me.txtTotal3.Height = 0.1875!
        Me.txtTotal3.Left = 3.625!
        Me.txtTotal3.Name = "txtTotal3"
        Me.txtTotal3.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal3.Text = Nothing
        Me.txtTotal3.Top = 0.0!
        Me.txtTotal3.Width = 0.5!
        '
        'txtTotal4
        '
        Me.txtTotal4.DataField = "Validated"
        Me.txtTotal4.Height = 0.1875!
        Me.txtTotal4.Left = 4.875!
        Me.txtTotal4.Name = "txtTotal4"
        Me.txtTotal4.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal4.Text = Nothing
        Me.txtTotal4.Top = 0.0!
        Me.txtTotal4.Width = 0.5!
        '
        'txtTotal5
        '
        Me.txtTotal5.DataField = "Returned"
        Me.txtTotal5.Height = 0.1875!
        Me.txtTotal5.Left = 6.125!
        Me.txtTotal5.Name = "txtTotal5"
        Me.txtTotal5.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal5.Text = Nothing
        Me.txtTotal5.Top = 0.0!
        Me.txtTotal5.Width = 0.5!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.125!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "Total:"
        Me.Label8.Top = 0.0!
        Me.Label8.Width = 0.75!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 1.0625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 6.375!
        Me.Line1.X1 = 1.0625!
        Me.Line1.X2 = 7.4375!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'txtTotal1Percent
        '
        Me.txtTotal1Percent.Height = 0.1875!
        Me.txtTotal1Percent.Left = 1.6875!
        Me.txtTotal1Percent.Name = "txtTotal1Percent"
        Me.txtTotal1Percent.OutputFormat = resources.GetString("txtTotal1Percent.OutputFormat")
        Me.txtTotal1Percent.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal1Percent.Text = Nothing
        Me.txtTotal1Percent.Top = 0.0!
        Me.txtTotal1Percent.Width = 0.5625!
        '
        'txtTotal2Percent
        '
        Me.txtTotal2Percent.Height = 0.1875!
        Me.txtTotal2Percent.Left = 2.9375!
        Me.txtTotal2Percent.Name = "txtTotal2Percent"
        Me.txtTotal2Percent.OutputFormat = resources.GetString("txtTotal2Percent.OutputFormat")
        Me.txtTotal2Percent.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal2Percent.Text = Nothing
        Me.txtTotal2Percent.Top = 0.0!
        Me.txtTotal2Percent.Width = 0.5!
        '
        'txtTotal3Percent
        '
        Me.txtTotal3Percent.Height = 0.1875!
        Me.txtTotal3Percent.Left = 4.1875!
        Me.txtTotal3Percent.Name = "txtTotal3Percent"
        Me.txtTotal3Percent.OutputFormat = resources.GetString("txtTotal3Percent.OutputFormat")
        Me.txtTotal3Percent.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal3Percent.Text = Nothing
        Me.txtTotal3Percent.Top = 0.0!
        Me.txtTotal3Percent.Width = 0.5!
        '
        'txtTotal4Percent
        '
        Me.txtTotal4Percent.Height = 0.1875!
        Me.txtTotal4Percent.Left = 5.4375!
        Me.txtTotal4Percent.Name = "txtTotal4Percent"
        Me.txtTotal4Percent.OutputFormat = resources.GetString("txtTotal4Percent.OutputFormat")
        Me.txtTotal4Percent.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal4Percent.Text = Nothing
        Me.txtTotal4Percent.Top = 0.0!
        Me.txtTotal4Percent.Width = 0.5!
        '
        'txtTotal5Percent
        '
        Me.txtTotal5Percent.Height = 0.1875!
        Me.txtTotal5Percent.Left = 6.6875!
        Me.txtTotal5Percent.Name = "txtTotal5Percent"
        Me.txtTotal5Percent.OutputFormat = resources.GetString("txtTotal5Percent.OutputFormat")
        Me.txtTotal5Percent.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal5Percent.Text = Nothing
        Me.txtTotal5Percent.Top = 0.0!
        Me.txtTotal5Percent.Width = 0.5!
        '
        'rptWorkFlow
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCol2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCol3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCol4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCol5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercent4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercent5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal1Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal2Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal3Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal4Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal5Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Friend WithEvents Label1 As DataDynamics.ActiveReports.Label
    Friend WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Friend WithEvents txtUser As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label2 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label4 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label5 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label6 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label7 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCol1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCol2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCol3 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCol4 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCol5 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal3 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal4 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal5 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label8 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtPercent1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPercent2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPercent3 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPercent4 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPercent5 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Private WithEvents lblDate As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal1Percent As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal2Percent As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal3Percent As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal4Percent As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal5Percent As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Line2 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line3 As DataDynamics.ActiveReports.Line
End Class
