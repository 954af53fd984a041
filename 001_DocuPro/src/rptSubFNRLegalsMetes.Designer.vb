Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class rptSubFNRLegalsMetes
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Label As DataDynamics.ActiveReports.Label
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents lblNotes As DataDynamics.ActiveReports.Label
    Private WithEvents txtLot As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBlock As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtNotes As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblCust1 As DataDynamics.ActiveReports.Label
    Private WithEvents txtCust1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblCust2 As DataDynamics.ActiveReports.Label
    Private WithEvents txtCust2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblCust3 As DataDynamics.ActiveReports.Label
    Private WithEvents txtCust3 As DataDynamics.ActiveReports.TextBox
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubFNRLegalsMetes))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.txtLot = New DataDynamics.ActiveReports.TextBox
        Me.txtBlock = New DataDynamics.ActiveReports.TextBox
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.txtNotes = New DataDynamics.ActiveReports.TextBox
        Me.lblCust1 = New DataDynamics.ActiveReports.Label
        Me.txtCust1 = New DataDynamics.ActiveReports.TextBox
        Me.lblCust2 = New DataDynamics.ActiveReports.Label
        Me.txtCust2 = New DataDynamics.ActiveReports.TextBox
        Me.lblCust3 = New DataDynamics.ActiveReports.Label
        Me.txtCust3 = New DataDynamics.ActiveReports.TextBox
        Me.lblNotes = New DataDynamics.ActiveReports.Label
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Label = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCust3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCust3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtLot, Me.txtBlock, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.txtNotes, Me.lblCust1, Me.txtCust1, Me.lblCust2, Me.txtCust2, Me.lblCust3, Me.txtCust3, Me.lblNotes})
        Me.Detail1.Height = 0.4791667!
        Me.Detail1.Name = "Detail1"
        '
        'txtLot
        '
        Me.txtLot.CanShrink = True
        Me.txtLot.DataField = "Lot"
        Me.txtLot.Height = 0.15625!
        Me.txtLot.Left = 0.0!
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtLot.Text = Nothing
        Me.txtLot.Top = 0.0!
        Me.txtLot.Width = 0.5!
        '
        'txtBlock
        '
        Me.txtBlock.CanShrink = True
        Me.txtBlock.DataField = "Block"
        Me.txtBlock.Height = 0.15625!
        Me.txtBlock.Left = 0.5!
        Me.txtBlock.Name = "txtBlock"
        Me.txtBlock.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtBlock.Text = Nothing
        Me.txtBlock.Top = 0.0!
        Me.txtBlock.Width = 0.4375!
        '
        'TextBox
        '
        Me.TextBox.CanShrink = True
        Me.TextBox.DataField = "CityName"
        Me.TextBox.Height = 0.15625!
        Me.TextBox.Left = 0.9375!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 1.5625!
        '
        'TextBox1
        '
        Me.TextBox1.CanShrink = True
        Me.TextBox1.DataField = "SubdivisionName"
        Me.TextBox1.Height = 0.15625!
        Me.TextBox1.Left = 2.489583!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.625!
        '
        'TextBox2
        '
        Me.TextBox2.CanShrink = True
        Me.TextBox2.DataField = "Sec"
        Me.TextBox2.Height = 0.15625!
        Me.TextBox2.Left = 4.125!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.5625!
        '
        'TextBox3
        '
        Me.TextBox3.CanShrink = True
        Me.TextBox3.DataField = "AbstractNumber"
        Me.TextBox3.Height = 0.15625!
        Me.TextBox3.Left = 4.6875!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.5625!
        '
        'TextBox4
        '
        Me.TextBox4.CanShrink = True
        Me.TextBox4.DataField = "SurveyName"
        Me.TextBox4.Height = 0.15625!
        Me.TextBox4.Left = 5.396!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 2.197999!
        '
        'TextBox5
        '
        Me.TextBox5.CanShrink = True
        Me.TextBox5.DataField = "Legal"
        Me.TextBox5.Height = 0.321!
        Me.TextBox5.Left = 7.594!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.906!
        '
        'txtNotes
        '
        Me.txtNotes.CanShrink = True
        Me.txtNotes.DataField = "Notes"
        Me.txtNotes.Height = 0.15625!
        Me.txtNotes.Left = 0.5!
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtNotes.Text = Nothing
        Me.txtNotes.Top = 0.312!
        Me.txtNotes.Width = 6.5!
        '
        'lblCust1
        '
        Me.lblCust1.Height = 0.15625!
        Me.lblCust1.HyperLink = Nothing
        Me.lblCust1.Left = 0.125!
        Me.lblCust1.Name = "lblCust1"
        Me.lblCust1.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.lblCust1.Text = "Custom1"
        Me.lblCust1.Top = 0.125!
        Me.lblCust1.Width = 0.875!
        '
        'txtCust1
        '
        Me.txtCust1.CanShrink = True
        Me.txtCust1.DataField = "Custom1"
        Me.txtCust1.Height = 0.1875!
        Me.txtCust1.Left = 0.9375!
        Me.txtCust1.Name = "txtCust1"
        Me.txtCust1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust1.Text = Nothing
        Me.txtCust1.Top = 0.125!
        Me.txtCust1.Width = 1.3125!
        '
        'lblCust2
        '
        Me.lblCust2.Height = 0.1875!
        Me.lblCust2.HyperLink = Nothing
        Me.lblCust2.Left = 2.4375!
        Me.lblCust2.Name = "lblCust2"
        Me.lblCust2.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.lblCust2.Text = "Custom2"
        Me.lblCust2.Top = 0.125!
        Me.lblCust2.Width = 0.8125!
        '
        'txtCust2
        '
        Me.txtCust2.CanShrink = True
        Me.txtCust2.DataField = "Custom2"
        Me.txtCust2.Height = 0.1875!
        Me.txtCust2.Left = 3.25!
        Me.txtCust2.Name = "txtCust2"
        Me.txtCust2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust2.Text = Nothing
        Me.txtCust2.Top = 0.125!
        Me.txtCust2.Width = 1.375!
        '
        'lblCust3
        '
        Me.lblCust3.Height = 0.1875!
        Me.lblCust3.HyperLink = Nothing
        Me.lblCust3.Left = 4.8125!
        Me.lblCust3.Name = "lblCust3"
        Me.lblCust3.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.lblCust3.Text = "Custom3"
        Me.lblCust3.Top = 0.125!
        Me.lblCust3.Width = 0.8125!
        '
        'txtCust3
        '
        Me.txtCust3.CanShrink = True
        Me.txtCust3.DataField = "Custom3"
        Me.txtCust3.Height = 0.1875!
        Me.txtCust3.Left = 5.625!
        Me.txtCust3.Name = "txtCust3"
        Me.txtCust3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCust3.Text = Nothing
        Me.txtCust3.Top = 0.125!
        Me.txtCust3.Width = 1.375!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.15625!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 0.0!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.Top = 0.321!
        Me.lblNotes.Width = 0.5!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7})
        Me.GroupHeader1.Height = 0.16725!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label
        '
        Me.Label.Height = 0.15625!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label.Text = "Lot"
        Me.Label.Top = 0.0!
        Me.Label.Width = 0.375!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.5!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label1.Text = "Block"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 0.375!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.9375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label2.Text = "City"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 1.5!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.5!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label3.Text = "Subdivision"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 1.625!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.125!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label4.Text = "Section"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.5625!
        '
        'Label5
        '
        Me.Label5.Height = 0.15625!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.6875!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label5.Text = "Abstract #"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.6565003!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.396!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label6.Text = "Survey Name"
        Me.Label6.Top = 0.011!
        Me.Label6.Width = 1.094!
        '
        'Label7
        '
        Me.Label7.Height = 0.15625!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 7.531!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label7.Text = "Legal"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 0.9375!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptSubFNRLegalsMetes
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 9.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: no" & _
                    "rmal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCust3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCust3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
