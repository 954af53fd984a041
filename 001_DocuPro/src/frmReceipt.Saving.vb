' Saves the receipt shown on the form inside one OleDb transaction. It writes or updates the
' Receipts header row, then walks each charge row in order. For each "Document" entry it creates
' or updates the document and its parties, and for every row it writes a ReceiptItems row, the fee
' charge transactions and the inputs. It then spreads the payments across each item's per-account
' fee totals, and any payment left over becomes "Change" rows plus one "Refund" row. The
' connection, command and transaction are stored in form-level references before any write and set
' back to Nothing after commit, and ClearData runs in the Finally block whether the save succeeds
' or throws.
Option Explicit On
Partial Public Class frmReceipt
	Inherits DocuproFormTemplate

	''' <summary>
	''' Saves the receipt
	''' </summary>
	''' <returns>Returns True once the receipt has been saved</returns>
	Public Function SaveReceipt() As Boolean
		' ID of the ReceiptItems row written for the current charge row; every fee, input and
		' payment transaction for that row carries it as ReceiptItemID.
		Dim iNewItemID As Integer
		Dim iDocID As Integer
		' True when the charge row already carries a DocID above zero; this chooses between
		' updating the Documents row and inserting a new one.
		Dim bDocExists As Boolean
		Dim InputRow, dr As DataRow
		Dim sDocNumber As String
		Dim sSQL, sReceiptType, sReceiptNumber As String
		Dim dtReceiptDate As String
		Dim sFilingNo As String
		Dim sBook, sPage, sConsid, sAssessNum As String
		Dim sGrantor, sGrantee As String
		Dim iFeeChargeID As Integer
		' Book/page data for the current document. It is assigned by GetAutoBook or set to a new
		' AutoBookInfo, or passed to GetNextDocNumber. Because it is declared outside the loop, it
		' keeps its last value between charge rows when none of these run.
		Dim sPayoutInfo As AutoBookInfo
		' dtNewReceiptDateTime is the receipt's own time and is the base for document record
		' times; dtCurrDate is the running record time that advances by the offset from one
		' document to the next.
		Dim dtNewReceiptDateTime, dtCurrDate As Date
		' iOffsetCycle is the number of seconds between successive documents' record times.
		' iTransNum is the EventLog entry that the per-field change details are filed under.
		Dim iOffsetCycle, iTransNum As Integer
		' dChangeAmount is the unspent part of the current payment row, dFeeAmount is what is
		' still owed on the current account fee, and dTotalChange sums every "Change" row written.
		Dim dChangeAmount, dFeeAmount, dTotalChange As Decimal
		' iPostOffset is the 1-based position of the current payment in dtPayments, where 0 means
		' none has been taken yet. It is shared by all charge rows, so payments are used up in
		' order across the whole receipt. iOffsetCount is only tested against 0 to find the first
		' document.
		Dim iPostOffset, iOffsetCount As Integer
		Dim sChgRecDate As String
		Dim drFee As DataRow

		' There is no Catch, so any exception reaches the caller without the commit being run,
		' while the Finally block still calls ClearData.
		Try
			Dim scConnect As New OleDb.OleDbConnection
			Dim scCmd As New OleDb.OleDbCommand
			' dbox holds the receipt number taken from next_receipt_number. rnum is the charge
			' row's EntryID and is the key used for every GetInternalInputValue lookup. instrID is
			' the row's primary instrument.
			Dim dbox, rnum, iTrackingNum, instrID As Integer
			Dim bUseExisting As Boolean
			Dim eiInfo As EntryChange
			Dim edInfo As EntryDetails
			Dim sPages, sDTRecDate, sRecDateTime As String

			dbox = 0
			iTrackingNum = 0
			iOffsetCount = 0

			scConnect.ConnectionString = DBConStr
			scConnect.Open()
			'saving those references into private level references..in case if commit doesn't happen and an
			'all set error happens...each function deleteNewDocumentInfo,ClearData, setdataNull will look for 
			'_connectionReference & _commandReference & _trancsactionReference for deletig a document information
			'from database...in case of deleting docuemnt, there is a slight difference...not like newdocument info or
			'clear data or setdatanull
			_connectionReference = scConnect
			_commandReference = scCmd

			' Every statement below runs in this transaction, because scCmd gets it once at the
			' first execute and the helper calls are handed scConnect and scTrans.
			Dim scTrans As OleDb.OleDbTransaction = scConnect.BeginTransaction
			_transactionReference = scTrans

			' Cleared here and then filled with the DocID of every document written by this save.
			colDocuments.Clear()
			' Rows are processed in the order SortCharges returns. That order decides which
			' documents get the earlier offset record times and new numbers, and which fees the
			' first payments cover.
			dtCharges = SortCharges(dtCharges)

			' sReceiptType first holds the receipt's Type column. Inside the loop it is reused for
			' each row's EntryType.
			If bSuspending Then
				sReceiptType = "Suspended"
			Else
				sReceiptType = "Receipt"
			End If

			' A new suspension uses the next tracking number when that option is "yes", or the
			' literal "<-auto->" otherwise. An edited suspension and a normal edit keep the typed
			' number. A new receipt, or a suspended receipt being finalised, takes
			' next_receipt_number.
			If bSuspending Then
				If Not bEditMode Then
					If GetOption("use_receipt_tracking_number") = "yes" Then
						' CInt throws if the option text is not numeric; the exception leaves
						' through the Finally block.
						iTrackingNum = CInt(GetOption("next_receipt_tracking_number"))
						sReceiptNumber = iTrackingNum
					Else
						sReceiptNumber = "<-auto->"
					End If
				Else
					sReceiptNumber = txtReceiptNumber.Text
				End If
			ElseIf bEditMode And Not bSuspended Then
				sReceiptNumber = txtReceiptNumber.Text
			Else
				' Val gives 0 for a blank or non-numeric option, so the receipt would be numbered
				' "0" and the option advanced to "1" after the save.
				dbox = CInt(Val(GetOption("next_receipt_number")))
				sReceiptNumber = dbox

			End If

			dtReceiptDate = String.Empty
			' If either field is not "<-auto->", both are read, and an auto field gives the current
			' date or time. When dtReceiptDate stays empty,
			' ReceiptDateTime is written as NULL.
			If ReceiptDatePicker.Text <> "<-auto->" Or txtReceiptTime.Text <> "<-auto->" Then
				Dim dtDate, dtTime As Date
				dtDate = If(ReceiptDatePicker.Text = "<-auto->", Today, DateValue(ReceiptDatePicker.Text))
				dtTime = If(txtReceiptTime.Text = "<-auto->", Now, TimeValue(txtReceiptTime.Text))
				' The date part comes from the picker and the time of day from the time field. For
				' example, a picker left on auto with a time of "2:15 PM" gives today at 14:15.
				dtNewReceiptDateTime = dtDate.Add(dtTime.TimeOfDay)
				dtReceiptDate = dtNewReceiptDateTime.ToString
			Else
				' With both fields on auto, the column is written as NULL, but document record
				' times are still based on the current time.
				dtNewReceiptDateTime = Now
				dtReceiptDate = String.Empty
			End If

			' This runs inside the transaction before the header UPDATE and before any items or
			' inputs are deleted.
			If bEditMode Then LookForChanges(scConnect, scTrans)

			If bEditMode Then
				' ScCmd and scCmd are the same variable because VB names are case-insensitive. The
				' UPDATE leaves UserID as it was and sets the Changed flag.
				ScCmd.CommandText = "UPDATE Receipts SET " &
				                     "[ReceiptNumber] = '" & SQLSafe(sReceiptNumber, False) & "', " &
				                     "[ReceiptDateTime] = " & IIf(String.IsNullOrEmpty(dtReceiptDate), "NULL", "'" & dtReceiptDate & "'") & ", " &
				                     "[CustomerID] = " & Val(ciCustomer.CustomerID) & ", " &
				                     "[CustomerName] = '" & SQLSafe(ciCustomer.Name, False) & "', " &
				                     "[CustomerAdd1] = '" & SQLSafe(ciCustomer.Address1, False) & "', " &
				                     "[CustomerAdd2] = '" & SQLSafe(ciCustomer.Address2, False) & "', " &
				                     "[CustomerCity] = '" & SQLSafe(ciCustomer.City, False) & "', " &
				                     "[CustomerState] = '" & SQLSafe(ciCustomer.State, False) & "', " &
				                     "[CustomerZip] = '" & SQLSafe(ciCustomer.Zip, False) & "', " &
				                     "[ReturnName] = '" & SQLSafe(ciReturnTo.Name, False) & "', " &
				                     "[ReturnAdd1] = '" & SQLSafe(ciReturnTo.Address1, False) & "', " &
				                     "[ReturnAdd2] = '" & SQLSafe(ciReturnTo.Address2, False) & "', " &
				                     "[ReturnCity] = '" & SQLSafe(ciReturnTo.City, False) & "', " &
				                     "[ReturnState] = '" & SQLSafe(ciReturnTo.State, False) & "', " &
				                     "[ReturnZip] = '" & SQLSafe(ciReturnTo.Zip, False) & "', " &
				                     "[CashDrawerID] = '" & iCashDrawerID & "', " &
				                     "[Type] = '" & sReceiptType & "', " &
				                     "[Memo] = '" & SQLSafe(txtMemo.Text, False) & "', " &
				                     "[Changed] = <TRUE /> " &
				                     "WHERE ReceiptID = " & iReceiptID
			Else
				' A new header records the current user as UserID; the receipt's ID is only known
				' after the read-back below.
				ScCmd.CommandText = "INSERT INTO Receipts ([ReceiptNumber], [ReceiptDateTime], [CustomerID], [CustomerName], [CustomerAdd1], [CustomerAdd2], [CustomerCity], [CustomerState], [CustomerZip], [ReturnName], [ReturnAdd1], [ReturnAdd2], [ReturnCity], [ReturnState], [ReturnZip], [UserID], [CashDrawerID], [Type], [Memo]) VALUES ('" & SQLSafe(sReceiptNumber, False) & "', " &
				                                                      "" & IIf(String.IsNullOrEmpty(dtReceiptDate), "NULL", "'" & dtReceiptDate & "'") & ", " &
				                                                      "" & Val(ciCustomer.CustomerID) & ", " &
				                                                      "'" & SQLSafe(ciCustomer.Name, False) & "', " &
				                                                      "'" & SQLSafe(ciCustomer.Address1, False) & "', " &
				                                                      "'" & SQLSafe(ciCustomer.Address2, False) & "', " &
				                                                      "'" & SQLSafe(ciCustomer.City, False) & "', " &
				                                                      "'" & SQLSafe(ciCustomer.State, False) & "', " &
				                                                      "'" & SQLSafe(ciCustomer.Zip, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.Name, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.Address1, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.Address2, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.City, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.State, False) & "', " &
				                                                      "'" & SQLSafe(ciReturnTo.Zip, False) & "', " &
				                                                      "'" & modMain.CurrentUser.UserID & "', " &
				                                                      "'" & iCashDrawerID & "', " &
				                                                      "'" & sReceiptType & "', " &
				                                                      "'" & SQLSafe(txtMemo.Text, False) & "')"
			End If

			' The connection and transaction are attached to the single command object here, and
			' every later statement reuses that object.
			scCmd.Connection = scConnect
			' The text contains tokens such as <TRUE /> and is passed through SQLCompat before it
			' runs.
			scCmd.CommandText = SQLCompat(scCmd.CommandText)
			scCmd.Transaction = scTrans
			scCmd.ExecuteNonQuery()

			' For a new receipt, the ID is read back by receipt number, newest first. Several receipts can share
			' "<-auto->" or a reused number, so the most recent row is taken.
			scCmd.CommandText = "SELECT TOP 1 ReceiptID FROM Receipts WHERE ReceiptNumber = '" & SQLSafe(sReceiptNumber, False) & "' ORDER BY ReceiptID DESC"
			' ExecuteScalar returns Nothing when no row matches, and & "" with Val turns that into
			' 0. In edit mode this SELECT is never run, because the next text overwrites it.
			If Not bEditMode Then iReceiptID = CInt(Val(scCmd.ExecuteScalar & ""))

			' Old transactions are flagged void rather than deleted, and every item's inputs are
			' removed because they are all written again below. Items dropped from the receipt are
			' deleted, and documents are unlinked so that only the ones still listed get the
			' ReceiptID back.
			If bEditMode Then
				'#Make the transaction void

				scCmd.CommandText = "UPDATE Transactions SET Void = <TRUE />, ReceiptVoid = <FALSE /> WHERE ReceiptID = " & iReceiptID
				scCmd.CommandText = SQLCompat(scCmd.CommandText)
				scCmd.ExecuteNonQuery()

				'#Remove inputs first

				scCmd.CommandText = "DELETE FROM ReceiptInputs WHERE ReceiptItemID IN (SELECT ReceiptItemID FROM ReceiptItems WHERE ReceiptID = " & iReceiptID & ")"
				scCmd.CommandText = SQLCompat(scCmd.CommandText)
				scCmd.ExecuteNonQuery()

				'#Remove the receipt items that were taken off the receipt
				If colRemovedItems.Count > 0 Then
					' Builds a comma-separated ID list; for example, items 12 and 15 give "IN (12,
					' 15)". The count check above means the list is never empty.
					Dim sSep As String = ""
					scCmd.CommandText = "DELETE FROM ReceiptItems WHERE ReceiptItemID IN ("
					For Each removedItem As EntryDetails In colRemovedItems
						scCmd.CommandText = scCmd.CommandText & sSep & removedItem.EntryID.ToString
						sSep = ", "
					Next
					scCmd.CommandText = scCmd.CommandText & ")"
					scCmd.CommandText = SQLCompat(scCmd.CommandText)
					scCmd.ExecuteNonQuery()
				End If
				' Each document still on the receipt is linked again by its UPDATE or INSERT in
				' the loop, while documents that are no longer listed stay at 0.
				scCmd.CommandText = "UPDATE Documents SET ReceiptID = 0 WHERE ReceiptID = " & iReceiptID
				scCmd.ExecuteNonQuery()
			End If

			If bSuspending Then
				LogEvent("Suspended", IIf(GetOption("use_receipt_tracking_number") = "yes", "Receipt (tracking # " & sReceiptNumber & ") was suspended", "Receipt was suspended."), EventItemType.Receipt, iReceiptID, scConnect, scTrans)
			ElseIf bEditMode And Not bSuspended Then
				LogEvent("Modified", "Receipt " & sReceiptNumber & " was modified.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)

				' Reads the newest EventLog EntryID whose ItemID is this receipt. The
				' EventLogReceiptDetails rows written near the end are filed under that entry.
				sSQL = "SELECT Top 1 EntryID FROM EventLog WHERE ItemID = " & iReceiptID & " ORDER BY EntryID DESC"
				scCmd.CommandText = sSQL
				iTransNum = CInt(Val(scCmd.ExecuteScalar & ""))
			Else
				LogEvent("Created", "Receipt " & sReceiptNumber & " was created via Receipting.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)
			End If

			'#Get the time offset that should be applied to the documents

			iOffsetCycle = CInt(Val(GetOption("receipting_time_offset") & ""))
			' An offset of 0, or a non-numeric option, turns off offset times, so the typed
			' recdate and rectime inputs are used instead.
			Dim rlist As DataRow
			' For each charge row the steps are: the document (Document rows only), the
			' ReceiptItems row, the fee charge transactions, the inputs, and then the payment
			' allocation.
			For Each rlist In dtCharges.Rows
				'------------------------------------------------------------------
				'GATHER INFORMATION
				'------------------------------------------------------------------
				sReceiptType = rlist.Item("EntryType") 'Document, Custom, Assessor, Copy

				' sReceiptType now holds the row's EntryType and is written as the item
				' Description and as the TransactionType.
				Select Case sReceiptType
					Case "Document"
						' A DocID above zero means the document already exists, as on an edited or
						' resumed receipt. Rows without one get a new document, and the ID is
						' written back to the row further down.
						iDocID = CInt(Val(rlist.Item("DocID") & ""))

						If iDocID > 0 Then
							bDocExists = True
						Else
							bDocExists = False
						End If

						rnum = CInt(rlist.Item("EntryID")) 'Row number
						instrID = CInt(Val(rlist.Item("InstrumentID") & "")) 'Primary instrument id
						'Figure out which information we have for recording this document
						'from the inputs dataset stored in memory(it's globally like a cache)
						sPages = CDbl(Val(GetInternalInputValue("pages", rnum))) 'Pages
						' A blank, zero or non-numeric consideration becomes the SQL literal Null.
						' That value is also what keeps the later consideration UPDATE from
						' running on an existing document.
						sConsid = GetInternalInputValue("cn", rnum) 'Consideration

						If Val(sConsid) = 0 Then
							sConsid = "Null"
						Else
							sConsid = CDec(sConsid)
						End If
						sGrantor = GetInternalInputValue("grantor", rnum) 'Grantor
						' Each text input is cut before use: 70 characters for grantor and
						' grantee, 20 for book and file number, and 10 for page and assessor
						' number.
						If sGrantor.Length > 70 Then
							sGrantor = sGrantor.Substring(0, 70)
						End If

						sGrantee = GetInternalInputValue("grantee", rnum) 'Grantee
						If sGrantee.Length > 70 Then
							sGrantee = sGrantee.Substring(0, 70)
						End If
						sBook = GetInternalInputValue("book", rnum) 'Book
						If sBook.Length > 20 Then
							sBook = sBook.Substring(0, 20)
						End If
						sPage = GetInternalInputValue("page", rnum) 'Page
						If sPage.Length > 10 Then
							sPage = sPage.Substring(0, 10)
						End If
						sAssessNum = GetInternalInputValue("a_num", rnum) 'Assessor Number
						If sAssessNum.Length > 10 Then
							sAssessNum = sAssessNum.Substring(0, 10)
						End If

						' A suspension gets no record time. In offset mode the first document
						' takes the receipt time and each later document takes the previous time
						' plus iOffsetCycle seconds. For example, an offset of 60 with a receipt
						' at 10:00:00 gives 10:00:00, 10:01:00 and 10:02:00. Only Document rows
						' advance the time, and offset mode ignores the typed recdate and rectime.
						If bSuspending Then
							dtCurrDate = Nothing
							sRecDateTime = ""
						Else
							If iOffsetCycle > 0 Then
								If iOffsetCount = 0 Then
									'Calculates the Rect date with time. If every entry time entered in receipt then this won't work.
									dtCurrDate = dtNewReceiptDateTime
									' dtCurrDate is rebuilt as a date string followed by a long
									' time string so that it can be placed in the SQL text.
									sRecDateTime = DateValue(dtCurrDate.ToShortDateString) & " " & TimeValue(dtCurrDate).ToLongTimeString
								Else
									dtCurrDate = dtCurrDate.AddSeconds(iOffsetCycle)
									sRecDateTime = DateValue(dtCurrDate.ToShortDateString) & " " & TimeValue(dtCurrDate).ToLongTimeString

								End If

								iOffsetCount = iOffsetCount + iOffsetCycle
							Else
								' Without offsets, a valid recdate is used, or else the receipt's
								' date. The typed rectime is added if given, or else the receipt's
								' time in long or short form per use_long_time_format. For
								' example, a blank recdate with a rectime of "9:30 AM" gives the
								' receipt date at 9:30.
								sRecDateTime = GetInternalInputValue("recdate", rnum)

								If Not IsDate(sRecDateTime) Then
									sRecDateTime = dtNewReceiptDateTime.ToShortDateString
								End If

								sChgRecDate = GetInternalInputValue("rectime", rnum)
								If sChgRecDate <> "" Then
									' Convert.ToDateTime throws if the combined text is not a
									' date, and the DateTime is stored back into the string in the
									' current culture's format.
									sRecDateTime = Convert.ToDateTime(sRecDateTime & " " & sChgRecDate)
								Else
									If GetOption("use_long_time_format") = "yes" Then
										sRecDateTime = Convert.ToDateTime(sRecDateTime & " " & dtNewReceiptDateTime.ToLongTimeString)
									Else
										sRecDateTime = Convert.ToDateTime(sRecDateTime & " " & dtNewReceiptDateTime.ToShortTimeString)
									End If
								End If
							End If
						End If

						' The value is quoted here so it can go straight into the SQL; a
						' suspension replaces it with NULL further down.
						sRecDateTime = "'" & sRecDateTime & "'"

						' A valid docdate is wrapped in <DT> tokens, and anything else becomes
						' NULL. It is used only when a document is inserted, so an existing
						' document's date is not changed.
						sDTRecDate = GetInternalInputValue("docdate", rnum)
						If Not IsDate(sDTRecDate) Then sDTRecDate = "NULL" Else sDTRecDate = "<DT>" & sDTRecDate & "</DT>"

						' When HasAutoFileNumber returns True, the form-level sAutoFileNumber is
						' used instead of the typed fileno, and either one is then cut to 20
						' characters.
						If HasAutoFileNumber(instrID, rnum) Then
							sFilingNo = sAutoFileNumber & ""
						Else
							sFilingNo = GetInternalInputValue("fileno", rnum) 'File Number
						End If
						If sFilingNo.Length > 20 Then
							sFilingNo = sFilingNo.Substring(0, 20)
						End If

						'------------------------------------------------------------------
						'GET DOCUMENT NUMBER AND OBTAIN BOOK PAGE (IF ANY)
						'------------------------------------------------------------------
						If Not bDocExists Or (bSuspended And Not bSuspending) Then
							' This branch covers new documents, and every document when a
							' suspended receipt is finalised. A number already on the row is kept
							' and GetAutoBook works out book/page from the instrument and page
							' count. Otherwise GetNextDocNumber supplies both, unless suspending,
							' in which case an empty AutoBookInfo is used and no number is
							' assigned.
							If rlist.Item("DocNumber") & "" <> "" Then

								'We already have a document number so use it and try to get a book/page
								sDocNumber = rlist.Item("DocNumber") & ""
								sPayoutInfo = GetAutoBook(CInt(rlist.Item("InstrumentID")), CInt(Val(sPages)), scConnect, scTrans)
							ElseIf Not bSuspending Then
								sDocNumber = GetNextDocNumber(scConnect, scTrans, iDeptID, instrID, CInt(Val(sPages)), sPayoutInfo, True, 0)
							ElseIf bSuspending Then
								sPayoutInfo = New AutoBookInfo
							End If
							' With auto page turning, BookTypes.NextAvailPage is saved so that the
							' next document continues from there; without it, the typed book and
							' page are used.
							If sPayoutInfo.AutoEnabled Then
								'We have auto page turn enabled so load the next page info
								scCmd.CommandText = "UPDATE BookTypes SET NextAvailPage = " & sPayoutInfo.NextAvailPage & " WHERE BookTypeID = " & sPayoutInfo.BookTypeID
								scCmd.ExecuteNonQuery()
							Else
								'Auto payout is NOT enabled so use the book/page entered
								sPayoutInfo.Book = sBook & ""
								sPayoutInfo.Page = sPage & ""
							End If
						Else
							' For an existing document outside a resume, the number is kept or
							' fetched, but book/page are not worked out again.
							If rlist.Item("DocNumber") & "" <> "" Then
								'We already have a document number so use it and try to get a book/page
								sDocNumber = rlist.Item("DocNumber") & ""
							ElseIf Not bSuspending Then
								sDocNumber = GetNextDocNumber(scConnect, scTrans, iDeptID, instrID, CInt(Val(sPages)), sPayoutInfo, bUseExisting, 0)
							End If
						End If

						'------------------------------------------------------------------
						'ENTER OR REMOVE NEW DOCUMENT
						'------------------------------------------------------------------

						If colAddedItems.Contains("id" & rnum) Then
							' The added-item entry gets its document number and is then removed
							' and added again under the same "id" key, which moves it to the end
							' of the collection. The "Item Added" log later reads DocNumber from
							' it.
							edInfo = colAddedItems.Item("id" & rnum)
							edInfo.DocNumber = sDocNumber
							colAddedItems.Remove("id" & rnum)
							colAddedItems.Add(edInfo, "id" & rnum)
						End If

						' Suspending always blanks the number and record time, whatever was worked
						' out above.
						If bSuspending Then
							sDocNumber = ""
							sRecDateTime = "NULL"
						End If
						' The UPDATE only refreshes the number, record time, customer, receipt
						' link and return address. The INSERT also fills pages, consideration,
						' file number and department, and records the current user and time as
						' creator and last modifier. ReceivedFrom is written blank when it shows
						' "<< Not Available >>".
						If bDocExists Then
							sSQL = _
							 "UPDATE Documents SET " & _
							 "[DocNumber] = '" & SQLSafe(sDocNumber, False).Trim & "', " & _
							 "[RecordDateTime] = " & sRecDateTime & ", " & _
							 "[CustomerID] = " & ciCustomer.CustomerID & ", " & _
							 "[ReceiptID] = " & iReceiptID & ", " & _
							 "[ReturnTo] = '" & SQLSafe(ciReturnTo.Name, False) & "', " & _
							 "[ReturnAdd1] = '" & SQLSafe(ciReturnTo.Address1, False) & "', " & _
							 "[ReturnAdd2] = '" & SQLSafe(ciReturnTo.Address2, False) & "', " & _
							 "[ReturnCity] = '" & SQLSafe(ciReturnTo.City, False) & "', " & _
							 "[ReturnState] = '" & SQLSafe(ciReturnTo.State, False) & "', " & _
							 "[ReturnZip] = '" & SQLSafe(ciReturnTo.Zip, False) & "' WHERE DocID = " & iDocID

						Else
							sSQL = _
							 "INSERT INTO Documents ([DocNumber], [DocumentDate], [DepartmentID], [RecordDateTime], [CustomerID], [ReceiptID], [ReceivedFrom], [ReturnTo], [ReturnAdd1], [ReturnAdd2], [ReturnCity], [ReturnState], [ReturnZip], [Pages], [Consideration], [FileNumber], [CreateDateTime], [CreatorID], [LastModDateTime], [LastModID], [PrintReturnLabel]) VALUES ('" & SQLSafe(sDocNumber, False).Trim & "', " & _
							 "" & sDTRecDate & ", " & _
							 "" & iDeptID & ", " & _
							 "" & sRecDateTime & ", " & _
							 "" & Val(ciCustomer.CustomerID) & ", " & _
							 "" & iReceiptID & ", " & _
							 "'" & IIf(txtReceivedFrom.Text = "<< Not Available >>", "", SQLSafe(txtReceivedFrom.Text, False)) & "', " & _
							 "'" & SQLSafe(ciReturnTo.Name, False) & "', " & _
							 "'" & SQLSafe(ciReturnTo.Address1, False) & "', " & _
							 "'" & SQLSafe(ciReturnTo.Address2, False) & "', " & _
							 "'" & SQLSafe(ciReturnTo.City, False) & "', " & _
							 "'" & SQLSafe(ciReturnTo.State, False) & "', " & _
							 "'" & SQLSafe(ciReturnTo.Zip, False) & "', " & _
							 "" & sPages & ", " & _
							 "" & sConsid & ", " & _
							 "'" & SQLSafe(sFilingNo, False).Trim & "', " & _
							 "<DT>" & Now & "</DT>, " & _
							 "" & modMain.CurrentUser.UserID & ", " & _
							 "<DT>" & Now & "</DT>, " & _
							 "" & modMain.CurrentUser.UserID & ", " & _
							 "" & IIf(bPrintReturnLabels, "<TRUE />", "<FALSE />") & ")"

						End If

						scCmd.CommandText = SQLCompat(sSQL)
						scCmd.ExecuteNonQuery()

						If bDocExists Then
							'#Update the page number for the current document
							'As the page number can be altered for a document after a receipt is entered
							scCmd.CommandText = "UPDATE Documents SET Pages = " & sPages & " WHERE DocID = " & iDocID
							scCmd.ExecuteNonQuery()

							' A Null consideration is skipped here, so the document keeps its
							' stored value.
							If sConsid <> "Null" Then
								scCmd.CommandText = "UPDATE Documents SET Consideration = " & sConsid & " WHERE DocID = " & iDocID
								scCmd.ExecuteNonQuery()
							End If
						Else
							' The new DocID is read back by number and department, newest first;
							' when suspending, the number is blank, so the newest blank-numbered
							' document in the department is taken. Writing it to the row makes a
							' later save treat the document as existing.
							scCmd.CommandText = "SELECT TOP 1 DocID FROM Documents WHERE DocNumber = '" & SQLSafe(sDocNumber, False).Trim & "' AND DepartmentID = " & iDeptID & " ORDER BY DocID DESC"
							iDocID = CInt(Val(scCmd.ExecuteScalar & ""))

							'#Assign the doc id to rlist
							rlist.Item("DocID") = iDocID
						End If

						colDocuments.Add(iDocID)

						If Not bDocExists Then
							' A new document gets its primary instrument with book/page, grantor
							' as PartyType 1, grantee as PartyType 2 (both at SortOrder 1), and
							' the assessor number marked FromReceipt. Each of these is added only
							' when its input is not empty.
							sSQL = "INSERT INTO DocInstruments ([DocID], [InstrumentID], [IsPrimary], [Book], [Page]) VALUES (" & iDocID & ", " & rlist.Item("InstrumentID") & ", " & SQL_TRUE & ", '" & SQLSafe(sPayoutInfo.Book, False).Trim & "', '" & SQLSafe(IIf(sPayoutInfo.Page <> "", sPayoutInfo.Page.Trim, ""), False) & "')"
							scCmd.CommandText = sSQL
							scCmd.ExecuteNonQuery()

							If sGrantor <> "" Then
								sSQL = "INSERT INTO Parties ([DocID], [PartyName], [PartyType], [SortOrder]) VALUES (" & iDocID & ", '" & SQLSafe(sGrantor, False) & "', 1, 1)"
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()
							End If

							If sGrantee <> "" Then
								sSQL = "INSERT INTO Parties ([DocID], [PartyName], [PartyType], [SortOrder]) VALUES (" & iDocID & ", '" & SQLSafe(sGrantee, False) & "', 2, 1)"
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()
							End If

							If sAssessNum <> "" Then
								sSQL = "INSERT INTO AssessorNumbers ([DocID], [AssessorNumber], [FromReceipt]) VALUES (" & iDocID & ", '" & SQLSafe(sAssessNum, False) & "', 1)"
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()
							End If
						Else
							' On a resume only the primary instrument's book/page is rewritten.
							' Otherwise, typed book and page are applied only when not empty, and
							' a party at SortOrder 1 is updated if present or inserted if not. The
							' assessor number is always an UPDATE, so an empty input blanks it and
							' nothing is added when no FromReceipt row exists.
							If bSuspended And Not bSuspending Then
								'Lets just update the page without bothering with the primary partie's data since we just
								'reclassified a doc and the primary partie's useless and removed
								sSQL = "UPDATE DocInstruments SET Book = '" & SQLSafe(sPayoutInfo.Book, False) & "', Page = '" & SQLSafe(sPayoutInfo.Page, False) & "' WHERE DocID = " & iDocID & " AND IsPrimary = <TRUE />"
								scCmd.CommandText = SQLCompat(sSQL)
								scCmd.ExecuteNonQuery()
							Else
								If sBook <> "" Then
									sSQL = "UPDATE DocInstruments SET Book = '" & SQLSafe(sBook, False).Trim & "' WHERE DocID = " & iDocID & " AND IsPrimary = <TRUE />"
									scCmd.CommandText = SQLCompat(sSQL)
									scCmd.ExecuteNonQuery()
								End If

								If sPage <> "" Then
									sSQL = "UPDATE DocInstruments SET Page = '" & SQLSafe(sPage, False).Trim & "' WHERE DocID = " & iDocID & " AND IsPrimary = <TRUE />"
									scCmd.CommandText = SQLCompat(sSQL)
									scCmd.ExecuteNonQuery()
								End If

								If sGrantor <> "" Then
									scCmd.CommandText = "SELECT PartyID FROM Parties WHERE DocID = " & iDocID & " AND PartyType = 1 AND SortOrder = 1"
									' No matching party returns Nothing, which Val turns into 0,
									' so the branch inserts instead.
									If Val(scCmd.ExecuteScalar & "") > 0 Then
										sSQL = "UPDATE Parties SET PartyName = '" & SQLSafe(sGrantor, False) & "' WHERE DocID = " & iDocID & " AND PartyType = 1 AND SortOrder = 1"
									Else
										sSQL = "INSERT INTO Parties ([DocID], [PartyName], [PartyType], [SortOrder]) VALUES (" & iDocID & ", '" & SQLSafe(sGrantor, False) & "', 1, 1)"
									End If

									scCmd.CommandText = sSQL
									scCmd.ExecuteNonQuery()
								End If

								If sGrantee <> "" Then
									scCmd.CommandText = "SELECT PartyID FROM Parties WHERE DocID = " & iDocID & " AND PartyType = 2 AND SortOrder = 1"
									If Val(scCmd.ExecuteScalar & "") > 0 Then
										sSQL = "UPDATE Parties SET PartyName = '" & SQLSafe(sGrantee, False) & "' WHERE DocID = " & iDocID & " AND PartyType = 2 AND SortOrder = 1"
									Else
										sSQL = "INSERT INTO Parties ([DocID], [PartyName], [PartyType], [SortOrder]) VALUES (" & iDocID & ", '" & SQLSafe(sGrantee, False) & "', 2, 1)"
									End If

									scCmd.CommandText = sSQL
									scCmd.ExecuteNonQuery()
								End If

								sSQL = "UPDATE AssessorNumbers SET AssessorNumber = '" & SQLSafe(sAssessNum, False) & "' WHERE DocID = " & iDocID & " AND FromReceipt = 1"
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()
							End If
						End If

						'#Complete any workflows.  On suspend, none of the tasks are complete so we don't need
						'#this.  However, upon a receipt resume with redeem has occured we will complete the release
						'#Mortgage task.  This will allow a workflow to restart where the original left off.
						If (Not bDocExists And Not bSuspending) Or (bSuspended And Not bSuspending) Then
							' Runs for new documents that are not suspended, and for every
							' document when a suspended receipt is finalised.
							WorkflowTaskComplete(iDocID, 1, scConnect, scTrans, True, "")
						End If

						'#Insert custom field inputs
						SaveCustomFieldInputs(scConnect, scTrans, rnum, iDocID)

					' Assessor, Copy and Custom rows have no document, so DocID 0 is written to
					' their item and transactions.
					Case Else
						'Document type is an Assessor, Copy, or Custom item.
						sDocNumber = ""
						iDocID = 0
				End Select

				' An EntryID above zero in edit mode is an existing ReceiptItemID. Both statements
				' end with a SELECT, so ExecuteScalar returns the item's ID in either case: the
				' same EntryID after the UPDATE, or @@IDENTITY after the INSERT.
				If bEditMode And rlist.Item("EntryID") > 0 Then
					sSQL = "" & _
					 "UPDATE ReceiptItems SET " & _
					 "Description = '" & sReceiptType & "', " & _
					 "DocID = " & iDocID & ", " & _
					 "InstrumentID = " & Val(rlist.Item("InstrumentID")) & ", " & _
					 "SortOrder = " & rlist.Item("Sort") & ", " & _
					 "ChargeTotal = " & CDec(rlist.Item("Total")) & " " & _
					 "WHERE ReceiptItemID = " & rlist.Item("EntryID") & "; " & _
					 "SELECT " & rlist.Item("EntryID")
				Else
					sSQL = "" & _
					 "INSERT INTO ReceiptItems ([ReceiptID], [Description], [DocID], [InstrumentID], [SortOrder], [ChargeTotal], [DepartmentID]) VALUES (" & iReceiptID & ", '" & sReceiptType & "', " & _
					 "" & iDocID & ", " & _
					 "" & Val(rlist.Item("InstrumentID")) & ", " & _
					 "" & rlist.Item("Sort") & ", " & _
					 "" & CDec(rlist.Item("Total")) & ", " & _
					 "" & iDeptID & ")" & _
					 "; " & _
					 "SELECT @@IDENTITY"
				End If

				scCmd.CommandText = sSQL
				iNewItemID = scCmd.ExecuteScalar
				rlist.Item("ReceiptItemID") = iNewItemID

				'----------------- Add Account Fee Charges Transactions ----------------------
				'#Loop through each fee account associated with this doc
				For Each drFee In dtFees.Rows
					' Each fee of this row is written as a 'Charge' with the negated total and its
					' FeeItemID; for example, a fee of 12.50 gives an Amount of -12.50.
					If drFee("EntryID") = rlist.Item("EntryID") Then
						sSQL = "" & _
						 "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [FeeItemID], [Amount], [DocumentID], " & _
						 "[TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID], [ReceiptVoid], CreatedDateStamp) VALUES (" & iReceiptID & ", " & _
						 "" & iNewItemID & ", " & _
						 "" & drFee("AccountID") & ", " & _
						 "" & drFee("FeeItemID") & ", " & _
						 "" & "-" & drFee("Total") & ", " & _
						 "" & iDocID & ", " & _
						 "'" & sReceiptType & "', " & _
						 "'Charge', " & _
						 "'', " & _
						 "" & 0 & ", " & _
						 "" & 0 & ", " & _
						 "" & 0 & ", " & _
						 "'" & Now & "')"

						scCmd.CommandText = sSQL
						scCmd.ExecuteNonQuery()
					End If
				Next

				'----------------- Add item Input's primary instrument ONLY ----------------------
				'#Loop through each input associated with this charge
				For Each InputRow In dtInputs.Rows
					' Inputs are matched to the row by EntryID and saved against the new
					' ReceiptItemID.
					If InputRow.Item("EntryID") = rlist.Item("EntryID") Then
						sSQL = "" & _
						 "INSERT INTO ReceiptInputs ([ReceiptItemID], [FeeInputID], [Value]) VALUES (" & iNewItemID & ", " & _
						 "" & InputRow.Item("FeeInputID") & ", " & _
						 "'" & SQLSafe(InputRow.Item("Value") & "", False) & "'" & _
						 ")"
						scCmd.CommandText = sSQL
						scCmd.ExecuteNonQuery()
					End If '-------->>> End of Check for Item and Input EntryIDs
				Next
				' Worked example: with account fees of 10 and 15 and payments of cash 20 then
				' check 10, the first fee takes 10 of the cash, leaving 10. The second takes the
				' other 10 of cash, still owes 5, then takes 5 of the check. The remaining 5
				' carries on to the next row or becomes change.
				Dim dtSavedSortedChargesResult As DataTable = GetChargeFeesByAccount(CInt(rlist.Item("EntryID")))
				'#Loop through each fee of this item, totalled by account, and pay it from the payments.

				For Each row As DataRow In dtSavedSortedChargesResult.Rows
					dFeeAmount = row.Item("Total")
					iFeeChargeID = Val(row.Item("AccountID"))
					While True
						' A new payment row is loaded only before the first payment or once the
						' current one is used up. Amount is taken as an absolute value.
						If iPostOffset = 0 Or dChangeAmount = 0 Then
							'get the next payment row
							iPostOffset = iPostOffset + 1
							If iPostOffset <= dtPayments.Rows.Count Then
								dr = dtPayments.Rows.Item(iPostOffset - 1)

								dChangeAmount = Math.Abs(dr.Item("Amount"))
							Else
								' With no payments left, the rest of the fee stays unrecorded.
								' iPostOffset is now past the end, so later fees end here at once.
								Exit While
							End If

						End If

						' An equal amount counts as full cover. The loop then exits, keeping any
						' remainder for the next account fee.
						If dChangeAmount >= dFeeAmount Then
							'change amount is > fee amount so charge the fee totally with this payment
							sSQL = "" & _
							"INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], " & _
							"[TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID], [ReceiptVoid],CreatedDateStamp) VALUES (" & iReceiptID & ", " & _
							"" & iNewItemID & ", " & _
							"" & iFeeChargeID & ", " & _
							"" & dFeeAmount & ", " & _
							"" & iDocID & ", " & _
							"'" & sReceiptType & "', " & _
							"'" & SQLSafe(dr.Item("PaymentType") & "", False) & "', " & _
							"'" & SQLSafe(dr.Item("Reference") & "", False) & "', " & _
							"" & 0 & ", " & _
							"" & 0 & ", " & _
							"" & 0 & ", " & _
							"'" & Now & "')"
							' "On Account" payments reduce the fee and the payment remainder but
							' write no transaction.
							If dr.Item("PaymentType") <> "On Account" Then
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()

							End If
							'decrement the amount of the fee being paid
							dChangeAmount = dChangeAmount - dFeeAmount
							dFeeAmount = 0


							Exit While
						ElseIf dChangeAmount > 0 Then
							'Just save this transaction for the portion of fee paid and move on to the next
							'fee amount to try and fill it up.
							sSQL = "" & _
							"INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], " & _
							"[TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID], [ReceiptVoid], CreatedDateStamp) VALUES (" & iReceiptID & ", " & _
							"" & iNewItemID & ", " & _
							"" & iFeeChargeID & ", " & _
							"" & dChangeAmount & ", " & _
							"" & iDocID & ", " & _
							"'" & sReceiptType & "', " & _
							"'" & SQLSafe(dr.Item("PaymentType") & "", False) & "', " & _
							"'" & SQLSafe(dr.Item("Reference") & "", False) & "', " & _
							"" & 0 & ", " & _
							"" & 0 & ", " & _
							"" & 0 & ", " & _
							"'" & Now & "')"
							If dr.Item("PaymentType") <> "On Account" Then
								scCmd.CommandText = sSQL
								scCmd.ExecuteNonQuery()

							End If

							' Only part of the fee was covered, so the loop goes round and pulls
							' the next payment for the rest.
							dFeeAmount = dFeeAmount - dChangeAmount
							dChangeAmount = 0
						End If 'end of loop to decrement fee amount and change amount due to charge transaction

					End While  'end of evaluating all payments
				Next

				'----------------- End of Insert Account Fee Charges ----------------------

			Next 'Continue with next line!!!!

			'all documents recorded lets distribute the remaining payments representing 'On Account' type
			'payment for this customer.
			While iPostOffset <= dtPayments.Rows.Count
				' Whatever is left of the current payment, and every payment never reached
				' (including "On Account" ones), is written as a "Change" row with no receipt
				' item. In the example above this gives Change 5, and dTotalChange is 5. When no
				' fee was processed, the first pass writes nothing and just loads payment 1.
				If dChangeAmount > 0 Then 'add cash transaction for remaining change amount regardless of on account or cash
					sSQL = "" &
					"INSERT INTO Transactions ([ReceiptID], [Amount], [DocumentID], " &
					"[TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID],[ReceiptVoid], CreatedDateStamp) VALUES (" & iReceiptID & ", " &
					"" & dChangeAmount & ", " &
					"" & 0 & ", " &
					"'" & "Change" & "', " &
					"'" & SQLSafe(dr.Item("PaymentType") & "", False) & "', " &
					"'" & SQLSafe(dr.Item("Reference"), False) & "', " &
					"" & 0 & ", " &
					"" & 0 & ", " &
					"" & 0 & ", " &
					"'" & Now & "')"

					scCmd.CommandText = sSQL
					scCmd.ExecuteNonQuery()
					'to properly record total change amount. it keeps adding up remaining change
					dTotalChange = dTotalChange + dChangeAmount
					dChangeAmount = 0

				End If
				iPostOffset = iPostOffset + 1
				If iPostOffset <= dtPayments.Rows.Count Then
					dr = dtPayments.Rows.Item(iPostOffset - 1)
					' There is no Math.Abs here, so a row with a zero or negative Amount is
					' skipped by the > 0 test.
					dChangeAmount = CDec(dr.Item("Amount"))
				Else
					Exit While
				End If

			End While

			' Record refund transaction
			If dTotalChange > 0 Then
				' All change is refunded in one negative row; for example, a dTotalChange of 5
				' gives -5. The reference comes from the last payment row read, and the payment
				' type comes from sChangeType.
				sChangeRef = dr.Item("Reference") & String.Empty
				sSQL = "" &
				"INSERT INTO Transactions ([ReceiptID], [Amount], [DocumentID], " &
				"[TransactionType], [PaymentType], [PaymentReference], [RefTransID], [POAReceiptID],[ReceiptVoid], CreatedDateStamp) VALUES (" & iReceiptID & ", " &
				"" & -dTotalChange & ", " &
				"" & 0 & ", " &
				"'" & "Refund" & "', " &
				"'" & SQLSafe(sChangeType & "", False) & "', " &
				"'" & SQLSafe(sChangeRef, False) & "', " &
				"" & 0 & ", " &
				"" & 0 & ", " &
				"" & 0 & ", " &
				"'" & Now & "')"

				scCmd.CommandText = sSQL
				scCmd.ExecuteNonQuery()
			End If

			' DoDebitPayoff runs only for a saved customer, with ID above zero, whom
			' IsDebitCustomer reports as a debit customer.
			If ciCustomer.CustomerID > 0 And IsDebitCustomer(CInt(ciCustomer.CustomerID)) Then
				DoDebitPayoff(scConnect, scTrans)
			End If
			'#Complete a task if a document has been removed and change lines were noted
			If bEditMode Then
				' Documents taken off an edited receipt are recycled, unless change_instrument is
				' "yes", in which case they are handed to ReclassifyRemovedItem.
				If GetOption("change_instrument") <> "yes" Then
					For Each DelDoc As NameValuePair In colDocsToDelete
						RecycleDocument(CInt(DelDoc.Value), False, scConnect, scTrans, False)
					Next
				Else
					ReclassifyRemovedItem(scConnect, scTrans)
				End If
			End If


			' next_receipt_number is advanced from dbox for new or finalised receipts, and the
			' tracking number for new suspensions. Both are set before the commit below.
			If Not bSuspending And (Not bEditMode Or bSuspended) Then
				SetOption("next_receipt_number", CStr(CInt(dbox) + 1))
			ElseIf bSuspending And Not bEditMode And (Not bEditMode Or bSuspended) Then
				SetOption("next_receipt_tracking_number", CStr(CInt(iTrackingNum) + 1))
			End If

			' The item, change and deletion log entries are written only for edits of
			' non-suspended receipts, and they are written in the same transaction.
			If bEditMode And Not bSuspended Then
				'#Log the added documents
				For Each AddItem As EntryDetails In colAddedItems
					If AddItem.DocID > 0 Then
						LogEvent("Item Added", "Document " & AddItem.DocNumber & " " & AddItem.Description & " was added to the receipt.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)
					Else
						LogEvent("Item Added", AddItem.Description & " item added to receipt.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)
					End If
				Next
				For Each RItem As EntryDetails In colRemovedItems
					If RItem.DocID > 0 Then
						LogEvent("Item Removed", "Document " & RItem.DocNumber & " " & RItem.Description & " removed from receipt.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)
					Else
						LogEvent("Item Removed", RItem.Description & " item removed from receipt.", EventItemType.Receipt, iReceiptID, scConnect, scTrans)
					End If
				Next

				'#Log the changed receipt items!
				For Each eiInfo In colChanges
					' Each field change is stored under iTransNum, the EventLog entry found after
					' the "Modified" event.
					scCmd.CommandText = "INSERT INTO EventLogReceiptDetails (EntryID, FieldID, ReceiptItemID, OldValue, NewValue) VALUES (" & iTransNum & ", " & eiInfo.FieldID & ", " & eiInfo.ReceiptItemID & ", '" & SQLSafe(eiInfo.OldValue, False) & "', '" & SQLSafe(eiInfo.NewValue, False) & "')"
					scCmd.ExecuteNonQuery()
				Next

				Dim sIndxInfo As String
				'Record the deleted documents
				For Each NVP As NameValuePair In colDocsToDelete
					If GetOption("change_instrument") <> "yes" Then
						' For example, a Name of "2001 [Deed]" is logged as "2001 Deed".
						LogEvent("Document Deleted", "Document " & NVP.Name.Replace("[", "").Replace("]", "") & " was deleted via receipt.", EventItemType.Document, CInt(NVP.Value), scConnect, scTrans)
					Else
						' With "]" stripped, "2001 [Deed]" becomes "2001 [Deed". The text after
						' the last "[" gives "Deed" as the old instrument, and the text before it
						' gives "2001 " as the document.
						sIndxInfo = NVP.Name.Replace("]", "")
						LogEvent("Instrument Changed", "Indexing information removed and primary instrument changed from " & Strings.Right(sIndxInfo, sIndxInfo.Length - (sIndxInfo.LastIndexOf("[") + 1)) & " to " & GetInstrumentName(CInt(GetOption("doc_reclassify_instrument"))) & " via receipt.", EventItemType.Document, CInt(NVP.Value), scConnect, scTrans)
						LogEvent("Item Removed", "Document " & sIndxInfo.Substring(0, sIndxInfo.LastIndexOf("[")) & " voided from receipt " & sReceiptNumber & ".", EventItemType.Document, CInt(NVP.Value), scConnect, scTrans)

					End If
				Next
			End If

			' After commit, the references are set to Nothing so that ClearData and the related
			' routines no longer find this connection, command or transaction.
			scTrans.Commit()
			scTrans.Dispose()
			_transactionReference = Nothing
			txtReceiptNumber.Text = sReceiptNumber
			scConnect.Close()
			scConnect.Dispose()
			scCmd.Dispose()
			_connectionReference = Nothing
			_commandReference = Nothing

			' A successful save leaves the form in view mode with nothing marked as changed.
			bDirty = False
			bEditMode = False
			bViewMode = True

			SetFormCaption()
			' Tell the receipt list to refresh itself in the next idle loop

			Dim fMain As frmMain = DirectCast(MainForm, frmMain)
			fMain.fStart.InvalidateReceipts()


			Return True

		Finally
			' ClearData runs after both success and failure. On failure, the references set at the
			' start still point to the open connection and transaction.
			ClearData()
		End Try

	End Function

End Class
