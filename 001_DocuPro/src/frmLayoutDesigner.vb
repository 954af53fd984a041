' Tools ▸ Designers ▸ Receipt / Marriage / Certificate: the layout files that CustomLayouts print,
' kept in a folder of the resource path per kind: receipts (*.dpr in Receipts, listed by
' GetReceiptList and printed by ReceiptLayout as the workstation's receipt_size names them),
' marriage licenses (Marriage, the file the marriage options name) and certificates
' (Certificates). A layout is edited as its XML text; Save checks it (a receipt layout must open as
' a ReceiptLayout) and writes it, Preview prints a receipt layout with the latest receipt.
Imports System.IO

Public Class frmLayoutDesigner

    Public Enum DesignerModeEnum
        ReceiptMode
        MarriageLicenseMode
        Certificate
    End Enum

    Public Property DesignerMode As DesignerModeEnum = DesignerModeEnum.ReceiptMode

    Private _file As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>The folder of a mode's layouts (made when missing).</summary>
    Public Shared Function LayoutFolder(ByVal mode As DesignerModeEnum) As String
        Dim sub_ As String = If(mode = DesignerModeEnum.ReceiptMode, "Receipts", If(mode = DesignerModeEnum.MarriageLicenseMode, "Marriage", "Certificates"))
        Dim root As String = GetOption(DocuProResourcePath)
        If root = "" Then root = Application.StartupPath
        Dim folder = Path.Combine(root, sub_)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The extension of a mode's layout files.</summary>
    Public Shared Function LayoutExtension(ByVal mode As DesignerModeEnum) As String
        Return If(mode = DesignerModeEnum.ReceiptMode, ".dpr", ".xml")
    End Function

    ''' <summary>A new layout's text: a receipt layout lists the receipt's lines, item lines repeat per receipt item;
    ''' a marriage layout lists the lines of the plain license page.</summary>
    Public Function TemplateText(ByVal displayName As String) As String
        Select Case DesignerMode
            Case DesignerModeEnum.ReceiptMode
                Return "<ReceiptLayout DisplayName=""" & displayName & """ FontName=""Courier New"" FontSize=""9"">" & vbCrLf &
                       "  <Line>[option:county_name]</Line>" & vbCrLf &
                       "  <Line>Receipt #[ReceiptNumber]   [User]</Line>" & vbCrLf &
                       "  <ItemLine>[DocNumber] [Instrument] [ChargeTotal]</ItemLine>" & vbCrLf &
                       "  <Line>Total: [Total]</Line>" & vbCrLf &
                       "</ReceiptLayout>"
            Case DesignerModeEnum.MarriageLicenseMode
                Return CustomLayouts.MarriageLayout.DefaultLayout.Replace("<MarriageLayout>", "<MarriageLayout DisplayName=""" & displayName & """>")
            Case Else
                Return "<CertificateLayout DisplayName=""" & displayName & """ />"
        End Select
    End Function

    Private Sub frmLayoutDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = If(DesignerMode = DesignerModeEnum.ReceiptMode, "Receipt Designer", If(DesignerMode = DesignerModeEnum.MarriageLicenseMode, "Marriage License Designer", "Certificate Designer"))
        btnPreview.Visible = DesignerMode = DesignerModeEnum.ReceiptMode
        LoadList("")
    End Sub

    Private Sub LoadList(ByVal selectFile As String)
        lstLayouts.Items.Clear()
        For Each f In Directory.GetFiles(LayoutFolder(DesignerMode), "*" & LayoutExtension(DesignerMode)).OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
            lstLayouts.Items.Add(New NameValuePair(Path.GetFileNameWithoutExtension(f), f))
        Next
        For i As Integer = 0 To lstLayouts.Items.Count - 1
            If String.Equals(DirectCast(lstLayouts.Items(i), NameValuePair).Value, selectFile, StringComparison.OrdinalIgnoreCase) Then lstLayouts.SelectedIndex = i
        Next
        If lstLayouts.SelectedIndex < 0 Then ShowFile("")
    End Sub

    Private Sub ShowFile(ByVal file As String)
        _file = file
        lblFile.Text = If(file = "", "(no layout)", file)
        txtLayout.Text = If(file <> "" AndAlso IO.File.Exists(file), IO.File.ReadAllText(file), "")
        txtLayout.Enabled = file <> ""
        btnSave.Enabled = file <> ""
        btnDelete.Enabled = file <> ""
        btnPreview.Enabled = file <> ""
    End Sub

    Private Sub lstLayouts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLayouts.SelectedIndexChanged
        Dim item = TryCast(lstLayouts.SelectedItem, NameValuePair)
        If item IsNot Nothing Then ShowFile(item.Value)
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim name = InputBox("Name of the new layout:", Text).Trim
        If name = "" Then Return
        Dim file = Path.Combine(LayoutFolder(DesignerMode), DocuPro.Export.Exporter.SafeFileName(name) & LayoutExtension(DesignerMode))
        If IO.File.Exists(file) Then
            MessageBox.Show("There is a layout of that name already.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        IO.File.WriteAllText(file, TemplateText(System.Security.SecurityElement.Escape(name)))
        LoadList(file)
    End Sub

    ''' <summary>Checks the text and writes it to the layout's file; False (with a message) when it is not a layout.</summary>
    Public Function SaveLayout() As Boolean
        Try
            XElement.Parse(txtLayout.Text)
        Catch ex As Xml.XmlException
            MessageBox.Show("The layout is not well-formed XML: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Dim temp = Path.GetTempFileName()
        IO.File.WriteAllText(temp, txtLayout.Text)
        If DesignerMode = DesignerModeEnum.ReceiptMode AndAlso Not New CustomLayouts.ReceiptLayout().Open(temp) Then
            IO.File.Delete(temp)
            MessageBox.Show("A receipt layout starts with <ReceiptLayout>.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If DesignerMode = DesignerModeEnum.MarriageLicenseMode AndAlso Not New CustomLayouts.MarriageLayout().Open(temp) Then
            IO.File.Delete(temp)
            MessageBox.Show("A marriage layout starts with <MarriageLayout>.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        IO.File.Copy(temp, _file, True)
        IO.File.Delete(temp)
        Return True
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If _file <> "" AndAlso SaveLayout() Then LoadList(_file)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If _file = "" Then Return
        If MessageBox.Show("Delete the layout " & Path.GetFileNameWithoutExtension(_file) & "?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        IO.File.Delete(_file)
        LoadList("")
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        If Not SaveLayout() Then Return
        Dim receiptID As Integer = CInt(Val(AdminDb.Scalar("SELECT MAX(ReceiptID) FROM Receipts") & ""))
        If receiptID = 0 Then
            MessageBox.Show("There is no receipt to preview the layout with.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim layout As New CustomLayouts.ReceiptLayout
        If layout.Open(_file) Then layout.Print(receiptID, True)
    End Sub

End Class
