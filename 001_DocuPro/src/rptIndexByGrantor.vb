Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb

Public Class rptIndexByGrantor
	Inherits ActiveReport

	Dim mRow As Integer = 0
	Public PageBreakByLetter As Boolean										'set true to page break by first letter of grantor
	Public DoShading As Boolean												'Shade alternate entries
	Public ShowCollateralInfo As Boolean									'Show the collateral info
	Public ShowLegals As Boolean											'Show the legals
	Public CriteriaString As String											'String showing the search criteria
	Public bDuplex As Boolean												'Set to true if printing duplex
	Public bKeepTogether As Boolean											'Set to true is the user selected to keep
																			'documents within a group on a single page
	Private iDocCount As Integer											'Doc count
	Private iPageCount As Integer											'Page count
	Private iCurrentPageNumber As Integer = 0  								'used to track the current page number (rather than rely on Page object)
	Private colGroupStartPages As New Collection								' we need alist of all the pages at the start of a group (in the group header format event)

	Dim WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
	Dim WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
	Dim WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing

	'Variables to track
	Dim sLetter As String				'Track the current letter of the Grantor we are processings
	Dim sPrevLetter As String			'Track the previous letter of the Grantor we are processing

	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub rptIndexByGrantor_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

	End Sub


    Private Sub rptIndexByGrantor_PageStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PageStart
        'increment the page count
        iCurrentPageNumber += 1

        'set the letter to the first letter of the Grantor name (this will be updated in the detail_format event)
        sLetter = Left(txtGrantor.Text, 1).ToUpper

        'If we are duplexing, hide the header if we are on an even page of the document
        If bDuplex AndAlso iCurrentPageNumber > 1 Then
            ' Only a new letter on an even page (a duplex back side) hides the header; the first
            ' page always shows it because of the check above.
            If sLetter <> sPrevLetter AndAlso iCurrentPageNumber Mod 2 = 0 Then
                HideHeader(True)
            Else
                HideHeader(False)
            End If
        End If
    End Sub
	Private Sub rptIndexByGrantor_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
		' Each related subreport gets its own instance so its title stays separate.
		Dim RptRL As New rptSubFNRRelated
		RptRL.SetTitle("Relates To:")
		subRelateTo.Report = RptRL

		RptRL = New rptSubFNRRelated
		RptRL.SetTitle("Relates From:")
		subRelateFrom.Report = RptRL

		'Set the County Name
		lblCountyName.Text = GetOption("county_name")

		'Set the run date
		lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")

		lblCriteria.Text = CriteriaString				'Shows the search criteria

		'Point the subreports
		SubGrantees.Report = New rptSubParty
		subGrantors.Report = New rptSubParty
		subLegals.Report = New rptSubIRLegals

        ' The counter restarts here so a rerun of the same instance numbers its first page 1,
        ' since PageStart adds one before anything reads it.
        iCurrentPageNumber = 0
        mRow = 0


		'Check whether to add seconds
		If GetOption("use_long_time_format") = "yes" Then
			' The option adds seconds to the recording date and time.
			TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"
		Else
			TextBox10.OutputFormat = "M/d/yyyy h:mm tt"
		End If

		'See if we should show the vol / cert
		If GetOption("show_volcert") = "yes" Then
			lblVol.Visible = True
			lblVol.Text = GetOption("volcert_display")
			txtVol.Visible = True
		Else
			lblVol.Visible = False
			txtVol.Visible = False
		End If

		'Set the display labels
		BookReportLabel.Text = BookLabel
		PageReportLabel.Text = PageLabel

	End Sub

	Private Sub Detail_AfterPrint(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.AfterPrint
	End Sub

	Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.BeforePrint
        'Only for the first record on page, reset the KeepTogether
        If sLetter <> Left(txtGrantor.Text, 1).ToUpper Then
            If PageBreakByLetter AndAlso bDuplex Then
                GroupHeader1.GroupKeepTogether = GroupKeepTogether.None
                ' An even page leaves the group unbound so the break can push the new letter off
                ' the back side; an odd page uses FirstDetail to hold the group header with its
                ' first entry.
                If iCurrentPageNumber Mod 2 = 0 Then   ' it goes to a new page if we don't do the next statement
                Else
                    GroupHeader1.GroupKeepTogether = GroupKeepTogether.FirstDetail
                End If
            End If
        Else
            If PageBreakByLetter AndAlso bDuplex Then
                GroupHeader1.GroupKeepTogether = GroupKeepTogether.None
            End If
        End If

    End Sub

	Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.Format

		Dim oConn As New OleDbConnection()
		Dim oComm As New OleDbCommand
		Dim oDA As New OleDbDataAdapter
		Dim oReader As OleDbDataReader
		Dim oRow As DataRow
		Dim dtLegals As New DataTable
		Dim dtGrantor As New DataTable
		Dim dtGrantee As New DataTable
		Dim dtDerivesFrom As New DataTable
		Dim dtDerivesTo As New DataTable
		Dim lDocID As Long = txtDocID.Value
		' Appending an empty string lets Val read a missing party ID as 0.
		Dim PartyID As Integer = Val(txtPartyID.Text & "")
		Dim SQL As String

		'page is not broken by default here
		pbDuplex.Enabled = False

		'Get the data for each record
		If DataSource.Tables("Documents").Rows.Count > mRow Then

			'Set the current row
			oRow = DataSource.Tables("Documents").Rows(mRow)

			'Increment the document counter
			iDocCount += 1

			'Connect
			oConn.ConnectionString = DBConStr
			oConn.Open()
			oComm.Connection = oConn

			'Get the Grantors
			SQL = "Select DocID, PartyName, PartyID From Parties Where DocID = " & lDocID & " And PartyType = 2 Order by SortOrder"
			oComm.CommandText = SQLCompat(SQL)
			oDA.SelectCommand = oComm
			oDA.Fill(dtGrantor)


			'Get the Grantees
			SQL = "Select DocID, PartyName, PartyID From Parties Where DocID = " & lDocID & " And PartyType = 1 AND PartyID <> " & PartyID & " Order by SortOrder"
			oComm.CommandText = SQLCompat(SQL)
			oDA.SelectCommand = oComm
			oDA.Fill(dtGrantee)

			'Get the Derives From (Related To)
			SQL = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID " & _
				 "FROM RelatedDocs " & _
				 "WHERE RelatedDocs.DocID = " & lDocID & " AND RelatedDocs.RelatedDocID <= 0 UNION " & _
				   "SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " & _
					 "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
					"WHERE RelatedDocs.DocID = " & lDocID
			oComm.CommandText = SQLCompat(SQL)
			oDA.SelectCommand = oComm
			oDA.Fill(dtDerivesFrom)


			'Get the Derives To (Related From)
			SQL = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID, " & _
							"RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " & _
							"RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " & _
							"RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " & _
							"RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
					"FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID " & _
							"LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
								"LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
					"WHERE RelatedDocs.RelatedDocID = " & lDocID & " " & _
					"ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"

			oComm.CommandText = SQLCompat(SQL)
			oDA.SelectCommand = oComm
			oDA.Fill(dtDerivesTo)

			'Get the Legals
			oComm.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID = " & lDocID & " ORDER BY Legals.Sort"
			oDA.SelectCommand = oComm
			oDA.Fill(dtLegals)

			'Close the database
			oComm.Dispose()
			oConn.Close()
			oConn.Dispose()

			' set the subreports data sources
			SubGrantees.Report = New rptSubParty
			SubGrantees.Report.DataSource = dtGrantor

			subGrantors.Report = New rptSubParty
			subGrantors.Report.DataSource = dtGrantee

			subRelateTo.Report.DataSource = dtDerivesFrom

			subRelateFrom.Report.DataSource = dtDerivesTo

			' Legals show only when requested and present; otherwise the subreport is hidden.
			If ShowLegals AndAlso dtLegals.Rows.Count > 0 Then
				subLegals.Visible = True
				subLegals.Report = New rptSubIRLegals
				subLegals.Report.DataSource = dtLegals
			Else
				subLegals.Visible = False
			End If

			If dtDerivesFrom.Rows.Count > 0 Then
				subRelateTo.Visible = True
			Else
				subRelateTo.Visible = False
			End If

			If dtDerivesTo.Rows.Count > 0 Then
				subRelateFrom.Visible = True
			Else
				subRelateFrom.Visible = False
			End If

			'Increment the row
			mRow += 1

		End If

		'Collateral
		If ShowCollateralInfo AndAlso oRow IsNot Nothing AndAlso (oRow("Collateral") & "" <> "") Then
			txtCollateral.Visible = True
			lblCollateral.Visible = True
		Else
			txtCollateral.Visible = False
			lblCollateral.Visible = False
		End If

		'check to see if we need to do page breaks
		If PageBreakByLetter Then
			If sLetter <> sPrevLetter Then

				' reset the new page control in case it was disabled by the group header
				GroupHeader1.NewPage = NewPage.Before
				'New Page
				If bDuplex Then
					GroupHeader1.GroupKeepTogether = GroupKeepTogether.None
					' On an even page, enabling the break pushes the new letter's first entry onto
					' the next page.
					If iCurrentPageNumber Mod 2 = 0 Then	    ' it goes to a new page
						pbDuplex.Enabled = True

					Else
						GroupHeader1.GroupKeepTogether = GroupKeepTogether.FirstDetail
					End If
				End If
			Else

				'Keep Together if on the same page
				Detail.NewPage = NewPage.None
				If bDuplex Then
					GroupHeader1.GroupKeepTogether = GroupKeepTogether.None
				End If
			End If
		End If

		If DoShading Then
			'Format the background
			If (mRow / 2) = Int(mRow / 2) Then
				Me.Detail.BackColor = Color.FromArgb(220, 220, 220)
			Else
				Me.Detail.BackColor = Color.White
			End If
		Else
			' Without shading, the rule above each entry separates the entries; the designer hides
			' it by default.
			Line1.Visible = True
		End If

		If Not oRow Is Nothing Then
			'Add the bookmarks
			Detail.AddBookmark("Doc #" & oRow("DocNumber"))
		End If

		'Set the keep together
		Detail.KeepTogether = bKeepTogether
		'Save the current section as the previous
		sPrevLetter = sLetter

	End Sub


	Public Sub HideHeader(ByVal Hide As Boolean)
		Label.Visible = Not Hide
		lblDate.Visible = Not Hide
		lblCountyName.Visible = Not Hide
		lblCriteria.Visible = Not Hide
		Line.Visible = Not Hide

		Label1.Visible = Not Hide
		Label2.Visible = Not Hide
		Label3.Visible = Not Hide
		Label4.Visible = Not Hide
		Label5.Visible = Not Hide
		Label6.Visible = Not Hide
		BookReportLabel.Visible = Not Hide
		Label8.Visible = Not Hide
		PageReportLabel.Visible = Not Hide
		Label10.Visible = Not Hide
		Label11.Visible = Not Hide
		Label12.Visible = Not Hide
		Label13.Visible = Not Hide
		Label14.Visible = Not Hide
		Label15.Visible = Not Hide
		Line2.Visible = Not Hide

		txtLetter.Visible = Not Hide
	End Sub

	Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter.BeforePrint
		' txtPage keeps a running page count and txtPageCount holds the total; both are hidden,
		' and their text is joined here.
		txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
	End Sub

	Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.Format

	End Sub

	Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.Format
		If PageBreakByLetter Then
			txtLetter.Text = Left(txtGrantor.Text, 1).ToUpper
		Else
			txtLetter.Text = ""
		End If
	End Sub

End Class
