' Receipts made by code rather than in the receipt window (titles, eRecording; TitleForm.Receipting.vb
' CreateReceipt, ERecordingController.Record, eRecording DocumentBinding): a receipt with its
' customer and return-to address and its items, each an instrument with its fee inputs, fees
' (fee formulas as in the receipt window) and, for a document instrument, the document to record.
' Save writes the receipt, records each item's document with the receipt's number, date and
' addresses, and posts each fee as a charge, as the receipt window does.
Imports System.Data.OleDb

Namespace Automation.Receipts

    Public Class ReceiptStatus
        ''' <summary>
        ''' Save returns NoItems, Created or Failed; it never returns NotSaved.
        ''' </summary>
        Public Enum ReceiptCreatedStatusEnum
            NotSaved
            Created
            NoItems
            Failed
        End Enum
    End Class

    ''' <summary>
    ''' Every text defaults to "", so an address left unset still writes empty strings into the
    ''' receipt row.
    ''' </summary>
    Public Class ReceiptAddress
        Public Property ID As Integer
        Public Property Name As String = ""
        Public Property Address1 As String = ""
        Public Property Address2 As String = ""
        Public Property City As String = ""
        Public Property State As String = ""
        Public Property Zip As String = ""
    End Class

    Public Class ReceiptItem
        Public Property DepartmentID As Integer
        Public Property InstrumentID As Integer
        Public Property Description As String = ""
        ''' <summary>The document recorded for a document instrument; Nothing for other items.</summary>
        Public Property Document As Global.DocuPro.Automation.Documents.Document
        Public Property NoCharge As Boolean
        Public Property DocumentSequence As Integer
        Public Property ReceiptItemID As Integer
        Public ReadOnly Property Fees As ReceiptItemBinding

        ''' <summary>
        ''' Looks up the instrument; if it is not found, the item has no description and no
        ''' document, but its fees are still loaded. A null IsDocumentType counts as False.
        ''' </summary>
        Public Sub New(ByVal departmentID As Integer, ByVal instrumentID As Integer)
            Me.DepartmentID = departmentID
            Me.InstrumentID = instrumentID
            Dim db As New ServerDataDC
            Dim instrument = db.Instruments.Where(Function(i) i.InstrumentID = instrumentID).FirstOrDefault()
            If instrument IsNot Nothing Then
                Description = instrument.Name
                If If(instrument.IsDocumentType, False) Then Document = New Global.DocuPro.Automation.Documents.Document(instrumentID, departmentID, Nothing, 0)
            End If
            ' Fees are loaded after the document is decided, because the flag passed in is whether
            ' this item records a document.
            Fees = ReceiptItemBinding.Load(departmentID, {instrumentID}, Document IsNot Nothing)
        End Sub

        ''' <summary>The fees of the item; 0 when it is not charged.</summary>
        Public ReadOnly Property Amount As Decimal
            Get
                ' A no-charge item returns 0 without calculating; otherwise the fees are
                ' recalculated on each read, so the value follows the current inputs.
                If NoCharge Then Return 0
                Fees.Calculate()
                Return Fees.Total
            End Get
        End Property

        ''' <summary>Sets the fee input of that code ("[pages]"); a page count also sets the document's pages.</summary>
        Public Sub SetInput(ByVal code As String, ByVal value As Object)
            Dim inp = Fees.FindInput(code)
            If inp Is Nothing Then Return
            ' A Boolean is stored as "True" or "False", and any other value uses invariant
            ' formatting, so 2.5 is stored as "2.5" whatever the user's culture.
            inp.Value = If(TypeOf value Is Boolean, CStr(value), Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
            ' A page input also sets the document's page count, so the recorded document and the
            ' fee agree.
            If Document IsNot Nothing AndAlso inp.InternalType = "pages" Then Document.Pages = CInt(Val(inp.Value))
        End Sub

        ''' <summary>Records the document on no receipt, and the item (receipt 0, at sortOrder) with its inputs.</summary>
        Public Sub SaveOrphan(ByVal db As ServerDataDC, ByVal sortOrder As Integer)
            ' Used for an item outside any receipt: its document is recorded with ReceiptID 0 and
            ' the current time, then the item row is written with receipt 0.
            Dim docID As Integer = 0
            If Document IsNot Nothing Then
                Document.ReceiptID = 0
                PrepareDocument(Now)
                Document.Save(db, True)
                docID = Document.DocID
            End If
            Using cn As New OleDbConnection(DBConStr)
                cn.Open()
                Insert(cn, 0, docID, sortOrder)
            End Using
        End Sub

        ''' <summary>Writes the item (on the receipt, at sortOrder, with its document) and its fee inputs.</summary>
        Friend Sub Insert(ByVal cn As OleDbConnection, ByVal receiptID As Integer, ByVal docID As Integer, ByVal sortOrder As Integer)
            ' Document items are described as "Document". ChargeTotal reads Amount, which
            ' recalculates the fees. The new ID is kept for the input rows here and for Save's
            ' transaction rows.
            ReceiptItemID = AdminDb.Insert(cn, Nothing, "INSERT INTO ReceiptItems (ReceiptID, Description, DocID, InstrumentID, SortOrder, ChargeTotal, DepartmentID) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                           receiptID, If(Document IsNot Nothing, "Document", Description), docID, InstrumentID, sortOrder, Amount, DepartmentID)
            For Each inp In Fees.FeeInputs
                ' Appending "" stores an empty string for an input that has no value.
                AdminDb.Execute(cn, Nothing, "INSERT INTO ReceiptInputs (ReceiptItemID, FeeInputID, Value) VALUES (?, ?, ?)", ReceiptItemID, inp.ID, inp.Value & "")
            Next
        End Sub

        ''' <summary>
        ''' Keeps any record date or creation time the document already has, and stamps the modified
        ''' time and user. A department of 0 falls back to the item's. The fee inputs are copied
        ''' into the document's own FeeInput objects.
        ''' </summary>
        Friend Sub PrepareDocument(ByVal recorded As Date)
            If Document.RecordDateTime Is Nothing Then Document.RecordDateTime = recorded
            If Document.Created Is Nothing Then Document.Created = Now
            Document.LastModified = Now
            Document.CreatorID = CurrentUser.UserID
            Document.LastModifiedBy = CurrentUser.UserID
            If Document.DepartmentID = 0 Then Document.DepartmentID = DepartmentID
            Document.setFeeInputs(Fees.FeeInputs.Select(Function(i) New FeeInput With {.FeeInputID = i.ID, .Name = i.Name, .Code = i.Code, .Type = i.Type, .InternalType = i.InternalType, .Value = i.Value}).ToList())
        End Sub
    End Class

    Public Class Receipt
        Public Property ReceiptID As Integer
        Public Property ReceiptNumber As String = ""
        Public Property CreationSource As String = ""
        Public Property DepartmentID As Integer
        ''' <summary>
        ''' Defaults to the time the receipt object is constructed, not the time of Save.
        ''' </summary>
        Public Property ReceiptDateTime As Date = Now
        Public Property CashDrawerID As Integer
        Public Property AllowLabelPrinting As Boolean = True
        Public Property PrintLabelsInBatch As Boolean
        Public Property Memo As String = ""
        Public ReadOnly Property Customer As New ReceiptAddress
        Public ReadOnly Property ReturnTo As New ReceiptAddress
        Public ReadOnly Property Items As New List(Of ReceiptItem)

        ''' <summary>Adds an item of the instrument with its page count.</summary>
        Public Function NewItem(ByVal departmentID As Integer, ByVal instrumentID As Integer, ByVal pages As Integer) As ReceiptItem
            ' The page count is set under the "[pages]" code and also under the code of whichever
            ' input is marked internally as pages, since that code may differ. The document's page
            ' count is set directly even when there is no page input.
            Dim item As New ReceiptItem(departmentID, instrumentID)
            item.SetInput("[pages]", pages)
            Dim pagesInput = item.Fees.FeeInputs.FirstOrDefault(Function(i) i.InternalType = "pages")
            If pagesInput IsNot Nothing Then item.SetInput(pagesInput.Code, pages)
            If item.Document IsNot Nothing Then item.Document.Pages = pages
            Items.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' Writes the receipt (number next_receipt_number), records the items' documents on it and
        ''' posts each fee as a charge. A receipt that fails is removed again.
        ''' </summary>
        Public Function Save() As ReceiptStatus.ReceiptCreatedStatusEnum
            ' An empty receipt returns NoItems before any connection is opened.
            If Items.Count = 0 Then Return ReceiptStatus.ReceiptCreatedStatusEnum.NoItems
            Using cn As New OleDbConnection(DBConStr)
                cn.Open()
                Try
                    ' The receipt number is the stored counter read through Val, so "1042" becomes
                    ' 1042 and a missing option gives 0.
                    ReceiptNumber = CStr(CInt(Val(GetOption("next_receipt_number"))))
                    ReceiptID = AdminDb.Insert(cn, Nothing, "INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerID, CustomerName, CustomerAdd1, CustomerAdd2, CustomerCity, CustomerState, CustomerZip, ReturnName, ReturnAdd1, ReturnAdd2, ReturnCity, ReturnState, ReturnZip, UserID, CashDrawerID, Type, Memo, Void, eRecorded) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'Receipt', ?, 0, ?)",
                                               New Object() {ReceiptNumber, ReceiptDateTime, Customer.ID, Customer.Name, Customer.Address1, Customer.Address2, Customer.City, Customer.State, Customer.Zip,
                                                             ReturnTo.Name, ReturnTo.Address1, ReturnTo.Address2, ReturnTo.City, ReturnTo.State, ReturnTo.Zip, CurrentUser.UserID, CashDrawerID, Memo, If(CreationSource = "eRecording", 1, 0)}.Select(Function(v) If(v, "")).ToArray)
                    ' The counter is moved past this receipt's number, for example 1042 to 1043,
                    ' only after the receipt row has been inserted.
                    SetOption("next_receipt_number", CStr(CInt(ReceiptNumber) + 1))
                    LogEvent("Created", "Receipt " & ReceiptNumber & " was created via " & If(CreationSource <> "", CreationSource, "automation") & ".", EventItemType.Receipt, ReceiptID)

                    Dim db As New ServerDataDC
                    ' Items are numbered from 1 in list order.
                    Dim sort As Integer = 0
                    For Each item In Items
                        sort += 1
                        Dim docID As Integer = 0
                        If item.Document IsNot Nothing Then
                            Dim doc = item.Document
                            doc.ReceiptID = ReceiptID
                            doc.CustomerID = Customer.ID
                            ' The document keeps its own return-to address when it has a name;
                            ' otherwise it takes the receipt's.
                            If String.IsNullOrEmpty(doc.ReturnTo.Name) Then doc.ReturnTo = New Global.DocuPro.Automation.Documents.Document.NameAndAddress With {.Name = ReturnTo.Name, .Address1 = ReturnTo.Address1, .Address2 = ReturnTo.Address2, .City = ReturnTo.City, .State = ReturnTo.State, .Zip = ReturnTo.Zip}
                            If PrintLabelsInBatch Then doc.PrintReturnLabel = True
                            ' A document that has no record date yet takes the receipt's date and
                            ' time.
                            item.PrepareDocument(ReceiptDateTime)
                            doc.Save(db, True)
                            docID = doc.DocID
                        End If
                        ' The item is written after its document is saved so that it can carry the
                        ' new DocID, or 0 for a non-document item.
                        item.Insert(cn, ReceiptID, docID, sort)
                        If Not item.NoCharge Then
                            ' Each non-zero fee is posted as a Charge with its amount negated, so
                            ' a 15.00 fee is written as −15.00.
                            For Each fee In item.Fees.FeeItems.Where(Function(f) f.FeeAmount <> 0)
                                AdminDb.Execute(cn, Nothing, "INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, FeeItemID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (?, ?, ?, ?, ?, ?, ?, 'Charge', '', 0, 0, 0, 0, ?)",
                                                ReceiptID, item.ReceiptItemID, fee.AccountID, fee.FeeItemID, -fee.FeeAmount, docID, If(item.Document IsNot Nothing, "Document", item.Description), Now)
                            Next
                        End If
                    Next
                    Return ReceiptStatus.ReceiptCreatedStatusEnum.Created
                Catch ex As Exception
                    LogEvent("Error creating receipt", ex.Message, EventItemType.Receipt, ReceiptID)
                    If ReceiptID > 0 Then
                        ' On failure, rows are removed child-first: transactions, inputs, items,
                        ' then the receipt itself. Documents already saved are kept but detached
                        ' from the receipt by resetting their ReceiptID to 0. ReceiptID is then
                        ' reset so the object no longer points at the deleted row.
                        For Each stmt In {"DELETE FROM Transactions WHERE ReceiptID = ?", "DELETE FROM ReceiptInputs WHERE ReceiptItemID IN (SELECT ReceiptItemID FROM ReceiptItems WHERE ReceiptID = ?)", "DELETE FROM ReceiptItems WHERE ReceiptID = ?", "UPDATE Documents SET ReceiptID = 0 WHERE ReceiptID = ?", "DELETE FROM Receipts WHERE ReceiptID = ?"}
                            AdminDb.Execute(cn, Nothing, stmt, ReceiptID)
                        Next
                        ReceiptID = 0
                    End If
                    Return ReceiptStatus.ReceiptCreatedStatusEnum.Failed
                End Try
            End Using
        End Function
    End Class

End Namespace
