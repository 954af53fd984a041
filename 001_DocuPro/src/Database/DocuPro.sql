-- DocuPro.sql: the schema of a new DocuPro database, with the rows a new install holds.
-- Plain SQLite (the System.Data.OleDb stand-in hands every command to SQLite through
-- Mono.Data.Sqlite); the start command runs it with the sqlite3 tool on a fresh file.
-- Column types use SQL Server's names (INT, BIT, DATETIME, MONEY, VARCHAR) so that
-- Mono.Data.Sqlite reads them back as the .NET types the code expects; text compares
-- case-insensitively (COLLATE NOCASE) as under SQL Server's default collation.
-- Tables and columns are those the program's SQL strings, the ServerDataDC entities and
-- DatabaseVersion's CREATE TABLE statements use.

PRAGMA foreign_keys = OFF;
BEGIN TRANSACTION;

-- Tables read through ServerDataDC (LINQ to SQL) and by SQL strings

CREATE TABLE [Documents] (
    [DocID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocNumber] VARCHAR(50) COLLATE NOCASE,
    [DocumentDate] DATETIME,
    [DepartmentID] INT NOT NULL DEFAULT 0,
    [RecordDateTime] DATETIME,
    [CustomerID] INT NOT NULL DEFAULT 0,
    [ReceiptID] INT NOT NULL DEFAULT 0,
    [ReceivedFrom] VARCHAR(100) COLLATE NOCASE,
    [ReturnTo] VARCHAR(100) COLLATE NOCASE,
    [ReturnAdd1] VARCHAR(100) COLLATE NOCASE,
    [ReturnAdd2] VARCHAR(100) COLLATE NOCASE,
    [ReturnCity] VARCHAR(50) COLLATE NOCASE,
    [ReturnState] VARCHAR(20) COLLATE NOCASE,
    [ReturnZip] VARCHAR(20) COLLATE NOCASE,
    [Pages] INT,
    [Consideration] MONEY,
    [FileNumber] VARCHAR(50) COLLATE NOCASE,
    [CreateDateTime] DATETIME,
    [CreatorID] INT NOT NULL DEFAULT 0,
    [LastModDateTime] DATETIME,
    [LastModID] INT,
    [PrintReturnLabel] BIT,
    [DateReturned] DATETIME,
    [Paid] BIT,
    [Notes] TEXT COLLATE NOCASE,
    [UCCDesc] VARCHAR(255) COLLATE NOCASE,
    [ReleasedBy] VARCHAR(255) COLLATE NOCASE,
    [ValidatedDate] DATETIME,
    [eRecorded] BIT,
    [AutoIndexed] BIT
);

CREATE TABLE [DocInstruments] (
    [DocInstrumentID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [InstrumentID] INT NOT NULL DEFAULT 0,
    [IsPrimary] BIT,
    [Book] VARCHAR(50) COLLATE NOCASE,
    [Page] VARCHAR(50) COLLATE NOCASE,
    [VolCert] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [Instruments] (
    [InstrumentID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Code] VARCHAR(20) COLLATE NOCASE,
    [IsDocumentType] BIT,
    [Active] BIT,
    [MortgageRegistration] BIT,
    [Restricted] BIT,
    [CanRelease] BIT,
    [eRecord] BIT,
    [PT55] BIT,
    [Party1] VARCHAR(50) COLLATE NOCASE,
    [Party2] VARCHAR(50) COLLATE NOCASE,
    [DocLabel] VARCHAR(100) COLLATE NOCASE,
    [DocLabel2] VARCHAR(100) COLLATE NOCASE,
    [BookTypeID] INT,
    [FieldGroupID] INT,
    [FileNumberGroupID] INT,
    [WorkflowSchemaID] INT,
    [ShowMainTab] BIT,
    [ShowRelatingTab] BIT,
    [ShowLegalsTab] BIT,
    [ShowFeeTab] BIT,
    [ShowExtendedTab] BIT,
    [ShowCollateralTab] BIT,
    [ShowAssessorTab] BIT
);

CREATE TABLE [BookTypes] (
    [BookTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TypeName] VARCHAR(50) COLLATE NOCASE,
    [AutoBookEnabled] BIT,
    [CurrentBookName] VARCHAR(50) COLLATE NOCASE,
    [NextAvailPage] INT,
    [IncrementBy] INT,
    [MaxPagesPerBook] INT
);

CREATE TABLE [FileNumberGroups] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE,
    [FieldLabel] VARCHAR(50) COLLATE NOCASE,
    [AutoFileEnabled] BIT,
    [NextAvailFileNumber] INT,
    [ConditionalStatement] TEXT COLLATE NOCASE
);

CREATE TABLE [CustomFieldGroups] (
    [FieldGroupID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [GroupName] VARCHAR(100) COLLATE NOCASE,
    [TabName] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [DeptInstruments] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DeptID] INT NOT NULL DEFAULT 0,
    [InstrumentID] INT NOT NULL DEFAULT 0,
    [FeeStructureID] INT
);

CREATE TABLE [InstrumentGroups] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE
);

-- Which instruments an instrument group holds (the document search filters by group).
CREATE TABLE [InstrumentGroupMembers] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [GroupID] INT NOT NULL DEFAULT 0,
    [InstrumentID] INT NOT NULL DEFAULT 0
);

CREATE TABLE [Departments] (
    [DeptID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DeptName] VARCHAR(100) COLLATE NOCASE,
    [DeptCode] VARCHAR(20) COLLATE NOCASE,
    [Active] BIT,
    [DocNumberFormat] VARCHAR(100) COLLATE NOCASE,
    [UseAutoNumber] BIT,
    [UseAutoNumberDirectIndex] BIT,
    [NextAvailNumber] INT,
    [ExportToNDRIN] BIT,
    [ShowValidatedDate] BIT,
    [ShowValidatedTodayOnSearch] BIT,
    [ShowOtherValidatedDateOnSearch] BIT,
    [DateValidatedOnSearch] DATETIME,
    [PriaTranslationValue] FLOAT
);

