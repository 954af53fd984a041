' Fills a printable report of one recorded document by running a sequence of queries on a single
' OLE DB connection and copying the results into the report's labels and subreports. Assessor
' numbers, collateral and custom fields are first collapsed into strings and then embedded as
' literal columns in the main document query, so one reader row carries everything for the header
' labels. Parties, legals, related documents, classes and images are loaded into disconnected
' tables that are bound to subreports after the connection closes. PrepareReport must run before
' the report is rendered, and bRelatedSort must be set before that call; the Format and
' BeforePrint handlers then adjust captions at print time.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DocuPro.modMain
Imports DocuPro.modHelp

Public Class rptDocument

	''' <summary>
	''' Read only inside PrepareReport, so set it first. True sorts the related "To" rows by their
	''' SortOrder and orders the "From" rows by book and page before date.
	''' </summary>
	Public bRelatedSort As Boolean = False

	''' <summary>
	''' Opens its own connection and closes it before binding the subreports. The binding works
	''' because every subreport gets a filled DataTable that no longer needs the database.
	''' </summary>
	Public Overloads Sub PrepareReport(ByVal DocID As Integer)
		Dim cnDocument As New OleDbConnection
		Dim cmdDocument As New OleDbCommand
		Dim daDocument As New OleDbDataAdapter
		Dim drDocument As OleDbDataReader
		Dim dsMain As DataSet
		Dim dtGrantors As New DataTable
		Dim dtGrantees As New DataTable
		Dim dtLegals As New DataTable
		Dim dtRelating As New DataTable
		Dim dtClasses As New DataTable
		Dim dtImages As New DataTable
		Dim drCurRow As DataRow
		Dim strSQL As String
		Dim strExtended As String = ""
		Dim strThisLine As String
		Dim strTempLine As String = ""
		Dim strCipher As String = ""
		Dim strLine As String
		Dim strExtendedRTF As String
		Dim strAssessorNumbers As String
		Dim strCollateralInfo As String
		Dim strYear As String
		Dim strMake As String
		Dim strVIN As String
		Dim strNotes As String
		Dim strSortInstruments As String
		Dim strSortLegals As String

		dsMain = New DataSet

		strSortInstruments = ""
		strSortLegals = String.Empty

		' Rows from both related-document queries are merged here with a "To:" or "From:" tag. The
		' columns are untyped, so Sort holds text.
		dtRelating.Columns.Add("ToFrom")
		dtRelating.Columns.Add("DocNumber")
		dtRelating.Columns.Add("Instrument")
		dtRelating.Columns.Add("Book")
		dtRelating.Columns.Add("Page")
		dtRelating.Columns.Add("Sort")


		lblCountyName.Text = GetOption("county_name")

		cnDocument.ConnectionString = DBConStr
		cnDocument.Open()
		cmdDocument.Connection = cnDocument


		'  **************** first, get the assessor numbers *******
		strSQL = "SELECT AssessorNumber FROM AssessorNumbers WHERE AssessorNumbers.DocID = " & DocID & ""
		' Empty and null numbers are skipped and the rest are joined with ", ". For example, rows
		' "A1", null and "B2" give "A1, B2".
		cmdDocument.CommandText = SQLCompat(strSQL)
		drDocument = cmdDocument.ExecuteReader
		strAssessorNumbers = ""
		Do While drDocument.Read
			If drDocument!AssessorNumber & "" <> "" Then
				If strAssessorNumbers = "" Then
					strAssessorNumbers = SQLSafe(drDocument!AssessorNumber, False)
				Else
					strAssessorNumbers &= ", " & SQLSafe(drDocument!AssessorNumber, False)
				End If
			End If
		Loop
		drDocument.Close()

		'  ********** then get the collateral info  *********
		strSQL = "SELECT Year, Make, VIN, Notes FROM Collateral WHERE Collateral.DocID = " & DocID & ""
		cmdDocument.CommandText = SQLCompat(strSQL)
		drDocument = cmdDocument.ExecuteReader
		strCollateralInfo = ""
		' Each non-empty part is followed by a space. A later row trims the previous trailing
		' space and adds "; ". For example, 2010/Ford then 2015/Honda give "2010 Ford; 2015 Honda
		' ", with the final space kept.
		Do While drDocument.Read
			If drDocument!Year & "" <> "" Then
				strYear = SQLSafe(drDocument!Year, False) & " "
			Else
				strYear = ""
			End If
			If drDocument!Make & "" <> "" Then
				strMake = SQLSafe(drDocument!Make, False) & " "
			Else
				strMake = ""
			End If
			If drDocument!VIN & "" <> "" Then
				strVIN = SQLSafe(drDocument!VIN, False) & " "
			Else
				strVIN = ""
			End If
			If drDocument!Notes & "" <> "" Then
				strNotes = SQLSafe(drDocument!Notes, False) & " "
			Else
				strNotes = ""
			End If
			If strCollateralInfo = "" Then
				strCollateralInfo = strYear & strMake & strVIN & strNotes
			Else
				strCollateralInfo = RTrim(strCollateralInfo) & "; " & strYear & strMake & strVIN & strNotes
			End If
		Loop
		drDocument.Close()

		' ********** then get the custom fields and push into extended fields *******
		strSQL = "SELECT CustomFields.FieldName, CustomFieldValues.FieldValue" & _
		" FROM CustomFields INNER JOIN CustomFieldValues ON CustomFields.FieldID = CustomFieldValues.FieldID" & _
		" WHERE CustomFieldValues.DocID = " & DocID & ""
		cmdDocument.CommandText = strSQL
		drDocument = cmdDocument.ExecuteReader
		strLine = ""
		Dim intCharWidth As Integer = 124
		Dim intCharCount As Integer = 1
		' Builds RTF text of bold field names and values, inserting "\par" breaks so each line
		' holds about 124 characters. intCharCount is the number of lines so far.
		Do While drDocument.Read
			If drDocument!FieldValue & "" <> "" Then
				' Backslashes and braces in the value are escaped because they are RTF control
				' characters. strLine is reset to " " after each field, so it holds only a
				' separator plus the current field.
				strLine &= "\b " & drDocument!FieldName & ":\b0 " & " " & (drDocument!FieldValue & "").Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
				strExtended &= strLine
				strThisLine = strExtended.Replace("\b ", "")
				strThisLine = strThisLine.Replace(":\b0 ", ":")
				strThisLine = strThisLine.Replace("\par", "")
				' The test is the markup-free length divided by the line count, so the limit grows
				' with each break: 124, then 248, and so on. For example, with one line and 130
				' plain characters ending in " Smith", removing that 6-character word leaves 124
				' and stops the loop, and " Smith" is re-added after "\par".
				If (CInt(strThisLine.Length) / intCharCount) > intCharWidth Then
					Do Until (CInt(strThisLine.Length) / intCharCount) <= intCharWidth
						' Right keeps everything from the last space, including the space itself.
						' Prepending it to strCipher preserves word order when several words move
						' down.
						strTempLine = Microsoft.VisualBasic.Right(strExtended, (strExtended.Length - strExtended.LastIndexOf(" ")))
						strExtended = Microsoft.VisualBasic.Left(strExtended, strExtended.LastIndexOf(" "))
						strThisLine = strExtended.Replace("\b ", "").Replace(":\b0 ", ":").Replace("\par", "")
						strCipher = strTempLine & strCipher
					Loop
					strExtended &= "\par" & strCipher
					intCharCount += 1
					strLine = " "
					strCipher = ""
				Else
					strLine = " "
				End If
			End If
		Loop
		drDocument.Close()


		'  ********** finally wrap in the RTF to preserve and show the extended fields in RTF format on UI ********** 
		strExtendedRTF = "{\rtf\ansi\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}\fs16 " & strExtended & "}"

		' The collected strings become constant columns of the one document row. The RTF built
		' above uses \fs16, which is 8-point text, since RTF sizes are in half-points. Only the
		' primary instrument is joined, so Book, Page and the type come from that instrument.
		strSQL = "SELECT Documents.*, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, " & _
		"Instruments.Name AS Instrument, Instruments.Party1 AS Party1, " & _
		"Instruments.Party2 AS Party2, '" & strAssessorNumbers & "' As AssessorNumbers, " & _
		"'" & strCollateralInfo & "' AS CollateralInfo, '" & SQLSafe(strExtendedRTF, False) & "' AS Extended" & _
		" FROM (Documents LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />) " & _
		"LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
		"Instruments.InstrumentID WHERE Documents.DocID = " & DocID
		cmdDocument.CommandText = SQLCompat(strSQL)
		drDocument = cmdDocument.ExecuteReader
		' With no matching row, for example an unknown DocID, every header label keeps its
		' designer text.
		If drDocument.Read Then
			lblDocNum.Text = drDocument!DocNumber & ""
			If IsDate(drDocument!DocumentDate) Then
				lblDocDate.Text = Format(drDocument!DocumentDate, "Short Date")
			End If
			If IsDate(drDocument!RecordDateTime) Then
				lblRecDate.Text = Format(drDocument!RecordDateTime, "Short Date") & " " & Format(drDocument!RecordDateTime, "Short Time")
			End If
			If IsDate(drDocument!DateReturned) Then
				lblReturned.Text = Format(drDocument!DateReturned, "Short Date")
			End If
			If IsDate(drDocument!ValidatedDate) Then
				lblValidated.Text = Format(drDocument!ValidatedDate, "Short Date")
			End If
			' Null consideration blanks the label. Otherwise the value is shown as currency.
			If drDocument!Consideration IsNot DBNull.Value Then
				lblConsideration.Text = Format(CDbl(drDocument!Consideration & ""), "Currency")
			Else
				lblConsideration.Text = ""
			End If
			lblUCC.Text = drDocument!UCCDesc & ""
			lblReceivedFrom.Text = drDocument!ReceivedFrom & ""
			lblDocType.Text = drDocument!Instrument & ""
			lblReleasedBy.Text = drDocument!ReleasedBy & ""
			lblFileNo.Text = drDocument!FileNumber & ""
			lblBook.Text = drDocument!Book & ""
			lblVol.Text = drDocument!VolCert & ""
			lblPage.Text = drDocument!Page & ""
			txtAssessorNumbers.Text = drDocument!AssessorNumbers & ""
			txtCollateral.Text = drDocument!CollateralInfo & ""
			rtfExtended.RTF = drDocument!Extended & ""
			' The instrument's own party captions replace the grantor/grantee headings, with a
			' colon added. Without them the default captions are used.
			If drDocument!Party1 & "" <> "" Then
				Label.Text = drDocument!Party1 & ":"
			Else
				Label.Text = "Grantors:"
			End If
			If drDocument!Party2 & "" <> "" Then
				Label1.Text = drDocument!Party2 & ":"
			Else
				Label1.Text = "Grantees:"
			End If

			'additional stuff for address stuff
			Dim cinInfo As New modMain.CustomerInfo
			cinInfo.Name = drDocument!ReturnTo & ""
			cinInfo.Address1 = drDocument!ReturnAdd1 & ""
			cinInfo.Address2 = drDocument!ReturnAdd2 & ""
			cinInfo.City = drDocument!ReturnCity & ""
			cinInfo.State = drDocument!ReturnState & ""
			cinInfo.Zip = drDocument!ReturnZip & ""

			lblReturnTo.Text = modMain.FormatAddress(cinInfo)
			lblNotes.Text = drDocument!Notes & ""
		End If
		drDocument.Close()

		' new sub report stuff
		cmdDocument.CommandText = "SELECT Parties.*, PartyAddresses.Address1, PartyAddresses.Address2, " & _
		"PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip " & _
		"FROM Parties LEFT OUTER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
		"WHERE DocID = " & DocID & " AND PartyType = 1 ORDER BY SortOrder"

		' The adapter runs cmdDocument as it stands, so later changes to CommandText alone change
		' what the next Fill loads. PartyInfo is added after the fill and holds each party's
		' formatted name and address for the party subreport.
		daDocument.SelectCommand = cmdDocument
		daDocument.Fill(dtGrantors)
		dtGrantors.Columns.Add("PartyInfo")
		For Each drCurRow In dtGrantors.Rows
			'Address stuff

			Dim cinInfo As New modMain.CustomerInfo

			cinInfo.Name = drCurRow!PartyName & ""
			cinInfo.Address1 = drCurRow!Address1 & ""
			cinInfo.Address2 = drCurRow!Address2 & ""
			cinInfo.City = drCurRow!City & ""
			cinInfo.State = drCurRow!State & ""
			cinInfo.Zip = drCurRow!Zip & ""

			drCurRow!PartyInfo = modMain.FormatAddress(cinInfo)
			' DoEvents lets the UI process pending messages while rows are formatted.
			Application.DoEvents()
		Next

		cmdDocument.CommandText = "SELECT Parties.*, PartyAddresses.Address1, PartyAddresses.Address2, " & _
		"PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip " & _
		"FROM Parties LEFT OUTER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
		"WHERE DocID = " & DocID & " AND PartyType = 2 ORDER BY SortOrder"
		daDocument.SelectCommand = cmdDocument
		daDocument.Fill(dtGrantees)
		dtGrantees.Columns.Add("PartyInfo")
		For Each drCurRow In dtGrantees.Rows
			'Address stuff

			Dim cinInfo As New modMain.CustomerInfo

			cinInfo.Name = drCurRow!PartyName & ""
			cinInfo.Address1 = drCurRow!Address1 & ""
			cinInfo.Address2 = drCurRow!Address2 & ""
			cinInfo.City = drCurRow!City & ""
			cinInfo.State = drCurRow!State & ""
			cinInfo.Zip = drCurRow!Zip & ""

			drCurRow!PartyInfo = modMain.FormatAddress(cinInfo)
			Application.DoEvents()
		Next

		' Get a dataset for the sub report.
		strSQL = "SELECT Legals.Lot, Legals.Block, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Legals.AbstractNumber, Legals.SurveyName, Cities.CityName, Subdivisions.SubdivisionName " & _
		"FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
		"WHERE Legals.DocID = " & DocID & " ORDER BY Legals.Sort"
		cmdDocument.CommandText = strSQL
		' The table is named "Legals" because the legals subreport binds to dsMain through
		' DataMember "Legals".
		daDocument.Fill(dtLegals)
		dtLegals.TableName = "Legals"
		dsMain.Tables.Add(dtLegals)

		' When bRelatedSort is False, strSortInstruments stays empty and the "To" query has no
		' ORDER BY.
		If bRelatedSort = True Then
			strSortInstruments = " ORDER BY SortOrder"
			strSortLegals = " ORDER BY BookOrder, PageOrder, Documents.RecordDateTime, DocOrder, RelatedDocOrder"
		Else
			strSortLegals = " ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"
		End If

		' With a DocID of zero or less, both related queries are skipped, dtRelating stays empty
		' and the extended-fields box is hidden.
		If DocID > 0 Then
			' The first half of the UNION returns related entries with no linked document
			' (RelatedDocID <= 0) and uses their stored number, book and page with a blank
			' instrument. The second half looks up linked documents for their current values and
			' instrument name.
			strSQL = "SELECT RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, " & _
			"RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS Instrument, " & _
			"RelatedDocs.SortOrder FROM RelatedDocs WHERE RelatedDocs.DocID = " & DocID & " AND RelatedDocID <= 0 UNION " & _
			"SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, " & _
			"Instruments.Name AS Instrument, RelatedDocs.SortOrder " & _
			"FROM ((RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID) " & _
			"LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />) LEFT JOIN Instruments " & _
			"ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE RelatedDocs.DocID = " & DocID & strSortInstruments
			cmdDocument.CommandText = SQLCompat(strSQL)
			drDocument = cmdDocument.ExecuteReader
			Do While drDocument.Read
				' Both branches add a "To:" row. The only difference is that a row without a
				' document number gets a blank instrument.
				If drDocument!DocNumber & "" <> "" Then
					drCurRow = dtRelating.NewRow
					drCurRow!ToFrom = "To:"
					drCurRow!DocNumber = drDocument!DocNumber & ""
					drCurRow!Instrument = drDocument!Instrument & ""
					drCurRow!Book = drDocument!Book & ""
					drCurRow!Page = drDocument!Page & ""
					drCurRow!Sort = drDocument!SortOrder & ""
					dtRelating.Rows.Add(drCurRow)
				Else
					drCurRow = dtRelating.NewRow
					drCurRow!ToFrom = "To:"
					drCurRow!DocNumber = drDocument!DocNumber & ""
					drCurRow!Instrument = ""
					drCurRow!Book = drDocument!Book & ""
					drCurRow!Page = drDocument!Page & ""
					drCurRow!Sort = drDocument!SortOrder & ""
					dtRelating.Rows.Add(drCurRow)
				End If
			Loop
			drDocument.Close()
			' Finds documents that list this one as related, giving the "From" rows. RIGHT over a
			' zero prefix left-pads each text key to a fixed width, so digit strings sort
			' numerically: "42" becomes "000…042" and sorts after "9" ("000…009"). Without
			' padding, "42" would sort before "9" as text.
			strSQL = "SELECT RelatedDocs.RelatedDocID AS DocID, RelatedDocs.SortOrder, Documents.DocNumber, " & _
			"DocInstruments.Book, DocInstruments.Page, Instruments.Name AS Instrument, " & _
			"RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " & _
			"RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " & _
			"RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " & _
			"RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
			"FROM ((RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID) " & _
			"LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE />) " & _
			"LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
			"WHERE RelatedDocs.RelatedDocID = " & DocID & strSortLegals
			cmdDocument.CommandText = SQLCompat(strSQL)
			drDocument = cmdDocument.ExecuteReader
			Do While drDocument.Read
				' Rows without a document number are dropped with a debug message, not added.
				If drDocument!DocNumber & "" <> "" Then
					drCurRow = dtRelating.NewRow
					drCurRow!ToFrom = "From:"
					drCurRow!DocNumber = drDocument!DocNumber & ""
					drCurRow!Instrument = drDocument!Instrument & ""
					drCurRow!Book = drDocument!Book & ""
					drCurRow!Page = drDocument!Page & ""
					drCurRow!Sort = drDocument!SortOrder & ""
					dtRelating.Rows.Add(drCurRow)
				Else
					Debug.WriteLine("Shouldn't have unlinked relate from")
				End If
			Loop
			drDocument.Close()
		Else
			rtfExtended.Visible = False
		End If

		' Class names and image filenames load through the same adapter and command, sorted by
		' name and page number.
		strSQL = "SELECT Classes.ClassName FROM Classes INNER JOIN DocClasses ON " & _
		"Classes.ClassID = DocClasses.ClassID WHERE DocClasses.DocID = " & DocID & " ORDER BY ClassName"
		cmdDocument.CommandText = strSQL
		daDocument.Fill(dtClasses)

		strSQL = "SELECT Images.Filename FROM Images WHERE DocID = " & DocID & " ORDER BY PageNumber"
		cmdDocument.CommandText = strSQL
		daDocument.Fill(dtImages)

		' Every table is filled by this point, so the connection can close before the subreports
		' are bound.
		cmdDocument.Dispose()
		cnDocument.Close()
		cnDocument.Dispose()

		' The Vol field and its caption are shown only when the option is "yes". The caption text
		' then comes from another option.
		If GetOption("show_volcert") = "yes" Then
			lblVol.Visible = True
			Label13.Visible = True
			Label13.Text = GetOption("volcert_display") & ":"
		Else
			lblVol.Visible = False
			Label13.Visible = False
		End If
		BookReportLabel.Text = BookLabel
		PageReportLabel.Text = PageLabel

		' Grantors and grantees each get a separate instance of the same party subreport with
		' their own table.
		subGrantors.Report = New rptSubPartyWithAddress
		subGrantors.Report.DataSource = dtGrantors
		subGrantees.Report = New rptSubPartyWithAddress
		subGrantees.Report.DataSource = dtGrantees

		' The "use_metes" option chooses which legals layout is used. Both are bound to the same
		' "Legals" table.
		If GetOption("use_metes") = "yes" Then
			subLegals.Report = New rptSubLegalsMetes
		Else
			subLegals.Report = New rptSubLegals
		End If

		subLegals.Report.DataSource = dsMain
		subLegals.Report.DataMember = "Legals"

		subRelating.Report = New rptSubRelating
		subRelating.Report.DataSource = dtRelating

		subClasses.Report = New rptSubClasses
		subClasses.Report.DataSource = dtClasses

		subImages.Report = New rptSubImages
		subImages.Report.DataSource = dtImages


		' The printed date and time show when the report was prepared, not when the document was
		' recorded.
		lblDate.Text = Format(Now, "Long Date")
		lblTime.Text = Format(Now, "Short Time")

		' All four margins are set to 0.5 for each run of PrepareReport.
		With PageSettings.Margins
			.Top = 0.5
			.Bottom = 0.5
			.Left = 0.5
			.Right = 0.5
		End With
	End Sub


	''' <summary>
	''' Runs before each footer prints and combines the page number and page count text boxes into
	''' "Page X of Y".
	''' </summary>
	Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
		txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
	End Sub

	Private Sub rptDocument_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

	End Sub

	''' <summary>
	''' Hides the assessor and collateral captions when their text is empty. For example, a document
	''' with no collateral rows leaves txtCollateral blank, so lblCollateral is hidden.
	''' </summary>
	Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.Format
		If txtAssessorNumbers.Text = "" Then
			lblAssessorNumbers.Visible = False
		Else
			lblAssessorNumbers.Visible = True
		End If
		If txtCollateral.Text = "" Then
			lblCollateral.Visible = False
		Else
			lblCollateral.Visible = True
		End If

	End Sub
End Class
