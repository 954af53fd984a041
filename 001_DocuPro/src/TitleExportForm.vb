' The start page's title export: the titles issued in a date range, written as a comma-separated
' file (a header row of the Titles columns, then one row a title) to a local file or, as the titles
' options choose, to the FTP server; then the Exported Titles report of what was sent.
Imports System.IO
Imports System.Net
Imports System.Text
Imports CSA.Titles.Data.Criteria
Imports CSA.Titles.Domain
Imports TitleKeys = CSA.Titles.Options.Keys

''' <summary>
''' Lets the user pick a date range and then exports the titles issued in it, once the range passes
''' its checks. The Export handler searches the titles through a new repository and builds the rows
''' with ToCsv, which calls Field for each value. It then either saves the bytes through a save
''' dialog or sends them with Upload. Only after the write succeeds does it show the report and
''' close the dialog with OK. Any failure or a cancelled save leaves the form open.
''' </summary>
Public Class TitleExportForm
    Inherits Form

    Private ReadOnly FromLabel As New Label With {.Text = "&From:", .Location = New Point(12, 16), .AutoSize = True}
    Private ReadOnly FromDatePicker As New DateTimePicker With {.Location = New Point(60, 12), .Width = 110, .Format = DateTimePickerFormat.Short}
    Private ReadOnly ToLabel As New Label With {.Text = "&To:", .Location = New Point(180, 16), .AutoSize = True}
    Private ReadOnly ToDatePicker As New DateTimePicker With {.Location = New Point(210, 12), .Width = 110, .Format = DateTimePickerFormat.Short}
    Private WithEvents ExportButton As New Button With {.Text = "&Export", .Location = New Point(164, 50), .Width = 75}
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Location = New Point(245, 50), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Export Titles"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(334, 86)
        ' Both pickers start at today, so the default range covers a single day.
        FromDatePicker.Value = Date.Today
        ToDatePicker.Value = Date.Today
        Controls.AddRange(New Control() {FromLabel, FromDatePicker, ToLabel, ToDatePicker, ExportButton, CancelDialogButton})
        AcceptButton = ExportButton
        CancelButton = CancelDialogButton
    End Sub

    Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        ' Taking .Date drops the time of day, so both ends of the range fall at midnight.
        Dim dateFrom = FromDatePicker.Value.Date
        Dim dateTo = ToDatePicker.Value.Date
        ' Equal dates pass this check, which allows a one-day export.
        If dateTo < dateFrom Then
            MessageBox.Show("The end date is before the start date.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim titles = New CSA.Titles.Data.Repository().Titles.Search(New TitleCriteria With {.DateFrom = dateFrom, .DateTo = dateTo})
        If titles.Count = 0 Then
            MessageBox.Show("No titles were issued in that date range.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim fileName = String.Format("titles_{0:yyyyMMdd}_{1:yyyyMMdd}.csv", dateFrom, dateTo)
        ' The CSV is encoded once, before the destination is chosen, so the file and the FTP paths
        ' send the same bytes.
        Dim data = Encoding.UTF8.GetBytes(ToCsv(titles))
        Try
            ' Any option value other than "file", including an empty one, sends the export to the
            ' FTP server.
            If GetOption(TitleKeys.ExportDestination) = "file" Then
                Using dlg As New SaveFileDialog With {.FileName = fileName, .Filter = "Comma-separated files (*.csv)|*.csv|All files (*.*)|*.*"}
                    ' A cancelled save returns without the report and without setting
                    ' DialogResult, so the dialog stays open.
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                    File.WriteAllBytes(dlg.FileName, data)
                End Using
            Else
                Upload(fileName, data)
            End If
        Catch ex As Exception
            MessageBox.Show("The titles could not be exported: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ShowReport(titles, "Issue Date Range: " & dateFrom.ToShortDateString() & " - " & dateTo.ToShortDateString())
        ' Setting DialogResult closes the modal form.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>A header row of ID and the Titles columns, then each title's values.</summary>
    Private Shared Function ToCsv(ByVal titles As List(Of Title)) As String
        ' Each column name must match a public property of Title, because rows read their values
        ' by reflection with that name.
        Dim columns = {"ID"}.Concat(CSA.Titles.Data.TitlesDb.TitleColumns).ToList()
        Dim text As New StringBuilder
        text.AppendLine(String.Join(",", columns))
        For Each t In titles
            ' Values are taken in column order, so each row lines up with the header.
            text.AppendLine(String.Join(",", columns.Select(Function(c) Field(GetType(Title).GetProperty(c).GetValue(t, Nothing)))))
        Next
        Return text.ToString()
    End Function

    Private Shared Function Field(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Dim s As String
        If TypeOf value Is Date Then
            ' Dates use a fixed pattern rather than the culture's short date.
            s = CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
        ElseIf TypeOf value Is Boolean Then
            s = If(CBool(value), "1", "0")
        Else
            s = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End If
        ' A value containing a comma, quote or line break is quoted and its quotes are doubled.
        ' For example, Smith, Jr becomes "Smith, Jr" and a"b becomes "a""b".
        If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
        Return s
    End Function

    ''' <summary>Sends the file to the titles FTP server and directory with the options' user name and password.</summary>
    Private Shared Sub Upload(ByVal fileName As String, ByVal data As Byte())
        Dim server = GetOption(TitleKeys.FTPServer).Trim()
        If server = "" Then Throw New InvalidOperationException("No FTP server is set in the titles options.")
        If Not server.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then server = "ftp://" & server
        Dim folder = GetOption(TitleKeys.FTPDirectory).Trim().Trim("/"c)
        Dim request = CType(WebRequest.Create(server.TrimEnd("/"c) & "/" & If(folder = "", "", folder & "/") & fileName), FtpWebRequest)
        request.Method = WebRequestMethods.Ftp.UploadFile
        request.Credentials = New NetworkCredential(GetOption(TitleKeys.FTPUsername), GetOption(TitleKeys.FTPPassword))
        Using stream = request.GetRequestStream()
            stream.Write(data, 0, data.Length)
        End Using
        ' Getting the response completes the upload and raises a WebException if the server
        ' reports a failure; the response is disposed straight away.
        Using request.GetResponse()
        End Using
    End Sub

    Private Sub ShowReport(ByVal titles As List(Of Title), ByVal criteria As String)
        Dim table As New DataTable
        table.Columns.Add("Number", GetType(String))
        table.Columns.Add("IssueDate", GetType(Date))
        table.Columns.Add("Owner", GetType(String))
        table.Columns.Add("Seller", GetType(String))
        table.Columns.Add("VIN", GetType(String))
        For Each t In titles
            ' A null IssueDate becomes DBNull, because the typed Date column cannot hold Nothing.
            table.Rows.Add(t.Number, If(t.IssueDate, CObj(DBNull.Value)), t.OwnerName, t.SellerName, t.VIN)
        Next
        Dim report As New ExportedTitlesReport
        report.DataSource = table
        report.CriteriaString = criteria
        report.Run()
        ' The viewer is a non-modal MDI child of MainForm, so it stays open after this dialog
        ' closes.
        Dim viewer As New frmPreview(MainForm)
        viewer.arView.Document = report.Document
        viewer.Text = "Exported Titles"
        viewer.MdiParent = MainForm
        viewer.Show()
    End Sub

End Class
