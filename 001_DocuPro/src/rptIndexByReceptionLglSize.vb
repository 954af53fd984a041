' Lists recorded documents in an ActiveReports layout and loads each document's grantors, grantees
' and legal descriptions from the database as its detail band formats. ReportStart fills the
' header from stored options and from the public fields, which the caller sets before running the
' report. Detail1_Format reads the bound DataSet's Documents table with its own counter, mRow, but
' queries by the DocID in txtDoc, so both must stay on the same row. The page footer then builds
' the page-of-count text.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Public Class rptIndexByReceptionLglSize

    ''' <summary>
    ''' Index of the next Documents row to read; it advances once per detail band that finds a row.
    ''' </summary>
    Dim mRow As Integer = 0
    'Passed variables
    Public ExcludeLegals As Boolean
    Public DoShading As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowLegals As Boolean
    Public CriteriaString As String


    Private iDocCount As Integer
    Private iPageCount As Integer

    Private Sub rptIndexByReceptionLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        Me.lblCountyName.Text = GetOption("county_name")

        Me.lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        Me.lblCriteria.Text = CriteriaString

        ' Only the exact value "yes" selects the format with seconds.
        If GetOption("use_long_time_format") = "yes" Then
            TextBox2.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox2.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        ' The volume/certificate column and its label show only when this option is "yes", and the
        ' label's wording comes from a second option.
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

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim conn As New System.Data.OleDb.OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim dtGrantors As New DataTable
        Dim dtGrantees As New DataTable
        Dim dtLegals As New DataTable
        Dim drDocs As DataRow
        Dim SubLegalHeight As Decimal

        ' The three queries use this bound DocID, while the collateral check and the bookmark use
        ' drDocs.
        Dim CurDocID As Long = txtDoc.Value

        ' After the last row, no queries run and drDocs stays Nothing, so only the shading step
        ' applies.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then

            drDocs = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

            conn.ConnectionString = DBConStr
            conn.Open()
            Try
            cmd.Connection = conn

            ' PartyType 2 fills the grantee subreport and PartyType 1 the grantor subreport.
            cmd.CommandText = "Select DocID, PartyName From Parties Where DocID = " & CurDocID & " And PartyType = 2 Order by PartyName"
            da.SelectCommand = cmd
            da.Fill(dtGrantees)

            cmd.CommandText = "Select DocID, PartyName From Parties Where DocID = " & CurDocID & " And PartyType = 1 Order by Partyname"
            da.SelectCommand = cmd
            da.Fill(dtGrantors)

            ' The left joins keep legals that have no city or subdivision, and the rows come out
            ' in Legals.Sort order.
            cmd.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, " & _
                            "Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Legals.AbstractNumber, Legals.SurveyName, Cities.CityName, Subdivisions.SubdivisionName " & _
                            "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                            "WHERE Legals.DocID = " & CurDocID & " " & _
                            "ORDER BY Legals.Sort"

            da.SelectCommand = cmd
            da.Fill(dtLegals)

            Finally
            cmd.Dispose()
            conn.Close()
            conn.Close()
            End Try

            'Bind Grantee Subreport
            Me.subGrantees.Report = New rptSubParty
            Me.subGrantees.Report.DataSource = dtGrantees

            'Bind Grantor Subreport
            Me.SubGrantors.Report = New rptSubParty
            Me.SubGrantors.Report.DataSource = dtGrantors

            'Show/Hide Legals
            If ExcludeLegals Or (ShowLegals = False) Then
                SubLegals.Visible = False
                SubLegalHeight = 0.125D
            Else
                If dtLegals.Rows.Count > 0 Then
                    SubLegals.Visible = True

                    SubLegals.Report = New rptSubIRLegalsLglSize
                    SubLegals.Report.DataSource = dtLegals
                    SubLegalHeight = 0D
                Else
                    SubLegals.Visible = False
                    SubLegalHeight = 0.125D
                End If

            End If

            ' Show/Hide Collateral Info
            If ShowCollateralInfo And (drDocs.Item("Collateral") & "" <> "") Then
                txtCollateral.Visible = True
                txtCollateral.Top = 0.375 - SubLegalHeight
                lblCollateral.Visible = True
                lblCollateral.Top = 0.375 - SubLegalHeight
            Else
                txtCollateral.Visible = False
                lblCollateral.Visible = False
            End If

            mRow += 1

        End If

        If DoShading Then
            ' mRow is already incremented here, so the first document (mRow 1) is white and the
            ' second (2/2 = Int(1)) is gray.
            If mRow / 2 = Int((mRow / 2)) Then
                Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Me.Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            ' Without shading, a divider line separates the entries instead.
            Line1.Visible = True
        End If

        'Add Bookmarks
        If drDocs IsNot Nothing Then Me.Detail1.AddBookmark("Doc #" & drDocs.Item("DocNumber"))

    End Sub

    ''' <summary>
    ''' The footer joins the page number and the page count into one line.
    ''' </summary>
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint

        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text

    End Sub


End Class
