' ServerDataDC: the LINQ to SQL DataContext of the DocuPro database and its entity classes, in
' the plain form of generated LINQ to SQL code (one entity per table the code reads through the
' context). The constructors hand LINQ to SQL a System.Data.OleDb connection built from
' My.Settings.PrimaryConnectionString. The schema is Database/DocuPro.sql.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Reflection

<Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="DocuPro")>  _
Partial Public Class ServerDataDC
	Inherits System.Data.Linq.DataContext
	
	''' <summary>
	''' Shared by every ServerDataDC instance: AttributeMappingSource reads the Table, Column and
	''' Association attributes on the entity classes below and caches the model it builds, so the
	''' attributes are read once rather than once per context.
	''' </summary>
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
	''' <summary>
	''' Used by GetDefaultContext and by any derived class that declares no constructor of its own.
	''' The PrimaryConnectionString setting is wrapped in an OleDbConnection, and the DataContext
	''' opens that connection when a query or SubmitChanges first needs it.
	''' </summary>
	Public Sub New()
		MyBase.New(New Global.System.Data.OleDb.OleDbConnection(Global.DocuPro.My.MySettings.Default.PrimaryConnectionString), mappingSource)
	End Sub
	
	''' <summary>
	''' Takes a connection string instead of the setting, so a caller can aim a context at another
	''' database while keeping the OleDb provider and the shared mapping.
	''' </summary>
	Public Sub New(ByVal connection As String)
		MyBase.New(New Global.System.Data.OleDb.OleDbConnection(connection), mappingSource)
	End Sub
	
	''' <summary>
	''' Accepts a connection the caller has already built, of any IDbConnection type; the context
	''' uses it as given with the same shared mapping.
	''' </summary>
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	'''<summary>A new context on the program's database (My.Settings.PrimaryConnectionString).</summary>
	Public Shared Function GetDefaultContext() As ServerDataDC
		' Each call builds a separate context with its own change tracking and identity cache, so
		' an entity read through one call's context is not tracked by another. DataContext is
		' IDisposable and keeps its connection object until it is disposed.
		Return New ServerDataDC()
	End Function
	
	''' <summary>
	''' Each table property below has this shape: GetTable returns the context's Table(Of T) for the
	''' mapped class, and a query written against it runs only when it is enumerated. Entities read
	''' through it are tracked by this context, so edits to them are written by SubmitChanges, and
	''' InsertOnSubmit or DeleteOnSubmit on the table queue rows for that same call.
	''' </summary>
	Public ReadOnly Property Documents() As System.Data.Linq.Table(Of Document)
		Get
			Return Me.GetTable(Of Document)
		End Get
	End Property
	
	''' <summary>
	''' DocInstrument rows carry DocID and InstrumentID; a new row added to a tracked Document's
	''' DocInstruments set is inserted on submit just as one queued through this table would be.
	''' </summary>
	Public ReadOnly Property DocInstruments() As System.Data.Linq.Table(Of DocInstrument)
		Get
			Return Me.GetTable(Of DocInstrument)
		End Get
	End Property
	
	''' <summary>
	''' Instrument rows point to BookType, FileNumberGroup, CustomFieldGroup and WorkflowSchema rows
	''' through four nullable keys, each with its own association property.
	''' </summary>
	Public ReadOnly Property Instruments() As System.Data.Linq.Table(Of Instrument)
		Get
			Return Me.GetTable(Of Instrument)
		End Get
	End Property
	
	''' <summary>
	''' Read directly, or reached through Instrument.BookType, which matches Instrument.BookTypeID
	''' against BookType.BookTypeID.
	''' </summary>
	Public ReadOnly Property BookTypes() As System.Data.Linq.Table(Of BookType)
		Get
			Return Me.GetTable(Of BookType)
		End Get
	End Property
	
	''' <summary>
	''' FileNumberGroup's key is named ID; Instrument.FileNumberGroupID refers to it.
	''' </summary>
	Public ReadOnly Property FileNumberGroups() As System.Data.Linq.Table(Of FileNumberGroup)
		Get
			Return Me.GetTable(Of FileNumberGroup)
		End Get
	End Property
	
	''' <summary>
	''' Rows here are matched by FieldGroupID from Instrument.FieldGroupID.
	''' </summary>
	Public ReadOnly Property CustomFieldGroups() As System.Data.Linq.Table(Of CustomFieldGroup)
		Get
			Return Me.GetTable(Of CustomFieldGroup)
		End Get
	End Property
	
	''' <summary>
	''' DeptInstrument rows pair a DeptID with an InstrumentID; only the instrument side has an
	''' association property.
	''' </summary>
	Public ReadOnly Property DeptInstruments() As System.Data.Linq.Table(Of DeptInstrument)
		Get
			Return Me.GetTable(Of DeptInstrument)
		End Get
	End Property
	
	Public ReadOnly Property InstrumentGroups() As System.Data.Linq.Table(Of InstrumentGroup)
		Get
			Return Me.GetTable(Of InstrumentGroup)
		End Get
	End Property
	
	''' <summary>
	''' The entity class and this property both keep the lowercase first letter of eVendor.
	''' </summary>
	Public ReadOnly Property eVendors() As System.Data.Linq.Table(Of eVendor)
		Get
			Return Me.GetTable(Of eVendor)
		End Get
	End Property
	
	''' <summary>
	''' Department here is the class nested in modMain; VB makes a module's members visible without
	''' the module name, so no qualifier is needed.
	''' </summary>
	Public ReadOnly Property Departments() As System.Data.Linq.Table(Of Department)
		Get
			Return Me.GetTable(Of Department)
		End Get
	End Property
	
	Public ReadOnly Property Users() As System.Data.Linq.Table(Of User)
		Get
			Return Me.GetTable(Of User)
		End Get
	End Property
	
	''' <summary>
	''' Plural property, singular table: its entity maps to dbo.DocumentCheckout.
	''' </summary>
	Public ReadOnly Property DocumentCheckouts() As System.Data.Linq.Table(Of DocumentCheckout)
		Get
			Return Me.GetTable(Of DocumentCheckout)
		End Get
	End Property
	
	''' <summary>
	''' Its entity maps to the singular table dbo.EventLog.
	''' </summary>
	Public ReadOnly Property EventLogs() As System.Data.Linq.Table(Of EventLog)
		Get
			Return Me.GetTable(Of EventLog)
		End Get
	End Property
	
	''' <summary>
	''' WorkflowTask rows are referred to by TaskID from both WorkflowSchemaTask and
	''' UserWorkflowTask.
	''' </summary>
	Public ReadOnly Property WorkflowTasks() As System.Data.Linq.Table(Of WorkflowTask)
		Get
			Return Me.GetTable(Of WorkflowTask)
		End Get
	End Property
	
	''' <summary>
	''' WorkflowSchema rows hold their WorkflowSchemaField children in an EntitySet and are referred
	''' to by Instrument.WorkflowSchemaID and WorkflowSchemaTask.SchemaID.
	''' </summary>
	Public ReadOnly Property WorkflowSchemas() As System.Data.Linq.Table(Of WorkflowSchema)
		Get
			Return Me.GetTable(Of WorkflowSchema)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSchemaTasks() As System.Data.Linq.Table(Of WorkflowSchemaTask)
		Get
			Return Me.GetTable(Of WorkflowSchemaTask)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowFields() As System.Data.Linq.Table(Of WorkflowField)
		Get
			Return Me.GetTable(Of WorkflowField)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowSchemaFields() As System.Data.Linq.Table(Of WorkflowSchemaField)
		Get
			Return Me.GetTable(Of WorkflowSchemaField)
		End Get
	End Property
	
	Public ReadOnly Property UserWorkflowTasks() As System.Data.Linq.Table(Of UserWorkflowTask)
		Get
			Return Me.GetTable(Of UserWorkflowTask)
		End Get
	End Property
	
	''' <summary>
	''' WorkflowStep rows are the parents named by WorkflowTaskStep.WorkflowStepID.
	''' </summary>
	Public ReadOnly Property WorkflowSteps() As System.Data.Linq.Table(Of WorkflowStep)
		Get
			Return Me.GetTable(Of WorkflowStep)
		End Get
	End Property
	
	Public ReadOnly Property WorkflowTaskSteps() As System.Data.Linq.Table(Of WorkflowTaskStep)
		Get
			Return Me.GetTable(Of WorkflowTaskStep)
		End Get
	End Property
	
	Public ReadOnly Property Customers() As System.Data.Linq.Table(Of Customer)
		Get
			Return Me.GetTable(Of Customer)
		End Get
	End Property
	
	Public ReadOnly Property CashDrawers() As System.Data.Linq.Table(Of CashDrawer)
		Get
			Return Me.GetTable(Of CashDrawer)
		End Get
	End Property
	
	''' <summary>
	''' Abbreviation in these rows is limited to two characters by its column type.
	''' </summary>
	Public ReadOnly Property States() As System.Data.Linq.Table(Of State)
		Get
			Return Me.GetTable(Of State)
		End Get
	End Property
	
	Public ReadOnly Property Holidays() As System.Data.Linq.Table(Of Holiday)
		Get
			Return Me.GetTable(Of Holiday)
		End Get
	End Property
	
	Public ReadOnly Property ImageTypes() As System.Data.Linq.Table(Of ImageType)
		Get
			Return Me.GetTable(Of ImageType)
		End Get
	End Property
	
	Public ReadOnly Property Images() As System.Data.Linq.Table(Of Image)
		Get
			Return Me.GetTable(Of Image)
		End Get
	End Property
	
	''' <summary>
	''' TRS rows are the parents that GovernmentLot.TRSID refers to.
	''' </summary>
	Public ReadOnly Property TRS() As System.Data.Linq.Table(Of TRS)
		Get
			Return Me.GetTable(Of TRS)
		End Get
	End Property
	
	Public ReadOnly Property GovernmentLots() As System.Data.Linq.Table(Of GovernmentLot)
		Get
			Return Me.GetTable(Of GovernmentLot)
		End Get
	End Property
	
	Public ReadOnly Property Cities() As System.Data.Linq.Table(Of City)
		Get
			Return Me.GetTable(Of City)
		End Get
	End Property
	
	Public ReadOnly Property Subdivisions() As System.Data.Linq.Table(Of Subdivision)
		Get
			Return Me.GetTable(Of Subdivision)
		End Get
	End Property
	
	''' <summary>
	''' Singular, like its table dbo.SubdivisionAlias.
	''' </summary>
	Public ReadOnly Property SubdivisionAlias() As System.Data.Linq.Table(Of SubdivisionAlias)
		Get
			Return Me.GetTable(Of SubdivisionAlias)
		End Get
	End Property
	
	''' <summary>
	''' Legal rows refer to City and Subdivision rows through nullable keys.
	''' </summary>
	Public ReadOnly Property Legals() As System.Data.Linq.Table(Of Legal)
		Get
			Return Me.GetTable(Of Legal)
		End Get
	End Property
	
	Public ReadOnly Property Parties() As System.Data.Linq.Table(Of Party)
		Get
			Return Me.GetTable(Of Party)
		End Get
	End Property
	
	Public ReadOnly Property RelatedDocs() As System.Data.Linq.Table(Of RelatedDoc)
		Get
			Return Me.GetTable(Of RelatedDoc)
		End Get
	End Property
	
	Public ReadOnly Property Collaterals() As System.Data.Linq.Table(Of Collateral)
		Get
			Return Me.GetTable(Of Collateral)
		End Get
	End Property
	
	Public ReadOnly Property AssessorNumbers() As System.Data.Linq.Table(Of AssessorNumber)
		Get
			Return Me.GetTable(Of AssessorNumber)
		End Get
	End Property
	
	Public ReadOnly Property Transactions() As System.Data.Linq.Table(Of Transaction)
		Get
			Return Me.GetTable(Of Transaction)
		End Get
	End Property
	
	''' <summary>
	''' The property is named Receipts, but its entity class is ReceiptRecord, which the Table
	''' attribute maps to dbo.Receipts.
	''' </summary>
	Public ReadOnly Property Receipts() As System.Data.Linq.Table(Of ReceiptRecord)
		Get
			Return Me.GetTable(Of ReceiptRecord)
		End Get
	End Property
	
	''' <summary>
	''' Likewise ReceiptItemRecord maps to dbo.ReceiptItems; ReceiptInput rows refer to it by
	''' ReceiptItemID.
	''' </summary>
	Public ReadOnly Property ReceiptItems() As System.Data.Linq.Table(Of ReceiptItemRecord)
		Get
			Return Me.GetTable(Of ReceiptItemRecord)
		End Get
	End Property
	
	Public ReadOnly Property ReceiptInputs() As System.Data.Linq.Table(Of ReceiptInput)
		Get
			Return Me.GetTable(Of ReceiptInput)
		End Get
	End Property
	
	''' <summary>
	''' FeeInput also carries an unmapped Value property, declared in a second partial part at the
	''' end of this file.
	''' </summary>
	Public ReadOnly Property FeeInputs() As System.Data.Linq.Table(Of FeeInput)
		Get
			Return Me.GetTable(Of FeeInput)
		End Get
	End Property
	
	''' <summary>
	''' The brackets escape Option, a VB keyword, so it can be used as the class name.
	''' </summary>
	Public ReadOnly Property Options() As System.Data.Linq.Table(Of [Option])
		Get
			Return Me.GetTable(Of [Option])
		End Get
	End Property
	
	''' <summary>
	''' Each ReportDefinition keeps its ReportSubDefinition children in an EntitySet keyed by
	''' ReportDefinitionID.
	''' </summary>
	Public ReadOnly Property ReportDefinitions() As System.Data.Linq.Table(Of ReportDefinition)
		Get
			Return Me.GetTable(Of ReportDefinition)
		End Get
	End Property
	
	Public ReadOnly Property ReportSubDefinitions() As System.Data.Linq.Table(Of ReportSubDefinition)
		Get
			Return Me.GetTable(Of ReportSubDefinition)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexPromptTypes() As System.Data.Linq.Table(Of AutoIndexPromptType)
		Get
			Return Me.GetTable(Of AutoIndexPromptType)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexFields() As System.Data.Linq.Table(Of AutoIndexField)
		Get
			Return Me.GetTable(Of AutoIndexField)
		End Get
	End Property
	
	''' <summary>
	''' An AutoIndexFieldEntry row can name a parent entry in the same table through
	''' ParentFieldEntryID.
	''' </summary>
	Public ReadOnly Property AutoIndexFieldEntries() As System.Data.Linq.Table(Of AutoIndexFieldEntry)
		Get
			Return Me.GetTable(Of AutoIndexFieldEntry)
		End Get
	End Property
	
	Public ReadOnly Property AutoIndexEntryLocations() As System.Data.Linq.Table(Of AutoIndexEntryLocation)
		Get
			Return Me.GetTable(Of AutoIndexEntryLocation)
		End Get
	End Property
	
	''' <summary>
	''' AutoIndexPrompt rows refer to both an AutoIndexFieldEntry and an AutoIndexPromptType.
	''' </summary>
	Public ReadOnly Property AutoIndexPrompts() As System.Data.Linq.Table(Of AutoIndexPrompt)
		Get
			Return Me.GetTable(Of AutoIndexPrompt)
		End Get
	End Property
	
	Public ReadOnly Property CachedArticles() As System.Data.Linq.Table(Of CachedArticle)
		Get
			Return Me.GetTable(Of CachedArticle)
		End Get
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Documents")>  _
Partial Public Class Document
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared PropertyChangingEventArgs with an empty property name serves every change on
	''' every Document: the change tracker only needs to hear that some property is about to change
	''' so it can copy the row's values as they stand, and reusing one object avoids an allocation
	''' per setter call.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Backing field for the identity key; on a new Document it stays 0 until SubmitChanges inserts
	''' the row and AutoSync copies the new value back.
	''' </summary>
	Private _DocID As Integer
	
	Private _DocNumber As String
	
	''' <summary>
	''' Nullable because the DateTime column allows NULL; Nothing here is written as NULL rather
	''' than as some default date.
	''' </summary>
	Private _DocumentDate As System.Nullable(Of Date)
	
	''' <summary>
	''' The foreign key to Department.DeptID; both the DepartmentID setter and the Department
	''' association setter write it, and each guards against the other so key and reference agree.
	''' </summary>
	Private _DepartmentID As Integer
	
	Private _RecordDateTime As System.Nullable(Of Date)
	
	''' <summary>
	''' CustomerID and ReceiptID are NOT NULL integers with no association in this class, so nothing
	''' here checks that a matching Customer or Receipt row exists; on a new Document they start at
	''' 0.
	''' </summary>
	Private _CustomerID As Integer
	
	Private _ReceiptID As Integer
	
	Private _ReceivedFrom As String
	
	Private _ReturnTo As String
	
	Private _ReturnAdd1 As String
	
	Private _ReturnAdd2 As String
	
	Private _ReturnCity As String
	
	Private _ReturnState As String
	
	Private _ReturnZip As String
	
	Private _Pages As System.Nullable(Of Integer)
	
	''' <summary>
	''' Money maps to Decimal, so an amount such as 1234.56 is held exactly rather than as a binary
	''' approximation.
	''' </summary>
	Private _Consideration As System.Nullable(Of Decimal)
	
	Private _FileNumber As String
	
	Private _CreateDateTime As System.Nullable(Of Date)
	
	''' <summary>
	''' CreatorID is a NOT NULL Integer and LastModID a nullable one, so a new Document starts with
	''' CreatorID 0 and LastModID Nothing unless the caller sets them.
	''' </summary>
	Private _CreatorID As Integer
	
	Private _LastModDateTime As System.Nullable(Of Date)
	
	Private _LastModID As System.Nullable(Of Integer)
	
	Private _PrintReturnLabel As System.Nullable(Of Boolean)
	
	Private _DateReturned As System.Nullable(Of Date)
	
	Private _Paid As System.Nullable(Of Boolean)
	
	Private _Notes As String
	
	Private _UCCDesc As String
	
	Private _ReleasedBy As String
	
	Private _ValidatedDate As System.Nullable(Of Date)
	
	Private _eRecorded As System.Nullable(Of Boolean)
	
	Private _AutoIndexed As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Reference to the parent Department. It starts empty and becomes filled either when the
	''' Department property is assigned or when a tracked Document first reads it and the context
	''' loads it.
	''' </summary>
	Private _Department As EntityRef(Of Department)
	
	''' <summary>
	''' Child DocInstrument rows. The set is built once in the constructor and never replaced, so
	''' its attach and detach callbacks stay wired for the whole life of the object.
	''' </summary>
	Private _DocInstruments As EntitySet(Of DocInstrument)
	
	Public Sub New()
		MyBase.New
		' The two callbacks run as items are added to or removed from the set, keeping each
		' child's Document reference pointing at this document.
		Me._DocInstruments = New EntitySet(Of DocInstrument)(AddressOf Me.attach_DocInstruments, AddressOf Me.detach_DocInstruments)
		' CType(Nothing, EntityRef) gives the structure's default value, an empty reference whose
		' HasLoadedOrAssignedValue stays False until it is loaded or assigned.
		Me._Department = CType(Nothing, EntityRef(Of Department))
	End Sub
	
	''' <summary>
	''' IsDbGenerated with AutoSync.OnInsert: DocID is left out of the INSERT and read back into
	''' _DocID after the row is written, so a value set here on a new Document is not what the
	''' database stores.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			' No events fire and nothing is marked modified when the value is unchanged. Example:
			' setting DocID from 42 to 42 is silent; from 42 to 43 raises Changing, stores 43,
			' then raises Changed("DocID").
			If (Me._DocID.Equals(value) = false) Then
				' Raised before the field changes so a tracking context can copy the entity's
				' values while they are still the loaded ones; raised after the assignment, the
				' copy would already hold the new value and the change would go unseen.
				Me.SendPropertyChanging
				Me._DocID = value
				' Raised once the field holds the new value and names the property, so bound
				' controls can refresh just that one.
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(50) is a database limit only: the setter takes a longer string, and the length is
	''' checked only when the row is written.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumber", DbType:="VarChar(50)")>  _
	Public Property DocNumber() As String
		Get
			Return Me._DocNumber
		End Get
		Set
			' The shared String.Equals compares ordinally and accepts Nothing on either side:
			' Nothing to Nothing is no change, while Nothing to "" and "abc" to "ABC" both count
			' as changes and raise the events.
			If (String.Equals(Me._DocNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._DocNumber = value
				Me.SendPropertyChanged("DocNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentDate", DbType:="DateTime")>  _
	Public Property DocumentDate() As System.Nullable(Of Date)
		Get
			Return Me._DocumentDate
		End Get
		Set
			' Nullable Equals treats two empty values as equal and an empty value as different
			' from any date, so clearing a set date to Nothing raises the events once.
			If (Me._DocumentDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocumentDate = value
				Me.SendPropertyChanged("DocumentDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' DepartmentID is the association's ThisKey; the Department property below matches it against
	''' Department.DeptID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DepartmentID", DbType:="Int NOT NULL")>  _
	Public Property DepartmentID() As Integer
		Get
			Return Me._DepartmentID
		End Get
		Set
			If (Me._DepartmentID.Equals(value) = false) Then
				' Once the Department reference is loaded or assigned, the raw key may not be
				' changed, since the loaded Department would then disagree with it;
				' ForeignKeyReferenceAlreadyHasValueException is thrown instead. A new number is
				' taken only while the reference is empty, and setting the same number again never
				' reaches this check.
				If Me._Department.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._DepartmentID = value
				Me.SendPropertyChanged("DepartmentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecordDateTime", DbType:="DateTime")>  _
	Public Property RecordDateTime() As System.Nullable(Of Date)
		Get
			Return Me._RecordDateTime
		End Get
		Set
			If (Me._RecordDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RecordDateTime = value
				Me.SendPropertyChanged("RecordDateTime")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A plain NOT NULL key with no association here, so no reference guard sits in its setter.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="Int NOT NULL")>  _
	Public Property CustomerID() As Integer
		Get
			Return Me._CustomerID
		End Get
		Set
			If (Me._CustomerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerID = value
				Me.SendPropertyChanged("CustomerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int NOT NULL")>  _
	Public Property ReceiptID() As Integer
		Get
			Return Me._ReceiptID
		End Get
		Set
			If (Me._ReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptID = value
				Me.SendPropertyChanged("ReceiptID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Free text for who the document came from; VarChar(100) bounds it only in the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceivedFrom", DbType:="VarChar(100)")>  _
	Public Property ReceivedFrom() As String
		Get
			Return Me._ReceivedFrom
		End Get
		Set
			If (String.Equals(Me._ReceivedFrom, value) = false) Then
				Me.SendPropertyChanging
				Me._ReceivedFrom = value
				Me.SendPropertyChanged("ReceivedFrom")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The ReturnTo, ReturnAdd1, ReturnAdd2, ReturnCity, ReturnState and ReturnZip columns are
	''' independent strings; nothing in this class fills one from another.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnTo", DbType:="VarChar(100)")>  _
	Public Property ReturnTo() As String
		Get
			Return Me._ReturnTo
		End Get
		Set
			If (String.Equals(Me._ReturnTo, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnTo = value
				Me.SendPropertyChanged("ReturnTo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd1", DbType:="VarChar(100)")>  _
	Public Property ReturnAdd1() As String
		Get
			Return Me._ReturnAdd1
		End Get
		Set
			If (String.Equals(Me._ReturnAdd1, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnAdd1 = value
				Me.SendPropertyChanged("ReturnAdd1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd2", DbType:="VarChar(100)")>  _
	Public Property ReturnAdd2() As String
		Get
			Return Me._ReturnAdd2
		End Get
		Set
			If (String.Equals(Me._ReturnAdd2, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnAdd2 = value
				Me.SendPropertyChanged("ReturnAdd2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnCity", DbType:="VarChar(50)")>  _
	Public Property ReturnCity() As String
		Get
			Return Me._ReturnCity
		End Get
		Set
			If (String.Equals(Me._ReturnCity, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnCity = value
				Me.SendPropertyChanged("ReturnCity")
			End If
		End Set
	End Property
	
	''' <summary>
	''' ReturnState allows 20 characters and ReturnZip 20, both as text, so leading zeros in a value
	''' such as "01234" are kept.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnState", DbType:="VarChar(20)")>  _
	Public Property ReturnState() As String
		Get
			Return Me._ReturnState
		End Get
		Set
			If (String.Equals(Me._ReturnState, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnState = value
				Me.SendPropertyChanged("ReturnState")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnZip", DbType:="VarChar(20)")>  _
	Public Property ReturnZip() As String
		Get
			Return Me._ReturnZip
		End Get
		Set
			If (String.Equals(Me._ReturnZip, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnZip = value
				Me.SendPropertyChanged("ReturnZip")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int: Nothing means no page count is stored, which differs from 0 pages.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Pages", DbType:="Int")>  _
	Public Property Pages() As System.Nullable(Of Integer)
		Get
			Return Me._Pages
		End Get
		Set
			If (Me._Pages.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Pages = value
				Me.SendPropertyChanged("Pages")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Money maps to Nullable(Of Decimal); Nothing is written as NULL, not as 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Consideration", DbType:="Money")>  _
	Public Property Consideration() As System.Nullable(Of Decimal)
		Get
			Return Me._Consideration
		End Get
		Set
			If (Me._Consideration.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Consideration = value
				Me.SendPropertyChanged("Consideration")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored as text up to 50 characters; nothing in this class derives it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileNumber", DbType:="VarChar(50)")>  _
	Public Property FileNumber() As String
		Get
			Return Me._FileNumber
		End Get
		Set
			If (String.Equals(Me._FileNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._FileNumber = value
				Me.SendPropertyChanged("FileNumber")
			End If
		End Set
	End Property
	
	''' <summary>
	''' No attribute marks CreateDateTime as database generated, so it holds only what the caller
	''' assigns; a new Document starts with Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreateDateTime", DbType:="DateTime")>  _
	Public Property CreateDateTime() As System.Nullable(Of Date)
		Get
			Return Me._CreateDateTime
		End Get
		Set
			If (Me._CreateDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CreateDateTime = value
				Me.SendPropertyChanged("CreateDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatorID", DbType:="Int NOT NULL")>  _
	Public Property CreatorID() As Integer
		Get
			Return Me._CreatorID
		End Get
		Set
			If (Me._CreatorID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CreatorID = value
				Me.SendPropertyChanged("CreatorID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModDateTime", DbType:="DateTime")>  _
	Public Property LastModDateTime() As System.Nullable(Of Date)
		Get
			Return Me._LastModDateTime
		End Get
		Set
			If (Me._LastModDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LastModDateTime = value
				Me.SendPropertyChanged("LastModDateTime")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable, so a never-edited Document can hold Nothing here while CreatorID is always a
	''' number.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModID", DbType:="Int")>  _
	Public Property LastModID() As System.Nullable(Of Integer)
		Get
			Return Me._LastModID
		End Get
		Set
			If (Me._LastModID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LastModID = value
				Me.SendPropertyChanged("LastModID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Bit maps to Nullable(Of Boolean), giving three states: True, False and Nothing; in VB an If
	''' test on Nothing takes the False branch.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrintReturnLabel", DbType:="Bit")>  _
	Public Property PrintReturnLabel() As System.Nullable(Of Boolean)
		Get
			Return Me._PrintReturnLabel
		End Get
		Set
			If (Me._PrintReturnLabel.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PrintReturnLabel = value
				Me.SendPropertyChanged("PrintReturnLabel")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateReturned", DbType:="DateTime")>  _
	Public Property DateReturned() As System.Nullable(Of Date)
		Get
			Return Me._DateReturned
		End Get
		Set
			If (Me._DateReturned.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DateReturned = value
				Me.SendPropertyChanged("DateReturned")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Paid", DbType:="Bit")>  _
	Public Property Paid() As System.Nullable(Of Boolean)
		Get
			Return Me._Paid
		End Get
		Set
			If (Me._Paid.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Paid = value
				Me.SendPropertyChanged("Paid")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Text columns have no length limit in the attribute, so Notes can hold long entries.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="Text")>  _
	Public Property Notes() As String
		Get
			Return Me._Notes
		End Get
		Set
			If (String.Equals(Me._Notes, value) = false) Then
				Me.SendPropertyChanging
				Me._Notes = value
				Me.SendPropertyChanged("Notes")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UCCDesc and ReleasedBy are VarChar(255) strings with no further rule here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UCCDesc", DbType:="VarChar(255)")>  _
	Public Property UCCDesc() As String
		Get
			Return Me._UCCDesc
		End Get
		Set
			If (String.Equals(Me._UCCDesc, value) = false) Then
				Me.SendPropertyChanging
				Me._UCCDesc = value
				Me.SendPropertyChanged("UCCDesc")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReleasedBy", DbType:="VarChar(255)")>  _
	Public Property ReleasedBy() As String
		Get
			Return Me._ReleasedBy
		End Get
		Set
			If (String.Equals(Me._ReleasedBy, value) = false) Then
				Me.SendPropertyChanging
				Me._ReleasedBy = value
				Me.SendPropertyChanged("ReleasedBy")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable DateTime; Nothing and a stored date are told apart by the setter's Equals check.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValidatedDate", DbType:="DateTime")>  _
	Public Property ValidatedDate() As System.Nullable(Of Date)
		Get
			Return Me._ValidatedDate
		End Get
		Set
			If (Me._ValidatedDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ValidatedDate = value
				Me.SendPropertyChanged("ValidatedDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' eRecorded and AutoIndexed are nullable Bit flags, so Nothing is a third state beside True
	''' and False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eRecorded", DbType:="Bit")>  _
	Public Property eRecorded() As System.Nullable(Of Boolean)
		Get
			Return Me._eRecorded
		End Get
		Set
			If (Me._eRecorded.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._eRecorded = value
				Me.SendPropertyChanged("eRecorded")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoIndexed", DbType:="Bit")>  _
	Public Property AutoIndexed() As System.Nullable(Of Boolean)
		Get
			Return Me._AutoIndexed
		End Get
		Set
			If (Me._AutoIndexed.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AutoIndexed = value
				Me.SendPropertyChanged("AutoIndexed")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks Document as the child side, matching DepartmentID here to DeptID on
	''' Department. Department has no collection of Documents, so this association is navigated from
	''' this end only.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_Document_Department", Storage:="_Department", ThisKey:="DepartmentID", OtherKey:="DeptID", IsForeignKey:=true)>  _
	Public Property Department() As Department
		Get
			' For a Document read by a context with deferred loading, reading Entity can run a
			' query for the Department; on a new Document it returns Nothing until assigned.
			Return Me._Department.Entity
		End Get
		Set
			' The current parent is kept so the test below can tell a real change from a repeat
			' assignment.
			Dim previousValue As Department = Me._Department.Entity
			' Goes on when the new Department is a different object, or when the reference was
			' never loaded or assigned; the second test lets a first assignment of Nothing still
			' mark the reference as assigned, after which DepartmentID's guard applies.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Department.HasLoadedOrAssignedValue = false)) Then
				' Raised before anything is touched, for the same reason as in the column setters.
				Me.SendPropertyChanging
				' Assigning Entity marks the reference as assigned.
				Me._Department.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the parent's key so DepartmentID matches the object. If that
					' Department is itself new, DeptID is still 0 here, and LINQ to SQL fills in
					' the real key when both rows are submitted.
					Me._DepartmentID = value.DeptID
				Else
					' DepartmentID cannot hold Nothing, so clearing the reference sets it to 0,
					' Integer's default; a document of department 5 given Department = Nothing
					' ends with DepartmentID 0.
					Me._DepartmentID = CType(Nothing, Integer)
				End If
				' Only "Department" is announced; the key written just above raises no event of
				' its own.
				Me.SendPropertyChanged("Department")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The parent side: the children are DocInstrument rows whose DocID equals this DocID, and
	''' there is no IsForeignKey since this class holds no key of theirs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_DocInstrument_DocInstruments", Storage:="_DocInstruments", ThisKey:="DocID", OtherKey:="DocID")>  _
	Public Property DocInstruments() As EntitySet(Of DocInstrument)
		Get
			' Returns the same set object each time; for a tracked Document its contents are
			' loaded on first use.
			Return Me._DocInstruments
		End Get
		Set
			' Assign replaces the contents of the existing set with the items of value instead of
			' swapping the object, so the constructor's callbacks still run for each item added or
			' removed.
			Me._DocInstruments.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Listening to PropertyChanging is how a DataContext learns that a tracked Document is about
	''' to change.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Protected Overridable, so a derived class can add work around every change notice; each
	''' column and association setter calls it.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate field VB creates for the PropertyChanging
		' event; it is Nothing while no handler is attached, as for a Document no context tracks.
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' [String] in brackets is the same type as String.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			' A new args object per call, since the property name differs from call to call.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Run by the DocInstruments set when a row is added: announces this document's change, then
	''' sets the child's Document to this one, which also copies this DocID into the child's key.
	''' </summary>
	Private Sub attach_DocInstruments(ByVal entity As DocInstrument)
		Me.SendPropertyChanging
		' The child's Document setter sees this document already stored as its reference and so
		' does no further adding.
		entity.Document = Me
	End Sub
	
	''' <summary>
	''' Run when a row is removed from the set: clearing the child's Document also sets its DocID to
	''' 0.
	''' </summary>
	Private Sub detach_DocInstruments(ByVal entity As DocInstrument)
		Me.SendPropertyChanging
		entity.Document = Nothing
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DocInstruments")>  _
Partial Public Class DocInstrument
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args, reused for every PropertyChanging this class raises.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key of the link row, 0 until the row is inserted and read back.
	''' </summary>
	Private _DocInstrumentID As Integer
	
	''' <summary>
	''' Key of the owning Document; written by this setter only while no Document reference is held,
	''' and otherwise by the Document property.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Key of the Instrument; the same reference guard applies through the Instrument property.
	''' </summary>
	Private _InstrumentID As Integer
	
	''' <summary>
	''' Nullable Bit: Nothing, True or False; nothing in this class keeps other rows of the same
	''' document from also being True.
	''' </summary>
	Private _IsPrimary As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Book, Page and VolCert are held as text up to 50 characters, so values are not limited to
	''' digits.
	''' </summary>
	Private _Book As String
	
	Private _Page As String
	
	Private _VolCert As String
	
	''' <summary>
	''' Two references, each defaulted empty in the constructor below.
	''' </summary>
	Private _Document As EntityRef(Of Document)
	
	Private _Instrument As EntityRef(Of Instrument)
	
	Public Sub New()
		MyBase.New
		' The default EntityRef is empty; reading it on a new object gives Nothing.
		Me._Document = CType(Nothing, EntityRef(Of Document))
		Me._Instrument = CType(Nothing, EntityRef(Of Instrument))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back after insert like the other identity keys in this file.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocInstrumentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property DocInstrumentID() As Integer
		Get
			Return Me._DocInstrumentID
		End Get
		Set
			If (Me._DocInstrumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocInstrumentID = value
				Me.SendPropertyChanged("DocInstrumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				' Once a Document is loaded or assigned, DocID may change only through the
				' Document property; a raw change throws
				' ForeignKeyReferenceAlreadyHasValueException.
				If Me._Document.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int NOT NULL")>  _
	Public Property InstrumentID() As Integer
		Get
			Return Me._InstrumentID
		End Get
		Set
			If (Me._InstrumentID.Equals(value) = false) Then
				' Same rule for InstrumentID while an Instrument is held.
				If Me._Instrument.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._InstrumentID = value
				Me.SendPropertyChanged("InstrumentID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nothing and False are distinct here; setting False on a row holding Nothing raises the
	''' events.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsPrimary", DbType:="Bit")>  _
	Public Property IsPrimary() As System.Nullable(Of Boolean)
		Get
			Return Me._IsPrimary
		End Get
		Set
			If (Me._IsPrimary.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._IsPrimary = value
				Me.SendPropertyChanged("IsPrimary")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Book", DbType:="VarChar(50)")>  _
	Public Property Book() As String
		Get
			Return Me._Book
		End Get
		Set
			If (String.Equals(Me._Book, value) = false) Then
				Me.SendPropertyChanging
				Me._Book = value
				Me.SendPropertyChanged("Book")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="VarChar(50)")>  _
	Public Property Page() As String
		Get
			Return Me._Page
		End Get
		Set
			If (String.Equals(Me._Page, value) = false) Then
				Me.SendPropertyChanging
				Me._Page = value
				Me.SendPropertyChanged("Page")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VolCert", DbType:="VarChar(50)")>  _
	Public Property VolCert() As String
		Get
			Return Me._VolCert
		End Get
		Set
			If (String.Equals(Me._VolCert, value) = false) Then
				Me.SendPropertyChanging
				Me._VolCert = value
				Me.SendPropertyChanged("VolCert")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks this row as the child of Document; unlike Instrument below, the Document
	''' side also keeps a DocInstruments set, so this setter updates that set too.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Document_DocInstrument_Document", Storage:="_Document", ThisKey:="DocID", OtherKey:="DocID", IsForeignKey:=true)>  _
	Public Property Document() As Document
		Get
			' For a tracked row the Document may be loaded on first read.
			Return Me._Document.Entity
		End Get
		Set
			Dim previousValue As Document = Me._Document.Entity
			' Goes on only for a different Document or a reference never loaded or assigned; this
			' is also what ends the nested calls that the set callbacks make back into this
			' setter.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Document.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' When the row moves from one Document to another, it first empties its own
				' reference and only then removes itself from the old parent's set. The removal
				' runs detach_DocInstruments, which sets Document to Nothing; since the reference
				' is already Nothing and assigned, that nested call does nothing.
				If ((previousValue Is Nothing) _
							= false) Then
					Me._Document.Entity = Nothing
					previousValue.DocInstruments.Remove(Me)
				End If
				' The new parent is stored before the row is added to its set, so the nested call
				' below finds it already in place.
				Me._Document.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Adding to the new parent's set runs attach_DocInstruments, which sets
					' Document to value again; previousValue now equals value and the reference is
					' assigned, so that nested call does nothing.
					value.DocInstruments.Add(Me)
					' Copies the parent's key. Example: moving a row from document 10 to document
					' 11 leaves DocID 11 and the row listed only in document 11's DocInstruments.
					Me._DocID = value.DocID
				Else
					' Clearing the Document sets the Integer key to 0.
					Me._DocID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("Document")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Instrument keeps no collection of DocInstrument rows, so this setter only stores the object
	''' and copies its key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Instrument_DocInstrument_Instrument", Storage:="_Instrument", ThisKey:="InstrumentID", OtherKey:="InstrumentID", IsForeignKey:=true)>  _
	Public Property Instrument() As Instrument
		Get
			Return Me._Instrument.Entity
		End Get
		Set
			Dim previousValue As Instrument = Me._Instrument.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Instrument.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._Instrument.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies Instrument.InstrumentID; for a new, unsaved Instrument that is 0
					' until LINQ to SQL sets the key on submit.
					Me._InstrumentID = value.InstrumentID
				Else
					' Cleared reference leaves InstrumentID 0.
					Me._InstrumentID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("Instrument")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to this link row, so a tracking context can copy its values first.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Instruments")>  _
Partial Public Class Instrument
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' The shared empty-named args used by every setter of Instrument.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key of the instrument; DocInstrument and DeptInstrument rows refer to it.
	''' </summary>
	Private _InstrumentID As Integer
	
	''' <summary>
	''' Name allows 100 characters and Code 20; both are plain text with no check here.
	''' </summary>
	Private _Name As String
	
	Private _Code As String
	
	''' <summary>
	''' Nullable Bit flags; in VB an If test on one holding Nothing takes the False branch, so
	''' Nothing acts like False in such tests.
	''' </summary>
	Private _IsDocumentType As System.Nullable(Of Boolean)
	
	Private _Active As System.Nullable(Of Boolean)
	
	Private _MortgageRegistration As System.Nullable(Of Boolean)
	
	Private _Restricted As System.Nullable(Of Boolean)
	
	Private _CanRelease As System.Nullable(Of Boolean)
	
	Private _eRecord As System.Nullable(Of Boolean)
	
	''' <summary>
	''' A nullable Bit column kept under its column name.
	''' </summary>
	Private _PT55 As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Party1 and Party2 are VarChar(50) strings; DocLabel and DocLabel2 allow 100 characters.
	''' </summary>
	Private _Party1 As String
	
	Private _Party2 As String
	
	Private _DocLabel As String
	
	Private _DocLabel2 As String
	
	''' <summary>
	''' Nullable keys, so each can be empty; clearing the matching association sets Nothing here
	''' rather than 0.
	''' </summary>
	Private _BookTypeID As System.Nullable(Of Integer)
	
	''' <summary>
	''' This key is named FieldGroupID, while its association property is CustomFieldGroup.
	''' </summary>
	Private _FieldGroupID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Key of a FileNumberGroup, whose own key column is ID.
	''' </summary>
	Private _FileNumberGroupID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Key of a WorkflowSchema, whose own key column is SchemaID.
	''' </summary>
	Private _WorkflowSchemaID As System.Nullable(Of Integer)
	
	''' <summary>
	''' The ShowMainTab through ShowAssessorTab flags are seven nullable Bit columns; each can be
	''' True, False or Nothing.
	''' </summary>
	Private _ShowMainTab As System.Nullable(Of Boolean)
	
	Private _ShowRelatingTab As System.Nullable(Of Boolean)
	
	Private _ShowLegalsTab As System.Nullable(Of Boolean)
	
	Private _ShowFeeTab As System.Nullable(Of Boolean)
	
	Private _ShowExtendedTab As System.Nullable(Of Boolean)
	
	Private _ShowCollateralTab As System.Nullable(Of Boolean)
	
	Private _ShowAssessorTab As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Four references, one per foreign key above, each defaulted empty in the constructor.
	''' </summary>
	Private _BookType As EntityRef(Of BookType)
	
	Private _FileNumberGroup As EntityRef(Of FileNumberGroup)
	
	Private _CustomFieldGroup As EntityRef(Of CustomFieldGroup)
	
	Private _WorkflowSchema As EntityRef(Of WorkflowSchema)
	
	Public Sub New()
		MyBase.New
		Me._BookType = CType(Nothing, EntityRef(Of BookType))
		Me._FileNumberGroup = CType(Nothing, EntityRef(Of FileNumberGroup))
		Me._CustomFieldGroup = CType(Nothing, EntityRef(Of CustomFieldGroup))
		Me._WorkflowSchema = CType(Nothing, EntityRef(Of WorkflowSchema))
	End Sub
	
	''' <summary>
	''' Database-generated key, read back into _InstrumentID after insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property InstrumentID() As Integer
		Get
			Return Me._InstrumentID
		End Get
		Set
			If (Me._InstrumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._InstrumentID = value
				Me.SendPropertyChanged("InstrumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Code", DbType:="VarChar(20)")>  _
	Public Property Code() As String
		Get
			Return Me._Code
		End Get
		Set
			If (String.Equals(Me._Code, value) = false) Then
				Me.SendPropertyChanging
				Me._Code = value
				Me.SendPropertyChanged("Code")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsDocumentType", DbType:="Bit")>  _
	Public Property IsDocumentType() As System.Nullable(Of Boolean)
		Get
			Return Me._IsDocumentType
		End Get
		Set
			' Nullable Equals: changing Nothing to False counts as a change, False to False does
			' not.
			If (Me._IsDocumentType.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._IsDocumentType = value
				Me.SendPropertyChanged("IsDocumentType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
	Public Property Active() As System.Nullable(Of Boolean)
		Get
			Return Me._Active
		End Get
		Set
			If (Me._Active.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MortgageRegistration", DbType:="Bit")>  _
	Public Property MortgageRegistration() As System.Nullable(Of Boolean)
		Get
			Return Me._MortgageRegistration
		End Get
		Set
			If (Me._MortgageRegistration.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._MortgageRegistration = value
				Me.SendPropertyChanged("MortgageRegistration")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Restricted", DbType:="Bit")>  _
	Public Property Restricted() As System.Nullable(Of Boolean)
		Get
			Return Me._Restricted
		End Get
		Set
			If (Me._Restricted.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Restricted = value
				Me.SendPropertyChanged("Restricted")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CanRelease", DbType:="Bit")>  _
	Public Property CanRelease() As System.Nullable(Of Boolean)
		Get
			Return Me._CanRelease
		End Get
		Set
			If (Me._CanRelease.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CanRelease = value
				Me.SendPropertyChanged("CanRelease")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eRecord", DbType:="Bit")>  _
	Public Property eRecord() As System.Nullable(Of Boolean)
		Get
			Return Me._eRecord
		End Get
		Set
			If (Me._eRecord.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._eRecord = value
				Me.SendPropertyChanged("eRecord")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PT55", DbType:="Bit")>  _
	Public Property PT55() As System.Nullable(Of Boolean)
		Get
			Return Me._PT55
		End Get
		Set
			If (Me._PT55.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PT55 = value
				Me.SendPropertyChanged("PT55")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Party1", DbType:="VarChar(50)")>  _
	Public Property Party1() As String
		Get
			Return Me._Party1
		End Get
		Set
			If (String.Equals(Me._Party1, value) = false) Then
				Me.SendPropertyChanging
				Me._Party1 = value
				Me.SendPropertyChanged("Party1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Party2", DbType:="VarChar(50)")>  _
	Public Property Party2() As String
		Get
			Return Me._Party2
		End Get
		Set
			If (String.Equals(Me._Party2, value) = false) Then
				Me.SendPropertyChanging
				Me._Party2 = value
				Me.SendPropertyChanged("Party2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocLabel", DbType:="VarChar(100)")>  _
	Public Property DocLabel() As String
		Get
			Return Me._DocLabel
		End Get
		Set
			If (String.Equals(Me._DocLabel, value) = false) Then
				Me.SendPropertyChanging
				Me._DocLabel = value
				Me.SendPropertyChanged("DocLabel")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocLabel2", DbType:="VarChar(100)")>  _
	Public Property DocLabel2() As String
		Get
			Return Me._DocLabel2
		End Get
		Set
			If (String.Equals(Me._DocLabel2, value) = false) Then
				Me.SendPropertyChanging
				Me._DocLabel2 = value
				Me.SendPropertyChanged("DocLabel2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BookTypeID", DbType:="Int")>  _
	Public Property BookTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._BookTypeID
		End Get
		Set
			If (Me._BookTypeID.Equals(value) = false) Then
				' BookTypeID may not be changed directly once a BookType is loaded or assigned;
				' change the BookType property instead, or the exception is thrown.
				If Me._BookType.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				' The nullable key accepts Nothing here, which is written as NULL.
				Me._BookTypeID = value
				Me.SendPropertyChanged("BookTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldGroupID", DbType:="Int")>  _
	Public Property FieldGroupID() As System.Nullable(Of Integer)
		Get
			Return Me._FieldGroupID
		End Get
		Set
			If (Me._FieldGroupID.Equals(value) = false) Then
				' The guard checks the CustomFieldGroup reference, the association that uses
				' FieldGroupID as its key.
				If Me._CustomFieldGroup.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._FieldGroupID = value
				Me.SendPropertyChanged("FieldGroupID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FileNumberGroupID", DbType:="Int")>  _
	Public Property FileNumberGroupID() As System.Nullable(Of Integer)
		Get
			Return Me._FileNumberGroupID
		End Get
		Set
			If (Me._FileNumberGroupID.Equals(value) = false) Then
				' Same rule for FileNumberGroupID while a FileNumberGroup is held.
				If Me._FileNumberGroup.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._FileNumberGroupID = value
				Me.SendPropertyChanged("FileNumberGroupID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowSchemaID", DbType:="Int")>  _
	Public Property WorkflowSchemaID() As System.Nullable(Of Integer)
		Get
			Return Me._WorkflowSchemaID
		End Get
		Set
			If (Me._WorkflowSchemaID.Equals(value) = false) Then
				' Same rule for WorkflowSchemaID while a WorkflowSchema is held.
				If Me._WorkflowSchema.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._WorkflowSchemaID = value
				Me.SendPropertyChanged("WorkflowSchemaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowMainTab", DbType:="Bit")>  _
	Public Property ShowMainTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowMainTab
		End Get
		Set
			If (Me._ShowMainTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowMainTab = value
				Me.SendPropertyChanged("ShowMainTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowRelatingTab", DbType:="Bit")>  _
	Public Property ShowRelatingTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowRelatingTab
		End Get
		Set
			If (Me._ShowRelatingTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowRelatingTab = value
				Me.SendPropertyChanged("ShowRelatingTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowLegalsTab", DbType:="Bit")>  _
	Public Property ShowLegalsTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowLegalsTab
		End Get
		Set
			If (Me._ShowLegalsTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowLegalsTab = value
				Me.SendPropertyChanged("ShowLegalsTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowFeeTab", DbType:="Bit")>  _
	Public Property ShowFeeTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowFeeTab
		End Get
		Set
			If (Me._ShowFeeTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowFeeTab = value
				Me.SendPropertyChanged("ShowFeeTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowExtendedTab", DbType:="Bit")>  _
	Public Property ShowExtendedTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowExtendedTab
		End Get
		Set
			If (Me._ShowExtendedTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowExtendedTab = value
				Me.SendPropertyChanged("ShowExtendedTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowCollateralTab", DbType:="Bit")>  _
	Public Property ShowCollateralTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowCollateralTab
		End Get
		Set
			If (Me._ShowCollateralTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowCollateralTab = value
				Me.SendPropertyChanged("ShowCollateralTab")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowAssessorTab", DbType:="Bit")>  _
	Public Property ShowAssessorTab() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowAssessorTab
		End Get
		Set
			If (Me._ShowAssessorTab.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowAssessorTab = value
				Me.SendPropertyChanged("ShowAssessorTab")
			End If
		End Set
	End Property
	
	''' <summary>
	''' BookType association: Instrument.BookTypeID matched against BookType.BookTypeID; BookType
	''' keeps no collection of instruments.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="BookType_Instrument_BookType", Storage:="_BookType", ThisKey:="BookTypeID", OtherKey:="BookTypeID", IsForeignKey:=true)>  _
	Public Property BookType() As BookType
		Get
			Return Me._BookType.Entity
		End Get
		Set
			Dim previousValue As BookType = Me._BookType.Entity
			' Goes on for a different BookType or a reference never loaded or assigned.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._BookType.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._BookType.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the key from the assigned BookType.
					Me._BookTypeID = value.BookTypeID
				Else
					' On a Nullable key, Nothing gives an empty value, so clearing BookType writes
					' NULL rather than 0; an Instrument of book type 3 given BookType = Nothing
					' ends with BookTypeID Nothing.
					Me._BookTypeID = Nothing
				End If
				Me.SendPropertyChanged("BookType")
			End If
		End Set
	End Property
	
	''' <summary>
	''' OtherKey is ID, the key column of FileNumberGroup.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FileNumberGroup_Instrument_FileNumberGroup", Storage:="_FileNumberGroup", ThisKey:="FileNumberGroupID", OtherKey:="ID", IsForeignKey:=true)>  _
	Public Property FileNumberGroup() As FileNumberGroup
		Get
			Return Me._FileNumberGroup.Entity
		End Get
		Set
			Dim previousValue As FileNumberGroup = Me._FileNumberGroup.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._FileNumberGroup.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._FileNumberGroup.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Takes FileNumberGroup.ID, not a column named FileNumberGroupID.
					Me._FileNumberGroupID = value.ID
				Else
					' Clearing the group leaves FileNumberGroupID empty.
					Me._FileNumberGroupID = Nothing
				End If
				Me.SendPropertyChanged("FileNumberGroup")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Matches FieldGroupID on both sides; the property name CustomFieldGroup differs from the key
	''' name.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CustomFieldGroup_Instrument_CustomFieldGroup", Storage:="_CustomFieldGroup", ThisKey:="FieldGroupID", OtherKey:="FieldGroupID", IsForeignKey:=true)>  _
	Public Property CustomFieldGroup() As CustomFieldGroup
		Get
			Return Me._CustomFieldGroup.Entity
		End Get
		Set
			Dim previousValue As CustomFieldGroup = Me._CustomFieldGroup.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._CustomFieldGroup.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._CustomFieldGroup.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the group's FieldGroupID.
					Me._FieldGroupID = value.FieldGroupID
				Else
					Me._FieldGroupID = Nothing
				End If
				Me.SendPropertyChanged("CustomFieldGroup")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Matches WorkflowSchemaID here to SchemaID on WorkflowSchema.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowSchema_Instrument_WorkflowSchema", Storage:="_WorkflowSchema", ThisKey:="WorkflowSchemaID", OtherKey:="SchemaID", IsForeignKey:=true)>  _
	Public Property WorkflowSchema() As WorkflowSchema
		Get
			Return Me._WorkflowSchema.Entity
		End Get
		Set
			Dim previousValue As WorkflowSchema = Me._WorkflowSchema.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowSchema.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowSchema.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies WorkflowSchema.SchemaID, which is 0 for an unsaved schema until the
					' rows are submitted.
					Me._WorkflowSchemaID = value.SchemaID
				Else
					Me._WorkflowSchemaID = Nothing
				End If
				Me.SendPropertyChanged("WorkflowSchema")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Called by every setter before a change, including the four association setters.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.BookTypes")>  _
Partial Public Class BookType
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for BookType's setters.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Instrument.BookTypeID refers to it.
	''' </summary>
	Private _BookTypeID As Integer
	
	''' <summary>
	''' TypeName and CurrentBookName are VarChar(50) strings.
	''' </summary>
	Private _TypeName As String
	
	''' <summary>
	''' Nullable Bit; Nothing is a third state beside True and False.
	''' </summary>
	Private _AutoBookEnabled As System.Nullable(Of Boolean)
	
	Private _CurrentBookName As String
	
	''' <summary>
	''' NextAvailPage, IncrementBy and MaxPagesPerBook are nullable Ints stored as given; nothing in
	''' this class computes or advances them.
	''' </summary>
	Private _NextAvailPage As System.Nullable(Of Integer)
	
	Private _IncrementBy As System.Nullable(Of Integer)
	
	Private _MaxPagesPerBook As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BookTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property BookTypeID() As Integer
		Get
			Return Me._BookTypeID
		End Get
		Set
			If (Me._BookTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._BookTypeID = value
				Me.SendPropertyChanged("BookTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TypeName", DbType:="VarChar(50)")>  _
	Public Property TypeName() As String
		Get
			Return Me._TypeName
		End Get
		Set
			If (String.Equals(Me._TypeName, value) = false) Then
				Me.SendPropertyChanging
				Me._TypeName = value
				Me.SendPropertyChanged("TypeName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoBookEnabled", DbType:="Bit")>  _
	Public Property AutoBookEnabled() As System.Nullable(Of Boolean)
		Get
			Return Me._AutoBookEnabled
		End Get
		Set
			If (Me._AutoBookEnabled.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AutoBookEnabled = value
				Me.SendPropertyChanged("AutoBookEnabled")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentBookName", DbType:="VarChar(50)")>  _
	Public Property CurrentBookName() As String
		Get
			Return Me._CurrentBookName
		End Get
		Set
			If (String.Equals(Me._CurrentBookName, value) = false) Then
				Me.SendPropertyChanging
				Me._CurrentBookName = value
				Me.SendPropertyChanged("CurrentBookName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailPage", DbType:="Int")>  _
	Public Property NextAvailPage() As System.Nullable(Of Integer)
		Get
			Return Me._NextAvailPage
		End Get
		Set
			' Clearing a number to Nothing counts as a change and raises both events.
			If (Me._NextAvailPage.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._NextAvailPage = value
				Me.SendPropertyChanged("NextAvailPage")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IncrementBy", DbType:="Int")>  _
	Public Property IncrementBy() As System.Nullable(Of Integer)
		Get
			Return Me._IncrementBy
		End Get
		Set
			If (Me._IncrementBy.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._IncrementBy = value
				Me.SendPropertyChanged("IncrementBy")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxPagesPerBook", DbType:="Int")>  _
	Public Property MaxPagesPerBook() As System.Nullable(Of Integer)
		Get
			Return Me._MaxPagesPerBook
		End Get
		Set
			If (Me._MaxPagesPerBook.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._MaxPagesPerBook = value
				Me.SendPropertyChanged("MaxPagesPerBook")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Announces a coming change so a tracking context can copy the row first.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FileNumberGroups")>  _
Partial Public Class FileNumberGroup
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for FileNumberGroup's setters.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' The key column is called ID; Instrument refers to it through FileNumberGroupID.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' Name and FieldLabel are VarChar(50) text.
	''' </summary>
	Private _Name As String
	
	Private _FieldLabel As String
	
	''' <summary>
	''' AutoFileEnabled is a nullable flag and NextAvailFileNumber a nullable Int; both are stored
	''' as given, with no counting done here.
	''' </summary>
	Private _AutoFileEnabled As System.Nullable(Of Boolean)
	
	Private _NextAvailFileNumber As System.Nullable(Of Integer)
	
	''' <summary>
	''' Text column, so its length is not capped by the attribute.
	''' </summary>
	Private _ConditionalStatement As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Identity key read back after insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldLabel", DbType:="VarChar(50)")>  _
	Public Property FieldLabel() As String
		Get
			Return Me._FieldLabel
		End Get
		Set
			If (String.Equals(Me._FieldLabel, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldLabel = value
				Me.SendPropertyChanged("FieldLabel")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoFileEnabled", DbType:="Bit")>  _
	Public Property AutoFileEnabled() As System.Nullable(Of Boolean)
		Get
			Return Me._AutoFileEnabled
		End Get
		Set
			If (Me._AutoFileEnabled.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AutoFileEnabled = value
				Me.SendPropertyChanged("AutoFileEnabled")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailFileNumber", DbType:="Int")>  _
	Public Property NextAvailFileNumber() As System.Nullable(Of Integer)
		Get
			Return Me._NextAvailFileNumber
		End Get
		Set
			If (Me._NextAvailFileNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._NextAvailFileNumber = value
				Me.SendPropertyChanged("NextAvailFileNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ConditionalStatement", DbType:="Text")>  _
	Public Property ConditionalStatement() As String
		Get
			Return Me._ConditionalStatement
		End Get
		Set
			If (String.Equals(Me._ConditionalStatement, value) = false) Then
				Me.SendPropertyChanging
				Me._ConditionalStatement = value
				Me.SendPropertyChanged("ConditionalStatement")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a FileNumberGroup.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CustomFieldGroups")>  _
Partial Public Class CustomFieldGroup
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for CustomFieldGroup.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Instrument.FieldGroupID refers to it.
	''' </summary>
	Private _FieldGroupID As Integer
	
	''' <summary>
	''' GroupName allows 100 characters and TabName 50.
	''' </summary>
	Private _GroupName As String
	
	Private _TabName As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldGroupID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property FieldGroupID() As Integer
		Get
			Return Me._FieldGroupID
		End Get
		Set
			If (Me._FieldGroupID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FieldGroupID = value
				Me.SendPropertyChanged("FieldGroupID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GroupName", DbType:="VarChar(100)")>  _
	Public Property GroupName() As String
		Get
			Return Me._GroupName
		End Get
		Set
			If (String.Equals(Me._GroupName, value) = false) Then
				Me.SendPropertyChanging
				Me._GroupName = value
				Me.SendPropertyChanged("GroupName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TabName", DbType:="VarChar(50)")>  _
	Public Property TabName() As String
		Get
			Return Me._TabName
		End Get
		Set
			If (String.Equals(Me._TabName, value) = false) Then
				Me.SendPropertyChanging
				Me._TabName = value
				Me.SendPropertyChanged("TabName")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a CustomFieldGroup.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DeptInstruments")>  _
Partial Public Class DeptInstrument
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for DeptInstrument.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' The row's own identity key.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' DeptID has no association here, so it can be set at any time without a guard.
	''' </summary>
	Private _DeptID As Integer
	
	''' <summary>
	''' InstrumentID is guarded by the Instrument reference below.
	''' </summary>
	Private _InstrumentID As Integer
	
	''' <summary>
	''' Nullable Int with no association in this class.
	''' </summary>
	Private _FeeStructureID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Reference to the Instrument, defaulted empty in the constructor.
	''' </summary>
	Private _Instrument As EntityRef(Of Instrument)
	
	Public Sub New()
		MyBase.New
		Me._Instrument = CType(Nothing, EntityRef(Of Instrument))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int NOT NULL")>  _
	Public Property DeptID() As Integer
		Get
			Return Me._DeptID
		End Get
		Set
			If (Me._DeptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DeptID = value
				Me.SendPropertyChanged("DeptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int NOT NULL")>  _
	Public Property InstrumentID() As Integer
		Get
			Return Me._InstrumentID
		End Get
		Set
			If (Me._InstrumentID.Equals(value) = false) Then
				' Once an Instrument is loaded or assigned, InstrumentID changes only through the
				' Instrument property.
				If Me._Instrument.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._InstrumentID = value
				Me.SendPropertyChanged("InstrumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeStructureID", DbType:="Int")>  _
	Public Property FeeStructureID() As System.Nullable(Of Integer)
		Get
			Return Me._FeeStructureID
		End Get
		Set
			If (Me._FeeStructureID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FeeStructureID = value
				Me.SendPropertyChanged("FeeStructureID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Instrument keeps no collection of DeptInstrument rows, so only this side is updated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Instrument_DeptInstrument_Instrument", Storage:="_Instrument", ThisKey:="InstrumentID", OtherKey:="InstrumentID", IsForeignKey:=true)>  _
	Public Property Instrument() As Instrument
		Get
			Return Me._Instrument.Entity
		End Get
		Set
			Dim previousValue As Instrument = Me._Instrument.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Instrument.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._Instrument.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the instrument's key into this row.
					Me._InstrumentID = value.InstrumentID
				Else
					' A cleared Instrument sets the Integer key to 0.
					Me._InstrumentID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("Instrument")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a DeptInstrument.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.InstrumentGroups")>  _
Partial Public Class InstrumentGroup
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for InstrumentGroup.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' Plain VarChar(100) name.
	''' </summary>
	Private _Name As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an InstrumentGroup.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.eVendors")>  _
Partial Public Class eVendor
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for eVendor.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _eVendorID As Integer
	
	''' <summary>
	''' Plain VarChar(100) name.
	''' </summary>
	Private _VendorName As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eVendorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property eVendorID() As Integer
		Get
			Return Me._eVendorID
		End Get
		Set
			If (Me._eVendorID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._eVendorID = value
				Me.SendPropertyChanged("eVendorID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorName", DbType:="VarChar(100)")>  _
	Public Property VendorName() As String
		Get
			Return Me._VendorName
		End Get
		Set
			If (String.Equals(Me._VendorName, value) = false) Then
				Me.SendPropertyChanging
				Me._VendorName = value
				Me.SendPropertyChanged("VendorName")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an eVendor.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

' Department stands in modMain, where frmOptions names it (modMain.Department), and VB also finds it
' as Department; public like the other entities, so this part makes the module public.
Partial Public Module modMain
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Departments")>  _
Partial Public Class Department
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Department.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Document.DepartmentID refers to it, through the Document.Department
	''' association.
	''' </summary>
	Private _DeptID As Integer
	
	''' <summary>
	''' DeptName allows 100 characters and DeptCode 20.
	''' </summary>
	Private _DeptName As String
	
	Private _DeptCode As String
	
	''' <summary>
	''' Nullable Bit; Nothing is a third state beside True and False.
	''' </summary>
	Private _Active As System.Nullable(Of Boolean)
	
	''' <summary>
	''' A format string held as text up to 100 characters; nothing in this class applies it.
	''' </summary>
	Private _DocNumberFormat As String
	
	''' <summary>
	''' UseAutoNumber and UseAutoNumberDirectIndex are nullable flags stored as given.
	''' </summary>
	Private _UseAutoNumber As System.Nullable(Of Boolean)
	
	Private _UseAutoNumberDirectIndex As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable Int stored as given; nothing in this class advances it.
	''' </summary>
	Private _NextAvailNumber As System.Nullable(Of Integer)
	
	''' <summary>
	''' A nullable Bit column kept under its column name.
	''' </summary>
	Private _ExportToNDRIN As System.Nullable(Of Boolean)
	
	''' <summary>
	''' ShowValidatedDate, ShowValidatedTodayOnSearch and ShowOtherValidatedDateOnSearch are
	''' nullable flags, each True, False or Nothing.
	''' </summary>
	Private _ShowValidatedDate As System.Nullable(Of Boolean)
	
	Private _ShowValidatedTodayOnSearch As System.Nullable(Of Boolean)
	
	Private _ShowOtherValidatedDateOnSearch As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable DateTime stored as given.
	''' </summary>
	Private _DateValidatedOnSearch As System.Nullable(Of Date)
	
	''' <summary>
	''' Float maps to Double, a binary floating-point type, so a value such as 0.1 is held only
	''' approximately.
	''' </summary>
	Private _PriaTranslationValue As System.Nullable(Of Double)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key; an unsaved Department has DeptID 0, and a Document pointing at it
	''' gets the real key on submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property DeptID() As Integer
		Get
			Return Me._DeptID
		End Get
		Set
			If (Me._DeptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DeptID = value
				Me.SendPropertyChanged("DeptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptName", DbType:="VarChar(100)")>  _
	Public Property DeptName() As String
		Get
			Return Me._DeptName
		End Get
		Set
			If (String.Equals(Me._DeptName, value) = false) Then
				Me.SendPropertyChanging
				Me._DeptName = value
				Me.SendPropertyChanged("DeptName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptCode", DbType:="VarChar(20)")>  _
	Public Property DeptCode() As String
		Get
			Return Me._DeptCode
		End Get
		Set
			If (String.Equals(Me._DeptCode, value) = false) Then
				Me.SendPropertyChanging
				Me._DeptCode = value
				Me.SendPropertyChanged("DeptCode")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
	Public Property Active() As System.Nullable(Of Boolean)
		Get
			Return Me._Active
		End Get
		Set
			If (Me._Active.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocNumberFormat", DbType:="VarChar(100)")>  _
	Public Property DocNumberFormat() As String
		Get
			Return Me._DocNumberFormat
		End Get
		Set
			If (String.Equals(Me._DocNumberFormat, value) = false) Then
				Me.SendPropertyChanging
				Me._DocNumberFormat = value
				Me.SendPropertyChanged("DocNumberFormat")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UseAutoNumber", DbType:="Bit")>  _
	Public Property UseAutoNumber() As System.Nullable(Of Boolean)
		Get
			Return Me._UseAutoNumber
		End Get
		Set
			If (Me._UseAutoNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UseAutoNumber = value
				Me.SendPropertyChanged("UseAutoNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UseAutoNumberDirectIndex", DbType:="Bit")>  _
	Public Property UseAutoNumberDirectIndex() As System.Nullable(Of Boolean)
		Get
			Return Me._UseAutoNumberDirectIndex
		End Get
		Set
			If (Me._UseAutoNumberDirectIndex.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UseAutoNumberDirectIndex = value
				Me.SendPropertyChanged("UseAutoNumberDirectIndex")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NextAvailNumber", DbType:="Int")>  _
	Public Property NextAvailNumber() As System.Nullable(Of Integer)
		Get
			Return Me._NextAvailNumber
		End Get
		Set
			If (Me._NextAvailNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._NextAvailNumber = value
				Me.SendPropertyChanged("NextAvailNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExportToNDRIN", DbType:="Bit")>  _
	Public Property ExportToNDRIN() As System.Nullable(Of Boolean)
		Get
			Return Me._ExportToNDRIN
		End Get
		Set
			If (Me._ExportToNDRIN.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ExportToNDRIN = value
				Me.SendPropertyChanged("ExportToNDRIN")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowValidatedDate", DbType:="Bit")>  _
	Public Property ShowValidatedDate() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowValidatedDate
		End Get
		Set
			If (Me._ShowValidatedDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowValidatedDate = value
				Me.SendPropertyChanged("ShowValidatedDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowValidatedTodayOnSearch", DbType:="Bit")>  _
	Public Property ShowValidatedTodayOnSearch() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowValidatedTodayOnSearch
		End Get
		Set
			If (Me._ShowValidatedTodayOnSearch.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowValidatedTodayOnSearch = value
				Me.SendPropertyChanged("ShowValidatedTodayOnSearch")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShowOtherValidatedDateOnSearch", DbType:="Bit")>  _
	Public Property ShowOtherValidatedDateOnSearch() As System.Nullable(Of Boolean)
		Get
			Return Me._ShowOtherValidatedDateOnSearch
		End Get
		Set
			If (Me._ShowOtherValidatedDateOnSearch.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ShowOtherValidatedDateOnSearch = value
				Me.SendPropertyChanged("ShowOtherValidatedDateOnSearch")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateValidatedOnSearch", DbType:="DateTime")>  _
	Public Property DateValidatedOnSearch() As System.Nullable(Of Date)
		Get
			Return Me._DateValidatedOnSearch
		End Get
		Set
			If (Me._DateValidatedOnSearch.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DateValidatedOnSearch = value
				Me.SendPropertyChanged("DateValidatedOnSearch")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PriaTranslationValue", DbType:="Float")>  _
	Public Property PriaTranslationValue() As System.Nullable(Of Double)
		Get
			Return Me._PriaTranslationValue
		End Get
		Set
			' Nullable Equals on Double: Nothing to Nothing is no change, while a stored number to
			' Nothing is one.
			If (Me._PriaTranslationValue.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PriaTranslationValue = value
				Me.SendPropertyChanged("PriaTranslationValue")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Department.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
End Module

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Users")>  _
Partial Public Class User
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for User.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _UserID As Integer
	
	''' <summary>
	''' UserName and Password allow 50 characters and FullName 100, all held as plain strings.
	''' </summary>
	Private _UserName As String
	
	Private _FullName As String
	
	Private _Password As String
	
	''' <summary>
	''' Active and SystemUser are nullable flags; an If test on Nothing takes the False branch.
	''' </summary>
	Private _Active As System.Nullable(Of Boolean)
	
	Private _SystemUser As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable Int with no association in this class.
	''' </summary>
	Private _CashDrawerID As System.Nullable(Of Integer)
	
	''' <summary>
	''' LockDeptFilter, TrackPrinting and RequireReceiptLogin are nullable flags stored as given.
	''' </summary>
	Private _LockDeptFilter As System.Nullable(Of Boolean)
	
	Private _TrackPrinting As System.Nullable(Of Boolean)
	
	Private _RequireReceiptLogin As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property UserID() As Integer
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserName", DbType:="VarChar(50)")>  _
	Public Property UserName() As String
		Get
			Return Me._UserName
		End Get
		Set
			If (String.Equals(Me._UserName, value) = false) Then
				Me.SendPropertyChanging
				Me._UserName = value
				Me.SendPropertyChanged("UserName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullName", DbType:="VarChar(100)")>  _
	Public Property FullName() As String
		Get
			Return Me._FullName
		End Get
		Set
			If (String.Equals(Me._FullName, value) = false) Then
				Me.SendPropertyChanging
				Me._FullName = value
				Me.SendPropertyChanged("FullName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Password", DbType:="VarChar(50)")>  _
	Public Property Password() As String
		Get
			Return Me._Password
		End Get
		Set
			If (String.Equals(Me._Password, value) = false) Then
				Me.SendPropertyChanging
				Me._Password = value
				Me.SendPropertyChanged("Password")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
	Public Property Active() As System.Nullable(Of Boolean)
		Get
			Return Me._Active
		End Get
		Set
			If (Me._Active.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SystemUser", DbType:="Bit")>  _
	Public Property SystemUser() As System.Nullable(Of Boolean)
		Get
			Return Me._SystemUser
		End Get
		Set
			If (Me._SystemUser.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SystemUser = value
				Me.SendPropertyChanged("SystemUser")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CashDrawerID", DbType:="Int")>  _
	Public Property CashDrawerID() As System.Nullable(Of Integer)
		Get
			Return Me._CashDrawerID
		End Get
		Set
			If (Me._CashDrawerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CashDrawerID = value
				Me.SendPropertyChanged("CashDrawerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LockDeptFilter", DbType:="Bit")>  _
	Public Property LockDeptFilter() As System.Nullable(Of Boolean)
		Get
			Return Me._LockDeptFilter
		End Get
		Set
			If (Me._LockDeptFilter.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LockDeptFilter = value
				Me.SendPropertyChanged("LockDeptFilter")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrackPrinting", DbType:="Bit")>  _
	Public Property TrackPrinting() As System.Nullable(Of Boolean)
		Get
			Return Me._TrackPrinting
		End Get
		Set
			If (Me._TrackPrinting.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TrackPrinting = value
				Me.SendPropertyChanged("TrackPrinting")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RequireReceiptLogin", DbType:="Bit")>  _
	Public Property RequireReceiptLogin() As System.Nullable(Of Boolean)
		Get
			Return Me._RequireReceiptLogin
		End Get
		Set
			If (Me._RequireReceiptLogin.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RequireReceiptLogin = value
				Me.SendPropertyChanged("RequireReceiptLogin")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a User.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DocumentCheckout")>  _
Partial Public Class DocumentCheckout
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for DocumentCheckout.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _CheckoutID As Integer
	
	''' <summary>
	''' DocID and UserID are NOT NULL integers with no associations here, so they start at 0 and are
	''' not checked against other rows.
	''' </summary>
	Private _DocID As Integer
	
	Private _UserID As Integer
	
	''' <summary>
	''' Nullable DateTime; Nothing means no expiry value is stored.
	''' </summary>
	Private _Expires As System.Nullable(Of Date)
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _CheckedIn As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CheckoutID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CheckoutID() As Integer
		Get
			Return Me._CheckoutID
		End Get
		Set
			If (Me._CheckoutID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CheckoutID = value
				Me.SendPropertyChanged("CheckoutID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int NOT NULL")>  _
	Public Property UserID() As Integer
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Expires", DbType:="DateTime")>  _
	Public Property Expires() As System.Nullable(Of Date)
		Get
			Return Me._Expires
		End Get
		Set
			If (Me._Expires.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Expires = value
				Me.SendPropertyChanged("Expires")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CheckedIn", DbType:="Bit")>  _
	Public Property CheckedIn() As System.Nullable(Of Boolean)
		Get
			Return Me._CheckedIn
		End Get
		Set
			If (Me._CheckedIn.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CheckedIn = value
				Me.SendPropertyChanged("CheckedIn")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a DocumentCheckout.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.EventLog")>  _
Partial Public Class EventLog
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for EventLog.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _EntryID As Integer
	
	''' <summary>
	''' VarChar(100) title; Details below is an uncapped Text column.
	''' </summary>
	Private _Title As String
	
	''' <summary>
	''' Nullable UserID with no association, so a log row can carry no user.
	''' </summary>
	Private _UserID As System.Nullable(Of Integer)
	
	''' <summary>
	''' EventDateTime, EntryDateTime and DueDateTime are nullable DateTimes with no value filled in
	''' by this class.
	''' </summary>
	Private _EventDateTime As System.Nullable(Of Date)
	
	Private _Details As String
	
	''' <summary>
	''' ItemType is nullable while ItemID is NOT NULL, so a new row has ItemID 0 and ItemType
	''' Nothing.
	''' </summary>
	Private _ItemType As System.Nullable(Of Integer)
	
	Private _ItemID As Integer
	
	''' <summary>
	''' VarChar(50) workstation name.
	''' </summary>
	Private _Workstation As String
	
	''' <summary>
	''' Nullable Int with no association here.
	''' </summary>
	Private _WorkflowTaskID As System.Nullable(Of Integer)
	
	Private _EntryDateTime As System.Nullable(Of Date)
	
	Private _DueDateTime As System.Nullable(Of Date)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EntryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property EntryID() As Integer
		Get
			Return Me._EntryID
		End Get
		Set
			If (Me._EntryID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EntryID = value
				Me.SendPropertyChanged("EntryID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="VarChar(100)")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If (String.Equals(Me._Title, value) = false) Then
				Me.SendPropertyChanging
				Me._Title = value
				Me.SendPropertyChanged("Title")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
	Public Property UserID() As System.Nullable(Of Integer)
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EventDateTime", DbType:="DateTime")>  _
	Public Property EventDateTime() As System.Nullable(Of Date)
		Get
			Return Me._EventDateTime
		End Get
		Set
			If (Me._EventDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EventDateTime = value
				Me.SendPropertyChanged("EventDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Details", DbType:="Text")>  _
	Public Property Details() As String
		Get
			Return Me._Details
		End Get
		Set
			If (String.Equals(Me._Details, value) = false) Then
				Me.SendPropertyChanging
				Me._Details = value
				Me.SendPropertyChanged("Details")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemType", DbType:="Int")>  _
	Public Property ItemType() As System.Nullable(Of Integer)
		Get
			Return Me._ItemType
		End Get
		Set
			If (Me._ItemType.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ItemType = value
				Me.SendPropertyChanged("ItemType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemID", DbType:="Int NOT NULL")>  _
	Public Property ItemID() As Integer
		Get
			Return Me._ItemID
		End Get
		Set
			' ItemID is an Integer, so a changed value from 0 to 0 raises nothing.
			If (Me._ItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ItemID = value
				Me.SendPropertyChanged("ItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="VarChar(50)")>  _
	Public Property Workstation() As String
		Get
			Return Me._Workstation
		End Get
		Set
			If (String.Equals(Me._Workstation, value) = false) Then
				Me.SendPropertyChanging
				Me._Workstation = value
				Me.SendPropertyChanged("Workstation")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskID", DbType:="Int")>  _
	Public Property WorkflowTaskID() As System.Nullable(Of Integer)
		Get
			Return Me._WorkflowTaskID
		End Get
		Set
			If (Me._WorkflowTaskID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._WorkflowTaskID = value
				Me.SendPropertyChanged("WorkflowTaskID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EntryDateTime", DbType:="DateTime")>  _
	Public Property EntryDateTime() As System.Nullable(Of Date)
		Get
			Return Me._EntryDateTime
		End Get
		Set
			If (Me._EntryDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EntryDateTime = value
				Me.SendPropertyChanged("EntryDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueDateTime", DbType:="DateTime")>  _
	Public Property DueDateTime() As System.Nullable(Of Date)
		Get
			Return Me._DueDateTime
		End Get
		Set
			If (Me._DueDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DueDateTime = value
				Me.SendPropertyChanged("DueDateTime")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an EventLog row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowTasks")>  _
Partial Public Class WorkflowTask
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowTask.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; WorkflowSchemaTask and UserWorkflowTask refer to it as TaskID.
	''' </summary>
	Private _TaskID As Integer
	
	''' <summary>
	''' TaskKey is a separate NOT NULL Int beside the identity key, starting at 0 on a new task.
	''' </summary>
	Private _TaskKey As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _TaskName As String
	
	''' <summary>
	''' Type and ReportSort are nullable Ints stored as given.
	''' </summary>
	Private _Type As System.Nullable(Of Integer)
	
	Private _ReportSort As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property TaskID() As Integer
		Get
			Return Me._TaskID
		End Get
		Set
			If (Me._TaskID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TaskID = value
				Me.SendPropertyChanged("TaskID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskKey", DbType:="Int NOT NULL")>  _
	Public Property TaskKey() As Integer
		Get
			Return Me._TaskKey
		End Get
		Set
			If (Me._TaskKey.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TaskKey = value
				Me.SendPropertyChanged("TaskKey")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskName", DbType:="VarChar(50)")>  _
	Public Property TaskName() As String
		Get
			Return Me._TaskName
		End Get
		Set
			If (String.Equals(Me._TaskName, value) = false) Then
				Me.SendPropertyChanging
				Me._TaskName = value
				Me.SendPropertyChanged("TaskName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="Int")>  _
	Public Property Type() As System.Nullable(Of Integer)
		Get
			Return Me._Type
		End Get
		Set
			If (Me._Type.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportSort", DbType:="Int")>  _
	Public Property ReportSort() As System.Nullable(Of Integer)
		Get
			Return Me._ReportSort
		End Get
		Set
			If (Me._ReportSort.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReportSort = value
				Me.SendPropertyChanged("ReportSort")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowTask.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSchemas")>  _
Partial Public Class WorkflowSchema
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowSchema.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Instrument.WorkflowSchemaID and WorkflowSchemaTask.SchemaID refer to it.
	''' </summary>
	Private _SchemaID As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _SchemaName As String
	
	''' <summary>
	''' Child WorkflowSchemaField rows, held in a set built once in the constructor.
	''' </summary>
	Private _WorkflowSchemaFields As EntitySet(Of WorkflowSchemaField)
	
	Public Sub New()
		MyBase.New
		' The callbacks run as fields are added or removed; here they only announce the schema's
		' change.
		Me._WorkflowSchemaFields = New EntitySet(Of WorkflowSchemaField)(AddressOf Me.attach_WorkflowSchemaFields, AddressOf Me.detach_WorkflowSchemaFields)
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property SchemaID() As Integer
		Get
			Return Me._SchemaID
		End Get
		Set
			If (Me._SchemaID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SchemaID = value
				Me.SendPropertyChanged("SchemaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaName", DbType:="VarChar(50)")>  _
	Public Property SchemaName() As String
		Get
			Return Me._SchemaName
		End Get
		Set
			If (String.Equals(Me._SchemaName, value) = false) Then
				Me.SendPropertyChanging
				Me._SchemaName = value
				Me.SendPropertyChanged("SchemaName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Children are WorkflowSchemaField rows whose SchemaID equals this SchemaID; this side holds
	''' no key, so it has no IsForeignKey.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowSchema_WorkflowSchemaField_WorkflowSchemaFields", Storage:="_WorkflowSchemaFields", ThisKey:="SchemaID", OtherKey:="SchemaID")>  _
	Public Property WorkflowSchemaFields() As EntitySet(Of WorkflowSchemaField)
		Get
			' Returns the same set object each time; for a tracked schema it is loaded on first
			' use.
			Return Me._WorkflowSchemaFields
		End Get
		Set
			' Replaces the contents of the existing set, so the callbacks stay wired.
			Me._WorkflowSchemaFields.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change, including when the field set gains or loses a row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' WorkflowSchemaField has no property pointing back to its schema, so adding one here sets
	''' nothing on the child; its SchemaID holds whatever the caller assigned.
	''' </summary>
	Private Sub attach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
		Me.SendPropertyChanging
	End Sub
	
	''' <summary>
	''' Removal likewise leaves the child's SchemaID as it was.
	''' </summary>
	Private Sub detach_WorkflowSchemaFields(ByVal entity As WorkflowSchemaField)
		Me.SendPropertyChanging
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSchemaTasks")>  _
Partial Public Class WorkflowSchemaTask
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowSchemaTask.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' Key of the WorkflowSchema, guarded by the reference below.
	''' </summary>
	Private _SchemaID As Integer
	
	''' <summary>
	''' Key of the WorkflowTask, guarded by the reference below.
	''' </summary>
	Private _TaskID As Integer
	
	''' <summary>
	''' NOT NULL Int, so a new row starts with TaskOrder 0.
	''' </summary>
	Private _TaskOrder As Integer
	
	''' <summary>
	''' Nullable Int: Nothing means no value is stored.
	''' </summary>
	Private _DueInHours As System.Nullable(Of Integer)
	
	''' <summary>
	''' Two references, each defaulted empty in the constructor.
	''' </summary>
	Private _WorkflowSchema As EntityRef(Of WorkflowSchema)
	
	Private _WorkflowTask As EntityRef(Of WorkflowTask)
	
	Public Sub New()
		MyBase.New
		Me._WorkflowSchema = CType(Nothing, EntityRef(Of WorkflowSchema))
		Me._WorkflowTask = CType(Nothing, EntityRef(Of WorkflowTask))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaID", DbType:="Int NOT NULL")>  _
	Public Property SchemaID() As Integer
		Get
			Return Me._SchemaID
		End Get
		Set
			If (Me._SchemaID.Equals(value) = false) Then
				' Once a WorkflowSchema is loaded or assigned, SchemaID changes only through the
				' WorkflowSchema property.
				If Me._WorkflowSchema.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._SchemaID = value
				Me.SendPropertyChanged("SchemaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", DbType:="Int NOT NULL")>  _
	Public Property TaskID() As Integer
		Get
			Return Me._TaskID
		End Get
		Set
			If (Me._TaskID.Equals(value) = false) Then
				' Same rule for TaskID while a WorkflowTask is held.
				If Me._WorkflowTask.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._TaskID = value
				Me.SendPropertyChanged("TaskID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskOrder", DbType:="Int NOT NULL")>  _
	Public Property TaskOrder() As Integer
		Get
			Return Me._TaskOrder
		End Get
		Set
			If (Me._TaskOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TaskOrder = value
				Me.SendPropertyChanged("TaskOrder")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DueInHours", DbType:="Int")>  _
	Public Property DueInHours() As System.Nullable(Of Integer)
		Get
			Return Me._DueInHours
		End Get
		Set
			If (Me._DueInHours.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DueInHours = value
				Me.SendPropertyChanged("DueInHours")
			End If
		End Set
	End Property
	
	''' <summary>
	''' WorkflowSchema keeps a set of WorkflowSchemaField rows but none of WorkflowSchemaTask rows,
	''' so this setter only stores the object and copies its key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowSchema_WorkflowSchemaTask_WorkflowSchema", Storage:="_WorkflowSchema", ThisKey:="SchemaID", OtherKey:="SchemaID", IsForeignKey:=true)>  _
	Public Property WorkflowSchema() As WorkflowSchema
		Get
			Return Me._WorkflowSchema.Entity
		End Get
		Set
			Dim previousValue As WorkflowSchema = Me._WorkflowSchema.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowSchema.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowSchema.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the schema's SchemaID; 0 for an unsaved schema until submit.
					Me._SchemaID = value.SchemaID
				Else
					' A cleared schema sets SchemaID to 0.
					Me._SchemaID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowSchema")
			End If
		End Set
	End Property
	
	''' <summary>
	''' WorkflowTask keeps no collection of these rows; only this side is updated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_WorkflowSchemaTask_WorkflowTask", Storage:="_WorkflowTask", ThisKey:="TaskID", OtherKey:="TaskID", IsForeignKey:=true)>  _
	Public Property WorkflowTask() As WorkflowTask
		Get
			Return Me._WorkflowTask.Entity
		End Get
		Set
			Dim previousValue As WorkflowTask = Me._WorkflowTask.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowTask.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowTask.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the task's TaskID.
					Me._TaskID = value.TaskID
				Else
					' A cleared task sets TaskID to 0.
					Me._TaskID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowTask")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowSchemaTask.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowFields")>  _
Partial Public Class WorkflowField
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowField.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; WorkflowSchemaField.FieldID refers to it.
	''' </summary>
	Private _FieldID As Integer
	
	''' <summary>
	''' FieldKey allows 50 characters; FieldName, ControlName and ParentControl allow 100.
	''' </summary>
	Private _FieldKey As String
	
	Private _FieldName As String
	
	Private _ControlName As String
	
	Private _ParentControl As String
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _IsContainer As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property FieldID() As Integer
		Get
			Return Me._FieldID
		End Get
		Set
			If (Me._FieldID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FieldID = value
				Me.SendPropertyChanged("FieldID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldKey", DbType:="VarChar(50)")>  _
	Public Property FieldKey() As String
		Get
			Return Me._FieldKey
		End Get
		Set
			If (String.Equals(Me._FieldKey, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldKey = value
				Me.SendPropertyChanged("FieldKey")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldName", DbType:="VarChar(100)")>  _
	Public Property FieldName() As String
		Get
			Return Me._FieldName
		End Get
		Set
			If (String.Equals(Me._FieldName, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldName = value
				Me.SendPropertyChanged("FieldName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ControlName", DbType:="VarChar(100)")>  _
	Public Property ControlName() As String
		Get
			Return Me._ControlName
		End Get
		Set
			If (String.Equals(Me._ControlName, value) = false) Then
				Me.SendPropertyChanging
				Me._ControlName = value
				Me.SendPropertyChanged("ControlName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ParentControl", DbType:="VarChar(100)")>  _
	Public Property ParentControl() As String
		Get
			Return Me._ParentControl
		End Get
		Set
			If (String.Equals(Me._ParentControl, value) = false) Then
				Me.SendPropertyChanging
				Me._ParentControl = value
				Me.SendPropertyChanged("ParentControl")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsContainer", DbType:="Bit")>  _
	Public Property IsContainer() As System.Nullable(Of Boolean)
		Get
			Return Me._IsContainer
		End Get
		Set
			If (Me._IsContainer.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._IsContainer = value
				Me.SendPropertyChanged("IsContainer")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowField.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSchemaFields")>  _
Partial Public Class WorkflowSchemaField
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowSchemaField.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' SchemaID has no reference in this class, so its setter has no guard and can be changed at
	''' any time.
	''' </summary>
	Private _SchemaID As Integer
	
	''' <summary>
	''' FieldID is guarded by the WorkflowField reference below.
	''' </summary>
	Private _FieldID As Integer
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _Required As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Reference to the WorkflowField, defaulted empty in the constructor.
	''' </summary>
	Private _WorkflowField As EntityRef(Of WorkflowField)
	
	Public Sub New()
		MyBase.New
		Me._WorkflowField = CType(Nothing, EntityRef(Of WorkflowField))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SchemaID", DbType:="Int NOT NULL")>  _
	Public Property SchemaID() As Integer
		Get
			Return Me._SchemaID
		End Get
		Set
			If (Me._SchemaID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SchemaID = value
				Me.SendPropertyChanged("SchemaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldID", DbType:="Int NOT NULL")>  _
	Public Property FieldID() As Integer
		Get
			Return Me._FieldID
		End Get
		Set
			If (Me._FieldID.Equals(value) = false) Then
				' Once a WorkflowField is loaded or assigned, FieldID changes only through the
				' WorkflowField property.
				If Me._WorkflowField.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._FieldID = value
				Me.SendPropertyChanged("FieldID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Required", DbType:="Bit")>  _
	Public Property Required() As System.Nullable(Of Boolean)
		Get
			Return Me._Required
		End Get
		Set
			If (Me._Required.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Required = value
				Me.SendPropertyChanged("Required")
			End If
		End Set
	End Property
	
	''' <summary>
	''' WorkflowField keeps no collection of these rows, so only the key here is updated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowField_WorkflowSchemaField_WorkflowField", Storage:="_WorkflowField", ThisKey:="FieldID", OtherKey:="FieldID", IsForeignKey:=true)>  _
	Public Property WorkflowField() As WorkflowField
		Get
			Return Me._WorkflowField.Entity
		End Get
		Set
			Dim previousValue As WorkflowField = Me._WorkflowField.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowField.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowField.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the field's FieldID.
					Me._FieldID = value.FieldID
				Else
					' A cleared field sets FieldID to 0.
					Me._FieldID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowField")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowSchemaField.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.UserWorkflowTasks")>  _
Partial Public Class UserWorkflowTask
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for UserWorkflowTask.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' UserID has no association here and no guard.
	''' </summary>
	Private _UserID As Integer
	
	''' <summary>
	''' TaskID is guarded by the WorkflowTask reference below.
	''' </summary>
	Private _TaskID As Integer
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _DefaultView As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Reference to the WorkflowTask, defaulted empty in the constructor.
	''' </summary>
	Private _WorkflowTask As EntityRef(Of WorkflowTask)
	
	Public Sub New()
		MyBase.New
		Me._WorkflowTask = CType(Nothing, EntityRef(Of WorkflowTask))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int NOT NULL")>  _
	Public Property UserID() As Integer
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TaskID", DbType:="Int NOT NULL")>  _
	Public Property TaskID() As Integer
		Get
			Return Me._TaskID
		End Get
		Set
			If (Me._TaskID.Equals(value) = false) Then
				' Once a WorkflowTask is loaded or assigned, TaskID changes only through the
				' WorkflowTask property.
				If Me._WorkflowTask.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._TaskID = value
				Me.SendPropertyChanged("TaskID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultView", DbType:="Bit")>  _
	Public Property DefaultView() As System.Nullable(Of Boolean)
		Get
			Return Me._DefaultView
		End Get
		Set
			If (Me._DefaultView.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DefaultView = value
				Me.SendPropertyChanged("DefaultView")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association: only this row's key is updated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowTask_UserWorkflowTask_WorkflowTask", Storage:="_WorkflowTask", ThisKey:="TaskID", OtherKey:="TaskID", IsForeignKey:=true)>  _
	Public Property WorkflowTask() As WorkflowTask
		Get
			Return Me._WorkflowTask.Entity
		End Get
		Set
			Dim previousValue As WorkflowTask = Me._WorkflowTask.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowTask.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowTask.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the task's TaskID.
					Me._TaskID = value.TaskID
				Else
					' A cleared task sets TaskID to 0.
					Me._TaskID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowTask")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a UserWorkflowTask.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowSteps")>  _
Partial Public Class WorkflowStep
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowStep.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; WorkflowTaskStep.WorkflowStepID refers to it.
	''' </summary>
	Private _WorkflowStepID As Integer
	
	''' <summary>
	''' Name allows 100 characters and Instance 255.
	''' </summary>
	Private _Name As String
	
	Private _Instance As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowStepID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property WorkflowStepID() As Integer
		Get
			Return Me._WorkflowStepID
		End Get
		Set
			If (Me._WorkflowStepID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._WorkflowStepID = value
				Me.SendPropertyChanged("WorkflowStepID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Instance", DbType:="VarChar(255)")>  _
	Public Property Instance() As String
		Get
			Return Me._Instance
		End Get
		Set
			If (String.Equals(Me._Instance, value) = false) Then
				Me.SendPropertyChanging
				Me._Instance = value
				Me.SendPropertyChanged("Instance")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowStep.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.WorkflowTaskSteps")>  _
Partial Public Class WorkflowTaskStep
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for WorkflowTaskStep.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' WorkflowTaskID has no reference in this class, so it is set freely.
	''' </summary>
	Private _WorkflowTaskID As Integer
	
	''' <summary>
	''' WorkflowStepID is guarded by the WorkflowStep reference below.
	''' </summary>
	Private _WorkflowStepID As Integer
	
	''' <summary>
	''' Nullable Int: Nothing means no order value is stored.
	''' </summary>
	Private _StepOrder As System.Nullable(Of Integer)
	
	''' <summary>
	''' Reference to the WorkflowStep, defaulted empty in the constructor.
	''' </summary>
	Private _WorkflowStep As EntityRef(Of WorkflowStep)
	
	Public Sub New()
		MyBase.New
		Me._WorkflowStep = CType(Nothing, EntityRef(Of WorkflowStep))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowTaskID", DbType:="Int NOT NULL")>  _
	Public Property WorkflowTaskID() As Integer
		Get
			Return Me._WorkflowTaskID
		End Get
		Set
			If (Me._WorkflowTaskID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._WorkflowTaskID = value
				Me.SendPropertyChanged("WorkflowTaskID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WorkflowStepID", DbType:="Int NOT NULL")>  _
	Public Property WorkflowStepID() As Integer
		Get
			Return Me._WorkflowStepID
		End Get
		Set
			If (Me._WorkflowStepID.Equals(value) = false) Then
				' Once a WorkflowStep is loaded or assigned, WorkflowStepID changes only through
				' the WorkflowStep property.
				If Me._WorkflowStep.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._WorkflowStepID = value
				Me.SendPropertyChanged("WorkflowStepID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StepOrder", DbType:="Int")>  _
	Public Property StepOrder() As System.Nullable(Of Integer)
		Get
			Return Me._StepOrder
		End Get
		Set
			If (Me._StepOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._StepOrder = value
				Me.SendPropertyChanged("StepOrder")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association to WorkflowStep; the step keeps no collection of these rows.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="WorkflowStep_WorkflowTaskStep_WorkflowStep", Storage:="_WorkflowStep", ThisKey:="WorkflowStepID", OtherKey:="WorkflowStepID", IsForeignKey:=true)>  _
	Public Property WorkflowStep() As WorkflowStep
		Get
			Return Me._WorkflowStep.Entity
		End Get
		Set
			Dim previousValue As WorkflowStep = Me._WorkflowStep.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._WorkflowStep.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._WorkflowStep.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the step's WorkflowStepID.
					Me._WorkflowStepID = value.WorkflowStepID
				Else
					' A cleared step sets WorkflowStepID to 0.
					Me._WorkflowStepID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("WorkflowStep")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a WorkflowTaskStep.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Customers")>  _
Partial Public Class Customer
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Customer.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Document.CustomerID holds numbers of this kind, with no association between
	''' them.
	''' </summary>
	Private _CustomerID As Integer
	
	''' <summary>
	''' Name, Address1, Address2 and EMail allow 100 characters; CodeName and City 50; State and Zip
	''' 20.
	''' </summary>
	Private _Name As String
	
	Private _CodeName As String
	
	Private _Address1 As String
	
	Private _Address2 As String
	
	Private _City As String
	
	Private _State As String
	
	Private _Zip As String
	
	Private _EMail As String
	
	''' <summary>
	''' Active and Debit are nullable flags: True, False or Nothing.
	''' </summary>
	Private _Active As System.Nullable(Of Boolean)
	
	Private _Debit As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable Money as Decimal, held exactly; Nothing is stored as NULL, not 0.
	''' </summary>
	Private _Limit As System.Nullable(Of Decimal)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CustomerID() As Integer
		Get
			Return Me._CustomerID
		End Get
		Set
			If (Me._CustomerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerID = value
				Me.SendPropertyChanged("CustomerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CodeName", DbType:="VarChar(50)")>  _
	Public Property CodeName() As String
		Get
			Return Me._CodeName
		End Get
		Set
			If (String.Equals(Me._CodeName, value) = false) Then
				Me.SendPropertyChanging
				Me._CodeName = value
				Me.SendPropertyChanged("CodeName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address1", DbType:="VarChar(100)")>  _
	Public Property Address1() As String
		Get
			Return Me._Address1
		End Get
		Set
			If (String.Equals(Me._Address1, value) = false) Then
				Me.SendPropertyChanging
				Me._Address1 = value
				Me.SendPropertyChanged("Address1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address2", DbType:="VarChar(100)")>  _
	Public Property Address2() As String
		Get
			Return Me._Address2
		End Get
		Set
			If (String.Equals(Me._Address2, value) = false) Then
				Me.SendPropertyChanging
				Me._Address2 = value
				Me.SendPropertyChanged("Address2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="VarChar(50)")>  _
	Public Property City() As String
		Get
			Return Me._City
		End Get
		Set
			If (String.Equals(Me._City, value) = false) Then
				Me.SendPropertyChanging
				Me._City = value
				Me.SendPropertyChanged("City")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="VarChar(20)")>  _
	Public Property State() As String
		Get
			Return Me._State
		End Get
		Set
			If (String.Equals(Me._State, value) = false) Then
				Me.SendPropertyChanging
				Me._State = value
				Me.SendPropertyChanged("State")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Zip", DbType:="VarChar(20)")>  _
	Public Property Zip() As String
		Get
			Return Me._Zip
		End Get
		Set
			If (String.Equals(Me._Zip, value) = false) Then
				Me.SendPropertyChanging
				Me._Zip = value
				Me.SendPropertyChanged("Zip")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EMail", DbType:="VarChar(100)")>  _
	Public Property EMail() As String
		Get
			Return Me._EMail
		End Get
		Set
			If (String.Equals(Me._EMail, value) = false) Then
				Me.SendPropertyChanging
				Me._EMail = value
				Me.SendPropertyChanged("EMail")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
	Public Property Active() As System.Nullable(Of Boolean)
		Get
			Return Me._Active
		End Get
		Set
			If (Me._Active.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Debit", DbType:="Bit")>  _
	Public Property Debit() As System.Nullable(Of Boolean)
		Get
			Return Me._Debit
		End Get
		Set
			If (Me._Debit.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Debit = value
				Me.SendPropertyChanged("Debit")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Limit", DbType:="Money")>  _
	Public Property Limit() As System.Nullable(Of Decimal)
		Get
			Return Me._Limit
		End Get
		Set
			' Nullable Equals on Decimal: 100.00 to 100.00 is no change, 100.00 to Nothing is one.
			If (Me._Limit.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Limit = value
				Me.SendPropertyChanged("Limit")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Customer.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CashDrawers")>  _
Partial Public Class CashDrawer
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for CashDrawer.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; User.CashDrawerID holds numbers of this kind, with no association.
	''' </summary>
	Private _CashDrawerID As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _Name As String
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _Active As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable DeptID with no association, so a drawer can be tied to no department.
	''' </summary>
	Private _DeptID As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CashDrawerID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CashDrawerID() As Integer
		Get
			Return Me._CashDrawerID
		End Get
		Set
			If (Me._CashDrawerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CashDrawerID = value
				Me.SendPropertyChanged("CashDrawerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit")>  _
	Public Property Active() As System.Nullable(Of Boolean)
		Get
			Return Me._Active
		End Get
		Set
			If (Me._Active.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int")>  _
	Public Property DeptID() As System.Nullable(Of Integer)
		Get
			Return Me._DeptID
		End Get
		Set
			If (Me._DeptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DeptID = value
				Me.SendPropertyChanged("DeptID")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a CashDrawer.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.States")>  _
Partial Public Class State
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for State.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _StateID As Integer
	
	''' <summary>
	''' VarChar(2) limits the stored abbreviation to two characters; the setter itself takes any
	''' length.
	''' </summary>
	Private _Abbreviation As String
	
	''' <summary>
	''' VarChar(20) text.
	''' </summary>
	Private _Entry As String
	
	''' <summary>
	''' Nullable Int stored as given.
	''' </summary>
	Private _Code As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property StateID() As Integer
		Get
			Return Me._StateID
		End Get
		Set
			If (Me._StateID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._StateID = value
				Me.SendPropertyChanged("StateID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Abbreviation", DbType:="VarChar(2)")>  _
	Public Property Abbreviation() As String
		Get
			Return Me._Abbreviation
		End Get
		Set
			If (String.Equals(Me._Abbreviation, value) = false) Then
				Me.SendPropertyChanging
				Me._Abbreviation = value
				Me.SendPropertyChanged("Abbreviation")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Entry", DbType:="VarChar(20)")>  _
	Public Property Entry() As String
		Get
			Return Me._Entry
		End Get
		Set
			If (String.Equals(Me._Entry, value) = false) Then
				Me.SendPropertyChanging
				Me._Entry = value
				Me.SendPropertyChanged("Entry")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Code", DbType:="Int")>  _
	Public Property Code() As System.Nullable(Of Integer)
		Get
			Return Me._Code
		End Get
		Set
			If (Me._Code.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Code = value
				Me.SendPropertyChanged("Code")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a State.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Holidays")>  _
Partial Public Class Holiday
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Holiday.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _HolidayID As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _Name As String
	
	''' <summary>
	''' Month, Day, DayOfWeek and Week are nullable Ints stored as given; this class applies no
	''' range check to them.
	''' </summary>
	Private _Month As System.Nullable(Of Integer)
	
	Private _Day As System.Nullable(Of Integer)
	
	Private _DayOfWeek As System.Nullable(Of Integer)
	
	Private _Week As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HolidayID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property HolidayID() As Integer
		Get
			Return Me._HolidayID
		End Get
		Set
			If (Me._HolidayID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._HolidayID = value
				Me.SendPropertyChanged("HolidayID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Month", DbType:="Int")>  _
	Public Property Month() As System.Nullable(Of Integer)
		Get
			Return Me._Month
		End Get
		Set
			If (Me._Month.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Month = value
				Me.SendPropertyChanged("Month")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Day", DbType:="Int")>  _
	Public Property Day() As System.Nullable(Of Integer)
		Get
			Return Me._Day
		End Get
		Set
			If (Me._Day.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Day = value
				Me.SendPropertyChanged("Day")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DayOfWeek", DbType:="Int")>  _
	Public Property DayOfWeek() As System.Nullable(Of Integer)
		Get
			Return Me._DayOfWeek
		End Get
		Set
			If (Me._DayOfWeek.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DayOfWeek = value
				Me.SendPropertyChanged("DayOfWeek")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Week", DbType:="Int")>  _
	Public Property Week() As System.Nullable(Of Integer)
		Get
			Return Me._Week
		End Get
		Set
			If (Me._Week.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Week = value
				Me.SendPropertyChanged("Week")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Holiday.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ImageTypes")>  _
Partial Public Class ImageType
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ImageType.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Image.ImageTypeID holds numbers of this kind, with no association.
	''' </summary>
	Private _ImageTypeID As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _Name As String
	
	''' <summary>
	''' Backing field for the bracketed [Private] property below.
	''' </summary>
	Private _Private As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ImageTypeID() As Integer
		Get
			Return Me._ImageTypeID
		End Get
		Set
			If (Me._ImageTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ImageTypeID = value
				Me.SendPropertyChanged("ImageTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The property name is bracketed because Private is a VB keyword; the column is still named
	''' Private.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Private", DbType:="Bit")>  _
	Public Property [Private]() As System.Nullable(Of Boolean)
		Get
			Return Me._Private
		End Get
		Set
			If (Me._Private.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Private = value
				' The change notice names the property "Private", without brackets.
				Me.SendPropertyChanged("Private")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an ImageType.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Images")>  _
Partial Public Class Image
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Image.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ImageID As Integer
	
	''' <summary>
	''' DocID is a NOT NULL Integer with no association here, so it is set freely and starts at 0.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' RelativePath and Filename are VarChar(255) strings; nothing here joins them into a path.
	''' </summary>
	Private _RelativePath As String
	
	Private _Filename As String
	
	''' <summary>
	''' Nullable page number: Nothing means none stored.
	''' </summary>
	Private _PageNumber As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable Int with no association in this class.
	''' </summary>
	Private _ImageTypeID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable DateTime stored as given.
	''' </summary>
	Private _LastModified As System.Nullable(Of Date)
	
	''' <summary>
	''' Text column, so the length is not capped by the attribute.
	''' </summary>
	Private _XMPData As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ImageID() As Integer
		Get
			Return Me._ImageID
		End Get
		Set
			If (Me._ImageID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ImageID = value
				Me.SendPropertyChanged("ImageID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelativePath", DbType:="VarChar(255)")>  _
	Public Property RelativePath() As String
		Get
			Return Me._RelativePath
		End Get
		Set
			If (String.Equals(Me._RelativePath, value) = false) Then
				Me.SendPropertyChanging
				Me._RelativePath = value
				Me.SendPropertyChanged("RelativePath")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Filename", DbType:="VarChar(255)")>  _
	Public Property Filename() As String
		Get
			Return Me._Filename
		End Get
		Set
			If (String.Equals(Me._Filename, value) = false) Then
				Me.SendPropertyChanging
				Me._Filename = value
				Me.SendPropertyChanged("Filename")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageNumber", DbType:="Int")>  _
	Public Property PageNumber() As System.Nullable(Of Integer)
		Get
			Return Me._PageNumber
		End Get
		Set
			If (Me._PageNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PageNumber = value
				Me.SendPropertyChanged("PageNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ImageTypeID", DbType:="Int")>  _
	Public Property ImageTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._ImageTypeID
		End Get
		Set
			If (Me._ImageTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ImageTypeID = value
				Me.SendPropertyChanged("ImageTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastModified", DbType:="DateTime")>  _
	Public Property LastModified() As System.Nullable(Of Date)
		Get
			Return Me._LastModified
		End Get
		Set
			If (Me._LastModified.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LastModified = value
				Me.SendPropertyChanged("LastModified")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XMPData", DbType:="Text")>  _
	Public Property XMPData() As String
		Get
			Return Me._XMPData
		End Get
		Set
			If (String.Equals(Me._XMPData, value) = false) Then
				Me.SendPropertyChanging
				Me._XMPData = value
				Me.SendPropertyChanged("XMPData")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an Image.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TRS")>  _
Partial Public Class TRS
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for TRS.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; GovernmentLot.TRSID refers to it.
	''' </summary>
	Private _TRSID As Integer
	
	''' <summary>
	''' Township, TwpFrac, Range, RgeFrac and Section are VarChar(10) text; TwpDir and RgeDir allow
	''' 2 characters.
	''' </summary>
	Private _Township As String
	
	Private _TwpFrac As String
	
	Private _TwpDir As String
	
	Private _Range As String
	
	Private _RgeFrac As String
	
	Private _RgeDir As String
	
	Private _Section As String
	
	''' <summary>
	''' Backing fields for the three read-only columns below; only the database supplies their
	''' values.
	''' </summary>
	Private _Parcel_Township As System.Nullable(Of Integer)
	
	Private _Parcel_Range As System.Nullable(Of Integer)
	
	Private _Parcel_Section As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRSID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property TRSID() As Integer
		Get
			Return Me._TRSID
		End Get
		Set
			If (Me._TRSID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TRSID = value
				Me.SendPropertyChanged("TRSID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Township", DbType:="VarChar(10)")>  _
	Public Property Township() As String
		Get
			Return Me._Township
		End Get
		Set
			If (String.Equals(Me._Township, value) = false) Then
				Me.SendPropertyChanging
				Me._Township = value
				Me.SendPropertyChanged("Township")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TwpFrac", DbType:="VarChar(10)")>  _
	Public Property TwpFrac() As String
		Get
			Return Me._TwpFrac
		End Get
		Set
			If (String.Equals(Me._TwpFrac, value) = false) Then
				Me.SendPropertyChanging
				Me._TwpFrac = value
				Me.SendPropertyChanged("TwpFrac")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TwpDir", DbType:="VarChar(2)")>  _
	Public Property TwpDir() As String
		Get
			Return Me._TwpDir
		End Get
		Set
			If (String.Equals(Me._TwpDir, value) = false) Then
				Me.SendPropertyChanging
				Me._TwpDir = value
				Me.SendPropertyChanged("TwpDir")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Range", DbType:="VarChar(10)")>  _
	Public Property Range() As String
		Get
			Return Me._Range
		End Get
		Set
			If (String.Equals(Me._Range, value) = false) Then
				Me.SendPropertyChanging
				Me._Range = value
				Me.SendPropertyChanged("Range")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RgeFrac", DbType:="VarChar(10)")>  _
	Public Property RgeFrac() As String
		Get
			Return Me._RgeFrac
		End Get
		Set
			If (String.Equals(Me._RgeFrac, value) = false) Then
				Me.SendPropertyChanging
				Me._RgeFrac = value
				Me.SendPropertyChanged("RgeFrac")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RgeDir", DbType:="VarChar(2)")>  _
	Public Property RgeDir() As String
		Get
			Return Me._RgeDir
		End Get
		Set
			If (String.Equals(Me._RgeDir, value) = false) Then
				Me.SendPropertyChanging
				Me._RgeDir = value
				Me.SendPropertyChanged("RgeDir")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Section", DbType:="VarChar(10)")>  _
	Public Property Section() As String
		Get
			Return Me._Section
		End Get
		Set
			If (String.Equals(Me._Section, value) = false) Then
				Me.SendPropertyChanging
				Me._Section = value
				Me.SendPropertyChanged("Section")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsDbGenerated with UpdateCheck.Never: the column is left out of INSERT and UPDATE statements
	''' and of the concurrency check, and the property has no setter, so code can only read what the
	''' database supplied. On a new TRS it reads Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Parcel_Township", DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public ReadOnly Property Parcel_Township() As System.Nullable(Of Integer)
		Get
			Return Me._Parcel_Township
		End Get
	End Property
	
	''' <summary>
	''' Same treatment as Parcel_Township: database supplied, never written, never checked.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Parcel_Range", DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public ReadOnly Property Parcel_Range() As System.Nullable(Of Integer)
		Get
			Return Me._Parcel_Range
		End Get
	End Property
	
	''' <summary>
	''' Same treatment again for the section value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Parcel_Section", DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public ReadOnly Property Parcel_Section() As System.Nullable(Of Integer)
		Get
			Return Me._Parcel_Section
		End Get
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to the settable TRS columns.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.GovernmentLots")>  _
Partial Public Class GovernmentLot
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for GovernmentLot.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ID As Integer
	
	''' <summary>
	''' Key of the parent TRS, guarded by the reference below.
	''' </summary>
	Private _TRSID As Integer
	
	''' <summary>
	''' VarChar(20) text.
	''' </summary>
	Private _Lot As String
	
	''' <summary>
	''' BigInt maps to Long; nullable, so Nothing means no value is stored.
	''' </summary>
	Private _LegalCompare As System.Nullable(Of Long)
	
	''' <summary>
	''' Reference to the TRS, defaulted empty in the constructor.
	''' </summary>
	Private _TRS As EntityRef(Of TRS)
	
	Public Sub New()
		MyBase.New
		Me._TRS = CType(Nothing, EntityRef(Of TRS))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ID() As Integer
		Get
			Return Me._ID
		End Get
		Set
			If (Me._ID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ID = value
				Me.SendPropertyChanged("ID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRSID", DbType:="Int NOT NULL")>  _
	Public Property TRSID() As Integer
		Get
			Return Me._TRSID
		End Get
		Set
			If (Me._TRSID.Equals(value) = false) Then
				' Once a TRS is loaded or assigned, TRSID changes only through the TRS property.
				If Me._TRS.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._TRSID = value
				Me.SendPropertyChanged("TRSID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot", DbType:="VarChar(20)")>  _
	Public Property Lot() As String
		Get
			Return Me._Lot
		End Get
		Set
			If (String.Equals(Me._Lot, value) = false) Then
				Me.SendPropertyChanging
				Me._Lot = value
				Me.SendPropertyChanged("Lot")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalCompare", DbType:="BigInt")>  _
	Public Property LegalCompare() As System.Nullable(Of Long)
		Get
			Return Me._LegalCompare
		End Get
		Set
			If (Me._LegalCompare.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LegalCompare = value
				Me.SendPropertyChanged("LegalCompare")
			End If
		End Set
	End Property
	
	''' <summary>
	''' TRS keeps no collection of lots, so this setter updates only this row.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TRS_GovernmentLot_TRS", Storage:="_TRS", ThisKey:="TRSID", OtherKey:="TRSID", IsForeignKey:=true)>  _
	Public Property TRS() As TRS
		Get
			Return Me._TRS.Entity
		End Get
		Set
			Dim previousValue As TRS = Me._TRS.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._TRS.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._TRS.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the parent's TRSID; 0 for an unsaved TRS until submit.
					Me._TRSID = value.TRSID
				Else
					' A cleared TRS sets TRSID to 0.
					Me._TRSID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("TRS")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a GovernmentLot.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Cities")>  _
Partial Public Class City
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for City.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Legal.CityID refers to it through an association, Subdivision.CityID without
	''' one.
	''' </summary>
	Private _CityID As Integer
	
	''' <summary>
	''' VarChar(100) name.
	''' </summary>
	Private _CityName As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CityID() As Integer
		Get
			Return Me._CityID
		End Get
		Set
			If (Me._CityID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CityID = value
				Me.SendPropertyChanged("CityID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityName", DbType:="VarChar(100)")>  _
	Public Property CityName() As String
		Get
			Return Me._CityName
		End Get
		Set
			If (String.Equals(Me._CityName, value) = false) Then
				Me.SendPropertyChanging
				Me._CityName = value
				Me.SendPropertyChanged("CityName")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a City.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Subdivisions")>  _
Partial Public Class Subdivision
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Subdivision.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; Legal.SubdivisionID refers to it.
	''' </summary>
	Private _SubdivisionID As Integer
	
	''' <summary>
	''' VarChar(100) name.
	''' </summary>
	Private _SubdivisionName As String
	
	''' <summary>
	''' Nullable CityID with no association in this class.
	''' </summary>
	Private _CityID As System.Nullable(Of Integer)
	
	''' <summary>
	''' VarChar(20) text.
	''' </summary>
	Private _SubCode As String
	
	''' <summary>
	''' Nullable Int with no association here.
	''' </summary>
	Private _JurisdictionID As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property SubdivisionID() As Integer
		Get
			Return Me._SubdivisionID
		End Get
		Set
			If (Me._SubdivisionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SubdivisionID = value
				Me.SendPropertyChanged("SubdivisionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionName", DbType:="VarChar(100)")>  _
	Public Property SubdivisionName() As String
		Get
			Return Me._SubdivisionName
		End Get
		Set
			If (String.Equals(Me._SubdivisionName, value) = false) Then
				Me.SendPropertyChanging
				Me._SubdivisionName = value
				Me.SendPropertyChanged("SubdivisionName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", DbType:="Int")>  _
	Public Property CityID() As System.Nullable(Of Integer)
		Get
			Return Me._CityID
		End Get
		Set
			If (Me._CityID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CityID = value
				Me.SendPropertyChanged("CityID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubCode", DbType:="VarChar(20)")>  _
	Public Property SubCode() As String
		Get
			Return Me._SubCode
		End Get
		Set
			If (String.Equals(Me._SubCode, value) = false) Then
				Me.SendPropertyChanging
				Me._SubCode = value
				Me.SendPropertyChanged("SubCode")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JurisdictionID", DbType:="Int")>  _
	Public Property JurisdictionID() As System.Nullable(Of Integer)
		Get
			Return Me._JurisdictionID
		End Get
		Set
			If (Me._JurisdictionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._JurisdictionID = value
				Me.SendPropertyChanged("JurisdictionID")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Subdivision.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SubdivisionAlias")>  _
Partial Public Class SubdivisionAlias
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for SubdivisionAlias.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _AliasID As Integer
	
	''' <summary>
	''' NOT NULL SubdivisionID with no association, so it is set freely and starts at 0.
	''' </summary>
	Private _SubdivisionID As Integer
	
	''' <summary>
	''' VarChar(255) text.
	''' </summary>
	Private _AliasText As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AliasID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property AliasID() As Integer
		Get
			Return Me._AliasID
		End Get
		Set
			If (Me._AliasID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AliasID = value
				Me.SendPropertyChanged("AliasID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", DbType:="Int NOT NULL")>  _
	Public Property SubdivisionID() As Integer
		Get
			Return Me._SubdivisionID
		End Get
		Set
			If (Me._SubdivisionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SubdivisionID = value
				Me.SendPropertyChanged("SubdivisionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AliasText", DbType:="VarChar(255)")>  _
	Public Property AliasText() As String
		Get
			Return Me._AliasText
		End Get
		Set
			If (String.Equals(Me._AliasText, value) = false) Then
				Me.SendPropertyChanging
				Me._AliasText = value
				Me.SendPropertyChanged("AliasText")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a SubdivisionAlias.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Legals")>  _
Partial Public Class Legal
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Legal.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _LegalID As Integer
	
	''' <summary>
	''' DocID is a NOT NULL Integer with no association here.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Nullable keys of City and Subdivision, each guarded by its reference below.
	''' </summary>
	Private _CityID As System.Nullable(Of Integer)
	
	Private _SubdivisionID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Lot and Block allow 50 characters; Twp, Rge and Sec 10.
	''' </summary>
	Private _Lot As String
	
	Private _Block As String
	
	Private _Twp As String
	
	Private _Rge As String
	
	Private _Sec As String
	
	''' <summary>
	''' Nullable Int: Nothing means no value is stored.
	''' </summary>
	Private _AbstractNumber As System.Nullable(Of Integer)
	
	''' <summary>
	''' VarChar(100) text.
	''' </summary>
	Private _SurveyName As String
	
	''' <summary>
	''' Backing field for Legal1, which maps to the column named Legal.
	''' </summary>
	Private _Legal1 As String
	
	''' <summary>
	''' BigInt as a nullable Long.
	''' </summary>
	Private _LegalCompare As System.Nullable(Of Long)
	
	''' <summary>
	''' Custom1, Custom2 and Custom3 are VarChar(100) strings.
	''' </summary>
	Private _Custom1 As String
	
	Private _Custom2 As String
	
	Private _Custom3 As String
	
	''' <summary>
	''' Text column, so its length is not capped by the attribute.
	''' </summary>
	Private _Notes As String
	
	''' <summary>
	''' Sort and Page are nullable Ints stored as given.
	''' </summary>
	Private _Sort As System.Nullable(Of Integer)
	
	Private _Page As System.Nullable(Of Integer)
	
	''' <summary>
	''' A nullable Bit column kept under its column name.
	''' </summary>
	Private _aqk As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Two references, each defaulted empty in the constructor.
	''' </summary>
	Private _City As EntityRef(Of City)
	
	Private _Subdivision As EntityRef(Of Subdivision)
	
	Public Sub New()
		MyBase.New
		Me._City = CType(Nothing, EntityRef(Of City))
		Me._Subdivision = CType(Nothing, EntityRef(Of Subdivision))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property LegalID() As Integer
		Get
			Return Me._LegalID
		End Get
		Set
			If (Me._LegalID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LegalID = value
				Me.SendPropertyChanged("LegalID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CityID", DbType:="Int")>  _
	Public Property CityID() As System.Nullable(Of Integer)
		Get
			Return Me._CityID
		End Get
		Set
			If (Me._CityID.Equals(value) = false) Then
				' Once a City is loaded or assigned, CityID changes only through the City
				' property.
				If Me._City.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._CityID = value
				Me.SendPropertyChanged("CityID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SubdivisionID", DbType:="Int")>  _
	Public Property SubdivisionID() As System.Nullable(Of Integer)
		Get
			Return Me._SubdivisionID
		End Get
		Set
			If (Me._SubdivisionID.Equals(value) = false) Then
				' Same rule for SubdivisionID while a Subdivision is held.
				If Me._Subdivision.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._SubdivisionID = value
				Me.SendPropertyChanged("SubdivisionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot", DbType:="VarChar(50)")>  _
	Public Property Lot() As String
		Get
			Return Me._Lot
		End Get
		Set
			If (String.Equals(Me._Lot, value) = false) Then
				Me.SendPropertyChanging
				Me._Lot = value
				Me.SendPropertyChanged("Lot")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Block", DbType:="VarChar(50)")>  _
	Public Property Block() As String
		Get
			Return Me._Block
		End Get
		Set
			If (String.Equals(Me._Block, value) = false) Then
				Me.SendPropertyChanging
				Me._Block = value
				Me.SendPropertyChanged("Block")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Twp", DbType:="VarChar(10)")>  _
	Public Property Twp() As String
		Get
			Return Me._Twp
		End Get
		Set
			If (String.Equals(Me._Twp, value) = false) Then
				Me.SendPropertyChanging
				Me._Twp = value
				Me.SendPropertyChanged("Twp")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rge", DbType:="VarChar(10)")>  _
	Public Property Rge() As String
		Get
			Return Me._Rge
		End Get
		Set
			If (String.Equals(Me._Rge, value) = false) Then
				Me.SendPropertyChanging
				Me._Rge = value
				Me.SendPropertyChanged("Rge")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sec", DbType:="VarChar(10)")>  _
	Public Property Sec() As String
		Get
			Return Me._Sec
		End Get
		Set
			If (String.Equals(Me._Sec, value) = false) Then
				Me.SendPropertyChanging
				Me._Sec = value
				Me.SendPropertyChanged("Sec")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AbstractNumber", DbType:="Int")>  _
	Public Property AbstractNumber() As System.Nullable(Of Integer)
		Get
			Return Me._AbstractNumber
		End Get
		Set
			If (Me._AbstractNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AbstractNumber = value
				Me.SendPropertyChanged("AbstractNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SurveyName", DbType:="VarChar(100)")>  _
	Public Property SurveyName() As String
		Get
			Return Me._SurveyName
		End Get
		Set
			If (String.Equals(Me._SurveyName, value) = false) Then
				Me.SendPropertyChanging
				Me._SurveyName = value
				Me.SendPropertyChanged("SurveyName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Name:="Legal" maps this property to the Legal column, so queries on Legal1 read and write
	''' that column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="Legal", Storage:="_Legal1", DbType:="Text")>  _
	Public Property Legal1() As String
		Get
			Return Me._Legal1
		End Get
		Set
			If (String.Equals(Me._Legal1, value) = false) Then
				Me.SendPropertyChanging
				Me._Legal1 = value
				' The change notice uses the property name Legal1, not the column name.
				Me.SendPropertyChanged("Legal1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegalCompare", DbType:="BigInt")>  _
	Public Property LegalCompare() As System.Nullable(Of Long)
		Get
			Return Me._LegalCompare
		End Get
		Set
			If (Me._LegalCompare.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LegalCompare = value
				Me.SendPropertyChanged("LegalCompare")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom1", DbType:="VarChar(100)")>  _
	Public Property Custom1() As String
		Get
			Return Me._Custom1
		End Get
		Set
			If (String.Equals(Me._Custom1, value) = false) Then
				Me.SendPropertyChanging
				Me._Custom1 = value
				Me.SendPropertyChanged("Custom1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom2", DbType:="VarChar(100)")>  _
	Public Property Custom2() As String
		Get
			Return Me._Custom2
		End Get
		Set
			If (String.Equals(Me._Custom2, value) = false) Then
				Me.SendPropertyChanging
				Me._Custom2 = value
				Me.SendPropertyChanged("Custom2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Custom3", DbType:="VarChar(100)")>  _
	Public Property Custom3() As String
		Get
			Return Me._Custom3
		End Get
		Set
			If (String.Equals(Me._Custom3, value) = false) Then
				Me.SendPropertyChanging
				Me._Custom3 = value
				Me.SendPropertyChanged("Custom3")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="Text")>  _
	Public Property Notes() As String
		Get
			Return Me._Notes
		End Get
		Set
			If (String.Equals(Me._Notes, value) = false) Then
				Me.SendPropertyChanging
				Me._Notes = value
				Me.SendPropertyChanged("Notes")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort", DbType:="Int")>  _
	Public Property Sort() As System.Nullable(Of Integer)
		Get
			Return Me._Sort
		End Get
		Set
			If (Me._Sort.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Sort = value
				Me.SendPropertyChanged("Sort")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Page", DbType:="Int")>  _
	Public Property Page() As System.Nullable(Of Integer)
		Get
			Return Me._Page
		End Get
		Set
			If (Me._Page.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Page = value
				Me.SendPropertyChanged("Page")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_aqk", DbType:="Bit")>  _
	Public Property aqk() As System.Nullable(Of Boolean)
		Get
			Return Me._aqk
		End Get
		Set
			If (Me._aqk.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._aqk = value
				Me.SendPropertyChanged("aqk")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association to City; City keeps no collection of legals.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="City_Legal_City", Storage:="_City", ThisKey:="CityID", OtherKey:="CityID", IsForeignKey:=true)>  _
	Public Property City() As City
		Get
			Return Me._City.Entity
		End Get
		Set
			Dim previousValue As City = Me._City.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._City.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._City.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the city's CityID.
					Me._CityID = value.CityID
				Else
					' The key is nullable, so clearing City writes NULL rather than 0; a Legal in
					' city 4 given City = Nothing ends with CityID Nothing.
					Me._CityID = Nothing
				End If
				Me.SendPropertyChanged("City")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association to Subdivision.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Subdivision_Legal_Subdivision", Storage:="_Subdivision", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID", IsForeignKey:=true)>  _
	Public Property Subdivision() As Subdivision
		Get
			Return Me._Subdivision.Entity
		End Get
		Set
			Dim previousValue As Subdivision = Me._Subdivision.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Subdivision.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._Subdivision.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the subdivision's SubdivisionID.
					Me._SubdivisionID = value.SubdivisionID
				Else
					' Clearing Subdivision leaves SubdivisionID empty, stored as NULL.
					Me._SubdivisionID = Nothing
				End If
				Me.SendPropertyChanged("Subdivision")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Legal.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Parties")>  _
Partial Public Class Party
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Party.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _PartyID As Integer
	
	''' <summary>
	''' NOT NULL DocID with no association, set freely.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' VarChar(255) name.
	''' </summary>
	Private _PartyName As String
	
	''' <summary>
	''' PartyType and SortOrder are nullable Ints stored as given.
	''' </summary>
	Private _PartyType As System.Nullable(Of Integer)
	
	Private _SortOrder As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property PartyID() As Integer
		Get
			Return Me._PartyID
		End Get
		Set
			If (Me._PartyID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PartyID = value
				Me.SendPropertyChanged("PartyID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyName", DbType:="VarChar(255)")>  _
	Public Property PartyName() As String
		Get
			Return Me._PartyName
		End Get
		Set
			If (String.Equals(Me._PartyName, value) = false) Then
				Me.SendPropertyChanging
				Me._PartyName = value
				Me.SendPropertyChanged("PartyName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartyType", DbType:="Int")>  _
	Public Property PartyType() As System.Nullable(Of Integer)
		Get
			Return Me._PartyType
		End Get
		Set
			If (Me._PartyType.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PartyType = value
				Me.SendPropertyChanged("PartyType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
	Public Property SortOrder() As System.Nullable(Of Integer)
		Get
			Return Me._SortOrder
		End Get
		Set
			If (Me._SortOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SortOrder = value
				Me.SendPropertyChanged("SortOrder")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Party.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RelatedDocs")>  _
Partial Public Class RelatedDoc
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for RelatedDoc.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' The key column is called PrimaryID; it is the row's own identity.
	''' </summary>
	Private _PrimaryID As Integer
	
	''' <summary>
	''' NOT NULL DocID with no association, set freely.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Nullable, so a row can carry a document number, book and page without a RelatedDocID.
	''' </summary>
	Private _RelatedDocID As System.Nullable(Of Integer)
	
	''' <summary>
	''' RelatedDocNumber, RelatedBook, RelatedPage and RelatedVolCert are VarChar(50) text.
	''' </summary>
	Private _RelatedDocNumber As String
	
	Private _RelatedBook As String
	
	Private _RelatedPage As String
	
	Private _RelatedVolCert As String
	
	''' <summary>
	''' PartialRelease, FullRelease and Released are separate nullable flags; nothing in this class
	''' keeps them consistent with one another.
	''' </summary>
	Private _PartialRelease As System.Nullable(Of Boolean)
	
	Private _FullRelease As System.Nullable(Of Boolean)
	
	Private _Released As System.Nullable(Of Boolean)
	
	''' <summary>
	''' SortOrder and RelationID are nullable Ints stored as given.
	''' </summary>
	Private _SortOrder As System.Nullable(Of Integer)
	
	Private _RelationID As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrimaryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property PrimaryID() As Integer
		Get
			Return Me._PrimaryID
		End Get
		Set
			If (Me._PrimaryID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PrimaryID = value
				Me.SendPropertyChanged("PrimaryID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedDocID", DbType:="Int")>  _
	Public Property RelatedDocID() As System.Nullable(Of Integer)
		Get
			Return Me._RelatedDocID
		End Get
		Set
			If (Me._RelatedDocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RelatedDocID = value
				Me.SendPropertyChanged("RelatedDocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedDocNumber", DbType:="VarChar(50)")>  _
	Public Property RelatedDocNumber() As String
		Get
			Return Me._RelatedDocNumber
		End Get
		Set
			If (String.Equals(Me._RelatedDocNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._RelatedDocNumber = value
				Me.SendPropertyChanged("RelatedDocNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedBook", DbType:="VarChar(50)")>  _
	Public Property RelatedBook() As String
		Get
			Return Me._RelatedBook
		End Get
		Set
			If (String.Equals(Me._RelatedBook, value) = false) Then
				Me.SendPropertyChanging
				Me._RelatedBook = value
				Me.SendPropertyChanged("RelatedBook")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedPage", DbType:="VarChar(50)")>  _
	Public Property RelatedPage() As String
		Get
			Return Me._RelatedPage
		End Get
		Set
			If (String.Equals(Me._RelatedPage, value) = false) Then
				Me.SendPropertyChanging
				Me._RelatedPage = value
				Me.SendPropertyChanged("RelatedPage")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelatedVolCert", DbType:="VarChar(50)")>  _
	Public Property RelatedVolCert() As String
		Get
			Return Me._RelatedVolCert
		End Get
		Set
			If (String.Equals(Me._RelatedVolCert, value) = false) Then
				Me.SendPropertyChanging
				Me._RelatedVolCert = value
				Me.SendPropertyChanged("RelatedVolCert")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PartialRelease", DbType:="Bit")>  _
	Public Property PartialRelease() As System.Nullable(Of Boolean)
		Get
			Return Me._PartialRelease
		End Get
		Set
			If (Me._PartialRelease.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PartialRelease = value
				Me.SendPropertyChanged("PartialRelease")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FullRelease", DbType:="Bit")>  _
	Public Property FullRelease() As System.Nullable(Of Boolean)
		Get
			Return Me._FullRelease
		End Get
		Set
			If (Me._FullRelease.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FullRelease = value
				Me.SendPropertyChanged("FullRelease")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Released", DbType:="Bit")>  _
	Public Property Released() As System.Nullable(Of Boolean)
		Get
			Return Me._Released
		End Get
		Set
			If (Me._Released.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Released = value
				Me.SendPropertyChanged("Released")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
	Public Property SortOrder() As System.Nullable(Of Integer)
		Get
			Return Me._SortOrder
		End Get
		Set
			If (Me._SortOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SortOrder = value
				Me.SendPropertyChanged("SortOrder")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RelationID", DbType:="Int")>  _
	Public Property RelationID() As System.Nullable(Of Integer)
		Get
			Return Me._RelationID
		End Get
		Set
			If (Me._RelationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RelationID = value
				Me.SendPropertyChanged("RelationID")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a RelatedDoc.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Collateral")>  _
Partial Public Class Collateral
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Collateral, mapped to the singular table dbo.Collateral.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _CollateralID As Integer
	
	''' <summary>
	''' NOT NULL DocID with no association, set freely.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Nullable Int: Nothing means no year is stored.
	''' </summary>
	Private _Year As System.Nullable(Of Integer)
	
	''' <summary>
	''' Make and VIN are VarChar(50) strings; Notes is uncapped Text.
	''' </summary>
	Private _Make As String
	
	Private _VIN As String
	
	Private _Notes As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CollateralID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CollateralID() As Integer
		Get
			Return Me._CollateralID
		End Get
		Set
			If (Me._CollateralID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CollateralID = value
				Me.SendPropertyChanged("CollateralID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Year", DbType:="Int")>  _
	Public Property Year() As System.Nullable(Of Integer)
		Get
			Return Me._Year
		End Get
		Set
			If (Me._Year.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Year = value
				Me.SendPropertyChanged("Year")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Make", DbType:="VarChar(50)")>  _
	Public Property Make() As String
		Get
			Return Me._Make
		End Get
		Set
			If (String.Equals(Me._Make, value) = false) Then
				Me.SendPropertyChanging
				Me._Make = value
				Me.SendPropertyChanged("Make")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VIN", DbType:="VarChar(50)")>  _
	Public Property VIN() As String
		Get
			Return Me._VIN
		End Get
		Set
			If (String.Equals(Me._VIN, value) = false) Then
				Me.SendPropertyChanging
				Me._VIN = value
				Me.SendPropertyChanged("VIN")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notes", DbType:="Text")>  _
	Public Property Notes() As String
		Get
			Return Me._Notes
		End Get
		Set
			If (String.Equals(Me._Notes, value) = false) Then
				Me.SendPropertyChanging
				Me._Notes = value
				Me.SendPropertyChanged("Notes")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Collateral row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AssessorNumbers")>  _
Partial Public Class AssessorNumber
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AssessorNumber.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _AssessorID As Integer
	
	''' <summary>
	''' NOT NULL DocID with no association, set freely.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Backing field for AssessorNbr, which maps to the AssessorNumber column.
	''' </summary>
	Private _AssessorNbr As String
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _FromReceipt As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AssessorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property AssessorID() As Integer
		Get
			Return Me._AssessorID
		End Get
		Set
			If (Me._AssessorID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AssessorID = value
				Me.SendPropertyChanged("AssessorID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Name:="AssessorNumber" ties this property to that column, so queries on AssessorNbr use it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="AssessorNumber", Storage:="_AssessorNbr", DbType:="VarChar(50)")>  _
	Public Property AssessorNbr() As String
		Get
			Return Me._AssessorNbr
		End Get
		Set
			If (String.Equals(Me._AssessorNbr, value) = false) Then
				Me.SendPropertyChanging
				Me._AssessorNbr = value
				' The change notice uses the property name AssessorNbr.
				Me.SendPropertyChanged("AssessorNbr")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FromReceipt", DbType:="Bit")>  _
	Public Property FromReceipt() As System.Nullable(Of Boolean)
		Get
			Return Me._FromReceipt
		End Get
		Set
			If (Me._FromReceipt.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FromReceipt = value
				Me.SendPropertyChanged("FromReceipt")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an AssessorNumber row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Transactions")>  _
Partial Public Class Transaction
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for Transaction.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _TransactionID As Integer
	
	''' <summary>
	''' ReceiptID, ReceiptItemID, AccountID, FeeItemID and DocumentID are nullable Ints with no
	''' associations, so any of them can be empty.
	''' </summary>
	Private _ReceiptID As System.Nullable(Of Integer)
	
	Private _ReceiptItemID As System.Nullable(Of Integer)
	
	Private _AccountID As System.Nullable(Of Integer)
	
	Private _FeeItemID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable Money as Decimal, held exactly; e.g. -25.50 keeps its cents and sign.
	''' </summary>
	Private _Amount As System.Nullable(Of Decimal)
	
	Private _DocumentID As System.Nullable(Of Integer)
	
	''' <summary>
	''' TransactionType allows 20 characters, PaymentType 50 and PaymentReference 100.
	''' </summary>
	Private _TransactionType As String
	
	Private _PaymentType As String
	
	Private _PaymentReference As String
	
	''' <summary>
	''' RefTransID and POAReceiptID are nullable Ints with no associations.
	''' </summary>
	Private _RefTransID As System.Nullable(Of Integer)
	
	Private _POAReceiptID As System.Nullable(Of Integer)
	
	''' <summary>
	''' ReceiptVoid and Void are separate nullable flags.
	''' </summary>
	Private _ReceiptVoid As System.Nullable(Of Boolean)
	
	Private _Void As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Nullable DateTime with no value filled in by this class.
	''' </summary>
	Private _CreatedDateStamp As System.Nullable(Of Date)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property TransactionID() As Integer
		Get
			Return Me._TransactionID
		End Get
		Set
			If (Me._TransactionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TransactionID = value
				Me.SendPropertyChanged("TransactionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int")>  _
	Public Property ReceiptID() As System.Nullable(Of Integer)
		Get
			Return Me._ReceiptID
		End Get
		Set
			If (Me._ReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptID = value
				Me.SendPropertyChanged("ReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", DbType:="Int")>  _
	Public Property ReceiptItemID() As System.Nullable(Of Integer)
		Get
			Return Me._ReceiptItemID
		End Get
		Set
			If (Me._ReceiptItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptItemID = value
				Me.SendPropertyChanged("ReceiptItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AccountID", DbType:="Int")>  _
	Public Property AccountID() As System.Nullable(Of Integer)
		Get
			Return Me._AccountID
		End Get
		Set
			If (Me._AccountID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AccountID = value
				Me.SendPropertyChanged("AccountID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeItemID", DbType:="Int")>  _
	Public Property FeeItemID() As System.Nullable(Of Integer)
		Get
			Return Me._FeeItemID
		End Get
		Set
			If (Me._FeeItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FeeItemID = value
				Me.SendPropertyChanged("FeeItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Amount", DbType:="Money")>  _
	Public Property Amount() As System.Nullable(Of Decimal)
		Get
			Return Me._Amount
		End Get
		Set
			' Nullable Equals on Decimal: 10.00 to 10.00 is no change, 10.00 to Nothing is one.
			If (Me._Amount.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Amount = value
				Me.SendPropertyChanged("Amount")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentID", DbType:="Int")>  _
	Public Property DocumentID() As System.Nullable(Of Integer)
		Get
			Return Me._DocumentID
		End Get
		Set
			If (Me._DocumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocumentID = value
				Me.SendPropertyChanged("DocumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionType", DbType:="VarChar(20)")>  _
	Public Property TransactionType() As String
		Get
			Return Me._TransactionType
		End Get
		Set
			If (String.Equals(Me._TransactionType, value) = false) Then
				Me.SendPropertyChanging
				Me._TransactionType = value
				Me.SendPropertyChanged("TransactionType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentType", DbType:="VarChar(50)")>  _
	Public Property PaymentType() As String
		Get
			Return Me._PaymentType
		End Get
		Set
			If (String.Equals(Me._PaymentType, value) = false) Then
				Me.SendPropertyChanging
				Me._PaymentType = value
				Me.SendPropertyChanged("PaymentType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaymentReference", DbType:="VarChar(100)")>  _
	Public Property PaymentReference() As String
		Get
			Return Me._PaymentReference
		End Get
		Set
			If (String.Equals(Me._PaymentReference, value) = false) Then
				Me.SendPropertyChanging
				Me._PaymentReference = value
				Me.SendPropertyChanged("PaymentReference")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefTransID", DbType:="Int")>  _
	Public Property RefTransID() As System.Nullable(Of Integer)
		Get
			Return Me._RefTransID
		End Get
		Set
			If (Me._RefTransID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RefTransID = value
				Me.SendPropertyChanged("RefTransID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_POAReceiptID", DbType:="Int")>  _
	Public Property POAReceiptID() As System.Nullable(Of Integer)
		Get
			Return Me._POAReceiptID
		End Get
		Set
			If (Me._POAReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._POAReceiptID = value
				Me.SendPropertyChanged("POAReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptVoid", DbType:="Bit")>  _
	Public Property ReceiptVoid() As System.Nullable(Of Boolean)
		Get
			Return Me._ReceiptVoid
		End Get
		Set
			If (Me._ReceiptVoid.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptVoid = value
				Me.SendPropertyChanged("ReceiptVoid")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Void", DbType:="Bit")>  _
	Public Property Void() As System.Nullable(Of Boolean)
		Get
			Return Me._Void
		End Get
		Set
			If (Me._Void.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Void = value
				Me.SendPropertyChanged("Void")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedDateStamp", DbType:="DateTime")>  _
	Public Property CreatedDateStamp() As System.Nullable(Of Date)
		Get
			Return Me._CreatedDateStamp
		End Get
		Set
			If (Me._CreatedDateStamp.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CreatedDateStamp = value
				Me.SendPropertyChanged("CreatedDateStamp")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a Transaction.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Receipts")>  _
Partial Public Class ReceiptRecord
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ReceiptRecord.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ReceiptID As Integer
	
	''' <summary>
	''' VarChar(50) text, separate from the identity key.
	''' </summary>
	Private _ReceiptNumber As String
	
	''' <summary>
	''' Nullable DateTime stored as given.
	''' </summary>
	Private _ReceiptDateTime As System.Nullable(Of Date)
	
	''' <summary>
	''' Nullable CustomerID with no association; the customer and return address fields below are
	''' stored on the receipt row itself.
	''' </summary>
	Private _CustomerID As System.Nullable(Of Integer)
	
	''' <summary>
	''' CustomerName, CustomerAdd1 and CustomerAdd2 allow 100 characters; CustomerCity 50;
	''' CustomerState and CustomerZip 20.
	''' </summary>
	Private _CustomerName As String
	
	Private _CustomerAdd1 As String
	
	Private _CustomerAdd2 As String
	
	Private _CustomerCity As String
	
	Private _CustomerState As String
	
	Private _CustomerZip As String
	
	''' <summary>
	''' The Return address fields follow the same lengths as the customer ones.
	''' </summary>
	Private _ReturnName As String
	
	Private _ReturnAdd1 As String
	
	Private _ReturnAdd2 As String
	
	Private _ReturnCity As String
	
	Private _ReturnState As String
	
	Private _ReturnZip As String
	
	''' <summary>
	''' UserID and CashDrawerID are nullable Ints with no associations.
	''' </summary>
	Private _UserID As System.Nullable(Of Integer)
	
	Private _CashDrawerID As System.Nullable(Of Integer)
	
	''' <summary>
	''' VarChar(20) text.
	''' </summary>
	Private _Type As String
	
	''' <summary>
	''' Text column, so its length is not capped by the attribute.
	''' </summary>
	Private _Memo As String
	
	''' <summary>
	''' Changed, Void, Printed and eRecorded are nullable flags, each True, False or Nothing.
	''' </summary>
	Private _Changed As System.Nullable(Of Boolean)
	
	Private _Void As System.Nullable(Of Boolean)
	
	Private _Printed As System.Nullable(Of Boolean)
	
	Private _eRecorded As System.Nullable(Of Boolean)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ReceiptID() As Integer
		Get
			Return Me._ReceiptID
		End Get
		Set
			If (Me._ReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptID = value
				Me.SendPropertyChanged("ReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptNumber", DbType:="VarChar(50)")>  _
	Public Property ReceiptNumber() As String
		Get
			Return Me._ReceiptNumber
		End Get
		Set
			If (String.Equals(Me._ReceiptNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptNumber = value
				Me.SendPropertyChanged("ReceiptNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptDateTime", DbType:="DateTime")>  _
	Public Property ReceiptDateTime() As System.Nullable(Of Date)
		Get
			Return Me._ReceiptDateTime
		End Get
		Set
			If (Me._ReceiptDateTime.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptDateTime = value
				Me.SendPropertyChanged("ReceiptDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="Int")>  _
	Public Property CustomerID() As System.Nullable(Of Integer)
		Get
			Return Me._CustomerID
		End Get
		Set
			If (Me._CustomerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerID = value
				Me.SendPropertyChanged("CustomerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerName", DbType:="VarChar(100)")>  _
	Public Property CustomerName() As String
		Get
			Return Me._CustomerName
		End Get
		Set
			If (String.Equals(Me._CustomerName, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerName = value
				Me.SendPropertyChanged("CustomerName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerAdd1", DbType:="VarChar(100)")>  _
	Public Property CustomerAdd1() As String
		Get
			Return Me._CustomerAdd1
		End Get
		Set
			If (String.Equals(Me._CustomerAdd1, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerAdd1 = value
				Me.SendPropertyChanged("CustomerAdd1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerAdd2", DbType:="VarChar(100)")>  _
	Public Property CustomerAdd2() As String
		Get
			Return Me._CustomerAdd2
		End Get
		Set
			If (String.Equals(Me._CustomerAdd2, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerAdd2 = value
				Me.SendPropertyChanged("CustomerAdd2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerCity", DbType:="VarChar(50)")>  _
	Public Property CustomerCity() As String
		Get
			Return Me._CustomerCity
		End Get
		Set
			If (String.Equals(Me._CustomerCity, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerCity = value
				Me.SendPropertyChanged("CustomerCity")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerState", DbType:="VarChar(20)")>  _
	Public Property CustomerState() As String
		Get
			Return Me._CustomerState
		End Get
		Set
			If (String.Equals(Me._CustomerState, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerState = value
				Me.SendPropertyChanged("CustomerState")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerZip", DbType:="VarChar(20)")>  _
	Public Property CustomerZip() As String
		Get
			Return Me._CustomerZip
		End Get
		Set
			If (String.Equals(Me._CustomerZip, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomerZip = value
				Me.SendPropertyChanged("CustomerZip")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnName", DbType:="VarChar(100)")>  _
	Public Property ReturnName() As String
		Get
			Return Me._ReturnName
		End Get
		Set
			If (String.Equals(Me._ReturnName, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnName = value
				Me.SendPropertyChanged("ReturnName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd1", DbType:="VarChar(100)")>  _
	Public Property ReturnAdd1() As String
		Get
			Return Me._ReturnAdd1
		End Get
		Set
			If (String.Equals(Me._ReturnAdd1, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnAdd1 = value
				Me.SendPropertyChanged("ReturnAdd1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnAdd2", DbType:="VarChar(100)")>  _
	Public Property ReturnAdd2() As String
		Get
			Return Me._ReturnAdd2
		End Get
		Set
			If (String.Equals(Me._ReturnAdd2, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnAdd2 = value
				Me.SendPropertyChanged("ReturnAdd2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnCity", DbType:="VarChar(50)")>  _
	Public Property ReturnCity() As String
		Get
			Return Me._ReturnCity
		End Get
		Set
			If (String.Equals(Me._ReturnCity, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnCity = value
				Me.SendPropertyChanged("ReturnCity")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnState", DbType:="VarChar(20)")>  _
	Public Property ReturnState() As String
		Get
			Return Me._ReturnState
		End Get
		Set
			If (String.Equals(Me._ReturnState, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnState = value
				Me.SendPropertyChanged("ReturnState")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReturnZip", DbType:="VarChar(20)")>  _
	Public Property ReturnZip() As String
		Get
			Return Me._ReturnZip
		End Get
		Set
			If (String.Equals(Me._ReturnZip, value) = false) Then
				Me.SendPropertyChanging
				Me._ReturnZip = value
				Me.SendPropertyChanged("ReturnZip")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
	Public Property UserID() As System.Nullable(Of Integer)
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CashDrawerID", DbType:="Int")>  _
	Public Property CashDrawerID() As System.Nullable(Of Integer)
		Get
			Return Me._CashDrawerID
		End Get
		Set
			If (Me._CashDrawerID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CashDrawerID = value
				Me.SendPropertyChanged("CashDrawerID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="VarChar(20)")>  _
	Public Property Type() As String
		Get
			Return Me._Type
		End Get
		Set
			If (String.Equals(Me._Type, value) = false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Memo", DbType:="Text")>  _
	Public Property Memo() As String
		Get
			Return Me._Memo
		End Get
		Set
			If (String.Equals(Me._Memo, value) = false) Then
				Me.SendPropertyChanging
				Me._Memo = value
				Me.SendPropertyChanged("Memo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Changed", DbType:="Bit")>  _
	Public Property Changed() As System.Nullable(Of Boolean)
		Get
			Return Me._Changed
		End Get
		Set
			If (Me._Changed.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Changed = value
				Me.SendPropertyChanged("Changed")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Void", DbType:="Bit")>  _
	Public Property Void() As System.Nullable(Of Boolean)
		Get
			Return Me._Void
		End Get
		Set
			If (Me._Void.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Void = value
				Me.SendPropertyChanged("Void")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Printed", DbType:="Bit")>  _
	Public Property Printed() As System.Nullable(Of Boolean)
		Get
			Return Me._Printed
		End Get
		Set
			If (Me._Printed.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Printed = value
				Me.SendPropertyChanged("Printed")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_eRecorded", DbType:="Bit")>  _
	Public Property eRecorded() As System.Nullable(Of Boolean)
		Get
			Return Me._eRecorded
		End Get
		Set
			If (Me._eRecorded.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._eRecorded = value
				Me.SendPropertyChanged("eRecorded")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a ReceiptRecord.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReceiptItems")>  _
Partial Public Class ReceiptItemRecord
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ReceiptItemRecord.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; ReceiptInput.ReceiptItemID refers to it.
	''' </summary>
	Private _ReceiptItemID As Integer
	
	''' <summary>
	''' NOT NULL ReceiptID with no association, set freely.
	''' </summary>
	Private _ReceiptID As Integer
	
	''' <summary>
	''' VarChar(100) text.
	''' </summary>
	Private _Description As String
	
	''' <summary>
	''' DocID, InstrumentID and DepartmentID are nullable Ints with no associations.
	''' </summary>
	Private _DocID As System.Nullable(Of Integer)
	
	Private _InstrumentID As System.Nullable(Of Integer)
	
	Private _SortOrder As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable Money as Decimal, held exactly.
	''' </summary>
	Private _ChargeTotal As System.Nullable(Of Decimal)
	
	Private _DepartmentID As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key; a ReceiptInput pointing at an unsaved item gets the real key when
	''' both are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ReceiptItemID() As Integer
		Get
			Return Me._ReceiptItemID
		End Get
		Set
			If (Me._ReceiptItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptItemID = value
				Me.SendPropertyChanged("ReceiptItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptID", DbType:="Int NOT NULL")>  _
	Public Property ReceiptID() As Integer
		Get
			Return Me._ReceiptID
		End Get
		Set
			If (Me._ReceiptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptID = value
				Me.SendPropertyChanged("ReceiptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(100)")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int")>  _
	Public Property DocID() As System.Nullable(Of Integer)
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InstrumentID", DbType:="Int")>  _
	Public Property InstrumentID() As System.Nullable(Of Integer)
		Get
			Return Me._InstrumentID
		End Get
		Set
			If (Me._InstrumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._InstrumentID = value
				Me.SendPropertyChanged("InstrumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
	Public Property SortOrder() As System.Nullable(Of Integer)
		Get
			Return Me._SortOrder
		End Get
		Set
			If (Me._SortOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SortOrder = value
				Me.SendPropertyChanged("SortOrder")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChargeTotal", DbType:="Money")>  _
	Public Property ChargeTotal() As System.Nullable(Of Decimal)
		Get
			Return Me._ChargeTotal
		End Get
		Set
			If (Me._ChargeTotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ChargeTotal = value
				Me.SendPropertyChanged("ChargeTotal")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DepartmentID", DbType:="Int")>  _
	Public Property DepartmentID() As System.Nullable(Of Integer)
		Get
			Return Me._DepartmentID
		End Get
		Set
			If (Me._DepartmentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DepartmentID = value
				Me.SendPropertyChanged("DepartmentID")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a ReceiptItemRecord.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReceiptInputs")>  _
Partial Public Class ReceiptInput
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ReceiptInput.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ReceiptInputID As Integer
	
	''' <summary>
	''' Key of the ReceiptItemRecord, guarded by the reference below.
	''' </summary>
	Private _ReceiptItemID As Integer
	
	''' <summary>
	''' NOT NULL FeeInputID with no association, set freely.
	''' </summary>
	Private _FeeInputID As Integer
	
	''' <summary>
	''' VarChar(255) text held for the input.
	''' </summary>
	Private _Value As String
	
	''' <summary>
	''' Reference to the receipt item, defaulted empty in the constructor.
	''' </summary>
	Private _ReceiptItem As EntityRef(Of ReceiptItemRecord)
	
	Public Sub New()
		MyBase.New
		Me._ReceiptItem = CType(Nothing, EntityRef(Of ReceiptItemRecord))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptInputID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ReceiptInputID() As Integer
		Get
			Return Me._ReceiptInputID
		End Get
		Set
			If (Me._ReceiptInputID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceiptInputID = value
				Me.SendPropertyChanged("ReceiptInputID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReceiptItemID", DbType:="Int NOT NULL")>  _
	Public Property ReceiptItemID() As Integer
		Get
			Return Me._ReceiptItemID
		End Get
		Set
			If (Me._ReceiptItemID.Equals(value) = false) Then
				' Once a receipt item is loaded or assigned, ReceiptItemID changes only through
				' the ReceiptItem property.
				If Me._ReceiptItem.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._ReceiptItemID = value
				Me.SendPropertyChanged("ReceiptItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeInputID", DbType:="Int NOT NULL")>  _
	Public Property FeeInputID() As Integer
		Get
			Return Me._FeeInputID
		End Get
		Set
			If (Me._FeeInputID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FeeInputID = value
				Me.SendPropertyChanged("FeeInputID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Value", DbType:="VarChar(255)")>  _
	Public Property Value() As String
		Get
			Return Me._Value
		End Get
		Set
			' Inside this setter, value is the incoming argument; Me._Value is the stored field.
			If (String.Equals(Me._Value, value) = false) Then
				Me.SendPropertyChanging
				Me._Value = value
				Me.SendPropertyChanged("Value")
			End If
		End Set
	End Property
	
	''' <summary>
	''' ReceiptItemRecord keeps no collection of inputs, so only this row is updated.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReceiptItemRecord_ReceiptInput_ReceiptItem", Storage:="_ReceiptItem", ThisKey:="ReceiptItemID", OtherKey:="ReceiptItemID", IsForeignKey:=true)>  _
	Public Property ReceiptItem() As ReceiptItemRecord
		Get
			Return Me._ReceiptItem.Entity
		End Get
		Set
			Dim previousValue As ReceiptItemRecord = Me._ReceiptItem.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._ReceiptItem.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._ReceiptItem.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the item's ReceiptItemID.
					Me._ReceiptItemID = value.ReceiptItemID
				Else
					' A cleared item sets ReceiptItemID to 0.
					Me._ReceiptItemID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("ReceiptItem")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a ReceiptInput.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.FeeInputs")>  _
Partial Public Class FeeInput
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for FeeInput.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; ReceiptInput.FeeInputID holds numbers of this kind.
	''' </summary>
	Private _FeeInputID As Integer
	
	''' <summary>
	''' Name allows 100 characters, Type 10, Code, InternalType and LookupGroup 50.
	''' </summary>
	Private _Name As String
	
	Private _Type As String
	
	Private _Code As String
	
	Private _InternalType As String
	
	''' <summary>
	''' MaxLength, SortOrder and CustomFieldID are nullable Ints stored as given.
	''' </summary>
	Private _MaxLength As System.Nullable(Of Integer)
	
	Private _SortOrder As System.Nullable(Of Integer)
	
	Private _CustomFieldID As System.Nullable(Of Integer)
	
	Private _LookupGroup As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FeeInputID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property FeeInputID() As Integer
		Get
			Return Me._FeeInputID
		End Get
		Set
			If (Me._FeeInputID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FeeInputID = value
				Me.SendPropertyChanged("FeeInputID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="VarChar(10)")>  _
	Public Property Type() As String
		Get
			Return Me._Type
		End Get
		Set
			If (String.Equals(Me._Type, value) = false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Code", DbType:="VarChar(50)")>  _
	Public Property Code() As String
		Get
			Return Me._Code
		End Get
		Set
			If (String.Equals(Me._Code, value) = false) Then
				Me.SendPropertyChanging
				Me._Code = value
				Me.SendPropertyChanged("Code")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InternalType", DbType:="VarChar(50)")>  _
	Public Property InternalType() As String
		Get
			Return Me._InternalType
		End Get
		Set
			If (String.Equals(Me._InternalType, value) = false) Then
				Me.SendPropertyChanging
				Me._InternalType = value
				Me.SendPropertyChanged("InternalType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MaxLength", DbType:="Int")>  _
	Public Property MaxLength() As System.Nullable(Of Integer)
		Get
			Return Me._MaxLength
		End Get
		Set
			If (Me._MaxLength.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._MaxLength = value
				Me.SendPropertyChanged("MaxLength")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SortOrder", DbType:="Int")>  _
	Public Property SortOrder() As System.Nullable(Of Integer)
		Get
			Return Me._SortOrder
		End Get
		Set
			If (Me._SortOrder.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SortOrder = value
				Me.SendPropertyChanged("SortOrder")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomFieldID", DbType:="Int")>  _
	Public Property CustomFieldID() As System.Nullable(Of Integer)
		Get
			Return Me._CustomFieldID
		End Get
		Set
			If (Me._CustomFieldID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CustomFieldID = value
				Me.SendPropertyChanged("CustomFieldID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LookupGroup", DbType:="VarChar(50)")>  _
	Public Property LookupGroup() As String
		Get
			Return Me._LookupGroup
		End Get
		Set
			If (String.Equals(Me._LookupGroup, value) = false) Then
				Me.SendPropertyChanging
				Me._LookupGroup = value
				Me.SendPropertyChanged("LookupGroup")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a mapped FeeInput column; the unmapped Value property at the
	''' end of the file does not call it.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Options")>  _
Partial Public Class [Option]
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for [Option].
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _OptionID As Integer
	
	''' <summary>
	''' OptionKey allows 100 characters; OptionValue is uncapped Text.
	''' </summary>
	Private _OptionKey As String
	
	Private _OptionValue As String
	
	''' <summary>
	''' UserID and DeptID are nullable with no associations, so an option row can name a user, a
	''' department, both or neither.
	''' </summary>
	Private _UserID As System.Nullable(Of Integer)
	
	Private _DeptID As System.Nullable(Of Integer)
	
	''' <summary>
	''' VarChar(100) text.
	''' </summary>
	Private _Workstation As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property OptionID() As Integer
		Get
			Return Me._OptionID
		End Get
		Set
			If (Me._OptionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._OptionID = value
				Me.SendPropertyChanged("OptionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionKey", DbType:="VarChar(100)")>  _
	Public Property OptionKey() As String
		Get
			Return Me._OptionKey
		End Get
		Set
			If (String.Equals(Me._OptionKey, value) = false) Then
				Me.SendPropertyChanging
				Me._OptionKey = value
				Me.SendPropertyChanged("OptionKey")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OptionValue", DbType:="Text")>  _
	Public Property OptionValue() As String
		Get
			Return Me._OptionValue
		End Get
		Set
			If (String.Equals(Me._OptionValue, value) = false) Then
				Me.SendPropertyChanging
				Me._OptionValue = value
				Me.SendPropertyChanged("OptionValue")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserID", DbType:="Int")>  _
	Public Property UserID() As System.Nullable(Of Integer)
		Get
			Return Me._UserID
		End Get
		Set
			If (Me._UserID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UserID = value
				Me.SendPropertyChanged("UserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DeptID", DbType:="Int")>  _
	Public Property DeptID() As System.Nullable(Of Integer)
		Get
			Return Me._DeptID
		End Get
		Set
			If (Me._DeptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DeptID = value
				Me.SendPropertyChanged("DeptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Workstation", DbType:="VarChar(100)")>  _
	Public Property Workstation() As String
		Get
			Return Me._Workstation
		End Get
		Set
			If (String.Equals(Me._Workstation, value) = false) Then
				Me.SendPropertyChanging
				Me._Workstation = value
				Me.SendPropertyChanged("Workstation")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an option row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReportDefinitions")>  _
Partial Public Class ReportDefinition
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ReportDefinition.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; ReportSubDefinition rows refer to it.
	''' </summary>
	Private _ReportDefinitionID As Integer
	
	''' <summary>
	''' Name allows 100 characters and Description 255.
	''' </summary>
	Private _Name As String
	
	Private _Description As String
	
	''' <summary>
	''' ReportType is a NOT NULL Integer, so a new definition starts with 0.
	''' </summary>
	Private _ReportType As Integer
	
	''' <summary>
	''' Text column, so its length is not capped by the attribute.
	''' </summary>
	Private _LayoutData As String
	
	''' <summary>
	''' Child sub-definitions, held in a set built once in the constructor.
	''' </summary>
	Private _ReportSubDefinitions As EntitySet(Of ReportSubDefinition)
	
	Public Sub New()
		MyBase.New
		' The callbacks run as sub-definitions are added or removed; here they only announce the
		' parent's change.
		Me._ReportSubDefinitions = New EntitySet(Of ReportSubDefinition)(AddressOf Me.attach_ReportSubDefinitions, AddressOf Me.detach_ReportSubDefinitions)
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportDefinitionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ReportDefinitionID() As Integer
		Get
			Return Me._ReportDefinitionID
		End Get
		Set
			If (Me._ReportDefinitionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReportDefinitionID = value
				Me.SendPropertyChanged("ReportDefinitionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(255)")>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportType", DbType:="Int NOT NULL")>  _
	Public Property ReportType() As Integer
		Get
			Return Me._ReportType
		End Get
		Set
			If (Me._ReportType.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReportType = value
				Me.SendPropertyChanged("ReportType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LayoutData", DbType:="Text")>  _
	Public Property LayoutData() As String
		Get
			Return Me._LayoutData
		End Get
		Set
			If (String.Equals(Me._LayoutData, value) = false) Then
				Me.SendPropertyChanging
				Me._LayoutData = value
				Me.SendPropertyChanged("LayoutData")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Children are ReportSubDefinition rows whose ReportDefinitionID equals this key; this side
	''' holds no key of theirs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportDefinition_ReportSubDefinition_ReportSubDefinitions", Storage:="_ReportSubDefinitions", ThisKey:="ReportDefinitionID", OtherKey:="ReportDefinitionID")>  _
	Public Property ReportSubDefinitions() As EntitySet(Of ReportSubDefinition)
		Get
			' Returns the same set object each time; for a tracked definition it is loaded on
			' first use.
			Return Me._ReportSubDefinitions
		End Get
		Set
			' Replaces the contents of the existing set, so the callbacks stay wired.
			Me._ReportSubDefinitions.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' ReportSubDefinition has no reference back to its parent, so adding one here sets nothing on
	''' the child; its ReportDefinitionID holds whatever the caller assigned.
	''' </summary>
	Private Sub attach_ReportSubDefinitions(ByVal entity As ReportSubDefinition)
		Me.SendPropertyChanging
	End Sub
	
	''' <summary>
	''' Removal likewise leaves the child's ReportDefinitionID as it was.
	''' </summary>
	Private Sub detach_ReportSubDefinitions(ByVal entity As ReportSubDefinition)
		Me.SendPropertyChanging
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ReportSubDefinitions")>  _
Partial Public Class ReportSubDefinition
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for ReportSubDefinition.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ReportSubDefinitionID As Integer
	
	''' <summary>
	''' NOT NULL key of the parent definition, with no reference here and no guard.
	''' </summary>
	Private _ReportDefinitionID As Integer
	
	''' <summary>
	''' Name allows 100 characters; LayoutData is uncapped Text.
	''' </summary>
	Private _Name As String
	
	Private _LayoutData As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportSubDefinitionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ReportSubDefinitionID() As Integer
		Get
			Return Me._ReportSubDefinitionID
		End Get
		Set
			If (Me._ReportSubDefinitionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReportSubDefinitionID = value
				Me.SendPropertyChanged("ReportSubDefinitionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportDefinitionID", DbType:="Int NOT NULL")>  _
	Public Property ReportDefinitionID() As Integer
		Get
			Return Me._ReportDefinitionID
		End Get
		Set
			If (Me._ReportDefinitionID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReportDefinitionID = value
				Me.SendPropertyChanged("ReportDefinitionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(100)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LayoutData", DbType:="Text")>  _
	Public Property LayoutData() As String
		Get
			Return Me._LayoutData
		End Get
		Set
			If (String.Equals(Me._LayoutData, value) = false) Then
				Me.SendPropertyChanging
				Me._LayoutData = value
				Me.SendPropertyChanged("LayoutData")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a ReportSubDefinition.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AutoIndexPromptTypes")>  _
Partial Public Class AutoIndexPromptType
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AutoIndexPromptType.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; AutoIndexPrompt.PromptTypeID refers to it.
	''' </summary>
	Private _PromptTypeID As Integer
	
	''' <summary>
	''' VarChar(50) name.
	''' </summary>
	Private _Name As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property PromptTypeID() As Integer
		Get
			Return Me._PromptTypeID
		End Get
		Set
			If (Me._PromptTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PromptTypeID = value
				Me.SendPropertyChanged("PromptTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50)")>  _
	Public Property Name() As String
		Get
			Return Me._Name
		End Get
		Set
			If (String.Equals(Me._Name, value) = false) Then
				Me.SendPropertyChanging
				Me._Name = value
				Me.SendPropertyChanged("Name")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an AutoIndexPromptType.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AutoIndexFields")>  _
Partial Public Class AutoIndexField
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AutoIndexField.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; AutoIndexFieldEntry.AutoIndexFieldID refers to it.
	''' </summary>
	Private _AutoIndexFieldID As Integer
	
	''' <summary>
	''' FieldName and BoundControlName are VarChar(100) text.
	''' </summary>
	Private _FieldName As String
	
	Private _BoundControlName As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoIndexFieldID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property AutoIndexFieldID() As Integer
		Get
			Return Me._AutoIndexFieldID
		End Get
		Set
			If (Me._AutoIndexFieldID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AutoIndexFieldID = value
				Me.SendPropertyChanged("AutoIndexFieldID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldName", DbType:="VarChar(100)")>  _
	Public Property FieldName() As String
		Get
			Return Me._FieldName
		End Get
		Set
			If (String.Equals(Me._FieldName, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldName = value
				Me.SendPropertyChanged("FieldName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BoundControlName", DbType:="VarChar(100)")>  _
	Public Property BoundControlName() As String
		Get
			Return Me._BoundControlName
		End Get
		Set
			If (String.Equals(Me._BoundControlName, value) = false) Then
				Me.SendPropertyChanging
				Me._BoundControlName = value
				Me.SendPropertyChanged("BoundControlName")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an AutoIndexField.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AutoIndexFieldEntries")>  _
Partial Public Class AutoIndexFieldEntry
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AutoIndexFieldEntry.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key; child entries, prompts and locations all refer to it as FieldEntryID or
	''' ParentFieldEntryID.
	''' </summary>
	Private _FieldEntryID As Integer
	
	''' <summary>
	''' DocumentID and ItemID are NOT NULL Integers with no associations, both starting at 0.
	''' </summary>
	Private _DocumentID As Integer
	
	''' <summary>
	''' FieldName allows 100 characters and FieldValue 255.
	''' </summary>
	Private _FieldName As String
	
	Private _ItemID As Integer
	
	Private _FieldValue As String
	
	''' <summary>
	''' Nullable key of the AutoIndexField, guarded by its reference.
	''' </summary>
	Private _AutoIndexFieldID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable key of a parent entry in this same table; Nothing for an entry with no parent.
	''' </summary>
	Private _ParentFieldEntryID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Reference to the AutoIndexField, defaulted empty in the constructor.
	''' </summary>
	Private _AutoIndexField As EntityRef(Of AutoIndexField)
	
	''' <summary>
	''' Reference to the parent entry, also of type AutoIndexFieldEntry.
	''' </summary>
	Private _FieldEntry As EntityRef(Of AutoIndexFieldEntry)
	
	''' <summary>
	''' Child prompts; their attach callback keeps each prompt's back-reference in step.
	''' </summary>
	Private _AutoIndexPrompts As EntitySet(Of AutoIndexPrompt)
	
	''' <summary>
	''' Child locations; AutoIndexEntryLocation has no back-reference, so its callbacks only
	''' announce the change.
	''' </summary>
	Private _AutoIndexEntryLocations As EntitySet(Of AutoIndexEntryLocation)
	
	Public Sub New()
		MyBase.New
		' Both sets are built once here with their callbacks and never replaced.
		Me._AutoIndexPrompts = New EntitySet(Of AutoIndexPrompt)(AddressOf Me.attach_AutoIndexPrompts, AddressOf Me.detach_AutoIndexPrompts)
		Me._AutoIndexEntryLocations = New EntitySet(Of AutoIndexEntryLocation)(AddressOf Me.attach_AutoIndexEntryLocations, AddressOf Me.detach_AutoIndexEntryLocations)
		Me._AutoIndexField = CType(Nothing, EntityRef(Of AutoIndexField))
		Me._FieldEntry = CType(Nothing, EntityRef(Of AutoIndexFieldEntry))
	End Sub
	
	''' <summary>
	''' Database-generated key; an unsaved entry has 0 here, and children pointing at it get the
	''' real key on submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldEntryID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property FieldEntryID() As Integer
		Get
			Return Me._FieldEntryID
		End Get
		Set
			If (Me._FieldEntryID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FieldEntryID = value
				Me.SendPropertyChanged("FieldEntryID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocumentID", DbType:="Int NOT NULL")>  _
	Public Property DocumentID() As Integer
		Get
			Return Me._DocumentID
		End Get
		Set
			If (Me._DocumentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocumentID = value
				Me.SendPropertyChanged("DocumentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldName", DbType:="VarChar(100)")>  _
	Public Property FieldName() As String
		Get
			Return Me._FieldName
		End Get
		Set
			If (String.Equals(Me._FieldName, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldName = value
				Me.SendPropertyChanged("FieldName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ItemID", DbType:="Int NOT NULL")>  _
	Public Property ItemID() As Integer
		Get
			Return Me._ItemID
		End Get
		Set
			If (Me._ItemID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ItemID = value
				Me.SendPropertyChanged("ItemID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldValue", DbType:="VarChar(255)")>  _
	Public Property FieldValue() As String
		Get
			Return Me._FieldValue
		End Get
		Set
			If (String.Equals(Me._FieldValue, value) = false) Then
				Me.SendPropertyChanging
				Me._FieldValue = value
				Me.SendPropertyChanged("FieldValue")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AutoIndexFieldID", DbType:="Int")>  _
	Public Property AutoIndexFieldID() As System.Nullable(Of Integer)
		Get
			Return Me._AutoIndexFieldID
		End Get
		Set
			If (Me._AutoIndexFieldID.Equals(value) = false) Then
				' Once an AutoIndexField is loaded or assigned, AutoIndexFieldID changes only
				' through the AutoIndexField property.
				If Me._AutoIndexField.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._AutoIndexFieldID = value
				Me.SendPropertyChanged("AutoIndexFieldID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ParentFieldEntryID", DbType:="Int")>  _
	Public Property ParentFieldEntryID() As System.Nullable(Of Integer)
		Get
			Return Me._ParentFieldEntryID
		End Get
		Set
			If (Me._ParentFieldEntryID.Equals(value) = false) Then
				' The guard for ParentFieldEntryID checks the FieldEntry reference, the
				' self-association that uses it.
				If Me._FieldEntry.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._ParentFieldEntryID = value
				Me.SendPropertyChanged("ParentFieldEntryID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association to AutoIndexField; that class keeps no collection of entries.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexField_AutoIndexFieldEntry_AutoIndexField", Storage:="_AutoIndexField", ThisKey:="AutoIndexFieldID", OtherKey:="AutoIndexFieldID", IsForeignKey:=true)>  _
	Public Property AutoIndexField() As AutoIndexField
		Get
			Return Me._AutoIndexField.Entity
		End Get
		Set
			Dim previousValue As AutoIndexField = Me._AutoIndexField.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._AutoIndexField.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._AutoIndexField.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the field's AutoIndexFieldID.
					Me._AutoIndexFieldID = value.AutoIndexFieldID
				Else
					' Nullable key, so clearing the field writes NULL rather than 0.
					Me._AutoIndexFieldID = Nothing
				End If
				Me.SendPropertyChanged("AutoIndexField")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Self-association: ThisKey ParentFieldEntryID is matched to FieldEntryID of another row of
	''' the same table. Example: entry 7 with parent entry 3 holds ParentFieldEntryID 3, and
	''' FieldEntry returns entry 3.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexFieldEntry_AutoIndexFieldEntry_FieldEntry", Storage:="_FieldEntry", ThisKey:="ParentFieldEntryID", OtherKey:="FieldEntryID", IsForeignKey:=true)>  _
	Public Property FieldEntry() As AutoIndexFieldEntry
		Get
			Return Me._FieldEntry.Entity
		End Get
		Set
			Dim previousValue As AutoIndexFieldEntry = Me._FieldEntry.Entity
			' Goes on for a different parent entry or a reference never loaded or assigned; no
			' collection of children is updated on the parent.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._FieldEntry.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._FieldEntry.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the parent's FieldEntryID into ParentFieldEntryID.
					Me._ParentFieldEntryID = value.FieldEntryID
				Else
					' Clearing the parent leaves ParentFieldEntryID empty, stored as NULL, so the
					' entry becomes a top-level one.
					Me._ParentFieldEntryID = Nothing
				End If
				Me.SendPropertyChanged("FieldEntry")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Children are AutoIndexPrompt rows whose FieldEntryID equals this key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexFieldEntry_AutoIndexPrompt_AutoIndexPrompts", Storage:="_AutoIndexPrompts", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID")>  _
	Public Property AutoIndexPrompts() As EntitySet(Of AutoIndexPrompt)
		Get
			Return Me._AutoIndexPrompts
		End Get
		Set
			' Replaces the set's contents, keeping the callbacks wired.
			Me._AutoIndexPrompts.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Children are AutoIndexEntryLocation rows whose FieldEntryID equals this key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexFieldEntry_AutoIndexEntryLocation_AutoIndexEntryLocations", Storage:="_AutoIndexEntryLocations", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID")>  _
	Public Property AutoIndexEntryLocations() As EntitySet(Of AutoIndexEntryLocation)
		Get
			Return Me._AutoIndexEntryLocations
		End Get
		Set
			' Replaces the set's contents, keeping the callbacks wired.
			Me._AutoIndexEntryLocations.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change, including when either child set gains or loses a row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Run when a prompt is added: announces this entry's change, then sets the prompt's
	''' AutoIndexFieldEntry to this entry, which also copies this FieldEntryID into the prompt.
	''' </summary>
	Private Sub attach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
		Me.SendPropertyChanging
		' The prompt's setter sees this entry already stored as its reference and does no further
		' adding.
		entity.AutoIndexFieldEntry = Me
	End Sub
	
	''' <summary>
	''' Run when a prompt is removed: clearing its AutoIndexFieldEntry also sets its FieldEntryID to
	''' 0.
	''' </summary>
	Private Sub detach_AutoIndexPrompts(ByVal entity As AutoIndexPrompt)
		Me.SendPropertyChanging
		entity.AutoIndexFieldEntry = Nothing
	End Sub
	
	''' <summary>
	''' AutoIndexEntryLocation has no property pointing back, so nothing is set on the child; its
	''' FieldEntryID holds whatever the caller assigned.
	''' </summary>
	Private Sub attach_AutoIndexEntryLocations(ByVal entity As AutoIndexEntryLocation)
		Me.SendPropertyChanging
	End Sub
	
	''' <summary>
	''' Removal likewise leaves the location's FieldEntryID as it was.
	''' </summary>
	Private Sub detach_AutoIndexEntryLocations(ByVal entity As AutoIndexEntryLocation)
		Me.SendPropertyChanging
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AutoIndexEntryLocations")>  _
Partial Public Class AutoIndexEntryLocation
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AutoIndexEntryLocation.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _LocationID As Integer
	
	''' <summary>
	''' NOT NULL FieldEntryID with no reference here, so it is set freely.
	''' </summary>
	Private _FieldEntryID As Integer
	
	''' <summary>
	''' PageNumber, Left, Top, Width and Height are nullable Ints stored as given; this class
	''' applies no range check to them.
	''' </summary>
	Private _PageNumber As System.Nullable(Of Integer)
	
	Private _Left As System.Nullable(Of Integer)
	
	Private _Top As System.Nullable(Of Integer)
	
	Private _Width As System.Nullable(Of Integer)
	
	Private _Height As System.Nullable(Of Integer)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property LocationID() As Integer
		Get
			Return Me._LocationID
		End Get
		Set
			If (Me._LocationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LocationID = value
				Me.SendPropertyChanged("LocationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldEntryID", DbType:="Int NOT NULL")>  _
	Public Property FieldEntryID() As Integer
		Get
			Return Me._FieldEntryID
		End Get
		Set
			If (Me._FieldEntryID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FieldEntryID = value
				Me.SendPropertyChanged("FieldEntryID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageNumber", DbType:="Int")>  _
	Public Property PageNumber() As System.Nullable(Of Integer)
		Get
			Return Me._PageNumber
		End Get
		Set
			If (Me._PageNumber.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PageNumber = value
				Me.SendPropertyChanged("PageNumber")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Left", DbType:="Int")>  _
	Public Property Left() As System.Nullable(Of Integer)
		Get
			Return Me._Left
		End Get
		Set
			If (Me._Left.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Left = value
				Me.SendPropertyChanged("Left")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Top", DbType:="Int")>  _
	Public Property Top() As System.Nullable(Of Integer)
		Get
			Return Me._Top
		End Get
		Set
			If (Me._Top.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Top = value
				Me.SendPropertyChanged("Top")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Width", DbType:="Int")>  _
	Public Property Width() As System.Nullable(Of Integer)
		Get
			Return Me._Width
		End Get
		Set
			If (Me._Width.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Width = value
				Me.SendPropertyChanged("Width")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Height", DbType:="Int")>  _
	Public Property Height() As System.Nullable(Of Integer)
		Get
			Return Me._Height
		End Get
		Set
			If (Me._Height.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Height = value
				Me.SendPropertyChanged("Height")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a location row.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AutoIndexPrompts")>  _
Partial Public Class AutoIndexPrompt
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for AutoIndexPrompt.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _PromptID As Integer
	
	''' <summary>
	''' NOT NULL DocID with no association, set freely.
	''' </summary>
	Private _DocID As Integer
	
	''' <summary>
	''' Key of the owning entry, guarded by the AutoIndexFieldEntry reference.
	''' </summary>
	Private _FieldEntryID As Integer
	
	''' <summary>
	''' Key of the prompt type, guarded by the AutoIndexPromptType reference.
	''' </summary>
	Private _PromptTypeID As Integer
	
	''' <summary>
	''' VarChar(255) text.
	''' </summary>
	Private _ValueFound As String
	
	''' <summary>
	''' Bit NOT NULL maps to a plain Boolean, so a new prompt starts with Handled = False and can
	''' never hold Nothing.
	''' </summary>
	Private _Handled As Boolean
	
	''' <summary>
	''' Two references, each defaulted empty in the constructor.
	''' </summary>
	Private _AutoIndexFieldEntry As EntityRef(Of AutoIndexFieldEntry)
	
	Private _AutoIndexPromptType As EntityRef(Of AutoIndexPromptType)
	
	Public Sub New()
		MyBase.New
		Me._AutoIndexFieldEntry = CType(Nothing, EntityRef(Of AutoIndexFieldEntry))
		Me._AutoIndexPromptType = CType(Nothing, EntityRef(Of AutoIndexPromptType))
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property PromptID() As Integer
		Get
			Return Me._PromptID
		End Get
		Set
			If (Me._PromptID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PromptID = value
				Me.SendPropertyChanged("PromptID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DocID", DbType:="Int NOT NULL")>  _
	Public Property DocID() As Integer
		Get
			Return Me._DocID
		End Get
		Set
			If (Me._DocID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._DocID = value
				Me.SendPropertyChanged("DocID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FieldEntryID", DbType:="Int NOT NULL")>  _
	Public Property FieldEntryID() As Integer
		Get
			Return Me._FieldEntryID
		End Get
		Set
			If (Me._FieldEntryID.Equals(value) = false) Then
				' Once an entry is loaded or assigned, FieldEntryID changes only through the
				' AutoIndexFieldEntry property.
				If Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._FieldEntryID = value
				Me.SendPropertyChanged("FieldEntryID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PromptTypeID", DbType:="Int NOT NULL")>  _
	Public Property PromptTypeID() As Integer
		Get
			Return Me._PromptTypeID
		End Get
		Set
			If (Me._PromptTypeID.Equals(value) = false) Then
				' Same rule for PromptTypeID while a prompt type is held.
				If Me._AutoIndexPromptType.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._PromptTypeID = value
				Me.SendPropertyChanged("PromptTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValueFound", DbType:="VarChar(255)")>  _
	Public Property ValueFound() As String
		Get
			Return Me._ValueFound
		End Get
		Set
			If (String.Equals(Me._ValueFound, value) = false) Then
				Me.SendPropertyChanging
				Me._ValueFound = value
				Me.SendPropertyChanged("ValueFound")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Handled", DbType:="Bit NOT NULL")>  _
	Public Property Handled() As Boolean
		Get
			Return Me._Handled
		End Get
		Set
			' Plain Boolean Equals: False to False is no change, False to True is one.
			If (Me._Handled.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Handled = value
				Me.SendPropertyChanged("Handled")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks the prompt as the child; the parent entry also keeps an AutoIndexPrompts
	''' set, so this setter updates that set too.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexFieldEntry_AutoIndexPrompt_AutoIndexFieldEntry", Storage:="_AutoIndexFieldEntry", ThisKey:="FieldEntryID", OtherKey:="FieldEntryID", IsForeignKey:=true)>  _
	Public Property AutoIndexFieldEntry() As AutoIndexFieldEntry
		Get
			Return Me._AutoIndexFieldEntry.Entity
		End Get
		Set
			Dim previousValue As AutoIndexFieldEntry = Me._AutoIndexFieldEntry.Entity
			' Goes on only for a different entry or a reference never loaded or assigned; this is
			' also what ends the nested calls from the parent's callbacks.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._AutoIndexFieldEntry.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Moving to another entry first empties this reference and then removes the prompt
				' from the old entry's set; the detach callback's nested call then finds Nothing
				' already stored and does nothing.
				If ((previousValue Is Nothing) _
							= false) Then
					Me._AutoIndexFieldEntry.Entity = Nothing
					previousValue.AutoIndexPrompts.Remove(Me)
				End If
				' The new entry is stored before the prompt joins its set, so the nested call
				' below finds it in place.
				Me._AutoIndexFieldEntry.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Adding runs attach_AutoIndexPrompts, which sets this property to value
					' again; that nested call finds the same entry and does nothing.
					value.AutoIndexPrompts.Add(Me)
					' Copies the entry's key. Example: moving a prompt from entry 5 to entry 6
					' leaves FieldEntryID 6 and the prompt only in entry 6's AutoIndexPrompts.
					Me._FieldEntryID = value.FieldEntryID
				Else
					' A cleared entry sets the Integer key to 0.
					Me._FieldEntryID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("AutoIndexFieldEntry")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-way association to AutoIndexPromptType; that class keeps no collection of prompts.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AutoIndexPromptType_AutoIndexPrompt_AutoIndexPromptType", Storage:="_AutoIndexPromptType", ThisKey:="PromptTypeID", OtherKey:="PromptTypeID", IsForeignKey:=true)>  _
	Public Property AutoIndexPromptType() As AutoIndexPromptType
		Get
			Return Me._AutoIndexPromptType.Entity
		End Get
		Set
			Dim previousValue As AutoIndexPromptType = Me._AutoIndexPromptType.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._AutoIndexPromptType.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				Me._AutoIndexPromptType.Entity = value
				If ((value Is Nothing) _
							= false) Then
					' Copies the type's PromptTypeID.
					Me._PromptTypeID = value.PromptTypeID
				Else
					' A cleared prompt type sets PromptTypeID to 0.
					Me._PromptTypeID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("AutoIndexPromptType")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to an AutoIndexPrompt.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CachedArticles")>  _
Partial Public Class CachedArticle
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared empty-named args for CachedArticle.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Identity key, 0 until insert.
	''' </summary>
	Private _ArticleID As Integer
	
	''' <summary>
	''' VarChar(100) title; Content is uncapped Text.
	''' </summary>
	Private _Title As String
	
	Private _Content As String
	
	''' <summary>
	''' Nullable Int stored as given.
	''' </summary>
	Private _Type As System.Nullable(Of Integer)
	
	''' <summary>
	''' Nullable flag: True, False or Nothing.
	''' </summary>
	Private _Timed As System.Nullable(Of Boolean)
	
	''' <summary>
	''' BeginDate and EndDate are nullable DateTimes; nothing in this class compares them with Timed
	''' or with each other.
	''' </summary>
	Private _BeginDate As System.Nullable(Of Date)
	
	Private _EndDate As System.Nullable(Of Date)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Database-generated key, synced back on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ArticleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ArticleID() As Integer
		Get
			Return Me._ArticleID
		End Get
		Set
			If (Me._ArticleID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ArticleID = value
				Me.SendPropertyChanged("ArticleID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Title", DbType:="VarChar(100)")>  _
	Public Property Title() As String
		Get
			Return Me._Title
		End Get
		Set
			If (String.Equals(Me._Title, value) = false) Then
				Me.SendPropertyChanging
				Me._Title = value
				Me.SendPropertyChanged("Title")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Content", DbType:="Text")>  _
	Public Property Content() As String
		Get
			Return Me._Content
		End Get
		Set
			If (String.Equals(Me._Content, value) = false) Then
				Me.SendPropertyChanging
				Me._Content = value
				Me.SendPropertyChanged("Content")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="Int")>  _
	Public Property Type() As System.Nullable(Of Integer)
		Get
			Return Me._Type
		End Get
		Set
			If (Me._Type.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Type = value
				Me.SendPropertyChanged("Type")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Timed", DbType:="Bit")>  _
	Public Property Timed() As System.Nullable(Of Boolean)
		Get
			Return Me._Timed
		End Get
		Set
			If (Me._Timed.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Timed = value
				Me.SendPropertyChanged("Timed")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BeginDate", DbType:="DateTime")>  _
	Public Property BeginDate() As System.Nullable(Of Date)
		Get
			Return Me._BeginDate
		End Get
		Set
			If (Me._BeginDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._BeginDate = value
				Me.SendPropertyChanged("BeginDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="DateTime")>  _
	Public Property EndDate() As System.Nullable(Of Date)
		Get
			Return Me._EndDate
		End Get
		Set
			If (Me._EndDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EndDate = value
				Me.SendPropertyChanged("EndDate")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each change to a CachedArticle.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

Partial Public Class FeeInput
	
	'''<summary>The value entered for this input on a receipt or automated document (not a column).</summary>
	Private _Value As String
	
	''' <summary>
	''' No Column attribute, so LINQ to SQL neither reads nor writes this property: a FeeInput fresh
	''' from a query always has Value Nothing, and whatever is assigned is lost when the object
	''' goes.
	''' </summary>
	Public Property Value() As String
		Get
			Return Me._Value
		End Get
		Set
			' Assigned without an equality test or change notice, so setting it does not mark the
			' FeeInput as modified and bound controls are not told.
			Me._Value = value
		End Set
	End Property
End Class

Namespace DocuProSvcReference
	
	'''<summary>The start page's context (news articles, workflow views): the same database as ServerDataDC.</summary>
	Partial Public Class ServerDataDC
		Inherits Global.DocuPro.ServerDataDC
	End Class
End Namespace
