' ExternalExportProxy: sends marriage licenses to the state's FTP server that the marriage
' settings name (ml_ftp_host, ml_ftp_user, ml_ftp_password, ml_ftp_folder), as one CSV file per
' export, written from the call in frmStartPage (UploadToFTP). DocuProExternalFactory.AExportResult
' is the result it hands back (Successful and the messages).
Imports System.IO
Imports System.Net
Imports System.Text
Imports MLData = MarriageLicenseModule.Data.MarriageDataFactory
Imports MLOptions = DocuPro.MarriageLicense.MarriageOptions
Imports License = MarriageLicenseModule.Domain.MarriageLicense

Namespace Global.DocuProExternalFactory

    ''' <summary>The outcome of an export to an outside system.</summary>
    Public MustInherit Class AExportResult
        ''' <summary>
        ''' Successful stays False on every early return and in the catch; only a completed upload
        ''' sets it True, so callers can test it alone.
        ''' </summary>
        Public Property Successful As Boolean
        ''' <summary>
        ''' ReadOnly with an initializer, so the list exists from construction and is only added to:
        ''' the server's status line on success, or the reason on failure.
        ''' </summary>
        Public ReadOnly Property Messages As New List(Of String)
        ''' <summary>Where the export went (e.g. the file's address).</summary>
        Public Property Destination As String = ""
    End Class

    ''' <summary>
    ''' The concrete result SendMarriageLicenses builds and returns as AExportResult; it adds
    ''' nothing to the base.
    ''' </summary>
    Public Class FtpExportResult
        Inherits AExportResult
    End Class

End Namespace

Public NotInheritable Class ExternalExportProxy
    ''' <summary>
    ''' Private constructor: the class is used only through its shared functions.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The order must match the order ToCsv adds values: ten license columns, then thirteen for
    ''' each applicant, 36 in all. A column added here needs its value added at the same place in
    ''' ToCsv.
    ''' </summary>
    Private Shared ReadOnly CsvColumns As String() = {
        "LicenseNumber", "Status", "ApplicationDate", "IssueDate", "ExpirationDate", "MarriageDate", "CeremonyCity", "CeremonyCounty",
        "OfficiantName", "OfficiantTitle",
        "Applicant1FirstName", "Applicant1MiddleName", "Applicant1LastName", "Applicant1NewLastName", "Applicant1BirthDate", "Applicant1BirthPlace",
        "Applicant1Address", "Applicant1City", "Applicant1State", "Applicant1Zip", "Applicant1Race", "Applicant1PreviousMarriages", "Applicant1EndReason",
        "Applicant2FirstName", "Applicant2MiddleName", "Applicant2LastName", "Applicant2NewLastName", "Applicant2BirthDate", "Applicant2BirthPlace",
        "Applicant2Address", "Applicant2City", "Applicant2State", "Applicant2Zip", "Applicant2Race", "Applicant2PreviousMarriages", "Applicant2EndReason"}

    ''' <summary>Uploads the licenses as one CSV file to the export FTP server. Fails (with a
    ''' message) when no server is set or the upload is refused.</summary>
    Public Shared Function SendMarriageLicenses(ByVal licenses As List(Of License)) As DocuProExternalFactory.AExportResult
        Dim result As New DocuProExternalFactory.FtpExportResult
        Try
            ' Nothing or an empty list returns before any setting is read or any connection is
            ' made, with Successful still False.
            If licenses Is Nothing OrElse licenses.Count = 0 Then
                result.Messages.Add("There are no licenses to export.")
                Return result
            End If
            Dim host = MLData.GetSetting(MLOptions.FtpHost).Trim
            If host = "" Then
                result.Messages.Add("No export FTP server is set in the marriage license options.")
                Return result
            End If
            If Not host.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then host = "ftp://" & host
            ' Slashes are trimmed at both ends so the join below puts exactly one "/" between
            ' parts; "/in/" becomes "in".
            Dim folder = MLData.GetSetting(MLOptions.FtpFolder).Trim.Trim("/"c)
            ' The name is stamped to the second, so two exports in the same second get the same
            ' name.
            Dim fileName = "marriage_licenses_" & Date.Now.ToString("yyyyMMddHHmmss") & ".csv"
            Dim address = host.TrimEnd("/"c) & "/" & If(folder = "", "", folder & "/") & fileName
            Dim user = MLData.GetSetting(MLOptions.FtpUser)
            ' The whole CSV is encoded to UTF-8 bytes before connecting, so ContentLength can be
            ' set to the exact size.
            Dim data = Encoding.UTF8.GetBytes(ToCsv(licenses))

            Dim request = DirectCast(WebRequest.Create(address), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.UploadFile
            ' Binary mode sends the bytes unchanged, with no line-ending conversion.
            request.UseBinary = True
            request.UsePassive = True
            ' An empty user name logs in as "anonymous"; the password is passed as read,
            ' untrimmed.
            request.Credentials = New NetworkCredential(If(user = "", "anonymous", user), MLData.GetSetting(MLOptions.FtpPassword))
            request.ContentLength = data.Length
            ' The body must be written and the stream closed before GetResponse.
            Using s = request.GetRequestStream()
                s.Write(data, 0, data.Length)
            End Using
            ' A refused upload makes GetResponse throw, and the catch turns that into a message.
            Using response = DirectCast(request.GetResponse(), FtpWebResponse)
                result.Messages.Add(response.StatusDescription)
            End Using
            ' Destination is set only once the server has answered.
            result.Destination = address
            result.Successful = True
        Catch ex As Exception
            ' Any failure lands here, including a failed setting read or CSV build; the message
            ' follows any status line already added.
            result.Successful = False
            result.Messages.Add(ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>The licenses as CSV: a header line, then one line per license.</summary>
    Public Shared Function ToCsv(ByVal licenses As IEnumerable(Of License)) As String
        Dim sb As New StringBuilder
        sb.AppendLine(String.Join(",", CsvColumns))
        ' Dates go out as yyyy-MM-dd whatever the culture; a missing date is an empty field.
        Dim d = Function(v As Date?) If(v.HasValue, v.Value.ToString("yyyy-MM-dd"), "")
        For Each l In licenses
            Dim values As New List(Of String) From {
                l.LicenseNumber, l.Status.ToString, d(l.ApplicationDate), d(l.IssueDate), d(l.ExpirationDate), d(l.MarriageDate),
                l.CeremonyCity, l.CeremonyCounty, l.OfficiantName, l.OfficiantTitle}
            ' Each applicant adds thirteen values in its header group's order; race and end reason
            ' go out as lookup descriptions, not ids.
            For Each a In {l.Applicant1, l.Applicant2}
                values.AddRange({a.FirstName, a.MiddleName, a.LastName, a.NewLastName, d(a.BirthDate), a.BirthPlace, a.Address, a.City,
                                 a.State, a.Zip, MLData.GetLookupDescription(a.RaceId), a.PreviousMarriages.ToString,
                                 MLData.GetLookupDescription(a.EndReasonId)})
            Next
            ' Every value goes through Quote, so a comma or line break inside a field does not
            ' split the row.
            sb.AppendLine(String.Join(",", values.Select(Function(v) Quote(v))))
        Next
        Return sb.ToString
    End Function

    Private Shared Function Quote(ByVal value As String) As String
        ' Nothing becomes an empty field.
        value = If(value, "")
        ' A value with no comma, quote, CR or LF is written unquoted.
        If value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return value
        ' The value is wrapped in quotes and inner quotes are doubled: a"b,c becomes "a""b,c".
        Return """" & value.Replace("""", """""") & """"
    End Function
End Class
