''' <summary>
''' Renders a per-department count of documents and their images, optionally split by record year,
''' from a database query. Callers set the write-only filter properties before the report runs,
''' because ReportStart reads them once to build the parameterized query, the criteria caption and
''' the column layout. During rendering, the detail and group-footer Format handlers share row
''' state. They use it to stripe rows within each department and to print the department name only
''' when it changes.
''' </summary>
Public Class DocumentAndImagesCountReport

    Private _dateFrom As String = ""
    Private _dateTo As String = ""
    Private _documentFrom As String = ""
    Private _documentTo As String = ""
    Private _yearGrouping As Boolean = False
    Private _excludeDocsWithoutImage As Boolean = False
    Private _excludeRestricted As Boolean = False

    ''' <summary>
    ''' Detail rows printed since the last department footer. Its parity picks the stripe colour.
    ''' </summary>
    Private _currentRow As Integer = 0
    ''' <summary>
    ''' Department of the previously formatted detail row. The footer never resets it, so the
    ''' comparison runs across the whole report.
    ''' </summary>
    Private _currentDepartment As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public WriteOnly Property YearGrouping() As Boolean
        Set(ByVal value As Boolean)
            Me._yearGrouping = value
        End Set
    End Property

    Public WriteOnly Property ExcludeDocsWithoutImage() As Boolean
        Set(ByVal value As Boolean)
            Me._excludeDocsWithoutImage = value
        End Set
    End Property

    Public WriteOnly Property ExcludeRestricted() As Boolean
        Set(ByVal value As Boolean)
            Me._excludeRestricted = value
        End Set
    End Property

    Public WriteOnly Property DateFrom() As String
        Set(ByVal value As String)
            Me._dateFrom = value
        End Set
    End Property

    Public WriteOnly Property DateTo() As String
        Set(ByVal value As String)
            Me._dateTo = value
        End Set
    End Property

    Public WriteOnly Property DocumentFrom() As String
        Set(ByVal value As String)
            Me._documentFrom = value
        End Set
    End Property

    Public WriteOnly Property DocumentTo() As String
        Set(ByVal value As String)
            Me._documentTo = value
        End Set
    End Property

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    ''' <summary>
    ''' The data source and captions are set here, before any section formats. When year grouping is
    ''' off, the year column is removed and the remaining columns are shifted left.
    ''' </summary>
    Private Sub DocumentStatisticsReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Me.DataSource = GetReportData()

        CountyLabel.Text = GetOption("county_name")
        CurrentDateLabel.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
        CriteriaTextBox.Text = GetCriteria()

        If Not _yearGrouping Then
            HideYear()
        End If
    End Sub

    Private Sub DepartmentGroupFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles DepartmentGroupFooter.Format
        _currentRow = 0
    End Sub

    Private Sub ReportDetail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportDetail.Format
        _currentRow += 1

        ' Odd rows are white and even rows light grey. For example, rows 1 and 3 are white and
        ' rows 2 and 4 are grey, restarting after each department footer.
        If _currentRow Mod 2 = 0 Then
            ReportDetail.BackColor = Color.FromArgb(235, 235, 235)
        Else
            ReportDetail.BackColor = Color.White
        End If

        ' For consecutive rows A, A, B, the name shows on the first A and on B only.
        DeptNameLabel.Visible = If(Me.Fields("DeptName").Value = _currentDepartment, False, True)
        _currentDepartment = CStr(Me.Fields("DeptName").Value)

    End Sub

    Private Function GetReportData() As DataTable
        Dim conStr As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
        Dim tbData As DataTable = New DataTable()

        ' The inner query yields one row per document, counting its image types. The outer query
        ' counts those documents and sums their image counts per department, and per year when
        ' enabled. With the LEFT OUTER image join, an imageless document still adds 1 to
        ' DocumentsCount and 0 to ImagesCount; with INNER it is dropped. INS flags a document as
        ' restricted if any primary instrument is restricted. Because INS is inner-joined,
        ' documents with no DocInstruments rows never appear. VB's If evaluates only one branch,
        ' so GetDynamicWhereClause runs once and adds each parameter once.
        Dim selectStatement As String = "SELECT DeptName, " & If(_yearGrouping, "ImageYear, ", "") & "COUNT(1) AS DocumentsCount, SUM(PrivateImagesCount) AS PrivateImagesCount, " & _
            "SUM(PublicImagesCount) AS PublicImagesCount, SUM(ExtraImagesCount) AS ExtraImagesCount, SUM(ImagesCount) AS ImagesCount FROM " & _
            "(SELECT DEP.DeptName, " & If(_yearGrouping, "CAST(DATEPART(YEAR, DOC.RecordDateTime) AS VARCHAR(30)) AS ImageYear, ", "") & _
            "DOC.DocID, SUM(CASE WHEN IT.[Private] = 1 THEN 1 ELSE 0 END) AS PrivateImagesCount, " & _
            "SUM(CASE WHEN IT.Name = 'Public' THEN 1 ELSE 0 END) AS PublicImagesCount, " & _
            "SUM(CASE WHEN IT.Name = 'Extra' THEN 1 ELSE 0 END) AS ExtraImagesCount, SUM(CASE WHEN IMG.ImageID IS NULL THEN 0 ELSE 1 END) AS ImagesCount " & _
            "FROM Documents DOC " & _
            "INNER JOIN Departments DEP ON DEP.DeptID = DOC.DepartmentID " & _
            "INNER JOIN (SELECT DI.DocID, MAX(CASE WHEN I.Restricted = 1 AND DI.IsPrimary = 1 THEN 1 ELSE 0 END) AS Restricted FROM DocInstruments DI " & _
            "LEFT OUTER JOIN Instruments I ON I.InstrumentID = DI.InstrumentID GROUP BY DI.DocID) INS ON INS.DocID = DOC.DocID " & If(_excludeDocsWithoutImage, "INNER ", "LEFT OUTER ") & _
            "JOIN (Images IMG INNER JOIN ImageTypes IT ON IT.ImageTypeID = IMG.ImageTypeID) ON IMG.DocID = DOC.DocID " & _
            If(_excludeRestricted, "WHERE INS.Restricted <> 1 " & GetDynamicWhereClause(cmd, "AND "), GetDynamicWhereClause(cmd, "WHERE ")) & _
            "GROUP BY DEP.DeptName, DOC.DocID " & _
            If(_yearGrouping, ", CAST(DATEPART(YEAR, DOC.RecordDateTime) AS VARCHAR(30)) ", "") & _
            ") DocumentCounts " & _
            "GROUP BY DeptName " & _
            If(_yearGrouping, ", ImageYear ", "") & "ORDER BY DeptName " & _
            If(_yearGrouping, ", ImageYear ", "")

        ' The connection is disposed in Finally even if Fill throws. The table is returned only
        ' after a successful fill.
        conStr.ConnectionString = DBConStr
        Try
            conStr.Open()

            cmd.Connection = conStr
            cmd.CommandText = selectStatement

            da.SelectCommand = cmd
            da.Fill(tbData)
        Finally
            conStr.Dispose()
        End Try

        Return tbData
    End Function

    ''' <summary>
    ''' Appends one condition per non-empty filter and adds its OleDb parameter in the same order as
    ''' the "?" markers, since OleDb binds positionally. Only the first condition gets the caller's
    ''' prefix; later ones use "AND ".
    ''' </summary>
    Private Function GetDynamicWhereClause(ByVal cmd As OleDb.OleDbCommand, Optional ByVal whereOrAnd As String = "AND ") As String

        Dim whereStr As String = ""

        If _dateFrom <> "" Then
            whereStr &= whereOrAnd & "DOC.RecordDateTime >= ? "
            cmd.Parameters.AddWithValue("?", _dateFrom)
            whereOrAnd = "AND "
        End If

        If _dateTo <> "" Then
            whereStr &= whereOrAnd & "DOC.RecordDateTime < ? "
            ' This makes the end date inclusive of its whole day. For example, a DateTo of 3/15
            ' becomes "< 3/16", which keeps records timed late on 3/15. CDate throws if the text
            ' is not a date.
            cmd.Parameters.AddWithValue("?", CDate(_dateTo).AddDays(1).ToShortDateString)
            whereOrAnd = "AND "
        End If

        If _documentFrom <> "" Then
            whereStr &= whereOrAnd & "DOC.DocNumber >= ? "
            cmd.Parameters.AddWithValue("?", _documentFrom)
            whereOrAnd = "AND "
        End If

        If _documentTo <> "" Then
            whereStr &= whereOrAnd & "DOC.DocNumber <= ? "
            cmd.Parameters.AddWithValue("?", _documentTo)
            whereOrAnd = "AND "
        End If

        ' With no filters set this returns a single space, so the following GROUP BY still
        ' concatenates cleanly.
        Return whereStr & " "

    End Function

    ''' <summary>
    ''' The result starts with "; " so it can be appended directly after the flag text. With both
    ''' bounds set it reads "; Document Number Between 100 And 200".
    ''' </summary>
    Private Function GetDocumentNumberCriteria() As String
        Dim separator = ""
        Dim toBeAppended = ""

        If _documentFrom <> "" Then
            separator = "; Document Number After "
            toBeAppended = _documentFrom
        End If

        If _documentTo <> "" Then
            If separator = "" Then
                separator = "; Document Number Before "
                toBeAppended = _documentTo
            Else
                separator = "; Document Number Between "
                toBeAppended = _documentFrom & " And " & _documentTo
            End If
        End If

        Return separator & toBeAppended
    End Function

    ''' <summary>
    ''' Builds the caption from the date range, the two include/exclude flags and the document
    ''' range. The date part's "; " separator is added only when a date is set. With no dates the
    ''' caption starts with "Includes Documents Without Images" or "Excludes Documents Without
    ''' Images".
    ''' </summary>
    Private Function GetCriteria() As String

        Dim crit As String = ""
        Dim separator As String = ""
        Dim separator2 As String = ""
        Dim toBeAppended2 As String = ""

        If _dateFrom <> "" Then
            separator2 = "Recorded after "
            toBeAppended2 = _dateFrom
            separator = "; "
        End If

        If _dateTo <> "" Then
            If separator2 = "" Then
                separator2 = "Recorded before "
                toBeAppended2 = _dateTo
            Else
                separator2 = "Recorded between "
                toBeAppended2 = _dateFrom & " And " & _dateTo
            End If
            separator = "; "
        End If

        crit = separator2 & toBeAppended2

        If _excludeDocsWithoutImage Then
            crit &= separator & "Excludes "
        Else
            crit &= separator & "Includes "
        End If
        crit &= "Documents Without Images"

        If _excludeRestricted Then
            crit &= "; Excludes "
        Else
            crit &= "; Includes "
        End If
        crit &= "Restricted Documents"

        Return crit & GetDocumentNumberCriteria()
    End Function

    ''' <summary>
    ''' The shift is the gap between the year and document-count headers. Moving every later column
    ''' by that amount puts DocumentsCount where the year column was and keeps the spacing between
    ''' the others.
    ''' </summary>
    Private Sub HideYear()

        Dim leftShift As Single = DocumentsCountHeaderLabel.Left - YearHeaderLabel.Left

        ' Without year grouping, each department has a single row.
        Me.DepartmentGroupFooter.Visible = False

        Me.YearHeaderLabel.Visible = False
        Me.YearLabel.Visible = False

        Me.DocumentsCountHeaderLabel.Left -= leftShift
        Me.DocumentsCountLabel.Left -= leftShift
        Me.PrivateImagesCountHeaderLabel.Left -= leftShift
        Me.PrivateImagesCountLabel.Left -= leftShift
        Me.PublicImagesCountHeaderLabel.Left -= leftShift
        Me.PublicImagesCountLabel.Left -= leftShift
        Me.Label1.Left -= leftShift
        Me.Label2.Left -= leftShift
        Me.ImagesCountHeaderLabel.Left -= leftShift
        Me.ImagesCountLabel.Left -= leftShift
    End Sub
End Class
