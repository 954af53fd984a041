' Builds a mortgage registration detail report whose data and totals all come from LoadData, so
' LoadData runs before the report is rendered. LoadData selects documents recorded in a date range
' that carry a positive indebtedness input, adds each document's registration fee and heritage tax
' through GetFeeAmount, and adds up totals in class fields. It also loads every document's legals
' into a second table and binds both tables as one DataSet. While rendering, Detail1_Format walks
' the Documents rows with its own counter to give the legals subreport each document's child rows
' and to shade alternate rows. GroupFooter1_Format prints the totals gathered earlier.
Imports System
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms


Public Class rptMortgageRegistrationDetail
    ''' <summary>
    ''' Index of the next Documents row for Detail1_Format, kept in step with the detail band by
    ''' counting Format calls rather than read from the band's current record.
    ''' </summary>
    Dim mRow As Integer = 0
    Public CriteriaString As String     'shows filter information on the report
    Public ShowDisclaimer As Boolean
    Public ShowLegals As Boolean
    Public sDate As String
    ''' <summary>
    ''' Running totals are only ever added to in LoadData and never reset, so a second LoadData call
    ''' on the same instance adds onto the first run's sums.
    ''' </summary>
    Dim dTotalIndebtedness As Decimal = 0
    Dim dTotalMortgageRegFees As Decimal = 0
    Dim dTotalHeritageFees As Decimal = 0
    Dim iTotalPages As Integer = 0
    Dim iTotalDocs As Integer = 0

    ''' <summary>
    ''' Receives the Documents and Legals tables and their relation, then becomes the report's
    ''' DataSource.
    ''' </summary>
    Dim ds As New System.Data.DataSet

    Public Sub LoadData(ByVal StartDate As Date, ByVal EndDate As Date)

        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim cmdLegals As New OleDbCommand
        Dim cmd2 As New OleDbCommand

        Dim da As New OleDbDataAdapter

        Dim dtDocs As New DataTable
        Dim dtLegals As New DataTable

        Dim mDocID As Integer
        Dim dr As DataRow
        Dim dFeeAmount As Decimal
        Dim dRegFeeAmount As Decimal
        Dim dIndebtedness As Decimal
        Dim ReceiptCount As Integer = 0
        Dim Pages As Integer = 0

        Dim insCondition As String = ""

        Dim sSQL As String

        Dim sHeritageCode As String
        Dim sRegFeeCode As String

        ' GetFeeID turns a missing code into 0, and GetFeeAmount then matches transactions with
        ' FeeItemID 0.
        sRegFeeCode = GetOption("mortgage_reg_fee_code") 'registration fee
        sHeritageCode = GetOption("heritage_trust_fee_code") 'heritage tax

        Dim iRegFeeID As Integer = GetFeeID(sRegFeeCode)
        Dim iHeritageID As Integer = GetFeeID(sHeritageCode)
        Dim RegInstFeeID As Integer = GetOption("mortgage_reg_fee_inst") 'mortgage registration code
        ' Identifies which ReceiptInputs row holds the loan amount that the query sums as
        ' Indebtedness.
        Dim IndebtednessInstFeeID As Integer = GetOption("mortgage_fee_input")

        ' These columns exist before Fill, so every filled row carries them empty until the loop
        ' below fills them.
        dtDocs.Columns.Add("RegistrationFee")
        dtDocs.Columns.Add("HeritageTax")

        con.ConnectionString = DBConStr
        Try
        con.Open()
        cmd.Connection = con
        cmdLegals.Connection = con
        cmd2.Connection = con

        ' Only the exact value "yes" adds the MortgageRegistration filter; otherwise every
        ' instrument goes through.
        If GetOption("exclude_optional_mortgages") = "yes" Then
            insCondition = "Instruments.MortgageRegistration = <TRUE /> AND "
        End If

        ' Grantor and grantee are the parties with SortOrder 1, joined with LEFT JOIN so a
        ' document without them still appears. Empty input values count as 0, and only groups
        ' whose summed amount is above 0 are kept. The date range includes StartDate and excludes
        ' EndDate. Book, Page and instrument name are in the GROUP BY, so a document with two
        ' instruments gives two rows and is counted twice in the totals.
        sSQL = "SELECT Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, ISNULL(Documents.Consideration, 0) AS Consideration, Documents.FileNumber, Documents.UCCDesc, Documents.Pages, " & _
                "DocInstruments.Book, DocInstruments.Page, Instruments.Name AS Instrument, " & _
                "Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, " & _
                "SUM(CASE WHEN ReceiptInputs.Value = '' THEN 0 ELSE ISNULL(CAST(ReceiptInputs.Value AS Money), 0) END) AS Indebtedness " & _
               "FROM ReceiptInputs " & _
                "INNER JOIN ReceiptItems " & _
                "ON ReceiptInputs.ReceiptItemID = ReceiptItems.ReceiptItemID " & _
                "INNER JOIN Documents " & _
                "INNER JOIN DocInstruments " & _
                "ON Documents.DocID = DocInstruments.DocID " & _
                "INNER JOIN Instruments " & _
                "ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                "ON ReceiptItems.DocID = Documents.DocID " & _
                "LEFT JOIN Parties AS Grantors " & _
                "ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 " & _
                "LEFT JOIN Parties AS Grantees " & _
                "ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 " & _
                "WHERE " & insCondition & _
                "ReceiptInputs.FeeInputID = " & IndebtednessInstFeeID & " AND " & _
                "CASE WHEN ReceiptInputs.Value = '' THEN 0 ELSE ISNULL(CAST(ReceiptInputs.Value AS Money),0) END > 0 AND " & _
                "(Documents.RecordDateTime >= '" & StartDate & "' AND " & _
                "Documents.RecordDateTime < '" & EndDate & "') " & _
                "GROUP BY Documents.DocID, Documents.DocNumber, " & _
                " Documents.RecordDateTime, Documents.DocumentDate, " & _
                "Documents.Consideration, Documents.FileNumber, Documents.UCCDesc, " & _
                " Documents.Pages, DocInstruments.Book, DocInstruments.Page, " & _
                "Grantors.PartyName, Grantees.PartyName, Instruments.Name " & _
                "ORDER BY Documents.RecordDateTime"

        cmd.CommandText = SQLCompat(sSQL)
        Debug.WriteLine(SQLCompat(sSQL))
        da.SelectCommand = cmd
        da.Fill(dtDocs)
        dtDocs.TableName = "Documents"
        ds.Tables.Add(dtDocs)

        For Each dr In dtDocs.Rows

            ' Appending "" turns a DBNull into an empty string, which Val reads as 0.
            mDocID = Val(dr("DocID") & "")

            dIndebtedness = Val(dr("Indebtedness") & "")
            dTotalIndebtedness = dTotalIndebtedness + dIndebtedness 'summary

            ' Each call opens its own connection, so every document costs two extra round trips.
            dRegFeeAmount = GetFeeAmount(StartDate, EndDate, mDocID, iRegFeeID)
            dTotalMortgageRegFees = dTotalMortgageRegFees + dRegFeeAmount
            dr("RegistrationFee") = dRegFeeAmount

            dFeeAmount = GetFeeAmount(StartDate, EndDate, mDocID, iHeritageID)
            dTotalHeritageFees = dTotalHeritageFees + dFeeAmount

            dr("HeritageTax") = dFeeAmount

            ' A document with no page count adds 0.
            iTotalPages = iTotalPages + Val(dr("Pages") & "") 'summary
            iTotalDocs = iTotalDocs + 1 'summary

            sSQL = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, " & _
                  "Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, " & _
                    "Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName " & _
                    "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) " & _
                    "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                    "WHERE Legals.DocID =" & mDocID & " " & _
                    "ORDER BY Legals.Sort"

            ' Reuses cmd, which da.SelectCommand points to, so each Fill appends this document's
            ' legals to dtLegals, building one table for all documents.
            cmd.CommandText = sSQL
            da.Fill(dtLegals)
            ' Keeps the window responsive during a long loop of per-document queries.
            System.Windows.Forms.Application.DoEvents()

        Next

        dtLegals.TableName = "Legals"
        ds.Tables.Add(dtLegals)

        ' The relation is made only when some legal row exists, linking each legal to its document
        ' by DocID.
        If dtLegals.Rows.Count > 0 Then
            ds.Relations.Add("DocLegals", ds.Tables("Documents").Columns("DocID"), _
                     ds.Tables("Legals").Columns("DocID"))
        End If

        DataSource = ds
        ' The report iterates Documents; Legals are reached only through the relation.
        DataMember = "Documents"

        Finally
        'Clean up and close.
        da.Dispose()
        cmd.Dispose()
        cmdLegals.Dispose()
        cmd2.Dispose()
        con.Close()
        con.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Fills header labels and sets up the legals subreport once; Detail1_Format later swaps only
    ''' its DataSource per row.
    ''' </summary>
    Private Sub rptMortgageRegistrationDetail_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        If GetOption("use_long_time_format") = "yes" Then
            ' The "yes" option adds seconds to TextBox1's date-time format.
            TextBox1.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox1.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        If ShowLegals Then
            Dim TheLegalReport As New rptSubFNRLegals
            subLegals.Report = TheLegalReport
        Else
            ' With ShowLegals off, the subreport stays hidden and Detail1_Format never touches it.
            subLegals.Visible = False
        End If

        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub


    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Combines the page number and page count fields into one "Page X of Y" string.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' this is called for every detail section....

        Dim dRow As DataRow
        Dim dRows As DataRow()

        ' Stops mRow from reading past the last row if the band formats more times than there are
        ' rows.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then

            'Grab the current Doc row.

            dRow = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

            'Grab the legals associate with the doc row we're showing.

            If ShowLegals Then

                ' Returns only the legals whose DocID matches this document, via the relation
                ' built in LoadData.
                dRows = dRow.GetChildRows("DocLegals")
                subLegals.Report.DataSource = dRows

                If dRows.Length > 0 Then
                    subLegals.Visible = True
                Else
                    subLegals.Visible = False
                End If

            End If

            mRow = mRow + 1

        End If

        ' mRow was already incremented, so the first row (mRow 1) is white and the second (mRow 2)
        ' is gray 220,220,220, alternating from there.
        If mRow / 2 = Int(mRow / 2) Then
            Me.Detail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Else
            Me.Detail1.BackColor = System.Drawing.Color.White
        End If

    End Sub

    ''' <summary>
    ''' Looks up a fee item by its label code with a bound parameter. When there is no matching row
    ''' or the result is null, Val("") returns 0.
    ''' </summary>
    Public Function GetFeeID(ByVal Code As String) As Integer

        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim iFeeID As Integer

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        sSQL = "SELECT FeeItemID FROM FeeItems WHERE LabelCode = ?"

        cmd.CommandText = sSQL
        cmd.Parameters.AddWithValue("?", Code & "")
        iFeeID = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return iFeeID

    End Function

    ''' <summary>
    ''' Adds up non-void charge transactions for one document and fee item. Each amount is negated,
    ''' so charges of -25.00 and -10.00 give 35.00. When no transactions match, SUM returns null,
    ''' which Val turns into 0. The date arguments do not enter the query.
    ''' </summary>
    Public Function GetFeeAmount(ByVal StartDate As Date, ByVal EndDate As Date, ByVal iDoc As Integer, ByVal FeeItem As Integer) As Decimal

        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim dFeeAmount As Decimal

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        sSQL = "SELECT SUM(Transactions.Amount * -1) as Fees " & _
        "FROM Transactions INNER JOIN " & _
        "Documents ON Transactions.DocumentID = Documents.DocID " & _
         "WHERE Transactions.PaymentType = 'charge' AND " & _
        "Documents.DocID = " & iDoc & " AND " & _
        "Transactions.Void = <FALSE /> AND " & _
        "Transactions.FeeItemID = " & FeeItem

        cmd.CommandText = SQLCompat(sSQL)
        dFeeAmount = Val(cmd.ExecuteScalar & "")

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return dFeeAmount

    End Function

    ''' <summary>
    ''' Prints the totals gathered in LoadData. Total fees are registration plus heritage only;
    ''' indebtedness is shown separately and not added in.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

        txtTotalDocs.Text = iTotalDocs 'from Docs table
        txtTotalPages.Text = iTotalPages 'from Docs table
        txtTotalMortgageFees.Text = Format(dTotalMortgageRegFees, "Currency") 'Registration Fee
        txtTotalHeritageTax.Text = Format(dTotalHeritageFees, "Currency") 'Heritage Tax
        txtTotalIndebtedness.Text = Format(dTotalIndebtedness, "Currency") 'Total Mortgage Amount

        txtTotalFees.Text = Format(dTotalHeritageFees + dTotalMortgageRegFees, "Currency")

        If ShowDisclaimer Then
            ' The disclaimer's visibility is changed only when ShowDisclaimer is set; otherwise it
            ' keeps its designed state.
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = GetOption("mortgage_disclaimer") & String.Empty
        End If
    End Sub

End Class
