Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh database made from the schema in a scratch folder, joined to the program as Main and
''' DBConnect join it (the shared connection, SetDatabase, the administrator logged in), and the
''' records the tests put in it.
''' </summary>
Friend Module TestDatabase

    Friend Function Connect() As String
        ' What the test before let go of is finalized now, on a quiet display: libgdiplus frees fonts
        ' unsafely when the finalizer thread does it while the program draws text.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "docupro-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(folder, "docupro.db"))
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DocuPro.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Main creates the shared connection (the OleDb stand-in compiled into the program) and the
        ' user before DBConnect.
        Dim program As Reflection.Assembly = GetType(DocuPro.modMain).Assembly
        program.GetType("DocuPro.modMain").GetField("_sharedConnection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Activator.CreateInstance(program.GetType("System.Data.OleDb.OleDbConnection")))
        modMain.CurrentUser = New cUser
        modMain.MainForm = Nothing
        modMain.ConnectedToDB = modMain.SetDatabase(folder, "docupro")
        modMain.CurrentConnectionInfo = New DatabaseConnectionInfo With {.Name = "Test", .Server = folder, .Database = "docupro", .IsDefault = True}
        ' The start page joins each module to the database the program connected to.
        CSA.Titles.DataManager.InitializeConnection(folder, "docupro")
        Tyler.BirthAndDeath.DataManager.InitializeConnection(folder, "docupro")
        MarriageLicenseModule.EntityDataManager.InitializeConnection(folder, "docupro")
        AutoTorrensModule.Model.Data.DataManager.InitializeConnection(folder, "docupro")
        modMain.CurrentUser.Login("docupro", "", False)
        Return folder
    End Function

    ''' <summary>Runs one statement against the test database and returns its first value.</summary>
    Friend Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Dim cmd = modMain.SharedConnection.CreateCommand()
        cmd.CommandText = sql
        For Each v In values
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>Runs one INSERT against the test database and returns the new row's ID.</summary>
    Friend Function Insert(ByVal sql As String, ParamArray values() As Object) As Integer
        Scalar(sql, values)
        Return CInt(Scalar("SELECT last_insert_rowid()"))
    End Function

    ''' <summary>A document instrument as Manage > Instrument Types stores it, every flag written.</summary>
    Friend Function AddInstrument(ByVal id As Integer, ByVal name As String) As Integer
        Scalar("INSERT INTO Instruments (InstrumentID, Name, Code, IsDocumentType, Active, MortgageRegistration, Restricted, CanRelease, eRecord, PT55, Party1, Party2, BookTypeID, FieldGroupID, FileNumberGroupID, WorkflowSchemaID, " &
               "ShowMainTab, ShowRelatingTab, ShowLegalsTab, ShowFeeTab, ShowExtendedTab, ShowCollateralTab, ShowAssessorTab) VALUES (?, ?, ?, 1, 1, 0, 0, 0, 0, 0, 'Grantor', 'Grantee', 0, 0, 0, 0, 1, 1, 1, 1, 0, 0, 0)", id, name, name.Substring(0, 3))
        Return id
    End Function

    ''' <summary>A document of the first department with the first instrument as its primary one,
    ''' recorded at the time given, as the batch scan adds one; returns its DocID.</summary>
    Friend Function AddDocument(ByVal number As String, ByVal recorded As Date, Optional ByVal fileNumber As String = "") As Integer
        Dim id = Insert("INSERT INTO Documents (DocNumber, FileNumber, DepartmentID, ReceiptID, CustomerID, CreatorID, Pages, RecordDateTime, CreateDateTime, LastModDateTime, LastModID) VALUES (?, ?, 1, 0, 0, 1, 1, ?, ?, ?, 1)", number, fileNumber, recorded, Now, Now)
        Scalar("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, 1, 1, '', '')", id)
        Return id
    End Function

    ''' <summary>The records the reports read: two recorded documents with parties, legals and a relation,
    ''' the two receipts that paid for them, a PT-55, a logged event, a print and a cancelled title.</summary>
    Friend Sub Seed()
        Dim deed = Insert("INSERT INTO Instruments (Name, Code, IsDocumentType, Active, PT55, MortgageRegistration, Party1, Party2) VALUES ('Warranty Deed', 'WD', 1, 1, 1, 0, 'Grantor', 'Grantee')")
        Dim mtg = Insert("INSERT INTO Instruments (Name, Code, IsDocumentType, Active, PT55, MortgageRegistration, Party1, Party2) VALUES ('Mortgage', 'MTG', 1, 1, 0, 1, 'Mortgagor', 'Mortgagee')")
        Dim cust = Insert("INSERT INTO Customers (Name, CodeName, Address1, City, State, Zip, EMail, Active, Debit, Limit) VALUES ('Acme Title', 'ACME', '1 Main St', 'Bismarck', 'ND', '58501', 'acme@example.com', 1, 0, 0)")
        Insert("INSERT INTO CashDrawers (Name, Active, DeptID) VALUES ('Drawer 1', 1, 1)")
        Dim city = Insert("INSERT INTO Cities (CityName) VALUES ('Bismarck')")
        Dim subd = Insert("INSERT INTO Subdivisions (SubdivisionName, CityID) VALUES ('Northridge Addition', ?)", city)
        Dim rec = Insert("INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerID, CustomerName, UserID, CashDrawerID, Type, Memo, Void) VALUES ('R100', ?, ?, 'Acme Title', 1, 1, 'Receipt', '', 0)", Now, cust)
        Dim stamp As Date = Now
        Dim d1 = Insert("INSERT INTO Documents (DocNumber, DocumentDate, DepartmentID, RecordDateTime, CustomerID, ReceiptID, ReceivedFrom, ReturnTo, Pages, Consideration, CreateDateTime, CreatorID, Notes) VALUES ('1001', ?, 1, ?, ?, ?, 'Acme Title', 'Acme Title', 2, 150000, ?, 1, 'first')", Today, stamp, cust, rec, stamp)
        Dim d2 = Insert("INSERT INTO Documents (DocNumber, DocumentDate, DepartmentID, RecordDateTime, CustomerID, ReceiptID, ReceivedFrom, ReturnTo, Pages, Consideration, CreateDateTime, CreatorID) VALUES ('1002', ?, 1, ?, ?, ?, 'Acme Title', 'Acme Title', 3, 0, ?, 1)", Today, stamp.AddMinutes(1), cust, rec, stamp)
        Insert("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 1, '12', '34')", d1, deed)
        Insert("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 1, '12', '35')", d2, mtg)
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, 'SMITH JOHN', 1, 1)", d1)
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, 'JONES MARY', 2, 1)", d1)
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, 'JONES MARY', 1, 1)", d2)
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, 'FIRST BANK', 2, 1)", d2)
        Insert("INSERT INTO Legals (DocID, CityID, SubdivisionID, Lot, Block, Twp, Rge, Sec, Legal, Sort) VALUES (?, ?, ?, '7', '3', '139', '80', '12', 'LOT 7 BLOCK 3', 1)", d1, city, subd)
        Insert("INSERT INTO Legals (DocID, CityID, SubdivisionID, Lot, Block, Legal, Sort) VALUES (?, ?, ?, '7', '3', 'LOT 7 BLOCK 3', 1)", d2, city, subd)
        Insert("INSERT INTO RelatedDocs (DocID, RelatedDocID, RelatedDocNumber, RelatedBook, RelatedPage, SortOrder) VALUES (?, ?, '1001', '12', '34', 1)", d2, d1)
        ' Receipt R100 charged the deed to Acme's account; R101 paid the mortgage by check. Charges
        ' are negative, payments positive, as the receipt window writes them.
        Dim rec2 = Insert("INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerID, CustomerName, UserID, CashDrawerID, Type, Memo, Void) VALUES ('R101', ?, 0, 'Walk In', 1, 1, 'Receipt', '', 0)", stamp.AddMinutes(1))
        Dim i1 = Insert("INSERT INTO ReceiptItems (ReceiptID, Description, DocID, InstrumentID, SortOrder, ChargeTotal, DepartmentID) VALUES (?, 'Warranty Deed', ?, ?, 1, 20, 1)", rec, d1, deed)
        Dim i2 = Insert("INSERT INTO ReceiptItems (ReceiptID, Description, DocID, InstrumentID, SortOrder, ChargeTotal, DepartmentID) VALUES (?, 'Mortgage', ?, ?, 1, 25, 1)", rec2, d2, mtg)
        Insert("INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, FeeItemID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (?, ?, 0, 0, -20, ?, 'Receipt', 'Charge', '', 0, 0, 0, 0, ?)", rec, i1, d1, stamp)
        Insert("INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, FeeItemID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (?, ?, 0, 0, -25, ?, 'Receipt', 'Charge', '', 0, 0, 0, 0, ?)", rec2, i2, d2, stamp)
        Insert("INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (?, ?, 0, 25, ?, 'Receipt', 'Check', '5512', 0, 0, 0, 0, ?)", rec2, i2, d2, stamp)
        Insert("INSERT INTO PT55 (DocID, SeqNumber, ParcelNo) VALUES (?, '1', '31-139-80-00-012')", d1)
        Insert("INSERT INTO DocClasses (DocID, ClassID) VALUES (?, 1)", d1)
        modMain.SetOption("deed_class_bx", "1")
        Insert("INSERT INTO EventLog (Title, UserID, EventDateTime, Details, ItemType, ItemID, Workstation) VALUES ('Receipt Voided', 1, ?, 'R099 voided', 0, 0, 'WS1')", stamp)
        Insert("INSERT INTO UserPrints (UserID, DocID, DocNumber, Page, Workstation, DateStamp) VALUES (1, ?, '1001', 1, 'WS1', ?)", d1, stamp)
        Insert("INSERT INTO Titles (Number, IssueDate, OwnerName, Year, Make1, Body, VIN, Cancelled, CancelledDateTime, CancelledDescription) VALUES ('T100', ?, 'DAKOTA MOTORS', 2020, 'FORD', '4D', '1FAHP3F2XCL123456', 1, ?, 'Junked')", stamp, stamp)
    End Sub

End Module