CREATE TABLE [Users] (
    [UserID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [UserName] VARCHAR(50) COLLATE NOCASE,
    [FullName] VARCHAR(100) COLLATE NOCASE,
    [Password] VARCHAR(50) COLLATE NOCASE,
    [Active] BIT,
    [SystemUser] BIT,
    [CashDrawerID] INT,
    [LockDeptFilter] BIT,
    [TrackPrinting] BIT,
    [RequireReceiptLogin] BIT
);

CREATE TABLE [DocumentCheckout] (
    [CheckoutID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [UserID] INT NOT NULL DEFAULT 0,
    [Expires] DATETIME,
    [CheckedIn] BIT
);

CREATE TABLE [EventLog] (
    [EntryID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Title] VARCHAR(100) COLLATE NOCASE,
    [UserID] INT,
    [EventDateTime] DATETIME,
    [Details] TEXT COLLATE NOCASE,
    [ItemType] INT,
    [ItemID] INT NOT NULL DEFAULT 0,
    [Workstation] VARCHAR(50) COLLATE NOCASE,
    [WorkflowTaskID] INT,
    [EntryDateTime] DATETIME,
    [DueDateTime] DATETIME
);

CREATE TABLE [WorkflowTasks] (
    [TaskID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TaskKey] INT NOT NULL DEFAULT 0,
    [TaskName] VARCHAR(50) COLLATE NOCASE,
    [Type] INT,
    [ReportSort] INT
);

CREATE TABLE [WorkflowSchemas] (
    [SchemaID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SchemaName] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [WorkflowSchemaTasks] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SchemaID] INT NOT NULL DEFAULT 0,
    [TaskID] INT NOT NULL DEFAULT 0,
    [TaskOrder] INT NOT NULL DEFAULT 0,
    [DueInHours] INT
);

CREATE TABLE [WorkflowFields] (
    [FieldID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FieldKey] VARCHAR(50) COLLATE NOCASE,
    [FieldName] VARCHAR(100) COLLATE NOCASE,
    [ControlName] VARCHAR(100) COLLATE NOCASE,
    [ParentControl] VARCHAR(100) COLLATE NOCASE,
    [IsContainer] BIT
);

CREATE TABLE [WorkflowSchemaFields] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SchemaID] INT NOT NULL DEFAULT 0,
    [FieldID] INT NOT NULL DEFAULT 0,
    [Required] BIT
);

CREATE TABLE [UserWorkflowTasks] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [UserID] INT NOT NULL DEFAULT 0,
    [TaskID] INT NOT NULL DEFAULT 0,
    [DefaultView] BIT
);

CREATE TABLE [WorkflowSteps] (
    [WorkflowStepID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Instance] VARCHAR(255) COLLATE NOCASE
);

CREATE TABLE [WorkflowTaskSteps] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [WorkflowTaskID] INT NOT NULL DEFAULT 0,
    [WorkflowStepID] INT NOT NULL DEFAULT 0,
    [StepOrder] INT
);

