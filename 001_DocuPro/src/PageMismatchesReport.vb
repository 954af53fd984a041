' Lists documents whose stored page count differs from the number of type-1 image rows linked to
' them. The caller sets the filter properties, and on ReportStart the report loads its rows, fills
' the header labels and writes a criteria summary from those same fields. The query text is built
' in GetReportData, which calls GetDynamicWhereClause. That call appends "?" placeholders and adds
' the matching positional parameters to the same command, so placeholder order and parameter order
' stay in step. Detail rows get alternating shading from a running row counter.
Imports DataDynamics.ActiveReports
Imports DocuProUtilities.cImage
Public Class PageMismatchesReport


    Private _dateFrom As String = ""
    Private _dateTo As String = ""
    Private _documentFrom As String = ""
    Private _documentTo As String = ""
    Private _yearGrouping As Boolean = False
    Private _excludeDocsWithoutImage As Boolean = False
    Private _excludeRestricted As Boolean = False
    ''' <summary>
    ''' Counts detail rows formatted so far, starting at zero, so the first row formatted is white
    ''' and the second is gray.
    ''' </summary>
    Private _currentRow As Integer = 0


    ''' <summary>
    ''' The filter properties are write-only and are read only in ReportStart (query and criteria
    ''' text), so they must be set before the report runs.
    ''' </summary>
    Public WriteOnly Property YearGrouping() As Boolean
        Set(ByVal value As Boolean)
            _yearGrouping = value
        End Set
    End Property

    Public WriteOnly Property ExcludeDocsWithoutImage() As Boolean
        Set(ByVal value As Boolean)
            _excludeDocsWithoutImage = value
        End Set
    End Property

    Public WriteOnly Property ExcludeRestricted() As Boolean
        Set(ByVal value As Boolean)
            _excludeRestricted = value
        End Set
    End Property

    Public WriteOnly Property DateFrom() As String
        Set(ByVal value As String)
            _dateFrom = value
        End Set
    End Property

    Public WriteOnly Property DateTo() As String
        Set(ByVal value As String)
            _dateTo = value
        End Set
    End Property

    Public WriteOnly Property DocumentFrom() As String
        Set(ByVal value As String)
            _documentFrom = value
        End Set
    End Property

    Public WriteOnly Property DocumentTo() As String
        Set(ByVal value As String)
            _documentTo = value
        End Set
    End Property

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the text of the two page boxes, e.g. "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub DocumentStatisticsReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' DataSource is assigned here, before any detail section is formatted.
        DataSource = GetReportData()
        CountyLabel.Text = GetOption("county_name")
        CurrentDateLabel.Text = Now().ToLongDateString & " " & Now.ToShortTimeString
        CriteriaTextBox.Text = GetCriteria()
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        _currentRow += 1
        ' Row 1 gives 1 Mod 2 = 1, so it is white; row 2 gives 0, so it is light gray
        ' (220,220,220).
        If _currentRow Mod 2 = 0 Then
            Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = Color.White
        End If
    End Sub

    Private Function GetReportData() As DataTable
        Dim dbConnection As New System.Data.OleDb.OleDbConnection
        Dim dbCommand As New System.Data.OleDb.OleDbCommand
        Dim dbDataAdapter As New System.Data.OleDb.OleDbDataAdapter
        Dim dsData As New DataTable
        ' SUM(CASE…) counts joined image rows. Under the LEFT OUTER join, a document with no
        ' images yields one row with a null ImageID and counts 0. HAVING keeps only mismatches:
        ' Pages = 3 with 2 images is kept, while 3 images is dropped. The restricted filter sits
        ' in the Instruments ON clause of an inner join, so it also drops documents whose primary
        ' instrument is restricted. Grouping by INS.Name lets a document with several instruments
        ' appear once per instrument. Passing "WHERE " makes the first filter open the clause, and
        ' with no filters no WHERE is emitted.
        Dim sqlString As String = "SELECT " & _
                    "DOC.DocNumber, " & _
                    "DOC.RecordDateTime, " & _
                    "INS.Name AS InstrumentName, " & _
                    "DOC.Pages, " & _
                    "SUM(CASE WHEN IMG.ImageID IS NULL THEN 0 ELSE 1 END) AS ImagesCount " & _
                    "FROM " & _
                    "Documents DOC " & _
                    "INNER JOIN DocInstruments DI ON DI.DocID = DOC.DocID " & _
                    "INNER JOIN Instruments INS ON INS.InstrumentID = DI.InstrumentID " & _
                    If(_excludeRestricted, "AND INS.Restricted = 0 AND DOC.DocID NOT IN (SELECT PDI.DocID FROM DocInstruments PDI INNER JOIN Instruments PINS ON PINS.InstrumentID = PDI.InstrumentID WHERE PDI.IsPrimary = 1 AND PINS.Restricted = 1) ", "") & _
                    If(_excludeDocsWithoutImage, "INNER ", "LEFT OUTER ") & _
                    "JOIN Images IMG ON IMG.DocID = DOC.DocID AND IMG.ImageTypeID = 1 " & _
                    GetDynamicWhereClause(dbCommand, "WHERE ") & _
                    "GROUP BY DOC.DocNumber, " & _
                    "DOC.RecordDateTime, " & _
                    "INS.Name, " & _
                    "DOC.Pages " & _
                    "HAVING SUM(CASE WHEN IMG.ImageID IS NULL THEN 0 ELSE 1 END) <> DOC.Pages " & _
                    "ORDER BY DOC.RecordDateTime"
        dbConnection.ConnectionString = DBConStr
        Try
            dbConnection.Open()
            dbCommand.Connection = dbConnection
            dbCommand.CommandText = sqlString
            dbDataAdapter.SelectCommand = dbCommand
            dbDataAdapter.Fill(dsData)
        Finally
            ' Dispose runs in Finally, so the connection is released even if Open or Fill throws;
            ' the exception still reaches the caller.
            dbConnection.Dispose()
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' The first condition added uses the caller's prefix and every later one uses "AND ". OleDb
    ''' "?" parameters bind by position, so each AddWithValue must follow the same order as its
    ''' placeholder in the text.
    ''' </summary>
    Private Function GetDynamicWhereClause(ByVal dbCommand As System.Data.OleDb.OleDbCommand, Optional ByVal whereOrAnd As String = "AND ") As String
        GetDynamicWhereClause = ""
        If _dateFrom <> "" Then
            GetDynamicWhereClause = GetDynamicWhereClause & whereOrAnd & "DOC.RecordDateTime >= ? "
            dbCommand.Parameters.AddWithValue("?", _dateFrom)
            whereOrAnd = "AND "
        End If
        If _dateTo <> "" Then
            GetDynamicWhereClause = GetDynamicWhereClause & whereOrAnd & "DOC.RecordDateTime < ? "
            ' The end date becomes an exclusive bound on the following day, so records at any time
            ' on the end day are included. CDate throws if _dateTo is not a date.
            dbCommand.Parameters.AddWithValue("?", CDate(_dateTo).AddDays(1).ToShortDateString)
            whereOrAnd = "AND "
        End If
        If _documentFrom <> "" Then
            GetDynamicWhereClause = GetDynamicWhereClause & whereOrAnd & "DOC.DocNumber >= ? "
            dbCommand.Parameters.AddWithValue("?", _documentFrom)
            whereOrAnd = "AND "
        End If
        If _documentTo <> "" Then
            GetDynamicWhereClause = GetDynamicWhereClause & whereOrAnd & "DOC.DocNumber <= ? "
            dbCommand.Parameters.AddWithValue("?", _documentTo)
            whereOrAnd = "AND "
        End If

        ' The trailing space keeps the clause separated from the GROUP BY that follows it in the
        ' query.
        GetDynamicWhereClause = GetDynamicWhereClause & " "
    End Function

    ''' <summary>
    ''' Returns a fragment that starts with "; " for appending, e.g. from "100" to "200" gives ";
    ''' Document Number Between 100 And 200", and returns an empty string when neither bound is set.
    ''' </summary>
    Private Function GetDocumentNumberCriteria() As String
        Dim sString1 As String = ""
        Dim sString2 As String = ""
        If _documentFrom <> "" Then
            sString1 = "; Document Number After "
            sString2 = _documentFrom
        End If
        If _documentTo <> "" Then
            If sString1 = "" Then
                sString1 = "; Document Number Before "
                sString2 = _documentTo
            Else
                sString1 = "; Document Number Between "
                sString2 = _documentFrom & " And " & _documentTo
            End If
        End If
        Return sString1 & sString2
    End Function

    ''' <summary>
    ''' The date phrase is optional, while the image and restricted phrases are always written. The
    ''' semicolon is set only when a date filter exists, so the text never starts with "; ". With no
    ''' dates and both exclusions on, the result is "Excludes Documents Without Images; Excludes
    ''' Restricted Documents".
    ''' </summary>
    Private Function GetCriteria() As String
        Dim crit As String = ""
        Dim semicolon As String = ""
        Dim sString1 As String = ""
        Dim sString2 As String = ""
        If _dateFrom <> "" Then
            sString1 = "Recorded after "
            sString2 = _dateFrom
            semicolon = "; "
        End If
        If _dateTo <> "" Then
            If sString1 = "" Then
                sString1 = "Recorded before "
                sString2 = _dateTo
            Else
                sString1 = "Recorded between "
                sString2 = _dateFrom & " And " & _dateTo
            End If
            semicolon = "; "
        End If
        crit = sString1 & sString2
        If _excludeDocsWithoutImage Then
            crit = crit & semicolon & "Excludes "
        Else
            crit = crit & semicolon & "Includes "
        End If
        crit = crit & "Documents Without Images"
        If _excludeRestricted Then
            crit = crit & "; Excludes "
        Else
            crit = crit & "; Includes "
        End If
        crit = crit & "Restricted Documents"
        Return crit & GetDocumentNumberCriteria()
    End Function

End Class
