' Writes a document's creator and modifier stamps, its grantor and grantee parties with their
' addresses and names, its classes and its instruments to the database. Each save method takes an
' OleDb connection and transaction from the caller, so all statements join one unit of work that
' the caller commits or rolls back. SaveParties first deletes parties queued in _removedParties,
' then inserts or updates each grid row, passing each party's address to SavePartyAddress.
' SaveDocClasses and SaveDocTypes replace the document's rows by deleting them all and inserting
' the current set. ClearData rolls back and releases the transaction, command and connection held
' in form fields.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports ActiveReports.Document
Imports Atalasoft.dotImage.Barcoding.Reading
Imports Atalasoft.dotImage.Ocr
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DocuPro.DocuCORE.Services.IntuitiveServices
Imports DocuPro.Extensions
Imports DocuPro.Logging
Imports DocuPro.Panels
Imports DocuPro.Traffic.Types
Imports System.Data.Linq.SqlClient
Imports DocuPro.My.Resources

Partial Public Class frmDocument
	Inherits DocuproFormTemplate

#Region "Variables"

#End Region

	''' <summary>
	''' Releases the transaction first (rolling back any uncommitted work), then the command, then
	''' the connection. Each field is set to Nothing, so a repeated call skips every block.
	''' </summary>
	Private Sub ClearData()
		Application.DoEvents()
		If _transactionReference IsNot Nothing Then
			_transactionReference.Rollback()
			_transactionReference.Dispose()
			_transactionReference = Nothing
		End If
		If _commandReference IsNot Nothing Then
			_commandReference.Dispose()
			_commandReference = Nothing
		End If
		If _connectionReference IsNot Nothing Then
			_connectionReference.Dispose()
			_connectionReference = Nothing
		End If
		GC.Collect()
	End Sub

	''' <summary>
	''' Stamps the current user and time as the creator of document lDocID. The time is Now
	''' converted to a string by concatenation and quoted, so its text follows the current culture's
	''' date format.
	''' </summary>
	Public Sub SaveDocCreator(ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction)
		Dim comSave As New OleDbCommand
		Dim sSQL As String

		sSQL = "UPDATE Documents SET CreatorID = " & CurrentUser.UserID & ", CreateDateTime = '" & Now & "' WHERE DocID = " & lDocID
		comSave.Connection = con
		comSave.Transaction = tTrans
		comSave.CommandText = sSQL
		comSave.ExecuteNonQuery()
		comSave.Dispose()
	End Sub

	''' <summary>
	''' Works like SaveDocCreator but sets LastModID and LastModDateTime, and also resets
	''' _documentOpened to the save time.
	''' </summary>
	Public Sub SaveDocLastModifiedBy(ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction)
		Dim comSave As New OleDbCommand
		Dim sSQL As String

		sSQL = "UPDATE Documents SET LastModID = " & CurrentUser.UserID & ", LastModDateTime = '" & Now & "' WHERE DocID = " & lDocID
		comSave.Connection = con
		comSave.Transaction = tTrans
		comSave.CommandText = sSQL
		comSave.ExecuteNonQuery()
		comSave.Dispose()

		' after saving, reset this so we can check more easily in the future
		_documentOpened = Now
	End Sub

	''' <summary>
	''' Saves one party list: GrantorType selects pleGrantors and stored PartyType 1, and any other
	''' value selects pleGrantees and type 2. Rows are written in grid order inside the caller's
	''' transaction.
	''' </summary>
	Public Sub SaveParties(ByVal ptType As PartyType, ByVal con As OleDbConnection, ByVal tTransaction As OleDbTransaction)
		Dim comSave As New OleDbCommand
		Dim da As New OleDbDataAdapter
		Dim dtTemp As New DataTable
		Dim datRow As DataRow
		Dim sName, sAdd11, sAdd22, sCity1, sState1, sZip1, sFirst, sLast, sSQL As String
		Dim lPartyID, lPartyType, lSortOrder, lTemp As Long
		comSave.Connection = con
		comSave.Transaction = tTransaction

           Dim pleGrid As PartyListEdit
		If ptType = PartyType.GrantorType Then
			lPartyType = 1
			pleGrid = Me.pleGrantors
		Else
			lPartyType = 2
			pleGrid = Me.pleGrantees
           End If

           'Collection.Count doesn't work here so use this instead.
           lTemp = pleGrid.GridView1.DataRowCount

		'Force determination of currently editing row.
           If pleGrid.GridView1.IsEditing() Then pleGrid.GridView1.UpdateCurrentRow()

		Dim i As Long = 1
		' The removal queue is not split by party type, so whichever of the grantor or grantee
		' calls runs first deletes every queued party and then empties the queue. Each queued id
		' adds three deletes, with address and name rows removed before the Parties row; two ids
		' give six statements sent as one command.
		If _removedParties.Count > 0 Then
			' take care of party removals
			sSQL = ""
			For Each PartyID In _removedParties
				sSQL = sSQL & "DELETE FROM PartyAddresses WHERE PartyID = " & PartyID & "; " &
					   "DELETE FROM PT55PartyNames WHERE PartyID = " & PartyID & "; " &
					   "DELETE FROM Parties WHERE PartyID = " & PartyID & "; "
			Next
			comSave.CommandText = sSQL
			comSave.ExecuteNonQuery()
			_removedParties.Clear()
		End If
           ' Appending "" turns DBNull fields into empty strings. SortOrder passes through that
           ' same string before becoming a Long, so it must hold a number.
           For Each datRow In pleGrid.DataSource.Rows
			sName = datRow.Item("PartyName") & ""
			lSortOrder = datRow.Item("SortOrder") & ""
			sAdd11 = datRow.Item("Address1") & ""
			sAdd22 = datRow.Item("Address2") & ""
			sCity1 = datRow.Item("City") & ""
			sState1 = datRow.Item("State") & ""
			sZip1 = datRow.Item("Zip") & ""
			sFirst = datRow.Item("FirstName") & ""
			sLast = datRow.Item("LastName") & ""
			' A DBNull PartyID marks a row the user added that is not yet in the database.
			If IsDBNull(datRow.Item("PartyID")) Then
				' this is a new party, not just possibly a modification of an existing one
				sSQL = "INSERT INTO Parties (DocID, PartyType, PartyName, SortOrder) VALUES (" &
					   lDocID & ", " & lPartyType & ", '" & SQLSafe(sName, False) & "', " & lSortOrder & ")"
				comSave.CommandText = sSQL
				comSave.ExecuteNonQuery()
				' The new PartyID is read back by DocID, PartyType and SortOrder, so that
				' combination must identify only the row just inserted. If two parties of the same
				' type share a sort order, ExecuteScalar returns whichever match comes first.
				sSQL = "SELECT PartyID FROM Parties WHERE DocID = " & lDocID & " AND PartyType = " & lPartyType &
					   " AND SortOrder = " & lSortOrder
				comSave.CommandText = sSQL
				lPartyID = comSave.ExecuteScalar & ""
				'Insert Address
				SavePartyAddress(lPartyID, sAdd11, sAdd22, sCity1, sState1, sZip1, con, tTransaction)
				'Insert Extended Data
				If sFirst & sLast <> "" Then
					' A names row is inserted only when the first or last name is non-empty; for
					' example, first "Ann" with an empty last name still inserts.
					sSQL = "INSERT INTO PT55PartyNames (PartyID, FirstName, LastName) VALUES (" & lPartyID &
						   ", '" & SQLSafe(sFirst, False) & "', '" & SQLSafe(sLast, False) & "')"
					comSave.CommandText = sSQL

                       comSave.ExecuteNonQuery()
                   End If
               Else ' the party already exists and is good
                   ' Existing parties are rewritten in full, including DocID and PartyType, so the
                   ' database matches the grid row.
                   Dim iPartyID As Integer = datRow.Item("PartyID")
                   'Update Parties data
                   sSQL = "UPDATE Parties SET DocID = " & lDocID & ", PartyType = " & lPartyType & ", PartyName = '" &
                          SQLSafe(sName, False) & "', SortOrder = " & lSortOrder & " WHERE PartyID = " & iPartyID
                   comSave.CommandText = sSQL
                   comSave.ExecuteNonQuery()
                   SavePartyAddress(iPartyID, sAdd11, sAdd22, sCity1, sState1, sZip1, con, tTransaction)
                   'Update Extended Data
                   If sFirst & sLast <> "" Then
                       sSQL = "UPDATE PT55PartyNames SET FirstName = '" & SQLSafe(sFirst, False) & "', LastName = '" &
                              SQLSafe(sLast, False) & "' WHERE PartyID = " & iPartyID
                       comSave.CommandText = sSQL
                       ' Zero rows affected means this party has no names row yet, for instance
                       ' when names were entered after the party was first saved, so one is
                       ' inserted. OleDb binds "?" placeholders by position, so the parameters
                       ' must be added in column order; their names are ignored.
                       If comSave.ExecuteNonQuery() = 0 Then
                           Using comName As New OleDbCommand("INSERT INTO PT55PartyNames (PartyID, FirstName, LastName) VALUES (?, ?, ?)", con, tTransaction)
                               comName.Parameters.AddWithValue("@PartyID", iPartyID)
                               comName.Parameters.AddWithValue("@FirstName", sFirst)
                               comName.Parameters.AddWithValue("@LastName", sLast)
                               comName.ExecuteNonQuery()
                           End Using
                       End If
                   End If
               End If
           Next
		comSave.Dispose()
	End Sub

	Public Sub SaveParties2(ByVal ptType As PartyType, ByVal tTransaction As OleDbTransaction)
	End Sub

	''' <summary>
	''' Keeps at most the single address row per party that this code creates. Fields are trimmed
	''' only for the emptiness test; the stored values keep their spaces.
	''' </summary>
	Public Sub SavePartyAddress(ByVal lPartyID As Long, ByVal sAdd1 As String, ByVal sAdd2 As String, ByVal sCity As String,
								ByVal sState As String, ByVal sZip As String, ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction)
		'comSave is used to save the data
		Dim comSave As New OleDbCommand
		comSave.Connection = con
		comSave.Transaction = tTrans
		Dim sSQL As String
		'Check to see if any data is present...
		'delete address if no data present
           If Trim(sAdd1) & Trim(sAdd2) & Trim(sCity) & Trim(sState) & Trim(sZip) = "" Then
               ' When all five fields are empty or whitespace, any existing address row is
               ' deleted, so clearing an address in the grid removes it.
               sSQL = "DELETE FROM PartyAddresses WHERE PartyID = " & lPartyID
               comSave.CommandText = sSQL
               comSave.ExecuteNonQuery()
           Else 'Address Data is present... check for existing address info. If present, update it. if not, insert data
               ' Counting existing rows chooses between update and insert; the scalar result is
               ' compared with 0 through late binding.
               sSQL = "SELECT Count([PartyID]) as total FROM PartyAddresses WHERE PartyID = " & lPartyID
               comSave.CommandText = sSQL
               If comSave.ExecuteScalar > 0 Then
                   sSQL = "UPDATE PartyAddresses SET Address1 = '" & SQLSafe(sAdd1, False) & "', Address2 = '" & SQLSafe(sAdd2, False) &
                          "', City = '" & SQLSafe(sCity, False) & "', State = '" & SQLSafe(sState, False) & "', Zip = '" & SQLSafe(sZip, False) &
                          "' WHERE PartyID = " & lPartyID
                   comSave.CommandText = sSQL
                   comSave.ExecuteNonQuery()
               Else
                   sSQL = "INSERT INTO PartyAddresses (PartyID, Address1, Address2, City, State, Zip) VALUES (" & lPartyID &
                          ", '" & SQLSafe(sAdd1, False) & "', '" & SQLSafe(sAdd2, False) & "', '" & SQLSafe(sCity, False) & "', '" & SQLSafe(sState, False) &
                          "', '" & SQLSafe(sZip, False) & "')"
                   comSave.CommandText = sSQL
                   comSave.ExecuteNonQuery()
               End If
           End If
           comSave.Dispose()
       End Sub

       ''' <summary>
       ''' Replaces the document's class links: all existing links are deleted, then one row is
       ''' inserted for each entry in colClasses whose class still exists.
       ''' </summary>
       Public Sub SaveDocClasses(ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction)
           Dim comSave As New OleDbCommand
           Dim lTemp As Integer

           ' First delete all their DocClasses for this document
           Dim sSQL As String = "DELETE FROM DocClasses WHERE DocID = " & lDocID
           comSave.Connection = con
           comSave.Transaction = tTrans
           comSave.CommandText = sSQL
           comSave.ExecuteNonQuery()

           ' Loop through all classes for this document and insert into the database.
           Dim ciClass As ClassInfo
           For Each objItem In colClasses
               ciClass = objItem

               ' make sure the class still exists in the database (default classes can be deleted)
               sSQL = "Select ClassID FROM Classes WHERE ClassID = " & ciClass.ClassID
               comSave.CommandText = sSQL
               ' Val of an empty result is 0, so a class missing from Classes fails the check
               ' below and is skipped.
               lTemp = Val(comSave.ExecuteScalar & String.Empty)
               If lTemp > 0 Then
                   sSQL = "INSERT INTO DocClasses (DocID, ClassID) VALUES (" & lDocID & ", " & ciClass.ClassID & ")"
                   comSave.CommandText = sSQL
                   comSave.ExecuteNonQuery()
               End If
           Next
           comSave.Dispose()
       End Sub

       ''' <summary>
       ''' Copies the instrument fields from the form controls into iiPrimary, then rewrites every
       ''' DocInstruments row for the document.
       ''' </summary>
       Public Sub SaveDocTypes(ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction)
           Dim comSave As New OleDbCommand

           ' Val reads leading digits and gives 0 for empty or non-numeric text, so "12 pages"
           ' yields 12.
           Dim lPages As Long = Val(txtPages.Text)
           iiPrimary.Instrument = cboInstrument.Text
           iiPrimary.InstrumentID = Val(cboInstrument.SelectedValue.ToString)
           iiPrimary.Book = (txtBook.Text + String.Empty)
           iiPrimary.Page = (txtPage.Text + String.Empty)
           ' The "<- auto ->" page text marks the primary instrument as changed.
           If txtPage.Text = "<- auto ->" Then iiPrimary.HasChanged = True
           iiPrimary.VolCert = (VolCertTextBox.Text + String.Empty)   'String.Empty appended to force result to string only (no nulls)

           ' A change is logged only in edit mode, and only when the instrument text differs from
           ' sMainInstrument.
           If bEditMode = True Then
               'Log change of primary instrument if appropriate
               If Not sMainInstrument = iiPrimary.Instrument Then
                   LogEvent("Instrument Change",
                            "Primary instrument changed from " & sMainInstrument & " to " & iiPrimary.Instrument & ".",
                            modMain.EventItemType.Document, lDocID)
               End If
           End If

           'Make a copy of the Instruments Collection and add the primary Instrument (does not get added with documents)
           Dim colDocInstruments As New Microsoft.VisualBasic.Collection
           ' The primary instrument is added to the collection returned by CopyCollection, which
           ' is then written along with the other instruments.
           colDocInstruments = CopyCollection(colInstruments)
           colDocInstruments.Add(iiPrimary)

           comSave.Connection = con
           comSave.Transaction = tTrans

           ' All existing rows for the document are deleted first, so the inserts below leave
           ' exactly the instruments in colDocInstruments.
           Dim sSQL As String = "DELETE FROM DocInstruments WHERE DocID = " & lDocID
           comSave.CommandText = sSQL
           comSave.ExecuteNonQuery()

           Dim autobook As AutoBookInfo
           Dim iiInstrument As modMain.InstrumentInfo
           For Each iiInstrument In colDocInstruments
               autobook = modMain.GetAutoBook(iiInstrument.InstrumentID, lPages, con, tTrans)
               ' IsPrimary is written as SQL_TRUE or SQL_FALSE. Page and VolCert get "" appended
               ' so a Nothing value becomes empty text. Book, Page and VolCert are trimmed after
               ' SQLSafe.
               sSQL = "INSERT INTO DocInstruments ([DocID], [InstrumentID], [IsPrimary], [Book], [Page], VolCert) VALUES (" & lDocID & ", " &
                      iiInstrument.InstrumentID & ", " & IIf(iiInstrument.Primary, SQL_TRUE, SQL_FALSE) & ", " & "'" &
                      SQLSafe(iiInstrument.Book, False).Trim & "', " & "'" &
                      SQLSafe(iiInstrument.Page & "", False).Trim & "'," & "'" &
                      SQLSafe(iiInstrument.VolCert & "", False).Trim & "')"
               comSave.CommandText = sSQL
               comSave.ExecuteNonQuery()
           Next
           comSave.Dispose()
       End Sub


   End Class
