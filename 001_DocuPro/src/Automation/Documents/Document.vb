' Holds a recorded document built by the automation engine, along with its parties, related
' documents, collateral, assessor numbers and images, and writes it to the database through a
' ServerDataDC context. Save either loads the row that matches DocID, reading its party addresses
' and clearing its child rows, or creates a new row. For a new row it first reserves an automatic
' book and page, then a document number, then a file number. It then copies the fields, submits to
' obtain the key, inserts the child rows, submits again, restores addresses and release marks, and
' logs workflow. SaveImages and setFeeInputs depend on this order: SaveImages needs the DocID that
' Save assigns, and fee inputs must be set before Save reads them for a conditional file number.
Imports DocuPro.Automation.Receipts
Imports Utilities
Imports ExpEval
Imports System.Data.OleDb
Imports Utilities.Extensions

Namespace Automation.Documents
''' <summary>
''' Holds data used within the Automation engine
''' </summary>
Public Class Document
    ''' <summary>
    ''' Read only by getAutoFileNumber, where each input's Code is replaced by its Value inside the
    ''' file number group's conditional statement; setFeeInputs swaps in a whole new list.
    ''' </summary>
    Private _feeInputs As New List(Of FeeInput)
    Private _creationSource As String

    ''' <summary>
    ''' Set to the automation file's name or id
    ''' </summary>
    Public Property CreationSource() As String
        Get
            Return _creationSource
        End Get
        Set(ByVal value As String)
            _creationSource = value
        End Set
    End Property
    Public Property DocID() As Integer
    Public Property DocNumber() As String
    Public Property InstrumentID() As Integer

    ''' <summary>
    ''' Each read rebuilds the stored value from its short date string plus either the long or the
    ''' short time string, depending on the option, and writes the result back to the field. Under
    ''' common cultures the short time pattern omits seconds, so 14:05:37 reads back as 14:05:00.
    ''' </summary>
    Public Property RecordDateTime() As Date?
        Get
            If _RecordDateTime Is Nothing Then
                Return Nothing
            Else
                If GetOption("use_long_time_format") = "yes" Then
                    _RecordDateTime = CDate(_RecordDateTime.Value.ToShortDateString & " " & _RecordDateTime.Value.ToLongTimeString)
                Else
                    _RecordDateTime = CDate(_RecordDateTime.Value.ToShortDateString & " " & _RecordDateTime.Value.ToShortTimeString)
                End If
                Return _RecordDateTime
            End If
        End Get
        Set(ByVal value As Date?)
            ' Nothing is stored as is; any other value is normalized at write time in the same way
            ' the getter does it.
            If value Is Nothing Then
                _RecordDateTime = value
            Else
                If GetOption("use_long_time_format") = "yes" Then
                    _RecordDateTime = CDate(value.Value.ToShortDateString & " " & value.Value.ToLongTimeString)
                Else
                    _RecordDateTime = CDate(value.Value.ToShortDateString & " " & value.Value.ToShortTimeString)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' The constructor writes this field directly, so the value is not normalized until the first
    ''' read through the property. SaveImages also reads the field directly.
    ''' </summary>
    Private _RecordDateTime As Date?
    Public Property DocumentDate() As Date?
    Public Property DepartmentID() As Integer
    Public Property ReceivedFrom() As String
    Public Property Pages() As Integer
    Public Property Consideration() As Decimal?
    Public Property FileNumber() As String
    Public Property CustomerID() As Integer
    Public Property ReturnTo() As NameAndAddress
    ''' <summary>
    ''' Because this is a value type, an unset ReturnTo has every field set to Nothing, and Save
    ''' writes those values to the ReturnTo, ReturnAdd1, ReturnAdd2, ReturnCity, ReturnState and
    ''' ReturnZip columns unchanged.
    ''' </summary>
    Public Structure NameAndAddress
        Public Name As String
        Public Address1 As String
        Public Address2 As String
        Public City As String
        Public State As String
        Public Zip As String
    End Structure
    Public Property Created() As Date?
    Public Property CreatorID() As Integer
    Public Property LastModified() As Date?
    Public Property LastModifiedBy() As Integer
    Public Property PrintReturnLabel() As Boolean
    ''' <summary>
    ''' Nullable, so Save's If _eRecorded test treats Nothing the same as False and skips the
    ''' e-recording workflow.
    ''' </summary>
    Public Property eRecorded() As Boolean? = False
    Public Property ePackageId() As Integer = 0

    Public Property ReceiptID() As Integer
    Public Property Grantors() As New List(Of Party)
    Public Property Grantees() As New List(Of Party)
    Public Property RelatedDocs() As New List(Of RelatedDocument)
    ''' <summary>
    ''' Exposes the same list that AddImage fills and SaveImages walks, so assigning a new list
    ''' replaces every queued image.
    ''' </summary>
    Public Property Images As List(Of DocumentImage)
        Get
            Return _documentImages
        End Get
        Set(ByVal value As List(Of DocumentImage))
            _documentImages = value
        End Set
    End Property
    Public ReadOnly Property Collaterals() As List(Of Collateral)
        Get
            Return _collaterals
        End Get
    End Property
    Public ReadOnly Property AssessorNumbers() As List(Of AssessorNumber)
        Get
            Return _assessorNumbers
        End Get
    End Property

    ''' <summary>
    ''' Assigns the backing fields directly, which bypasses the RecordDateTime setter's
    ''' normalization; DocID stays 0, so Save takes the insert path.
    ''' </summary>
    Public Sub New(instrumentID As Integer, departmentID As Integer, recorded As Date?, pages As Integer, Optional source As String = "")
        With Me
            ._InstrumentID = instrumentID
            ._DepartmentID = departmentID
            ._RecordDateTime = recorded
            ._Pages = pages
            ._creationSource = source
        End With
    End Sub
    ''' <summary>
    ''' Leaves DocID at 0 and every list empty, so a later Save inserts a new row unless DocID is
    ''' set first.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub AddGrantor(name As String)
        ' The sort order is one more than the current count, so the third grantor added gets 3.
        ' Save renumbers all parties in list order anyway.
        Dim grantor = New Party With {.Name = name, .Sort = _Grantors.Count + 1}
        _Grantors.Add(grantor)
    End Sub
    Public Sub AddGrantee(name As String)
        Dim grantee = New Party With {.Name = name, .Sort = _Grantees.Count + 1}
        _Grantees.Add(grantee)
    End Sub
    Public Sub AddImage(pageNumber As Integer, burnDelegate As Action(Of DocumentImage, ServerDataDC))
        ' The page number is stored as text, and the callback is kept so SaveImages can run it
        ' with the database context before it saves the image.
        Dim docImage = New DocumentImage With {.PageNumber = CStr(pageNumber), .BurnCallback = burnDelegate}
        _documentImages.Add(docImage)
    End Sub
    Public Sub AddCollateral(year As Integer, make As String, vin As String, notes As String)
        _collaterals.Add(New Collateral(year, make, vin, notes))
    End Sub
    Public Sub AddAssessor(assessorNumber As String)
        _assessorNumbers.Add(New AssessorNumber(assessorNumber))
    End Sub
    Private _documentImages As New List(Of DocumentImage)
    Private _collaterals As New List(Of Collateral)
    Private _assessorNumbers As New List(Of AssessorNumber)

    ''' <summary>
    ''' The first SubmitChanges must come before any child row is built, because the key of a new
    ''' document is known only after that submit; the second must come before the address restore,
    ''' whose query looks up the newly inserted parties.
    ''' </summary>
    Public Function Save(db As ServerDataDC, Optional logWorkflow As Boolean = True)
        Dim book As String = ""
        Dim page As String = ""
        Dim newBook As AutoBookInfo = Nothing
        Dim addresses As New DataTable

        Dim doc As DocuPro.Document = Nothing

        If DocID > 0 Then
            Dim updateQueryResults = (From d In db.Documents Where d.DocID = Me.DocID)
            If updateQueryResults.Any Then
                doc = updateQueryResults.First
                ' Book and page come from the first instrument row so that the primary instrument
                ' inserted later, after DeleteDocumentChildren removes every DocInstruments row,
                ' keeps the same values.
                If doc.DocInstruments.Count > 0 Then
                    book = doc.DocInstruments(0).Book
                    page = doc.DocInstruments(0).Page
                End If
                ' The deletion runs on its own OLE DB connection and commits before any change
                ' below is submitted through db; the child rows it removes are all inserted again
                ' further down, the party addresses (read here) to the party of the same type and name.
                addresses = AdminDb.Table("SELECT Parties.PartyType, Parties.PartyName, PartyAddresses.* FROM Parties INNER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE Parties.DocID = ?", doc.DocID)
                DeleteDocumentChildren(doc.DocID)
                db.AssessorNumbers.DeleteAllOnSubmit(From a In db.AssessorNumbers Where a.DocID = doc.DocID)
            End If
        End If
        ' For a new document the book and page are reserved before the number because the number
        ' format can contain [book] and [page]. In VB, Nothing = "" is True, so a Nothing
        ' DocNumber is generated as well.
        If doc Is Nothing Then
            doc = New DocuPro.Document
            db.Documents.InsertOnSubmit(doc)
            newBook = GetAutoBook(db, Me.InstrumentID, Me.Pages)
            If DocNumber = "" Then DocNumber = getNextDocNumber(db, Me.DepartmentID, newBook)
            If String.IsNullOrWhiteSpace(_FileNumber) Then _FileNumber = getAutoFileNumber(db, Me.InstrumentID)
        End If
        doc.DocumentDate = Me.DocumentDate
        doc.DepartmentID = Me.DepartmentID
            doc.ReceivedFrom = Me.ReceivedFrom
            doc.Pages = Me.Pages
            doc.Consideration = Me.Consideration
            doc.FileNumber = Me.FileNumber
            doc.CreateDateTime = Me.Created
            doc.CreatorID = Me.CreatorID
            doc.LastModDateTime = Me.LastModified
            doc.LastModID = Me.LastModifiedBy
            doc.PrintReturnLabel = Me.PrintReturnLabel
            doc.DocNumber = Me.DocNumber
            doc.RecordDateTime = Me.RecordDateTime
            doc.CustomerID = Me.CustomerID
            doc.ReturnTo = Me.ReturnTo.Name
            doc.ReturnAdd1 = Me.ReturnTo.Address1
            doc.ReturnAdd2 = Me.ReturnTo.Address2
            doc.ReturnCity = Me.ReturnTo.City
            doc.ReturnState = Me.ReturnTo.State
            doc.ReturnZip = Me.ReturnTo.Zip
        doc.eRecorded = Me._eRecorded
        doc.ReceiptID = Me._ReceiptID
        ' This submit saves the document row, the pending assessor deletes, and any counters
        ' advanced on entities the context tracks: next document number, next page and next file
        ' number.
        db.SubmitChanges()
        Me.DocID = doc.DocID

        'assign primary instrument
        Dim dins As New DocInstrument
        dins.DocID = Me.DocID
        dins.InstrumentID = Me._InstrumentID
        dins.IsPrimary = True
        dins.Book = If(newBook IsNot Nothing, newBook.Book, book)
        dins.Page = If(newBook IsNot Nothing, newBook.Page, page)
        db.DocInstruments.InsertOnSubmit(dins)

        'save grantor(s)
        Dim sorter As Integer = 0
        ' Sort is rewritten as 1..n in list order, replacing whatever AddGrantor set. Names longer
        ' than 70 characters are cut to their first 70.
        For Each g As Party In _Grantors
            sorter += 1
            g.Sort = sorter
            Dim p As New DocuPro.Party
            p.DocID = _DocID
            p.PartyName = If(g.Name.Length <= 70, g.Name, g.Name.Substring(0, 70))
            p.PartyType = 1         'GRANTOR
            p.SortOrder = g.Sort
            db.Parties.InsertOnSubmit(p)
        Next
        'save grantees
        sorter = 0
        For Each g As Party In _Grantees
            sorter += 1
            g.Sort = sorter
            'create party for db
            Dim p As New DocuPro.Party
            p.DocID = _DocID
            p.PartyName = If(g.Name.Length <= 70, g.Name, g.Name.Substring(0, 70))
            p.PartyType = 2         'GRANTEE
            p.SortOrder = g.Sort
            db.Parties.InsertOnSubmit(p)
        Next
        'save related docs
        sorter = 0
        ' Released copies FullRelease; DeleteDocumentChildren keys on Released = 1 to clear
        ' ReleasedBy on the targets the next time this document is saved.
        For Each r As RelatedDocument In _RelatedDocs
            sorter += 1
            'create RelatedDoc for db
            Dim rd As New DocuPro.RelatedDoc
            rd.DocID = _DocID
            rd.RelatedDocID = r.DocID
            rd.RelatedDocNumber = r.DocNumber
            rd.RelatedBook = r.Book
            rd.RelatedPage = r.Page
            rd.PartialRelease = r.PartialRelease
            rd.FullRelease = r.FullRelease
            rd.Released = r.FullRelease
            rd.SortOrder = sorter
            db.RelatedDocs.InsertOnSubmit(rd)
        Next

        'save collateral
        For Each coll In _collaterals
            Dim dbColl As New DocuPro.Collateral With {.DocID = _DocID,
                .Year = coll.Year,
                .Make = coll.Make,
                .VIN = coll.VIN,
                .Notes = coll.Notes}
            db.Collaterals.InsertOnSubmit(dbColl)
        Next

        'save assessor numbers
        For Each assrNbr In _assessorNumbers
            Dim dbAssessor As New DocuPro.AssessorNumber With
                {.DocID = _DocID,
                    .AssessorNbr = assrNbr.AssessorNumber,
                    .FromReceipt = assrNbr.FromReceipt}
            db.AssessorNumbers.InsertOnSubmit(dbAssessor)
        Next

        db.SubmitChanges()
        ' As the document window keeps them: at most one address per party, and this document's number
        ' on each document it fully releases.
        For Each a As DataRow In addresses.Rows
            ' An address goes to the new party with the same type and name that has no address
            ' yet. If two saved rows match one party, only the first is restored; a party that was
            ' renamed or dropped loses its address.
            AdminDb.Execute("INSERT INTO PartyAddresses (PartyID, Address1, Address2, City, State, Zip) SELECT PartyID, ?, ?, ?, ?, ? FROM Parties WHERE DocID = ? AND PartyType = ? AND PartyName = ? AND PartyID NOT IN (SELECT PartyID FROM PartyAddresses)",
                            a("Address1"), a("Address2"), a("City"), a("State"), a("Zip"), _DocID, a("PartyType"), a("PartyName"))
        Next
        ' Only full releases that point to a stored document (DocID > 0) are stamped; releases
        ' removed since the last save were already cleared by DeleteDocumentChildren.
        For Each r In _RelatedDocs.Where(Function(x) x.FullRelease AndAlso x.DocID > 0)
            AdminDb.Execute("UPDATE Documents SET ReleasedBy = ? WHERE DocID = ?", _DocNumber, r.DocID)
        Next
        ' With a creation source, the completed task names the source, is submitted, and
        ' e-recorded documents are also queued for scanning. Without a source, an empty message is
        ' logged. When logWorkflow is False, no workflow is logged at all.
        If _creationSource <> "" AndAlso logWorkflow Then
            WorkflowTaskComplete(_DocID, 1, False, "Document " & _DocNumber & " was created via " & _creationSource & ".", db)
            db.SubmitChanges()
            If _eRecorded Then WorkflowScanningForERecording(_DocID, "Images acquired via " & _creationSource & ".", db)
        ElseIf logWorkflow Then
            WorkflowTaskComplete(_DocID, 1, False, "", db)
        End If
        db.SubmitChanges()
    End Function
    ''' <summary>
    ''' Must run after Save, because each image is stamped with DocID. A missing record date falls
    ''' back to the current time, and the callback runs with the ids already filled in, before the
    ''' image saves itself.
    ''' </summary>
    Public Function SaveImages(db As ServerDataDC)
        For Each i In _documentImages
            i.DepartmentId = _DepartmentID
            i.DocumentId = _DocID
            i.RecordDate = If(_RecordDateTime Is Nothing, Date.Now, _RecordDateTime.Value)
            i.BurnCallback.Invoke(i, db)
            i.Save(Me, db)
        Next
    End Function
    ''' <summary>
    ''' Must come before Save, since getAutoFileNumber reads the list only on the new-document path.
    ''' </summary>
    Friend Function setFeeInputs(inputs As List(Of FeeInput))
        _feeInputs = inputs
    End Function
    ''' <summary>
    ''' A DepartmentID of zero or less falls back to the current user's department. If that
    ''' department is missing or does not use auto numbers, "" is returned. Otherwise, if
    ''' NextAvailNumber is 120, the document gets 120 and the counter becomes 121, which is saved by
    ''' Save's first submit.
    ''' </summary>
    Private Function getNextDocNumber(ByVal db As ServerDataDC, ByVal DepartmentID As Integer, ByVal autoBook As AutoBookInfo) As String
        Dim DocNumber As String = ""
        ' Appending "" turns a Nothing book or page into an empty string before it is passed to
        ' the tag replacement.
        Dim Book As String = autoBook.Book & ""
        Dim Page As String = autoBook.Page & ""

        If DepartmentID > 0 Then
        Else
            DepartmentID = CurrentUser.CurrentDeptID
        End If

        Dim DanGroup = (From d In db.Departments Where d.DeptID = DepartmentID)

        If DanGroup.Any Then
            If DanGroup.First.UseAutoNumber Then
                Dim Num As Integer = DanGroup.First.NextAvailNumber
                DocNumber = formatDocNumber(Num, DanGroup.First, Book, Page)

                Dim DanDept As Department = DanGroup.First
                DanDept.NextAvailNumber += 1

            End If
        End If

        Return DocNumber
    End Function

    ''' <summary>
    ''' Each tag is passed to ReplaceTag with its value; [mil] gets the time as HHmmss, so 14:05:37
    ''' gives 140537. Now is read separately for each tag.
    ''' </summary>
    Private Function formatDocNumber(ByVal iDocNum As Integer, ByVal dept As Department, ByVal book As String, ByVal page As String) As String

        Dim DocNumber As String = ""
        Dim sFormat As String = dept.DocNumberFormat

        sFormat = ReplaceTag(sFormat, "[inc]", iDocNum)
        sFormat = ReplaceTag(sFormat, "[year]", Now.Year.ToString)
        sFormat = ReplaceTag(sFormat, "[doy]", Now.DayOfYear.ToString)
        sFormat = ReplaceTag(sFormat, "[mil]", Format(Now, "HHmmss"))
        sFormat = ReplaceTag(sFormat, "[mil0]", Format(Now, "HHmm0"))
        sFormat = ReplaceTag(sFormat, "[book]", book)
        sFormat = ReplaceTag(sFormat, "[page]", page)


        DocNumber = sFormat

        Return DocNumber
    End Function

    Private Function GetAutoBook(ByVal db As ServerDataDC, ByVal instrumentID As Integer, ByVal pageCount As Integer) As AutoBookInfo
        Dim ret As New AutoBookInfo
        Dim NextAvailPage As Integer
        Dim Increment As Integer
        Dim MaxPages As Integer

        ' The query already requires AutoBookEnabled to be True, so autoEnabled is True exactly
        ' when a matching book type exists and False otherwise.
        Dim BookTypes = (From i In db.Instruments Where i.InstrumentID = instrumentID And i.BookType.AutoBookEnabled = True Select i.BookType)

        Dim autoEnabled As Boolean? = If(BookTypes.Any = False, False, BookTypes.First.AutoBookEnabled)


        If autoEnabled Then
            NextAvailPage = BookTypes.First.NextAvailPage.ToValue
            Increment = BookTypes.First.IncrementBy.ToValue
            MaxPages = BookTypes.First.MaxPagesPerBook.ToValue

            ret.Book = BookTypes.First.CurrentBookName
            ret.Page = NextAvailPage
            ret.AutoEnabled = True
            ret.BookTypeID = BookTypes.First.BookTypeID

            ' An increment of 0 advances by the document's page count; otherwise the step is
            ' fixed. For example, with a next page of 340 and 5 pages, the document gets 340 and
            ' the next page becomes 345, or 342 with an increment of 2.
            If Increment = 0 Then
                ret.NextAvailPage = NextAvailPage + pageCount
            Else
                ret.NextAvailPage = NextAvailPage + Increment
            End If

            ' The flag is set only when a positive maximum is exceeded; with a maximum of 344, a
            ' next page of 345 sets it. Save does not read it.
            If MaxPages > 0 And ret.NextAvailPage > MaxPages Then
                ret.MaxPagesReached = True
            End If

            ' The advanced page is written back to the tracked book type, so it is saved with
            ' Save's first submit.
            BookTypes.First.NextAvailPage = ret.NextAvailPage

        Else
            ' Empty book and page make the [book] and [page] tags empty and give the new primary
            ' instrument a blank book and page.
            ret.AutoEnabled = False
            ret.Book = ""
            ret.Page = ""
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Returns "" when the instrument has no file number group or auto file numbers are off. With
    ''' no condition, the next number is taken and the counter advances. With a condition, the
    ''' number is taken only when the evaluated statement is true.
    ''' </summary>
    Private Function getAutoFileNumber(ByVal db As ServerDataDC, ByVal instrumentID As Integer) As String
        Dim fileNumber As String = String.Empty
        Dim bups = (From i In db.Instruments Where i.InstrumentID = instrumentID Select i)
        If bups.Count > 0 AndAlso bups.First.FileNumberGroup IsNot Nothing Then
            Dim fng = bups.First.FileNumberGroup
            If fng.AutoFileEnabled Then
                Dim condStatement = fng.ConditionalStatement
                If String.IsNullOrEmpty(condStatement) Then
                    fileNumber = CStr(fng.NextAvailFileNumber)
                    fng.NextAvailFileNumber += 1
                Else
                    For Each fi As FeeInput In _feeInputs
                        Dim FeeVal As String = fi.Value
                        ' Integer and numeric inputs go through CInt or CDec and back to text
                        ' before substitution, so "007" of type i is inserted as 7.
                        If fi.Type = "i" Then
                            FeeVal = CInt(FeeVal)
                        ElseIf fi.Type = "n" Then
                            FeeVal = CDec(FeeVal)
                        End If
                        condStatement = condStatement.Replace(fi.Code, FeeVal)
                    Next
                    Dim calc = New mcCalc
                    Dim calcresult = calc.evaluate(condStatement)
                    If calcresult Then
                        fileNumber = CStr(fng.NextAvailFileNumber)
                        fng.NextAvailFileNumber += 1
                    End If
                End If
            End If
        End If
        Return fileNumber
    End Function
    ''' <summary>
    ''' Runs every delete in one transaction on its own OLE DB connection and commits it at the end,
    ''' so the child rows are gone even if the later db submits fail.
    ''' </summary>
    Public Sub DeleteDocumentChildren(docId As Integer)
        'create connection
        Dim connection As New OleDbConnection()
        Dim command As New OleDbCommand

        connection.ConnectionString = DBConStr

        connection.Open()
        Dim transaction As OleDbTransaction = connection.BeginTransaction
        Dim ResourcePath = GetOption("resource_path") & "\Images"
        command.Connection = connection
        command.Transaction = transaction
        'delete doc instruments
        Dim cmdStr = "DELETE FROM DocInstruments WHERE DocID = " & docId
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        'delete parties' addresses
        cmdStr = "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = " & docId & ")"
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        'delete parties
        cmdStr = "DELETE FROM Parties WHERE DocID = " & docId
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        'delete released docs releases
        cmdStr = "UPDATE Documents SET ReleasedBy = '' WHERE DocID IN (SELECT RelatedDocID FROM RelatedDocs WHERE DocID = " & docId & " AND Released = 1)"
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        'delete related docs
        cmdStr = "DELETE FROM RelatedDocs WHERE DocID = " & docId
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        'delete collateral
        cmdStr = "DELETE FROM Collateral WHERE DocID = " & docId
        command.CommandText = cmdStr
        command.ExecuteNonQuery()
        command.Dispose()
        transaction.Commit()
        transaction.Dispose()
        connection.Close()
        connection.Dispose()
    End Sub
End Class
End Namespace
