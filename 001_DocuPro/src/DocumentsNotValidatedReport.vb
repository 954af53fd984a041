' Builds a report of unvalidated documents: ReportStart loads the rows through OleDb, then fills
' the print time, a criteria summary and the county option into the header fields. The filter
' properties are write-only and are read only once, during ReportStart, so they must be set before
' the report runs. GetDynamicWhereClause appends positional placeholders to the SQL and adds each
' value to the same command in that order. GetCriteria and GetDocumentNumberCriteria turn the same
' bounds into readable text. Detail1_Format shades every other row using a running counter.
Imports System.Data.OleDb

''' <summary>
''' Lists documents whose ValidatedDate is null, filtered by the optional date and document number
''' bounds and, when asked, leaving out restricted documents and those without images. Empty
''' strings mean no bound.
''' </summary>
Public Class DocumentsNotValidatedReport
    Private _dateFrom As String = ""
    Private _dateTo As String = ""
    Private _documentFrom As String = ""
    Private _documentTo As String = ""
    Private _yearGrouping As Boolean = False
    Private _excludeDocsWithoutImage As Boolean = False
    Private _excludeRestricted As Boolean = False
    ''' <summary>
    ''' Counts detail rows across the whole report and is never reset per page, so the shading
    ''' continues from one page to the next.
    ''' </summary>
    Private _currentRow As Integer = 0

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

    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub DocumentStatisticsReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' Setting the data source here, before any detail is formatted, means the filter
        ' properties must already hold their final values.
        Me.DataSource = GetReportData()
        CurrentDateLabel.Text = Now.ToLongDateString + " " + Now.ToShortTimeString()
        CriteriaTextBox.Text = GetCriteria()
        CountyLabel.Text = GetOption("county_name")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        _currentRow += 1
        ' The first row makes the counter 1, which is odd, so it prints white. The second row
        ' makes it 2 and prints gray, and the pattern repeats.
        If _currentRow Mod 2 = 0 Then
            Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Function GetReportData() As DataTable
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim adapter As New OleDbDataAdapter
        Dim dataTable As New DataTable

        Dim statement As String
        ' The joins return one row for each document and instrument pair, so a document with
        ' several instruments is listed several times. The restricted test checks only primary
        ' instruments. The dynamic bounds come after the fixed WHERE clause, so their "AND "
        ' prefix always joins correctly.
        statement = "SELECT DOC.DocNumber, DOC.RecordDateTime, INS.Name AS InstrumentName " & _
                    "FROM Documents DOC " & _
                    "INNER JOIN DocInstruments DI ON DI.DocID = DOC.DocID " & _
                    "INNER JOIN Instruments INS ON INS.InstrumentID = DI.InstrumentID " & _
                    "WHERE DOC.ValidatedDate IS NULL " & _
                    If(_excludeRestricted, "AND DOC.DocID NOT IN (SELECT PDI.DocID FROM DocInstruments PDI INNER JOIN Instruments PINS ON PINS.InstrumentID = PDI.InstrumentID WHERE PDI.IsPrimary = 1 AND PINS.Restricted = 1) ", "") & _
                    If(_excludeDocsWithoutImage, "AND DOC.DocID IN (SELECT IMG.DocID FROM Images IMG) ", "") & _
                    GetDynamicWhereClause(command, "AND ") & _
                    " ORDER BY DOC.DocNumber, RecordDateTime"

        connection.ConnectionString = DBConStr
        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = statement
            adapter.SelectCommand = command
            adapter.Fill(dataTable)
        Finally
            ' Disposing in Finally releases the connection even if Fill throws. The filled table
            ' does not depend on the connection afterward.
            connection.Dispose()
        End Try
        Return dataTable
    End Function

    ''' <summary>
    ''' OleDb matches "?" placeholders by position, so each parameter is added right after its
    ''' placeholder text. Once the first condition is written, whereOrAnd becomes "AND ", so a
    ''' caller passing "WHERE " gets it only on the first bound.
    ''' </summary>
    Private Function GetDynamicWhereClause(ByVal command As OleDbCommand, Optional ByVal whereOrAnd As String = "AND ") As String
        Dim retVal As String = ""

        If _dateFrom <> "" Then
            retVal &= whereOrAnd + "DOC.RecordDateTime >= ? "
            command.Parameters.AddWithValue("?", _dateFrom)
            whereOrAnd = "AND "
        End If
        If _dateTo <> "" Then
            retVal &= whereOrAnd + "DOC.RecordDateTime < ? "
            ' The upper date bound is exclusive and moved one day later, so a DateTo of day D
            ' becomes midnight of D+1 and includes records from any time on D. CDate throws if
            ' _dateTo does not parse as a date.
            command.Parameters.AddWithValue("?", CDate(_dateTo).AddDays(1).ToShortDateString)
            whereOrAnd = "AND "
        End If

        If _documentFrom <> "" Then
            retVal &= whereOrAnd + "DOC.DocNumber >= ? "
            command.Parameters.AddWithValue("?", _documentFrom)
            whereOrAnd = "AND "
        End If
        If _documentTo <> "" Then
            retVal &= whereOrAnd + "DOC.DocNumber <= ? "
            command.Parameters.AddWithValue("?", _documentTo)
            whereOrAnd = "AND "
        End If

        ' The trailing space keeps ORDER BY separate from the last condition. With no bounds set,
        ' the result is a single space.
        Return retVal + " "
    End Function

    ''' <summary>
    ''' With only DocumentFrom set, the result is "Document Number After X". With both set, it is
    ''' "Document Number Between X And Y". With neither set, it is an empty string.
    ''' </summary>
    Private Function GetDocumentNumberCriteria() As String
        Dim key As String = ""
        Dim value As String = ""
        If _documentFrom <> "" Then
            key = "Document Number After "
            value = _documentFrom
        End If

        If _documentTo <> "" Then
            If key = "" Then
                key = "Document Number Before "
                value = _documentTo
            Else
                key = "Document Number Between "
                value = _documentFrom & " And " & _documentTo
            End If
        End If

        Return key & value
    End Function

    Private Function GetCriteria() As String
        Dim retVal As String = ""

        Dim andOrSemicolon As String = ""
        Dim key As String = ""
        Dim value As String = ""
        If _dateFrom <> "" Then
            andOrSemicolon = "; " : key = "Recorded after " : value = _dateFrom
        End If
        If _dateTo <> "" Then
            If key = "" Then
                andOrSemicolon = "; " : key = "Recorded before " : value = _dateTo
            Else
                andOrSemicolon = "; " : key = "Recorded between " : value = _dateFrom & " And " & _dateTo
            End If
        End If
        retVal = key & value

        ' The "; " separator is added whenever a date bound exists, whether or not document-number
        ' text follows.
        Return retVal & andOrSemicolon & GetDocumentNumberCriteria()
    End Function
End Class
