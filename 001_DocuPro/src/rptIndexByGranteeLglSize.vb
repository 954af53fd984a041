''' <summary>
''' Prints a grantee index of recorded documents, one detail per row of the "Documents" table in the
''' bound DataSet, with sub-reports for grantors, other grantees, related documents and legals.
''' ReportStart sets up the header labels and the sub-report objects. For each document,
''' Detail1_Format reads the current row through the mRow cursor, queries the database for that
''' document's child data, and binds the results to the sub-reports. PageStart, Detail1_Format and
''' Detail1_AfterPrint share the page counter and the sLetter/sPrevLetter pair. They use these to
''' break pages by the grantee's first letter and, in duplex mode, to decide page parity,
''' keep-together and whether the header is hidden.
''' </summary>
Public Class rptIndexByGranteeLglSize

    'Row counter:
    Dim mRow As Integer = 0

    'Whether to start each new letter on a new page (or just grentee):
    Public PageBreakByLetter As Boolean

    'Whether to print alternating grey shading between records:
    Public DoShading As Boolean

    'Whether to show collateral:
    Public ShowCollateralInfo As Boolean

    'Whether to show legals:
    Public ShowLegals As Boolean

    'Report criteria prepared by calling form:
    Public CriteriaString As String

    'Show Duplex?
    Public bDuplex As Boolean

    'Keep Together?
    Public bKeepTogether As Boolean = True

    Private iDocCount As Integer
    Private iPageCount As Integer
    ''' <summary>
    ''' Reset in ReportStart and increased in each PageStart, so it holds the 1-based number of the
    ''' page being built; its parity (Mod 2) drives every duplex decision.
    ''' </summary>
    Private iCurrentPageNumber As Integer
    Private bHideHeader As Boolean

    ''' <summary>
    ''' Captures the grantee's first letter at the top of each page. In duplex mode from page 2 on,
    ''' the header is hidden only when the letter has changed and the new page number is even. For
    ''' example, page 4 starting a new letter gets no header, while page 5 keeps it.
    ''' </summary>
    Private Sub rptIndexByGranteeLglSize_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        iCurrentPageNumber = iCurrentPageNumber + 1
        sLetter = Microsoft.VisualBasic.Left(txtGrantee.Text, 1).ToUpper
        If bDuplex AndAlso iCurrentPageNumber > 1 Then
            If sLetter <> sPrevLetter AndAlso iCurrentPageNumber Mod 2 = 0 Then
                HideHeader(True)
            Else
                HideHeader(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once before any page, so the sub-report objects and header text set here are in place
    ''' for the first detail.
    ''' </summary>
    Private Sub rptIndexByGranteeLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The two related-document sub-reports are built only here, with their titles, and
        ' Detail1_Format just rebinds their DataSource, so the titles persist for the whole
        ' report.
        Dim rptSubRelatedTo As New rptSubFNRRelated
        rptSubRelatedTo.SetTitle("Relates To:")
        subRelateTo.Report = rptSubRelatedTo
        Dim rptSubRelatedFrom As New rptSubFNRRelated
        rptSubRelatedFrom.SetTitle("Relates From:")
        subRelateFrom.Report = rptSubRelatedFrom
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
        SubGrantors.Report = New rptSubParty
        subGrantees.Report = New rptSubParty
        subLegals.Report = New rptSubIRLegalsLglSize
        iCurrentPageNumber = 0
        ' The report option switches TextBox10 between formats with and without seconds.
        If GetOption("use_long_time_format") = "yes" Then
            TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox10.OutputFormat = "M/d/yyyy h:mm tt"
        End If
        ' The volume/certificate label and field are shown only when the option is "yes", and the
        ' label text then comes from another option.
        If GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        'Overwrite book/page labels with the current names:
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub

    ''' <summary>
    ''' Adjusts keep-together after each detail by comparing the letter captured at page start with
    ''' the grantee letter now in the text box. In duplex mode, keep-together on the first detail is
    ''' allowed only when the current page number is odd, and is otherwise turned off.
    ''' </summary>
    Private Sub Detail1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.AfterPrint
        If sLetter <> Microsoft.VisualBasic.Left(txtGrantee.Text, 1).ToUpper Then
            If bDuplex Then
                GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
                If iCurrentPageNumber Mod 2 = 0 Then
                    'Next letter starts on an odd page, don NOT allow keep together!!
                Else
                    'Next letter starts on an even page, DO allow keep together!!
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
                End If
            End If
        Else
            'Next letter is the same
            If bDuplex Then
                'Do NOT print header for next page only.
                GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills one detail. mRow indexes the current document row, and the detail's own bound fields
    ''' supply the document and party IDs for the five queries, which share one connection, command
    ''' and adapter.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim db As New OleDb.OleDbConnection
        Dim rs As OleDb.OleDbDataReader
        Dim cm As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim drDoc As DataRow
        Dim dtGrantee As New DataTable
        Dim dtGrantor As New DataTable
        Dim dtRelatedTo As New DataTable
        Dim dtRelatedFrom As New DataTable
        Dim dtLegal As New DataTable
        Dim lDocID As Long = txtDocID.Value
        ' Appending "" turns a missing text into an empty string, and Val then yields 0.
        Dim lPartyID As Long = Val(txtPartyID.Text & "")

        ' The duplex page break and the hidden-header flag are reset on every detail, so the break
        ' fires only when the letter-change branch below enables it again.
        pbDuplex.Enabled = False
        bHideHeader = False
        ' Once mRow passes the last row, no queries run and drDoc stays Nothing; the collateral
        ' and bookmark checks below allow for that.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            drDoc = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
            iDocCount = iDocCount + 1

            db.ConnectionString = DBConStr
            db.Open()
            cm.Connection = db

            'Grantee
            cm.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 2 AND PartyID <> " & lPartyID & "Order by SortOrder"
            da.SelectCommand = cm
            da.Fill(dtGrantee)

            'Grantor
            cm.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 1 Order by SortOrder"
            da.SelectCommand = cm
            da.Fill(dtGrantor)

            'Relates To:
            Dim sRel As String = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID " & _
                              "FROM RelatedDocs " & _
                              "WHERE RelatedDocs.DocID = " & lDocID & " " & _
                              "AND RelatedDocs.RelatedDocID <= 0 " & _
                              "UNION SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " & _
                              "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                              "WHERE RelatedDocs.DocID = " & lDocID
            cm.CommandText = SQLCompat(sRel)
            da.SelectCommand = cm
            da.Fill(dtRelatedTo)

            'Relates From:
            sRel = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID, " & _
                              "RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " & _
                              "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " & _
                              "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " & _
                              "RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
                              "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                              "WHERE RelatedDocs.RelatedDocID IN (" & lDocID & ") " & _
                              "ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"
            cm.CommandText = SQLCompat(sRel)
            da.SelectCommand = cm
            da.Fill(dtRelatedFrom)

            'Legals
            cm.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName " & _
                                "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                                "WHERE Legals.DocID = " & lDocID & " " & _
                                "ORDER BY Legals.Sort"
            da.SelectCommand = cm
            da.Fill(dtLegal)

            cm.Dispose()
            db.Close()
            db.Dispose()

            ' Grantee, grantor and legal sub-reports get a fresh instance for each document before
            ' binding the new table.
            subGrantees.Report = New rptSubParty
            subGrantees.Report.DataSource = dtGrantee

            SubGrantors.Report = New rptSubParty
            SubGrantors.Report.DataSource = dtGrantor

            subRelateTo.Report.DataSource = dtRelatedTo
            subRelateFrom.Report.DataSource = dtRelatedFrom

            ' Legals are shown only when enabled and at least one legal row exists.
            If ShowLegals AndAlso dtLegal.Rows.Count > 0 Then
                subLegals.Visible = True
                subLegals.Report = New rptSubIRLegalsLglSize
                subLegals.Report.DataSource = dtLegal
            Else
                subLegals.Visible = False
            End If

            If dtRelatedTo.Rows.Count > 0 Then
                subRelateTo.Visible = True
            Else
                subRelateTo.Visible = False
            End If
            If dtRelatedFrom.Rows.Count > 0 Then
                subRelateFrom.Visible = True
            Else
                subRelateFrom.Visible = False
            End If
            ' Advances the cursor only after a document was consumed, so the shading test below
            ' sees the 1-based number of the current document.
            mRow = mRow + 1
        End If

        ' This uses AndAlso, so the Collateral column is read only when ShowCollateralInfo is
        ' True and a document row was found. Appending "" turns a null collateral into an empty string,
        ' which hides both the label and the text box.
        If ShowCollateralInfo AndAlso drDoc IsNot Nothing AndAlso drDoc("Collateral") & "" <> "" Then
            txtCollateral.Visible = True
            lblCollateral.Visible = True
        Else
            txtCollateral.Visible = False
            lblCollateral.Visible = False
        End If

        ' sLetter changes only in PageStart, and sPrevLetter is copied from it at the end of each
        ' Format. The letter test is therefore true only for the first detail formatted after a
        ' page start that picked up a new letter.
        If PageBreakByLetter Then
            If sLetter <> sPrevLetter Then
                GroupHeader1.NewPage = DataDynamics.ActiveReports.NewPage.Before
                If bDuplex Then
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
                    ' pbDuplex is enabled only for a letter change on an even page number in
                    ' duplex mode; otherwise keep-together on the first detail is allowed.
                    If iCurrentPageNumber Mod 2 = 0 Then
                        'Next letter starts on an odd page, don NOT allow keep together!!
                        pbDuplex.Enabled = True
                    Else
                        'Next letter starts on an even page, DO allow keep together!!
                        GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
                    End If
                End If
            Else
                ' Within the same letter, the detail itself never forces a new page.
                Detail1.NewPage = DataDynamics.ActiveReports.NewPage.None
                If bDuplex Then
                    'Do NOT print header for next page only.
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
                End If
            End If
        End If

        ' {VARIABLE SHADING} 
        '   The statements below make it so that the background (gray) color
        '   is only applied every other run through the detail section.

        '   Steps: 1. Divide record number by 2
        '          2. If no decimal part then shade gray
        '             else no shading

        If DoShading = True Then
            ' With mRow already advanced, document 1 gives 1/2 = 0.5, which is not whole, so it is
            ' white; document 2 gives 2/2 = 1, so it is grey. The rows alternate starting with
            ' white.
            If mRow / 2 = Int(mRow / 2) Then
                'mRow is even
                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                'mRow is odd
                Detail1.BackColor = Color.White
            End If
        Else
            ' Without shading, Line3 is shown as the separator between records instead.
            Line3.Visible = True
        End If

        ' {ADD BOOKMARKS}
        If Not drDoc Is Nothing Then
            ' Each document gets a bookmark entry labelled with its document number.
            Detail1.AddBookmark("Doc #" & drDoc("DocNumber"))
        End If

        ' {KEEP TOGETHER}
        Me.Detail1.KeepTogether = bKeepTogether

        sPrevLetter = sLetter
    End Sub

    ''' <summary>
    ''' IIf(Hide, False, True) is just Not Hide, so a single call hides or shows all page-header
    ''' labels, lines and the letter box together.
    ''' </summary>
    Public Sub HideHeader(ByVal Hide As Boolean)
        Label.Visible = IIf(Hide, False, True)
        lblDate.Visible = IIf(Hide, False, True)
        lblCountyName.Visible = IIf(Hide, False, True)
        lblCriteria.Visible = IIf(Hide, False, True)
        Line.Visible = IIf(Hide, False, True)
        Label1.Visible = IIf(Hide, False, True)
        Label2.Visible = IIf(Hide, False, True)
        Label3.Visible = IIf(Hide, False, True)
        Label4.Visible = IIf(Hide, False, True)
        Label5.Visible = IIf(Hide, False, True)
        Label6.Visible = IIf(Hide, False, True)
        BookReportLabel.Visible = IIf(Hide, False, True)
        Label8.Visible = IIf(Hide, False, True)
        PageReportLabel.Visible = IIf(Hide, False, True)
        Label10.Visible = IIf(Hide, False, True)
        Label11.Visible = IIf(Hide, False, True)
        Label12.Visible = IIf(Hide, False, True)
        Label13.Visible = IIf(Hide, False, True)
        Label14.Visible = IIf(Hide, False, True)
        Label15.Visible = IIf(Hide, False, True)
        Line2.Visible = IIf(Hide, False, True)
        txtLetter.Visible = IIf(Hide, False, True)
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Combines the page number and page-count fields into one "Page X of Y" text just before
        ' the footer prints.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
    End Sub

    ''' <summary>
    ''' The letter box shows the grantee's first letter only when pages break by letter, and is
    ''' blanked otherwise.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        If PageBreakByLetter Then
            txtLetter.Text = Microsoft.VisualBasic.Left(txtGrantee.Text, 1).ToUpper
        Else
            txtLetter.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Letter captured at the latest page start, shared by PageStart, Detail1_Format and
    ''' Detail1_AfterPrint.
    ''' </summary>
    Dim sLetter As String
    ''' <summary>
    ''' Letter seen by the previous detail, compared with sLetter to detect a change of letter.
    ''' </summary>
    Dim sPrevLetter As String


End Class
