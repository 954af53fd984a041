' Prints a document index ordered by grantor, with one detail per document. As each detail
' formats, it reads that document's parties, related documents and legal descriptions from the
' database and binds them to subreports. Detail1_Format walks the Documents table with its own
' counter, mRow, so details must format in the same order as that table's rows. The page counter,
' the initial captured at page start (sLetter) and the initial recorded by the last detail
' (sPrevLetter) are shared by the page, detail and group events. They start each new initial on a
' new page and, in duplex mode, hide the header on an even page where the initial changes.
' ReportStart must run first to attach the subreports and reset the page count.
Partial Public Class rptIndexByGrantorLglSize

    ''' <summary>
    ''' When set, a detail whose page-start initial differs from the previous one forces a new page
    ''' before the group header, and the page header shows that initial.
    ''' </summary>
    Public PageBreakByLetter As Boolean
    Public DoShading As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowLegals As Boolean
    Public CriteriaString As String
    ''' <summary>
    ''' Turns on the odd/even page handling in PageStart, Detail1_Format and Detail1_AfterPrint.
    ''' </summary>
    Public bDuplex As Boolean
    Public bKeepTogether As Boolean

    ''' <summary>
    ''' Index of the next Documents row to read; advanced only when a row is consumed, and its
    ''' parity also picks the shading colour.
    ''' </summary>
    Private mRow As Integer = 0
    Private iDocCount As Integer
    Private iPageCount As Integer
    ''' <summary>
    ''' Incremented at every PageStart and reset to 0 in ReportStart, so the first page is 1; its
    ''' parity drives the duplex decisions.
    ''' </summary>
    Private iCurrentPageNumber As Integer = 0
    Private colGroupStartPages As New Collection
    Private bHideHeader As Boolean
    ''' <summary>
    ''' Uppercased first character of txtGrantor, captured only in PageStart.
    ''' </summary>
    Private sLetter As String
    ''' <summary>
    ''' Copied from sLetter at the end of every detail format, so the two differ only for the first
    ''' detail after a page start that changed the initial.
    ''' </summary>
    Private sPrevLetter As String

    Private Sub rptIndexByGrantorLglSize_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        iCurrentPageNumber += 1

        sLetter = Strings.Left(txtGrantor.Text, 1).ToUpper()


        If bDuplex Then

            ' Page 1 is never changed, so its header stays as designed.
            If iCurrentPageNumber > 1 Then

                If sLetter <> sPrevLetter Then

                    ' A new initial on an even page hides the header. For example, page 4 starting
                    ' with "B" after "A" is hidden, while an odd page 5 shows it.
                    If iCurrentPageNumber Mod 2 = 0 Then

                        HideHeader(True)

                    Else

                        HideHeader(False)

                    End If

                Else

                    HideHeader(False)

                End If

            End If

        End If

    End Sub

    Private Sub rptIndexByGrantorLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        ' The same subreport class is used twice, told apart only by the title each instance is
        ' given.
        Dim subRelatedTo As New rptSubFNRRelated
        subRelatedTo.SetTitle("Relates To:")
        Me.subRelateTo.Report = subRelatedTo

        Dim subRelatedFrom As New rptSubFNRRelated
        subRelatedFrom.SetTitle("Relates From:")
        Me.subRelateFrom.Report = subRelatedFrom

        Me.lblCountyName.Text = GetOption("county_name")

        Me.lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")

        Me.lblCriteria.Text = CriteriaString

        Me.SubGrantees.Report = New rptSubParty
        Me.subGrantors.Report = New rptSubParty

        Me.subLegals.Report = New rptSubIRLegalsLglSize

        iCurrentPageNumber = 0

        ' Only the exact value "yes" selects seconds; any other value gives the shorter format.
        If GetOption("use_long_time_format") = "yes" Then
            Me.TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"

        Else

            Me.TextBox10.OutputFormat = "M/d/yyyy h:mm tt"

        End If

        If GetOption("show_volcert") = "yes" Then

            Me.lblVol.Visible = True
            Me.lblVol.Text = GetOption("volcert_display")
            Me.txtVol.Visible = True

        Else

            Me.lblVol.Visible = False
            Me.txtVol.Visible = False

        End If

        Me.BookReportLabel.Text = BookLabel
        Me.PageReportLabel.Text = PageLabel

    End Sub

    ''' <summary>
    ''' After a detail prints, resets group keep-together in duplex mode. When the grantor's initial
    ''' no longer matches sLetter, keep-together is cleared and then set back to FirstDetail only on
    ''' odd pages. When it matches, keep-together is just cleared.
    ''' </summary>
    Private Sub Detail1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.AfterPrint

        If sLetter <> Strings.Left(Me.txtGrantor.Text, 1).ToUpper() Then

            If Me.bDuplex Then

                Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None

                If iCurrentPageNumber Mod 2 <> 0 Then

                    Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail

                End If

            End If

        Else

            If Me.bDuplex Then

                Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None

            End If

        End If


    End Sub

    ''' <summary>
    ''' Loads the current document's related data on each detail pass, binds it to the subreports,
    ''' and then applies visibility, page-break, shading and bookmark settings.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim cn As New OleDb.OleDbConnection()
        Dim cm As New OleDb.OleDbCommand()
        Dim da As New OleDb.OleDbDataAdapter()

        Dim dtParties, dtPartiesReversed As New DataTable
        Dim dtLegals As New DataTable
        Dim dtRelatedTo As New DataTable
        Dim dtRelatedFrom As New DataTable


        Dim current As DataRow = Nothing


        Dim CRId As Long = Me.txtDocID.Value
        ' Appending "" turns a Nothing text into "", and Val("") gives 0.
        Dim pID As Integer = Val(Me.txtPartyID.Text & "")

        ' Cleared on every detail, so it is enabled only for the one detail that needs it below.
        pbDuplex.Enabled = False

        bHideHeader = False


        ' Once mRow is past the last row, no queries run and current stays Nothing. Each subreport
        ' keeps whatever data source it was last given.
        If Me.DataSource.Tables("Documents").Rows.Count > mRow Then
            current = Me.DataSource.Tables("Documents").Rows(mRow)

            iDocCount += 1

            cn.ConnectionString = DBConStr
            cn.Open()

            cm.Connection = cn

            ' PartyType 2 rows go to the grantee subreport through dtPartiesReversed.
            Dim sGrantees As String = "Select DocID, PartyName, PartyID From Parties Where DocID = " & CRId _
                                   & " And PartyType = 2 Order by SortOrder"

            cm.CommandText = modMain.SQLCompat(sGrantees)
            da.SelectCommand = cm

            da.Fill(dtPartiesReversed)

            Dim sGrantors As String = ""

            ' Lists the other PartyType 1 parties, leaving out the party whose id is in
            ' txtPartyID.
            sGrantors = "Select DocID, PartyName, PartyID From Parties Where DocID = " & CRId _
                                   & " And PartyType = 1 AND PartyID <> " & pID & " Order by SortOrder"

            cm.CommandText = modMain.SQLCompat(sGrantors)
            da.SelectCommand = cm

            da.Fill(dtParties)

            ' The first half of the UNION takes entries with RelatedDocID <= 0 from their stored
            ' number, book and page, with a blank instrument name. The second half joins linked
            ' entries to Documents and takes book and page from the primary instrument.
            sGrantors = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID " _
                                & "FROM RelatedDocs WHERE RelatedDocs.DocID = " & CStr(CRId) _
                                & " AND RelatedDocs.RelatedDocID <= 0 UNION SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " _
                                & "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                                & "WHERE RelatedDocs.DocID = " & CStr(CRId)

            cm.CommandText = modMain.SQLCompat(sGrantors)
            da.SelectCommand = cm

            da.Fill(dtRelatedTo)

            ' Finds documents that point to this one. The zero-padding makes text numbers sort by
            ' length first, so "45" pads to 000…045 and sorts before "120".
            sGrantees = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID, RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " _
                             & "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                             & "WHERE RelatedDocs.RelatedDocID = " & CStr(CRId) & " ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"

            cm.CommandText = modMain.SQLCompat(sGrantees)
            da.SelectCommand = cm

            da.Fill(dtRelatedFrom)

            cm.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName " _
                           & "FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " _
                           & "WHERE Legals.DocID = " & CRId & " ORDER BY Legals.Sort"

            da.SelectCommand = cm
            da.Fill(dtLegals)

            ' Every table is filled at this point, so the connection can close before binding.
            cm.Dispose()
            cn.Close()
            cn.Dispose()

            ' A fresh instance per detail keeps each document's parties bound to that detail
            ' alone.
            Me.SubGrantees.Report = New rptSubParty
            Me.SubGrantees.Report.DataSource = dtPartiesReversed

            Me.subGrantors.Report = New rptSubParty
            Me.subGrantors.Report.DataSource = dtParties

            Me.subRelateTo.Report.DataSource = dtRelatedTo

            Me.subRelateFrom.Report.DataSource = dtRelatedFrom


            ' Legals are hidden either when the option is off or when the document has no legal
            ' rows.
            If Me.ShowLegals AndAlso dtLegals.Rows.Count > 0 Then

                Me.subLegals.Visible = True

                Me.subLegals.Report = New rptSubIRLegalsLglSize
                Me.subLegals.Report.DataSource = dtLegals

            Else

                Me.subLegals.Visible = False

            End If

            If dtRelatedTo.Rows.Count > 0 Then
                Me.subRelateTo.Visible = True
            Else
                Me.subRelateTo.Visible = False
            End If

            If dtRelatedFrom.Rows.Count > 0 Then
                Me.subRelateFrom.Visible = True
            Else
                Me.subRelateFrom.Visible = False
            End If

            mRow += 1

        End If

        ' Collateral appears only for a real row that has a non-empty Collateral value and only
        ' while the option is on.
        If ShowCollateralInfo AndAlso Not current Is Nothing AndAlso (current("Collateral") & "" <> "") Then
            Me.txtCollateral.Visible = True
            Me.lblCollateral.Visible = True
        Else
            Me.txtCollateral.Visible = False
            Me.lblCollateral.Visible = False
        End If

        If PageBreakByLetter Then

            ' Reached for the first detail after a page start whose initial differs from the last
            ' one recorded.
            If sLetter <> sPrevLetter Then

                Me.GroupHeader1.NewPage = DataDynamics.ActiveReports.NewPage.Before

                If bDuplex Then

                    Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None

                    ' On an even page, pbDuplex is enabled for this detail. On an odd page, the
                    ' group header is kept with its first detail instead.
                    If iCurrentPageNumber Mod 2 = 0 Then

                        Me.pbDuplex.Enabled = True

                    Else

                        Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail

                    End If

                End If

            Else

                ' When the initial is unchanged, it is Detail1's page break that is cleared, not
                ' the group header's.
                Detail1.NewPage = DataDynamics.ActiveReports.NewPage.None

                If bDuplex Then

                    Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None

                End If

            End If

        End If


        If DoShading Then

            ' Do the Shading
            If mRow / 2 = Int(mRow / 2) Then
                Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            ' Without shading, a rule line separates the rows.
            Me.Line1.Visible = True
        End If

        If Not current Is Nothing Then
            ' Adds one navigation bookmark per document, keyed by its document number.
            Me.Detail1.AddBookmark("Doc #" & current("DocNumber"))
        End If

        Me.Detail1.KeepTogether = Me.bKeepTogether

        sPrevLetter = sLetter

    End Sub

    ''' <summary>
    ''' Sets every header control listed here to the opposite of Hide; PageStart passes the value
    ''' for each page.
    ''' </summary>
    Sub HideHeader(ByVal Hide As Boolean)

        Me.Label.Visible = Not Hide
        Me.lblDate.Visible = Not Hide
        Me.lblCountyName.Visible = Not Hide
        Me.lblCriteria.Visible = Not Hide
        Me.Line.Visible = Not Hide

        Me.Label1.Visible = Not Hide
        Me.Label2.Visible = Not Hide
        Me.Label3.Visible = Not Hide
        Me.Label4.Visible = Not Hide
        Me.Label5.Visible = Not Hide
        Me.Label6.Visible = Not Hide
        Me.BookReportLabel.Visible = Not Hide
        Me.Label8.Visible = Not Hide
        Me.PageReportLabel.Visible = Not Hide
        Me.Label10.Visible = Not Hide
        Me.Label11.Visible = Not Hide
        Me.Label12.Visible = Not Hide
        Me.Label13.Visible = Not Hide
        Me.Label14.Visible = Not Hide
        Me.Label15.Visible = Not Hide
        Me.Line2.Visible = Not Hide
        Me.txtLetter.Visible = Not Hide

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Builds the "Page X of Y" text from the hidden page-number and page-count fields.
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    ''' <summary>
    ''' Shows the current grantor initial in the page header only when pages break by letter;
    ''' otherwise the field is blanked.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        If PageBreakByLetter Then

            Me.txtLetter.Text = Strings.Left(Me.txtGrantor.Text, 1).ToUpper()

        Else

            Me.txtLetter.Text = ""

        End If

    End Sub

End Class