CREATE TABLE [Customers] (
    [CustomerID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [CodeName] VARCHAR(50) COLLATE NOCASE,
    [Address1] VARCHAR(100) COLLATE NOCASE,
    [Address2] VARCHAR(100) COLLATE NOCASE,
    [City] VARCHAR(50) COLLATE NOCASE,
    [State] VARCHAR(20) COLLATE NOCASE,
    [Zip] VARCHAR(20) COLLATE NOCASE,
    [EMail] VARCHAR(100) COLLATE NOCASE,
    [Active] BIT,
    [Debit] BIT,
    [Limit] MONEY
);

CREATE TABLE [CashDrawers] (
    [CashDrawerID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE,
    [Active] BIT,
    [DeptID] INT,
    [Workstation] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [States] (
    [StateID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Abbreviation] VARCHAR(2) COLLATE NOCASE,
    [Entry] VARCHAR(20) COLLATE NOCASE,
    [Code] INT
);

CREATE TABLE [Holidays] (
    [HolidayID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE,
    [Month] INT,
    [Day] INT,
    [DayOfWeek] INT,
    [Week] INT
);

CREATE TABLE [ImageTypes] (
    [ImageTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE,
    [Private] BIT
);

CREATE TABLE [Images] (
    [ImageID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [RelativePath] VARCHAR(255) COLLATE NOCASE,
    [Filename] VARCHAR(255) COLLATE NOCASE,
    [PageNumber] INT,
    [ImageTypeID] INT,
    [LastModified] DATETIME,
    [XMPData] TEXT COLLATE NOCASE
);

CREATE TABLE [TRS] (
    [TRSID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Township] VARCHAR(10) COLLATE NOCASE,
    [TwpFrac] VARCHAR(10) COLLATE NOCASE,
    [TwpDir] VARCHAR(2) COLLATE NOCASE,
    [Range] VARCHAR(10) COLLATE NOCASE,
    [RgeFrac] VARCHAR(10) COLLATE NOCASE,
    [RgeDir] VARCHAR(2) COLLATE NOCASE,
    [Section] VARCHAR(10) COLLATE NOCASE,
    -- township, range and section as numbers, which the legal tab matches against
    [Parcel_Township] INT GENERATED ALWAYS AS (CAST([Township] AS INTEGER)) VIRTUAL,
    [Parcel_Range] INT GENERATED ALWAYS AS (CAST([Range] AS INTEGER)) VIRTUAL,
    [Parcel_Section] INT GENERATED ALWAYS AS (CAST([Section] AS INTEGER)) VIRTUAL
);

CREATE TABLE [GovernmentLots] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TRSID] INT NOT NULL DEFAULT 0,
    [Lot] VARCHAR(20) COLLATE NOCASE,
    [LegalCompare] BIGINT
);

CREATE TABLE [Cities] (
    [CityID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [CityName] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [Subdivisions] (
    [SubdivisionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SubdivisionName] VARCHAR(100) COLLATE NOCASE,
    [CityID] INT,
    [SubCode] VARCHAR(20) COLLATE NOCASE,
    [JurisdictionID] INT
);

CREATE TABLE [SubdivisionAlias] (
    [AliasID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SubdivisionID] INT NOT NULL DEFAULT 0,
    [AliasText] VARCHAR(255) COLLATE NOCASE
);

CREATE TABLE [Legals] (
    [LegalID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [CityID] INT,
    [SubdivisionID] INT,
    [Lot] VARCHAR(50) COLLATE NOCASE,
    [Block] VARCHAR(50) COLLATE NOCASE,
    [Twp] VARCHAR(10) COLLATE NOCASE,
    [Rge] VARCHAR(10) COLLATE NOCASE,
    [Sec] VARCHAR(10) COLLATE NOCASE,
    [AbstractNumber] INT,
    [SurveyName] VARCHAR(100) COLLATE NOCASE,
    [Legal] TEXT COLLATE NOCASE,
    [LegalCompare] BIGINT,
    [Custom1] VARCHAR(100) COLLATE NOCASE,
    [Custom2] VARCHAR(100) COLLATE NOCASE,
    [Custom3] VARCHAR(100) COLLATE NOCASE,
    [Notes] TEXT COLLATE NOCASE,
    [Sort] INT,
    [Page] INT,
    [aqk] BIT
);

CREATE TABLE [Parties] (
    [PartyID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [PartyName] VARCHAR(255) COLLATE NOCASE,
    [PartyType] INT,
    [SortOrder] INT
);

CREATE TABLE [RelatedDocs] (
    [PrimaryID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [RelatedDocID] INT,
    [RelatedDocNumber] VARCHAR(50) COLLATE NOCASE,
    [RelatedBook] VARCHAR(50) COLLATE NOCASE,
    [RelatedPage] VARCHAR(50) COLLATE NOCASE,
    [RelatedVolCert] VARCHAR(50) COLLATE NOCASE,
    [PartialRelease] BIT,
    [FullRelease] BIT,
    [Released] BIT,
    [SortOrder] INT,
    [RelationID] INT
);

CREATE TABLE [Collateral] (
    [CollateralID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [Year] INT,
    [Make] VARCHAR(50) COLLATE NOCASE,
    [VIN] VARCHAR(50) COLLATE NOCASE,
    [Notes] TEXT COLLATE NOCASE
);

CREATE TABLE [AssessorNumbers] (
    [AssessorID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [AssessorNumber] VARCHAR(50) COLLATE NOCASE,
    [FromReceipt] BIT
);

CREATE TABLE [Transactions] (
    [TransactionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ReceiptID] INT,
    [ReceiptItemID] INT,
    [AccountID] INT,
    [FeeItemID] INT,
    [Amount] MONEY,
    [DocumentID] INT,
    [TransactionType] VARCHAR(20) COLLATE NOCASE,
    [PaymentType] VARCHAR(50) COLLATE NOCASE,
    [PaymentReference] VARCHAR(100) COLLATE NOCASE,
    [RefTransID] INT,
    [POAReceiptID] INT,
    [ReceiptVoid] BIT DEFAULT 0,
    [Void] BIT DEFAULT 0,
    [CreatedDateStamp] DATETIME
);

CREATE TABLE [Receipts] (
    [ReceiptID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ReceiptNumber] VARCHAR(50) COLLATE NOCASE,
    [ReceiptDateTime] DATETIME,
    [CustomerID] INT,
    [CustomerName] VARCHAR(100) COLLATE NOCASE,
    [CustomerAdd1] VARCHAR(100) COLLATE NOCASE,
    [CustomerAdd2] VARCHAR(100) COLLATE NOCASE,
    [CustomerCity] VARCHAR(50) COLLATE NOCASE,
    [CustomerState] VARCHAR(20) COLLATE NOCASE,
    [CustomerZip] VARCHAR(20) COLLATE NOCASE,
    [ReturnName] VARCHAR(100) COLLATE NOCASE,
    [ReturnAdd1] VARCHAR(100) COLLATE NOCASE,
    [ReturnAdd2] VARCHAR(100) COLLATE NOCASE,
    [ReturnCity] VARCHAR(50) COLLATE NOCASE,
    [ReturnState] VARCHAR(20) COLLATE NOCASE,
    [ReturnZip] VARCHAR(20) COLLATE NOCASE,
    [UserID] INT,
    [CashDrawerID] INT,
    [Type] VARCHAR(20) COLLATE NOCASE,
    [Memo] TEXT COLLATE NOCASE,
    [Changed] BIT DEFAULT 0,
    [Void] BIT DEFAULT 0,
    [Printed] BIT DEFAULT 0,
    [eRecorded] BIT DEFAULT 0
);

CREATE TABLE [ReceiptItems] (
    [ReceiptItemID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ReceiptID] INT NOT NULL DEFAULT 0,
    [Description] VARCHAR(100) COLLATE NOCASE,
    [DocID] INT,
    [InstrumentID] INT,
    [SortOrder] INT,
    [ChargeTotal] MONEY,
    [DepartmentID] INT
);

CREATE TABLE [ReceiptInputs] (
    [ReceiptInputID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ReceiptItemID] INT NOT NULL DEFAULT 0,
    [FeeInputID] INT NOT NULL DEFAULT 0,
    [Value] VARCHAR(255) COLLATE NOCASE
);

CREATE TABLE [FeeInputs] (
    [FeeInputID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Type] VARCHAR(10) COLLATE NOCASE,
    [Code] VARCHAR(50) COLLATE NOCASE,
    [InternalType] VARCHAR(50) COLLATE NOCASE,
    [MaxLength] INT,
    [SortOrder] INT,
    [CustomFieldID] INT,
    [LookupGroup] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [Options] (
    [OptionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [OptionKey] VARCHAR(100) COLLATE NOCASE,
    [OptionValue] TEXT COLLATE NOCASE,
    [UserID] INT,
    [DeptID] INT,
    [Workstation] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [ReportDefinitions] (
    [ReportDefinitionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Description] VARCHAR(255) COLLATE NOCASE,
    [ReportType] INT NOT NULL DEFAULT 0,
    [LayoutData] TEXT COLLATE NOCASE
);

CREATE TABLE [ReportSubDefinitions] (
    [ReportSubDefinitionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ReportDefinitionID] INT NOT NULL DEFAULT 0,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [LayoutData] TEXT COLLATE NOCASE
);

CREATE TABLE [AutoIndexPromptTypes] (
    [PromptTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [AutoIndexFields] (
    [AutoIndexFieldID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FieldName] VARCHAR(100) COLLATE NOCASE,
    [BoundControlName] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [AutoIndexFieldEntries] (
    [FieldEntryID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocumentID] INT NOT NULL DEFAULT 0,
    [FieldName] VARCHAR(100) COLLATE NOCASE,
    [ItemID] INT NOT NULL DEFAULT 0,
    [FieldValue] VARCHAR(255) COLLATE NOCASE,
    [AutoIndexFieldID] INT,
    [ParentFieldEntryID] INT
);

CREATE TABLE [AutoIndexEntryLocations] (
    [LocationID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FieldEntryID] INT NOT NULL DEFAULT 0,
    [PageNumber] INT,
    [Left] INT,
    [Top] INT,
    [Width] INT,
    [Height] INT
);

CREATE TABLE [AutoIndexPrompts] (
    [PromptID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [FieldEntryID] INT NOT NULL DEFAULT 0,
    [PromptTypeID] INT NOT NULL DEFAULT 0,
    [ValueFound] VARCHAR(255) COLLATE NOCASE,
    [Handled] BIT NOT NULL DEFAULT 0
);

CREATE TABLE [CachedArticles] (
    [ArticleID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Title] VARCHAR(100) COLLATE NOCASE,
    [Content] TEXT COLLATE NOCASE,
    [Type] INT,
    [Timed] BIT,
    [BeginDate] DATETIME,
    [EndDate] DATETIME
);

-- Tables read only by SQL strings

CREATE TABLE [UserDept] (
    [UserID] INT NOT NULL DEFAULT 0,
    [DeptID] INT NOT NULL DEFAULT 0,
    [Default] BIT,
    PRIMARY KEY (UserID, DeptID)
);

CREATE TABLE [Roles] (
    [RoleID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [RoleName] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [UserRoles] (
    [UserID] INT NOT NULL DEFAULT 0,
    [RoleID] INT NOT NULL DEFAULT 0,
    PRIMARY KEY (UserID, RoleID)
);

CREATE TABLE [Keys] (
    [KeyID] VARCHAR(50) COLLATE NOCASE NOT NULL PRIMARY KEY,
    [KeyName] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [RoleKeys] (
    [RoleID] INT NOT NULL DEFAULT 0,
    [KeyID] VARCHAR(50) COLLATE NOCASE NOT NULL DEFAULT '',
    PRIMARY KEY (RoleID, KeyID)
);

CREATE TABLE [LicenseKeys] (
    [Module] VARCHAR(20) COLLATE NOCASE NOT NULL PRIMARY KEY,
    [Key] TEXT COLLATE NOCASE
);

CREATE TABLE [PartyAddresses] (
    [PartyAddressID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [PartyID] INT NOT NULL DEFAULT 0,
    [Address1] VARCHAR(100) COLLATE NOCASE,
    [Address2] VARCHAR(100) COLLATE NOCASE,
    [City] VARCHAR(50) COLLATE NOCASE,
    [State] VARCHAR(20) COLLATE NOCASE,
    [Zip] VARCHAR(20) COLLATE NOCASE
);

CREATE TABLE [PT55PartyNames] (
    [PT55PartyNameID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [PartyID] INT NOT NULL DEFAULT 0,
    [FirstName] VARCHAR(50) COLLATE NOCASE,
    [LastName] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [PT55] (
    [PT55ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [SeqNumber] VARCHAR(20) COLLATE NOCASE,
    [ParcelNo] VARCHAR(50) COLLATE NOCASE,
    [ExemptionNo] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [PartyLookup] (
    [PartyLookupID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [PartyCode] VARCHAR(20) COLLATE NOCASE,
    [PartyName] VARCHAR(255) COLLATE NOCASE,
    [Address1] VARCHAR(100) COLLATE NOCASE,
    [Address2] VARCHAR(100) COLLATE NOCASE,
    [City] VARCHAR(50) COLLATE NOCASE,
    [State] VARCHAR(20) COLLATE NOCASE,
    [Zip] VARCHAR(20) COLLATE NOCASE
);

CREATE TABLE [ZipCodes] (
    [Zip] VARCHAR(10) COLLATE NOCASE NOT NULL PRIMARY KEY,
    [City] VARCHAR(50) COLLATE NOCASE,
    [State] VARCHAR(20) COLLATE NOCASE
);

CREATE TABLE [DocClasses] (
    [DocClassID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [ClassID] INT NOT NULL DEFAULT 0
);

CREATE TABLE [Classes] (
    [ClassID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ClassName] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [CustomFields] (
    [FieldID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FieldGroupID] INT,
    [FieldName] VARCHAR(100) COLLATE NOCASE,
    [FieldType] VARCHAR(20) COLLATE NOCASE,
    [ListValues] TEXT COLLATE NOCASE,
    [MaxLength] INT,
    [SortOrder] INT
);

CREATE TABLE [CustomFieldValues] (
    [FieldValueID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FieldID] INT NOT NULL DEFAULT 0,
    [DocID] INT NOT NULL DEFAULT 0,
    [FieldValue] TEXT COLLATE NOCASE
);

CREATE TABLE [Jurisdictions] (
    [JurisdictionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [JurisdictionCode] VARCHAR(20) COLLATE NOCASE,
    [JurisdictionName] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [SubdivisionUnits] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [SubdivisionID] INT NOT NULL DEFAULT 0,
    [Block] VARCHAR(20) COLLATE NOCASE,
    [Lot] VARCHAR(20) COLLATE NOCASE,
    [Notes] VARCHAR(255) COLLATE NOCASE
);

-- Fee structures: the named sets of fee items (FeeItems.FeeStructureID) that a department's
-- instrument link (DeptInstruments.FeeStructureID) charges on a receipt.
CREATE TABLE [FeeStructures] (
    [FeeStructureID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE
);

CREATE TABLE [FeeItems] (
    [FeeItemID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [FeeStructureID] INT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Formula] TEXT COLLATE NOCASE,
    [AccountID] INT,
    [Active] BIT,
    [LabelCode] VARCHAR(50) COLLATE NOCASE
);

CREATE TABLE [Accounts] (
    [AccountID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [AccountNumber] VARCHAR(50) COLLATE NOCASE,
    [SortOrder] INT,
    [AccountType] INT
);

CREATE TABLE [PaymentTypes] (
    [PaymentTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Name] VARCHAR(50) COLLATE NOCASE,
    [AccountNumber] VARCHAR(50) COLLATE NOCASE,
    [NegativeRevenue] BIT
);

CREATE TABLE [EventLogReceiptDetails] (
    [DetailID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [EntryID] INT NOT NULL DEFAULT 0,
    [FieldID] INT,
    [ReceiptItemID] INT,
    [OldValue] VARCHAR(255) COLLATE NOCASE,
    [NewValue] VARCHAR(255) COLLATE NOCASE
);

CREATE TABLE [BirthAndDeath] (
    [BirthDeathID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DocID] INT NOT NULL DEFAULT 0,
    [Name] VARCHAR(100) COLLATE NOCASE,
    [Mother] VARCHAR(100) COLLATE NOCASE,
    [Father] VARCHAR(100) COLLATE NOCASE,
    [Gender] VARCHAR(10) COLLATE NOCASE,
    [Ssn] VARCHAR(20) COLLATE NOCASE,
    [BirthDate] DATETIME,
    [DeathDate] DATETIME,
    [CityBirth] VARCHAR(50) COLLATE NOCASE,
    [CountyBirth] VARCHAR(50) COLLATE NOCASE,
    [RecordType] VARCHAR(10) COLLATE NOCASE
);

CREATE TABLE [MarriageLicenses] (
    [MarriageLicenseID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [LicenseNumber] VARCHAR(30) COLLATE NOCASE,
    [Status] INT NOT NULL DEFAULT 0,
    [ApplicationDate] DATETIME,
    [IssueDate] DATETIME,
    [ExpirationDate] DATETIME,
    [MarriageDate] DATETIME,
    [CeremonyCity] VARCHAR(50) COLLATE NOCASE,
    [CeremonyCounty] VARCHAR(50) COLLATE NOCASE,
    [OfficiantName] VARCHAR(100) COLLATE NOCASE,
    [OfficiantTitle] VARCHAR(50) COLLATE NOCASE,
    [Notes] TEXT COLLATE NOCASE,
    [Applicant1FirstName] VARCHAR(50) COLLATE NOCASE,
    [Applicant1MiddleName] VARCHAR(50) COLLATE NOCASE,
    [Applicant1LastName] VARCHAR(50) COLLATE NOCASE,
    [Applicant1NewLastName] VARCHAR(50) COLLATE NOCASE,
    [Applicant1BirthDate] DATETIME,
    [Applicant1BirthPlace] VARCHAR(50) COLLATE NOCASE,
    [Applicant1Address] VARCHAR(100) COLLATE NOCASE,
    [Applicant1City] VARCHAR(50) COLLATE NOCASE,
    [Applicant1State] VARCHAR(20) COLLATE NOCASE,
    [Applicant1Zip] VARCHAR(10) COLLATE NOCASE,
    [Applicant1RaceID] INT,
    [Applicant1PreviousMarriages] INT,
    [Applicant1EndReasonID] INT,
    [Applicant1EndDate] DATETIME,
    [Applicant1ProofID] INT,
    [Applicant1ProofNumber] VARCHAR(50) COLLATE NOCASE,
    [Applicant2FirstName] VARCHAR(50) COLLATE NOCASE,
    [Applicant2MiddleName] VARCHAR(50) COLLATE NOCASE,
    [Applicant2LastName] VARCHAR(50) COLLATE NOCASE,
    [Applicant2NewLastName] VARCHAR(50) COLLATE NOCASE,
    [Applicant2BirthDate] DATETIME,
    [Applicant2BirthPlace] VARCHAR(50) COLLATE NOCASE,
    [Applicant2Address] VARCHAR(100) COLLATE NOCASE,
    [Applicant2City] VARCHAR(50) COLLATE NOCASE,
    [Applicant2State] VARCHAR(20) COLLATE NOCASE,
    [Applicant2Zip] VARCHAR(10) COLLATE NOCASE,
    [Applicant2RaceID] INT,
    [Applicant2PreviousMarriages] INT,
    [Applicant2EndReasonID] INT,
    [Applicant2EndDate] DATETIME,
    [Applicant2ProofID] INT,
    [Applicant2ProofNumber] VARCHAR(50) COLLATE NOCASE,
    [ReceiptID] INT,
    [DocID] INT,
    [RecordedDocID] INT,
    [Exported] INT NOT NULL DEFAULT 0,
    [ExportedDate] DATETIME,
    [EnteredBy] INT,
    [EnteredDate] DATETIME,
    [ModifiedBy] INT,
    [ModifiedDate] DATETIME
);

-- LookupType: 1 race, 2 end reason (how a previous marriage ended), 3 proof of age and identity.
CREATE TABLE [MarriageLookups] (
    [MarriageLookupID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [LookupType] INT NOT NULL DEFAULT 0,
    [Code] VARCHAR(10) COLLATE NOCASE,
    [Description] VARCHAR(100) COLLATE NOCASE,
    [Inactive] INT NOT NULL DEFAULT 0
);

CREATE TABLE [ePackage] (
    [ePackageID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [eVendorID] INT,
    [PackageNumber] VARCHAR(50) COLLATE NOCASE,
    [SubmitterName] VARCHAR(100) COLLATE NOCASE,
    [ReceivedDateTime] DATETIME,
    [StatusID] INT NOT NULL DEFAULT 1,
    [StatusDateTime] DATETIME,
    [CurrentQueueID] INT NOT NULL DEFAULT 0,
    [ReceiptID] INT
);

CREATE TABLE [ePackageDocuments] (
    [ePackageDocumentID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [DocID] INT,
    [DocumentSequence] INT
);

CREATE TABLE [ePackageDocumentTaxes] (
    [ePackageDocumentTaxID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [DocSequence] INT,
    [MortgageTax] MONEY,
    [DeedTax] MONEY,
    [PublicTrustTax] MONEY
);

CREATE TABLE [eVendors] (
    [eVendorID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [VendorName] VARCHAR(100) COLLATE NOCASE
);

-- Tables created by DatabaseVersion (titles, AutoTorrens)

CREATE TABLE [Titles] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Number] VARCHAR(20) COLLATE NOCASE,
    [TypeCode] CHAR(1) COLLATE NOCASE,
    [IssueDate] DATETIME,
    [Color1] VARCHAR(3) COLLATE NOCASE,
    [Color2] VARCHAR(3) COLLATE NOCASE,
    [Make1] VARCHAR(5) COLLATE NOCASE,
    [Make2] VARCHAR(5) COLLATE NOCASE,
    [Year] INT,
    [Body] VARCHAR(5) COLLATE NOCASE,
    [Model] VARCHAR(5) COLLATE NOCASE,
    [VIN] VARCHAR(20) COLLATE NOCASE,
    [IsNew] BIT,
    [FactoryPrice] MONEY,
    [PurchaseDate] DATETIME,
    [State] VARCHAR(2) COLLATE NOCASE,
    [Country] VARCHAR(8) COLLATE NOCASE,
    [OwnerName] VARCHAR(40) COLLATE NOCASE,
    [OwnerName2] VARCHAR(40) COLLATE NOCASE,
    [OwnerAddress1] VARCHAR(40) COLLATE NOCASE,
    [OwnerAddress2] VARCHAR(40) COLLATE NOCASE,
    [OwnerCity] VARCHAR(20) COLLATE NOCASE,
    [OwnerState] VARCHAR(2) COLLATE NOCASE,
    [OwnerZip] VARCHAR(10) COLLATE NOCASE,
    [SellerName] VARCHAR(40) COLLATE NOCASE,
    [SellerAddress1] VARCHAR(40) COLLATE NOCASE,
    [SellerAddress2] VARCHAR(40) COLLATE NOCASE,
    [SellerCity] VARCHAR(20) COLLATE NOCASE,
    [SellerState] VARCHAR(2) COLLATE NOCASE,
    [SellerZip] VARCHAR(10) COLLATE NOCASE,
    [PriorTitleNumber] VARCHAR(20) COLLATE NOCASE,
    [OdometerRead] INT,
    [OdometerFlag] VARCHAR(2) COLLATE NOCASE,
    [DamageDisclose] BIT,
    [SalesTaxNumber] VARCHAR(10) COLLATE NOCASE,
    [Fee] MONEY,
    [Branded] VARCHAR(30) COLLATE NOCASE,
    [VinInspect] BIT,
    [JTWROS] BIT,
    [Notes1] VARCHAR(35) COLLATE NOCASE,
    [Notes2] VARCHAR(35) COLLATE NOCASE,
    [Notes3] VARCHAR(35) COLLATE NOCASE,
    [Released] BIT,
    [ReleasedDateTime] DATETIME,
    [Weight] INT,
    [Cancelled] BIT,
    [CancelledDateTime] DATETIME,
    [CancelledDescription] VARCHAR(30) COLLATE NOCASE,
    [EnteredDateTime] DATETIME,
    [Paid] BIT,
    [PaidDateTime] DATETIME,
    [PaidBy] INT,
    [RefundFlag] VARCHAR(12) COLLATE NOCASE,
    [ReceiptID] INT,
    [DuplicateNumber] VARCHAR(20) COLLATE NOCASE,
    [InLieuOfNumber] VARCHAR(20) COLLATE NOCASE,
    [Trust1] VARCHAR(30) COLLATE NOCASE,
    [Trust2] VARCHAR(30) COLLATE NOCASE,
    [Trust3] VARCHAR(30) COLLATE NOCASE,
    [Trust4] VARCHAR(30) COLLATE NOCASE,
    [BrandAlpha] VARCHAR(1) COLLATE NOCASE,
    [BrandCode] INT,
    [Comments1] VARCHAR(30) COLLATE NOCASE,
    [Comments2] VARCHAR(30) COLLATE NOCASE,
    [Comments3] VARCHAR(30) COLLATE NOCASE,
    [GUIComments] TEXT COLLATE NOCASE,
    [DocID] INT,
    [ReturnToName] VARCHAR(40) COLLATE NOCASE,
    [ReturnToAddress1] VARCHAR(40) COLLATE NOCASE,
    [ReturnToAddress2] VARCHAR(40) COLLATE NOCASE,
    [ReturnToAddress3] VARCHAR(40) COLLATE NOCASE,
    [ReturnToCity] VARCHAR(30) COLLATE NOCASE,
    [ReturnToState] VARCHAR(2) COLLATE NOCASE,
    [ReturnToZip] VARCHAR(10) COLLATE NOCASE,
    [ReturnToPhone] VARCHAR(22) COLLATE NOCASE,
    [ReturnedByMail] BIT,
    [ReturnedInPerson] BIT,
    [VesselType] VARCHAR(1) COLLATE NOCASE,
    [HullType] VARCHAR(1) COLLATE NOCASE,
    [PropType] VARCHAR(1) COLLATE NOCASE,
    [EngineType] VARCHAR(1) COLLATE NOCASE,
    [PhoneNumber] VARCHAR(22) COLLATE NOCASE,
    [IssuedBy] INT,
    [NoCharge] BIT,
    [SellerName2] VARCHAR(40) COLLATE NOCASE,
    [SellerCustomerId] INT,
    [InspectionType] VARCHAR(20) COLLATE NOCASE,
    [ReturnToCustomerId] INT,
    [ReturnDate] DATETIME
);

CREATE TABLE [TitleLiens] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TitleID] INT NOT NULL,
    [Number] VARCHAR(40) COLLATE NOCASE,
    [Line1] VARCHAR(40) COLLATE NOCASE,
    [Line2] VARCHAR(40) COLLATE NOCASE,
    [Line3] VARCHAR(40) COLLATE NOCASE,
    [Line4] VARCHAR(40) COLLATE NOCASE,
    [Released] BIT,
    [ReleaseDateTime] DATETIME,
    [Notes] VARCHAR(80) COLLATE NOCASE,
    [DocID] INT,
    [LienHolder] VARCHAR(100) COLLATE NOCASE,
    [Amount] MONEY,
    [NumberOfTitles] INT,
    [Pages] INT
);

CREATE TABLE [TitleBodyTypes] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Code] VARCHAR(5) COLLATE NOCASE,
    [Name] VARCHAR(30) COLLATE NOCASE,
    [Active] BIT,
    [UseVINCheck] BIT
);

CREATE TABLE [TitleBrands] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Alpha] VARCHAR(1) COLLATE NOCASE,
    [Code] INT,
    [Name] VARCHAR(30) COLLATE NOCASE,
    [Active] BIT
);

CREATE TABLE [TitleColors] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Code] VARCHAR(5) COLLATE NOCASE,
    [Name] VARCHAR(30) COLLATE NOCASE,
    [Active] BIT
);

CREATE TABLE [TitleMakes] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Code] VARCHAR(5) COLLATE NOCASE,
    [Name] VARCHAR(30) COLLATE NOCASE,
    [Active] BIT
);

CREATE TABLE [TitleModels] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Code] VARCHAR(5) COLLATE NOCASE,
    [Name] VARCHAR(40) COLLATE NOCASE,
    [Active] BIT
);

CREATE TABLE [TitleOdometerFlags] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Code] VARCHAR(2) COLLATE NOCASE,
    [Name] VARCHAR(30) COLLATE NOCASE,
    [Active] BIT
);

CREATE TABLE [TorrensCertificates] (
    [CertificateID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DeedDocID] INT,
    [CertificateNumber] VARCHAR(50) COLLATE NOCASE,
    [CertificateDate] DATETIME NOT NULL,
    [CertificateType] INT,
    [Owner] VARCHAR(250) COLLATE NOCASE,
    [OwnerAddress] VARCHAR(150) COLLATE NOCASE,
    [OwnerCity] VARCHAR(50) COLLATE NOCASE,
    [OwnerCounty] VARCHAR(50) COLLATE NOCASE,
    [OwnerState] INT,
    [OwnerType] VARCHAR(50) COLLATE NOCASE,
    [ConsiderationType] VARCHAR(150) COLLATE NOCASE,
    [Consideration] DECIMAL(18,2),
    [Legal] TEXT COLLATE NOCASE,
    [Status] INT NOT NULL DEFAULT 1,
    [CancelledDate] DATETIME,
    [CancelledByUser] INT,
    [CancelledByCertifcateID] INT,
    [RecordedDocID] INT NOT NULL DEFAULT 0,
    [FileNumber] VARCHAR(50) COLLATE NOCASE,
    [RecordDate] DATETIME
);

CREATE TABLE [TorrensMemorials] (
    [MemorialID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [CertificateID] INT NOT NULL,
    [DocumentID] INT NOT NULL,
    [DocumentNumber] VARCHAR(50) COLLATE NOCASE,
    [InstrumentType] VARCHAR(50) COLLATE NOCASE,
    [RecordDateTime] DATETIME,
    [DocumentDate] DATETIME,
    [Consideration] DECIMAL(18,2),
    [RunningFavor] TEXT COLLATE NOCASE,
    [Signature] VARCHAR(150) COLLATE NOCASE,
    [SortOrder] INT,
    [Notes] TEXT COLLATE NOCASE
);

-- The module's lookup lists (Manage > Torrens Certificates): LookupType 1 = certificate types
-- (each with the ReportDefinitions row that prints it), 2 = consideration types.
CREATE TABLE [TorrensLookups] (
    [LookupID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [LookupType] INT NOT NULL,
    [Name] VARCHAR(150) COLLATE NOCASE,
    [ReportDefinitionID] INT NOT NULL DEFAULT 0
);

CREATE TABLE [TorrensTransfers] (
    [TransferID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [TransferFromID] INT,
    [TransferToID] INT,
    [TransferredFromCertificateNumber] VARCHAR(150) COLLATE NOCASE,
    [TransferDate] DATETIME
);

-- Rows of a new install

-- Options: the database version DatabaseVersion expects (iNewestVersion).
INSERT INTO [Options] ([OptionKey], [OptionValue]) VALUES ('db_ver', '341');

-- States, as DatabaseVersion lists them (Abbreviation, Entry, Code).
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (1, 'AL', 'ALABAMA', 1);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (2, 'AK', 'ALASKA', 2);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (3, 'AZ', 'ARIZONA', 3);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (4, 'AR', 'ARKANAS', 4);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (5, 'CA', 'CALIFOR', 5);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (6, 'CO', 'COLORAD', 6);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (7, 'CT', 'CONNECT', 7);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (8, 'DC', 'DISTRIC', 9);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (9, 'DE', 'DELAWAR', 8);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (10, 'FL', 'FLORIDA', 10);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (11, 'GA', 'GEORGIA', 11);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (12, 'HI', 'HAWAII', 12);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (13, 'ID', 'IDAHO', 13);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (14, 'IL', 'ILLINOI', 14);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (15, 'IN', 'INDIANA', 15);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (16, 'IA', 'IOWA', 16);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (17, 'KS', 'KANSAS', 17);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (18, 'KY', 'KENTUCK', 18);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (19, 'LA', 'LOUISIA', 19);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (20, 'ME', 'MAINE', 20);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (21, 'MD', 'MARYLAN', 21);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (22, 'MA', 'MASSACH', 22);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (23, 'MI', 'MICHIGA', 23);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (24, 'MN', 'MINNESO', 24);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (25, 'MS', 'MISSISS', 25);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (26, 'MO', 'MISSOUR', 26);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (27, 'MT', 'MONTANA', 27);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (28, 'NE', 'NEBRASK', 28);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (29, 'NV', 'NEVADA', 29);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (30, 'NH', 'NEW HAM', 30);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (31, 'NJ', 'NEW JER', 31);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (32, 'NM', 'NEW MEX', 32);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (33, 'NY', 'NEW YOR', 33);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (34, 'NC', 'N CAROL', 34);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (35, 'ND', 'N DAKOT', 35);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (36, 'OH', 'OHIO', 36);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (37, 'OK', 'OKLAHOM', 37);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (38, 'OR', 'OREGON', 38);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (39, 'PA', 'PENNSYL', 39);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (40, 'RI', 'RHODE I', 40);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (41, 'SC', 'S CAROL', 41);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (42, 'SD', 'S DAKOT', 42);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (43, 'TN', 'TENNESS', 43);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (44, 'TX', 'TEXAS', 44);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (45, 'UT', 'UTAH', 45);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (46, 'VT', 'VERMONT', 46);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (47, 'VA', 'VIRGINI', 47);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (48, 'WA', 'WASHING', 48);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (49, 'WV', 'W VIRGI', 49);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (50, 'WI', 'WISCONS', 50);
INSERT INTO [States] ([StateID], [Abbreviation], [Entry], [Code]) VALUES (51, 'WY', 'WYOMING', 51);

-- Image types: 1 is the ordinary (public) page image; Private images need img_view_private.
INSERT INTO [ImageTypes] ([ImageTypeID], [Name], [Private]) VALUES (1, 'Public', 0);
INSERT INTO [ImageTypes] ([ImageTypeID], [Name], [Private]) VALUES (2, 'Private', 1);
INSERT INTO [ImageTypes] ([ImageTypeID], [Name], [Private]) VALUES (3, 'Extra', 0);

-- Workflow tasks: TaskKey as modMain WorkflowTaskKeys; Type 1 tasks are the start page's work queues.
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (1, 1, 'Created', 0, 1);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (2, 2, 'Scanned', 1, 2);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (3, 3, 'Indexed', 1, 3);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (4, 4, 'Validated', 1, 4);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (5, 5, 'Returned', 1, 5);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (7, 7, 'Auto Indexed', 0, NULL);

-- Auto-index prompt types (PromptTypeID 1 is the subdivision prompt).
INSERT INTO [AutoIndexPromptTypes] ([PromptTypeID], [Name]) VALUES (1, 'Subdivision');

-- Rights: one Keys row for every right the program checks (cUser.HasRights), all given to the
-- Administrators role.
INSERT INTO [Roles] ([RoleID], [RoleName]) VALUES (1, 'Administrators');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('admin_reports', 'admin_reports');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_access', 'at_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_add_memorial', 'at_add_memorial');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_add_torrens', 'at_add_torrens');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_delete_memorial', 'at_delete_memorial');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_delete_torrens', 'at_delete_torrens');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_edit_memorial', 'at_edit_memorial');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_edit_settings', 'at_edit_settings');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_edit_torrens', 'at_edit_torrens');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('at_torrens_designer', 'at_torrens_designer');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('birthdeath_access', 'birthdeath_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('change_password', 'change_password');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('checkin_admin', 'checkin_admin');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('cust_access', 'cust_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('delete_rec_item', 'delete_rec_item');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('direct_indexing', 'direct_indexing');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_access', 'doc_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_add', 'doc_add');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_copy_images', 'doc_copy_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_copy_text', 'doc_copy_text');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_delete', 'doc_delete');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_delete_images', 'doc_delete_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_delete_legals', 'doc_delete_legals');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_delete_val_images', 'doc_delete_val_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_export', 'doc_export');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_import', 'doc_import');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_dept', 'doc_mod_dept');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_filenum', 'doc_mod_filenum');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_inst', 'doc_mod_inst');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_mod_num', 'doc_mod_num');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_replace_images', 'doc_replace_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_replace_val_images', 'doc_replace_val_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_savezoom', 'doc_savezoom');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('doc_view_details', 'doc_view_details');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('email_images', 'email_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('er_access', 'er_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('er_edit_rejection', 'er_edit_rejection');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('er_mod_deedtax', 'er_mod_deedtax');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('er_mod_mtgtax', 'er_mod_mtgtax');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('erecording_override_stamps', 'erecording_override_stamps');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('hide_ann', 'hide_ann');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('img_view_private', 'img_view_private');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('label_settings_access', 'label_settings_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('manage_booktypes', 'manage_booktypes');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('manage_city_subs', 'manage_city_subs');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('manage_inst', 'manage_inst');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('manage_partylookup', 'manage_partylookup');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_access', 'ml_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_add_license', 'ml_add_license');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_edit_settings', 'ml_edit_settings');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_export_group', 'ml_export_group');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_export_single', 'ml_export_single');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_license_designer', 'ml_license_designer');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ml_view_details', 'ml_view_details');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_doc_grid', 'mod_doc_grid');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_rec_date', 'mod_rec_date');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_rec_time', 'mod_rec_time');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_ret_date', 'mod_ret_date');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('mod_val_date', 'mod_val_date');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('no_charge_item', 'no_charge_item');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('poa_add', 'poa_add');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('print_doc_labels', 'print_doc_labels');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('print_images', 'print_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_access', 'rec_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_add', 'rec_add');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_edit_otheruser', 'rec_edit_otheruser');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_edit_own', 'rec_edit_own');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_mod_cd', 'rec_mod_cd');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_mod_time', 'rec_mod_time');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_void_otheruser', 'rec_void_otheruser');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rec_void_own', 'rec_void_own');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('refund_add', 'refund_add');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_cust', 'rep_cust');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_design', 'rep_design');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_fnr', 'rep_fnr');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_index', 'rep_index');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_lien_search', 'rep_lien_search');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_marriage_apps', 'rep_marriage_apps');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_mortgage_reg', 'rep_mortgage_reg');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_myworkflow', 'rep_myworkflow');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_payorder', 'rep_payorder');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_re_transfer', 'rep_re_transfer');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_receipt', 'rep_receipt');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_table', 'rep_table');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('rep_timecheck', 'rep_timecheck');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('report_documentstatistics', 'report_documentstatistics');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('run_srch_rep', 'run_srch_rep');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('save_grids', 'save_grids');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('titles_dealer_report', 'titles_dealer_report');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_access', 'tl_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_add', 'tl_add');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_cancel', 'tl_cancel');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_cancel_report', 'tl_cancel_report');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_edit', 'tl_edit');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_editvin', 'tl_editvin');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('tl_reactivate', 'tl_reactivate');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('util_batch', 'util_batch');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('util_ndrin', 'util_ndrin');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('util_return', 'util_return');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_db_server', 'view_db_server');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_nonvalidated', 'view_nonvalidated');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_nonvalidated_images', 'view_nonvalidated_images');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('view_res', 'view_res');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('void_erecorded_receipts', 'void_erecorded_receipts');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('wf_access', 'wf_access');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('ws_options', 'ws_options');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('x_manage', 'x_manage');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('x_options', 'x_options');
INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('x_userman', 'x_userman');
INSERT INTO [RoleKeys] ([RoleID], [KeyID]) SELECT 1, [KeyID] FROM [Keys];

-- One department and one cash drawer, so documents and receipts can be entered.
INSERT INTO [Departments] ([DeptID], [DeptName], [DeptCode], [Active], [DocNumberFormat], [UseAutoNumber], [UseAutoNumberDirectIndex], [NextAvailNumber], [ExportToNDRIN]) VALUES (1, 'Recording', 'REC', 1, '[inc]', 1, 1, 1, 0);
INSERT INTO [CashDrawers] ([CashDrawerID], [Name], [Active], [DeptID]) VALUES (1, 'Drawer 1', 1, 1);

-- The administrator "docupro". Passwords are stored as GetMD5Hash of the entered text; an empty
-- stored password matches an empty entry.
INSERT INTO [Users] ([UserID], [UserName], [FullName], [Password], [Active], [SystemUser], [CashDrawerID], [LockDeptFilter], [TrackPrinting], [RequireReceiptLogin]) VALUES (1, 'docupro', 'DocuPro Administrator', '', 1, 0, 1, 0, 0, 0);
INSERT INTO [UserRoles] ([UserID], [RoleID]) VALUES (1, 1);
INSERT INTO [UserDept] ([UserID], [DeptID], [Default]) VALUES (1, 1, 1);
INSERT INTO [UserWorkflowTasks] ([UserID], [TaskID], [DefaultView]) SELECT 1, [TaskID], 0 FROM [WorkflowTasks] WHERE [Type] = 1;

COMMIT;

-- eRecording packages: documents, parties, images, status history, errors, rejection reasons, check-outs
CREATE TABLE [eRecordDocuments] (
    [eRecordDocumentID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [Sequence] INT NOT NULL DEFAULT 0,
    [InstrumentCode] VARCHAR(20) COLLATE NOCASE,
    [DepartmentValue] INT,
    [Consideration] MONEY,
    [MortgageConsideration] MONEY,
    [IsApproved] BIT,
    [DocID] INT
);

-- PartyType 1 grantor, 2 grantee.
CREATE TABLE [eRecordDocumentParties] (
    [eRecordDocumentPartyID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [eRecordDocumentID] INT NOT NULL DEFAULT 0,
    [PartyType] INT NOT NULL DEFAULT 1,
    [FullName] VARCHAR(255) COLLATE NOCASE,
    [SortOrder] INT
);

-- One multi-page TIFF each: the document pages (IsPrimary 1) and helper pages (IsPrimary 0).
CREATE TABLE [eRecordDocumentImages] (
    [eRecordDocumentImageID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [eRecordDocumentID] INT NOT NULL DEFAULT 0,
    [IsPrimary] BIT,
    [Image] BLOB
);

-- HistoryType: StatusHistoryType (0 received, 1 moved, 2 recorded, 4 rejected, 5 reset, 6 voided).
CREATE TABLE [eStatusHistory] (
    [StatusHistoryID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [HistoryType] INT NOT NULL DEFAULT 0,
    [QueueID] INT,
    [UserID] INT,
    [EntryDateTime] DATETIME
);

-- Errors and rejection reasons of a package; Active ones are the current ones.
CREATE TABLE [ePackageErrors] (
    [ePackageErrorID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [StatusHistoryID] INT,
    [eRecordDocumentID] INT,
    [PRIADocumentIndex] INT,
    [RejectionReasonID] INT,
    [IsRejection] BIT,
    [Message] TEXT COLLATE NOCASE,
    [Active] BIT
);

-- FilterType: TypeDefinition.ValidationFilterType (0 any, 1 package, 2 document).
CREATE TABLE [eRejectionReasons] (
    [RejectionReasonID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Reason] VARCHAR(255) COLLATE NOCASE,
    [IsRejection] BIT,
    [IsActive] BIT,
    [SortOrder] INT,
    [FilterType] INT NOT NULL DEFAULT 0
);

CREATE TABLE [ePackageCheckouts] (
    [ePackageCheckoutID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [ePackageID] INT NOT NULL DEFAULT 0,
    [UserID] INT NOT NULL DEFAULT 0,
    [Workstation] VARCHAR(50) COLLATE NOCASE,
    [CheckOutDateTime] DATETIME,
    [CheckedIn] BIT
);

-- The e-recording queues (WorkflowTasks.Type 2, in ReportSort order; the last records), sorted
-- after the five workflow tasks the workflow statistics report takes as its columns.
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (20, 20, 'Review', 2, 6);
INSERT INTO [WorkflowTasks] ([TaskID], [TaskKey], [TaskName], [Type], [ReportSort]) VALUES (21, 21, 'Accept', 2, 7);
INSERT INTO [WorkflowSteps] ([Name], [Instance]) VALUES ('Check Annotations', 'ERecordingModule.Workflow.CheckAnnotations');


INSERT INTO [Keys] ([KeyID], [KeyName]) VALUES ('eRecording_AllowResetPackage', 'eRecording_AllowResetPackage');
INSERT INTO [RoleKeys] ([RoleID], [KeyID]) VALUES (1, 'eRecording_AllowResetPackage');

-- The printing log the Printing Statistics reports read (frmPrintImage writes it).
CREATE TABLE [UserPrints] (
    [UserPrintID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [UserID] INT,
    [DocID] INT,
    [DocNumber] VARCHAR(50) COLLATE NOCASE,
    [Page] INT,
    [Workstation] VARCHAR(50) COLLATE NOCASE,
    [DateStamp] DATETIME
);

-- Label layouts (files in the Labels folder) and which label prints for which instrument and department.
CREATE TABLE [LabelDefinitions] (
    [DefinitionID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DisplayName] VARCHAR(100) COLLATE NOCASE,
    [FileName] VARCHAR(255) COLLATE NOCASE
);

-- LabelContracts: print DefinitionID's label on PrinterType (0 document label printer, 1 second
-- document label printer, 2 return label printer) for InstrumentID and DeptID (NULL or 0: any)
-- when Condition holds (an expression over fee input codes like a fee formula, e.g.
-- [dept] = "Torrens" or [pages] > 3; empty: always). Only Active rows count.
CREATE TABLE [LabelContracts] (
    [ContractID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [DefinitionID] INT NOT NULL DEFAULT 0,
    [InstrumentID] INT,
    [DeptID] INT,
    [PrinterType] INT NOT NULL DEFAULT 0,
    [Condition] TEXT COLLATE NOCASE,
    [Active] BIT NOT NULL DEFAULT 1
);
