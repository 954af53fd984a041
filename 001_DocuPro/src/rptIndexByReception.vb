' Builds a document index with ActiveReports. Header labels are filled from stored options when
' the report starts, and each detail band loads that document's grantee names, grantor names and
' legal descriptions from the database into subreports. The detail handler walks the DataSet's
' "Documents" table with its own row counter, kept in step with the bands the engine formats. It
' uses that row for the collateral text and the bookmark. Public flags set by the caller before
' running control shading, legal display, collateral display and the criteria caption.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb
Public Class rptIndexByReception

    Inherits DataDynamics.ActiveReports.ActiveReport
    ''' <summary>
    ''' Index of the next "Documents" row read in Detail_Format; it advances once per formatted band
    ''' and also drives the alternating shading.
    ''' </summary>
    Private mRow As Integer = 0
    ''' <summary>
    ''' The caller sets these flags and the criteria text before running; ReportStart and
    ''' Detail_Format only read them.
    ''' </summary>
    Public ExcludeLegals As Boolean
    Public DoShading As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowLegals As Boolean
    Public CriteriaString As String
    Dim iDocCount As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the ActiveReports Designer.
        InitializeComponent()

    End Sub

    Private Sub rptIndexByReception_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") + " " + Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        ' Only the exact option value "yes" adds seconds to the time format.
        If GetOption("use_long_time_format") = "yes" Then
            TextBox2.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox2.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        If GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim lOffset As Decimal
        Dim dr As OleDb.OleDbDataReader
        Dim r As DataRow
        Dim dt As New DataTable
        Dim dtGrantees As New DataTable
        Dim dtLegals As New DataTable
        Dim lDocID As Long
        ' The ID used by all three queries comes from the bound txtDocID box, not from row r.
        lDocID = Val(txtDocID.Text)
        ' Once mRow reaches the row count, the queries and the counter increment are skipped.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            r = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
            cn.ConnectionString = DBConStr
            cn.Open()
            cm.Connection = cn
            ' One positional parameter serves all three queries because each has a single "?";
            ' only CommandText changes between fills.
            cm.Parameters.AddWithValue("?", lDocID)
            ' PartyType 2 feeds the grantee subreport, and type 1 below feeds the grantor
            ' subreport.
            cm.CommandText = "Select DocID, PartyName From Parties Where DocID = ? And PartyType = 2 Order by PartyName"
            da.SelectCommand = cm
            da.Fill(dtGrantees)
            cm.CommandText = "Select DocID, PartyName From Parties Where DocID = ? And PartyType = 1 Order by Partyname"
            da.SelectCommand = cm
            da.Fill(dt)
            cm.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Legals.AbstractNumber, Legals.SurveyName, Cities.CityName, Subdivisions.SubdivisionName FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID = ? ORDER BY Legals.Sort"
            da.SelectCommand = cm
            da.Fill(dtLegals)
            cm.Dispose()
            cn.Close()
            cn.Close()
            subGrantees.Report = New rptSubParty
            subGrantees.Report.DataSource = dtGrantees
            SubGrantors.Report = New rptSubParty
            SubGrantors.Report.DataSource = dt
            ' When the legals subreport is hidden, lOffset moves the collateral controls up; for
            ' example, Top becomes 0.375 - 0.125 = 0.25.
            If ExcludeLegals Or Not ShowLegals Then
                SubLegals.Visible = False
                lOffset = 0.125D
            Else
                If dtLegals.Rows.Count > 0 Then
                    SubLegals.Visible = True
                    SubLegals.Report = New rptSubIRLegals
                    SubLegals.Report.DataSource = dtLegals
                    lOffset = 0D
                Else
                    SubLegals.Visible = False
                    lOffset = 0.125D
                End If
            End If
            ' Appending "" turns a DBNull Collateral into an empty string, so a null value counts
            ' as no collateral.
            If ShowCollateralInfo And (r.Item("Collateral") & "" <> "") Then
                txtCollateral.Visible = True
                txtCollateral.Top = 0.375 - lOffset
                lblCollateral.Visible = True
                lblCollateral.Top = 0.375 - lOffset
            Else
                txtCollateral.Visible = False
                lblCollateral.Visible = False
            End If

            mRow = mRow + 1
        End If
        If DoShading Then
            ' mRow is already incremented here, so the first row (mRow 1) is white and the second
            ' (mRow 2) is grey.
            If mRow / 2 = Int(mRow / 2) Then
                Detail.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail.BackColor = Color.White
            End If
        Else
            ' Without shading, the Line1 separator is shown between documents instead.
            Line1.Visible = True
        End If
        ' Adds one bookmark entry per document, labelled with its document number.
        Detail.AddBookmark("Doc #" & r.Item("DocNumber"))
    End Sub

    Private Sub PageFooter_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.AfterPrint

    End Sub

    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        ' Joins the page and page-count boxes into text such as "Page 3 of 10".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.Format

    End Sub

End Class
