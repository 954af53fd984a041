' The birth and death module (Tyler.BirthAndDeath): reading birth and death records, the
' BirthAndDeath table joined to the document each is recorded as. Search serves the start page's
' search bar and date views, GetBirthAndDeathByDocument the document window. Written from the calls
' in BirthDeathSearchControl and frmDocument. The rows are written by frmDocument.SaveBirthDeath.
Imports System.Globalization
Imports AdminDb = DocuPro.AdminDb
Imports Tyler.BirthAndDeath.Enums

Namespace Global.Tyler.BirthAndDeath.Data

    ''' <summary>The module's data access; one is made for each piece of work.</summary>
    Public Class Repository
        Public ReadOnly Property BirthsAndDeaths As New BirthAndDeathRepository
    End Class

    Public Class BirthAndDeathRepository

        ' Dates come through NULLIF: SaveBirthDeath writes a date picker's text, which is '' when the
        ' picker is empty (SQL Server stores that as 1900-01-01, which NULLIF also turns into NULL).
        ' The kind is read through CAST so that its text comes back as text.
        Private Const SelectSql As String =
            "SELECT BirthAndDeath.BirthDeathID, BirthAndDeath.DocID, BirthAndDeath.Name, BirthAndDeath.Mother, " &
            "BirthAndDeath.Father, BirthAndDeath.Gender, BirthAndDeath.Ssn, " &
            "NULLIF(BirthAndDeath.BirthDate, '') AS BirthDate, NULLIF(BirthAndDeath.DeathDate, '') AS DeathDate, " &
            "BirthAndDeath.CityBirth, BirthAndDeath.CountyBirth, CAST(BirthAndDeath.RecordType AS VARCHAR(10)) AS RecordType, " &
            "Documents.DocNumber, NULLIF(Documents.RecordDateTime, '') AS RecordDateTime, " &
            "NULLIF(Documents.DocumentDate, '') AS DocumentDate, Documents.DepartmentID, " &
            "Instruments.InstrumentID, Instruments.Name AS InstrumentName " &
            "FROM BirthAndDeath " &
            "INNER JOIN Documents ON Documents.DocID = BirthAndDeath.DocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1 " &
            "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID"

        ''' <summary>
        ''' The records that meet every criterion given; empty criteria find every record. Kind,
        ''' gender, names, SSN and document numbers are matched by the database, the date ranges
        ''' here (each covers whole days; RecDateTo is already the exclusive end). Sorted by
        ''' recorded date, then document number.
        ''' </summary>
        Public Function Search(criteria As SearchCriteria) As List(Of Domain.BirthAndDeath)
            If criteria Is Nothing Then criteria = New SearchCriteria
            Dim where As New List(Of String)
            Dim values As New List(Of Object)

            Select Case criteria.Type
                Case Types.Birth
                    where.Add("BirthAndDeath.RecordType = ?") : values.Add("Birth")
                Case Types.Death
                    where.Add("BirthAndDeath.RecordType = ?") : values.Add("Death")
            End Select

            Dim gender As String = If(criteria.Gender, "").Trim.ToLowerInvariant
            If gender = "male" OrElse gender = "female" Then
                where.Add("BirthAndDeath.Gender = ?") : values.Add(gender)
            End If

            AddText(where, values, "BirthAndDeath.Name", criteria.Name, criteria.NameTypeSearch)
            AddText(where, values, "BirthAndDeath.Mother", criteria.Mother, criteria.MotherTypeSearch)
            AddText(where, values, "BirthAndDeath.Father", criteria.Father, criteria.FatherTypeSearch)

            ' The SSN boxes are masked (000-00-0000); only the digits typed count, matched from the start.
            Dim ssnDigits As String = New String(If(criteria.SSN, "").Where(Function(c) Char.IsDigit(c)).ToArray)
            If ssnDigits <> "" Then
                where.Add("REPLACE(REPLACE(BirthAndDeath.Ssn, '-', ''), ' ', '') LIKE ?") : values.Add(ssnDigits & "%")
            End If

            Dim numberFrom As String = If(criteria.DocNumberFrom, "").Trim
            Dim numberTo As String = If(criteria.DocNumberTo, "").Trim
            If numberFrom <> "" AndAlso numberTo <> "" Then
                where.Add("Documents.DocNumber >= ?") : values.Add(numberFrom)
                where.Add("Documents.DocNumber <= ?") : values.Add(numberTo)
            ElseIf numberFrom <> "" Then
                where.Add("Documents.DocNumber = ?") : values.Add(numberFrom)
            ElseIf numberTo <> "" Then
                where.Add("Documents.DocNumber <= ?") : values.Add(numberTo)
            End If

            Dim sql As String = SelectSql
            If where.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", where)

            Dim found As List(Of Domain.BirthAndDeath) = Read(sql, values)

            Dim result = From r In found
                         Where InRange(r.RecordDateTime, criteria.RecDateFrom, criteria.RecDateTo, False) _
                           AndAlso InRange(r.DocumentDate, criteria.DocDateFrom, criteria.DocDateTo, True) _
                           AndAlso InRange(r.BirthDate, criteria.BirthDateFrom, criteria.BirthDateTo, True) _
                           AndAlso InRange(r.DeathDate, criteria.DeathDateFrom, criteria.DeathDateTo, True)
                         Order By If(r.RecordDateTime, Date.MinValue), r.DocumentNumber
                         Select r
            Return result.ToList
        End Function

        ''' <summary>The record of a document, or Nothing when the document has none.</summary>
        Public Function GetBirthAndDeathByDocument(docID As Long) As Domain.BirthAndDeath
            Dim found As List(Of Domain.BirthAndDeath) = Read(SelectSql & " WHERE BirthAndDeath.DocID = ? ORDER BY BirthAndDeath.BirthDeathID DESC", New List(Of Object) From {CInt(docID)})
            Return found.FirstOrDefault
        End Function

        ''' <summary>An instrument by its ID, or Nothing.</summary>
        Friend Shared Function GetInstrument(instrumentID As Integer) As Domain.Instrument
            Dim dt = AdminDb.Table(DataManager.Connection(), Nothing, "SELECT InstrumentID, Name FROM Instruments WHERE InstrumentID = ?", instrumentID)
            If dt.Rows.Count = 0 Then Return Nothing
            Return New Domain.Instrument With {.InstrumentID = CInt(dt.Rows(0)("InstrumentID")), .Name = dt.Rows(0)("Name") & ""}
        End Function

        Private Shared Sub AddText(where As List(Of String), values As List(Of Object), column As String, text As String, how As StringSearchTypes)
            text = If(text, "").Trim
            If text = "" Then Exit Sub
            If how = StringSearchTypes.Is Then
                where.Add(column & " = ?") : values.Add(text)
                Exit Sub
            End If
            Dim escaped As String = text.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_").Replace("[", "\[")
            Select Case how
                Case StringSearchTypes.StartsWith : escaped = escaped & "%"
                Case StringSearchTypes.EndsWith : escaped = "%" & escaped
                Case Else : escaped = "%" & escaped & "%"
            End Select
            where.Add(column & " LIKE ? ESCAPE '\'") : values.Add(escaped)
        End Sub

        ''' <summary>
        ''' Whether a date falls in the range: from counts from its midnight; to, with wholeToDay, up
        ''' to the end of its day, otherwise up to (not including) the instant it names. With neither
        ''' bound any date (or none) passes; with a bound a missing date does not.
        ''' </summary>
        Private Shared Function InRange(value As Date?, from As Date?, [to] As Date?, wholeToDay As Boolean) As Boolean
            If Not from.HasValue AndAlso Not [to].HasValue Then Return True
            If Not value.HasValue Then Return False
            If from.HasValue AndAlso value.Value < from.Value.Date Then Return False
            If [to].HasValue Then
                Dim limit As Date = If(wholeToDay, [to].Value.Date.AddDays(1), [to].Value)
                If value.Value >= limit Then Return False
            End If
            Return True
        End Function

        Private Shared Function Read(sql As String, values As List(Of Object)) As List(Of Domain.BirthAndDeath)
            Return AdminDb.Table(DataManager.Connection(), Nothing, sql, values.ToArray).Rows.Cast(Of DataRow).Select(AddressOf FromRow).ToList
        End Function

        Private Shared Function FromRow(row As DataRow) As Domain.BirthAndDeath
            Dim r As New Domain.BirthAndDeath()
            r.BirthDeathID = CInt(row("BirthDeathID"))
            r.Type = If(String.Equals(row("RecordType") & "", "Death", StringComparison.OrdinalIgnoreCase), Types.Death, Types.Birth)
            r.Name = row("Name") & ""
            r.Mother = row("Mother") & ""
            r.Father = row("Father") & ""
            r.Gender = row("Gender") & ""
            r.SSN = row("Ssn") & ""
            r.BirthDate = ToDate(row("BirthDate"))
            r.DeathDate = ToDate(row("DeathDate"))
            r.CityBirth = row("CityBirth") & ""
            r.CountyBirth = row("CountyBirth") & ""
            With r.Document
                .DocID = CInt(row("DocID"))
                .DocNumber = row("DocNumber") & ""
                .RecordDateTime = ToDate(row("RecordDateTime"))
                .DocumentDate = ToDate(row("DocumentDate"))
                .DepartmentID = CInt(Val(row("DepartmentID") & ""))
                If IsDBNull(row("InstrumentID")) Then
                    .Instrument = Nothing
                Else
                    .Instrument = New Domain.Instrument With {.InstrumentID = CInt(row("InstrumentID")), .Name = row("InstrumentName") & ""}
                End If
            End With
            r.ObjectState = DomainObjectStates.Loaded
            Return r
        End Function

        ''' <summary>
        ''' A stored date: a date value, or text in the stored form (yyyy-MM-dd ...) or as a date
        ''' picker shows it (the current culture's short date, which SaveBirthDeath writes).
        ''' </summary>
        Private Shared Function ToDate(v As Object) As Date?
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            Dim s As String = CStr(v).Trim
            If s = "" Then Return Nothing
            Dim d As Date
            If Date.TryParseExact(s, {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"},
                                  CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

    End Class

End Namespace
