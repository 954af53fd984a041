' The titles module (CSA.Titles), its domain objects: a title (Titles table), its liens
' (TitleLiens table) and the user the module acts for. Written from the calls in TitleForm, the
' start page, modMain and the designer's bindings. Every setter raises PropertyChanged, also when
' the value is the same (TitleForm.ForceLienRepeaterRedraw relies on it).
Imports System.ComponentModel

Namespace Global.CSA.Titles.Domain

    ''' <summary>A vehicle or watercraft title: one row of Titles, with its liens.</summary>
    Public Class Title
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' Handlers receive this title as sender and the property name as the string literal its
        ''' setter passes, so renaming a property without changing that literal leaves name-matched
        ''' bindings listening for the old name.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when no handler is attached, so setters can
        ''' call this before any binding exists. It is Protected, so a derived class can raise names
        ''' of its own.
        ''' </summary>
        Protected Sub OnPropertyChanged(name As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
        End Sub

        ''' <summary>
        ''' A new title starts as regular, with an empty lien list that counts as loaded and with
        ''' ObjectState Original. The constructor writes fields rather than properties, so no
        ''' PropertyChanged is raised while it runs.
        ''' </summary>
        Public Sub New()
            _typeCode = "R"
            ' The collection keeps this title as its owner: OnAddingNew reads its ID for TitleID,
            ' and Load reads it to pick the liens. Because IsLoaded starts True, ActiveLienCount
            ' counts this empty list and reads 0 until liens are added.
            _titleLiens = New TitleLienCollection(Me)
            _objectState = DomainObjectStates.Original
        End Sub

#Region " Stored fields (columns of Titles) "

        ''' <summary>
        ''' TitleLienCollection.Load and OnAddingNew read ID at the moment they run, so it must be
        ''' set before liens are loaded or added. A lien made while ID is still 0 gets TitleID 0 and
        ''' keeps it, because changing ID here does not touch liens already held.
        ''' </summary>
        Private _iD As Integer
        Public Property ID As Integer
            Get
                Return _iD
            End Get
            Set(value As Integer)
                _iD = value
                OnPropertyChanged("ID")
            End Set
        End Property

        Private _number As String
        Public Property Number As String
            Get
                Return _number
            End Get
            Set(value As String)
                _number = value
                OnPropertyChanged("Number")
            End Set
        End Property

        ''' <summary>
        ''' TitleType reads this field without regard to case. "W" or "w" means watercraft, and
        ''' every other value, including Nothing and the empty string, means regular.
        ''' </summary>
        Private _typeCode As String
        Public Property TypeCode As String
            Get
                Return _typeCode
            End Get
            Set(value As String)
                ' Setting TypeCode directly raises only "TypeCode". A control bound to TitleType
                ' hears of the change only when the TitleType setter is used.
                _typeCode = value
                OnPropertyChanged("TypeCode")
            End Set
        End Property

        ''' <summary>
        ''' Like the other Date?, Integer?, Decimal? and Boolean? properties, this is nullable, so
        ''' an unset value reads as Nothing and stays distinct from a real 0, False or date.
        ''' </summary>
        Private _issueDate As Date?
        Public Property IssueDate As Date?
            Get
                Return _issueDate
            End Get
            Set(value As Date?)
                _issueDate = value
                OnPropertyChanged("IssueDate")
            End Set
        End Property

        ''' <summary>
        ''' Only the number is held here. IssuedByFullName is a separate working field, and setting
        ''' IssuedBy neither fills nor clears it.
        ''' </summary>
        Private _issuedBy As Integer?
        Public Property IssuedBy As Integer?
            Get
                Return _issuedBy
            End Get
            Set(value As Integer?)
                _issuedBy = value
                OnPropertyChanged("IssuedBy")
            End Set
        End Property

        ''' <summary>
        ''' This is a plain Boolean, so unlike the nullable flags it defaults to False and can never
        ''' be Nothing.
        ''' </summary>
        Private _noCharge As Boolean
        Public Property NoCharge As Boolean
            Get
                Return _noCharge
            End Get
            Set(value As Boolean)
                _noCharge = value
                OnPropertyChanged("NoCharge")
            End Set
        End Property

        Private _color1 As String
        Public Property Color1 As String
            Get
                Return _color1
            End Get
            Set(value As String)
                _color1 = value
                OnPropertyChanged("Color1")
            End Set
        End Property

        Private _color2 As String
        Public Property Color2 As String
            Get
                Return _color2
            End Get
            Set(value As String)
                _color2 = value
                OnPropertyChanged("Color2")
            End Set
        End Property

        Private _make1 As String
        Public Property Make1 As String
            Get
                Return _make1
            End Get
            Set(value As String)
                _make1 = value
                OnPropertyChanged("Make1")
            End Set
        End Property

        Private _make2 As String
        Public Property Make2 As String
            Get
                Return _make2
            End Get
            Set(value As String)
                _make2 = value
                OnPropertyChanged("Make2")
            End Set
        End Property

        Private _year As Integer?
        Public Property Year As Integer?
            Get
                Return _year
            End Get
            Set(value As Integer?)
                _year = value
                OnPropertyChanged("Year")
            End Set
        End Property

        Private _body As String
        Public Property Body As String
            Get
                Return _body
            End Get
            Set(value As String)
                _body = value
                OnPropertyChanged("Body")
            End Set
        End Property

        Private _model As String
        Public Property Model As String
            Get
                Return _model
            End Get
            Set(value As String)
                _model = value
                OnPropertyChanged("Model")
            End Set
        End Property

        Private _vIN As String
        Public Property VIN As String
            Get
                Return _vIN
            End Get
            Set(value As String)
                _vIN = value
                OnPropertyChanged("VIN")
            End Set
        End Property

        ''' <summary>
        ''' IsUsed and NewUsed are computed from this field on every read, but setting IsNew raises
        ''' only "IsNew". A control bound to IsUsed or NewUsed is therefore not told of the change.
        ''' </summary>
        Private _isNew As Boolean?
        Public Property IsNew As Boolean?
            Get
                Return _isNew
            End Get
            Set(value As Boolean?)
                _isNew = value
                OnPropertyChanged("IsNew")
            End Set
        End Property

        Private _factoryPrice As Decimal?
        Public Property FactoryPrice As Decimal?
            Get
                Return _factoryPrice
            End Get
            Set(value As Decimal?)
                _factoryPrice = value
                OnPropertyChanged("FactoryPrice")
            End Set
        End Property

        Private _purchaseDate As Date?
        Public Property PurchaseDate As Date?
            Get
                Return _purchaseDate
            End Get
            Set(value As Date?)
                _purchaseDate = value
                OnPropertyChanged("PurchaseDate")
            End Set
        End Property

        Private _state As String
        Public Property State As String
            Get
                Return _state
            End Get
            Set(value As String)
                _state = value
                OnPropertyChanged("State")
            End Set
        End Property

        Private _country As String
        Public Property Country As String
            Get
                Return _country
            End Get
            Set(value As String)
                _country = value
                OnPropertyChanged("Country")
            End Set
        End Property

        Private _ownerName As String
        Public Property OwnerName As String
            Get
                Return _ownerName
            End Get
            Set(value As String)
                _ownerName = value
                OnPropertyChanged("OwnerName")
            End Set
        End Property

        Private _ownerName2 As String
        Public Property OwnerName2 As String
            Get
                Return _ownerName2
            End Get
            Set(value As String)
                _ownerName2 = value
                OnPropertyChanged("OwnerName2")
            End Set
        End Property

        Private _ownerAddress1 As String
        Public Property OwnerAddress1 As String
            Get
                Return _ownerAddress1
            End Get
            Set(value As String)
                _ownerAddress1 = value
                OnPropertyChanged("OwnerAddress1")
            End Set
        End Property

        Private _ownerAddress2 As String
        Public Property OwnerAddress2 As String
            Get
                Return _ownerAddress2
            End Get
            Set(value As String)
                _ownerAddress2 = value
                OnPropertyChanged("OwnerAddress2")
            End Set
        End Property

        Private _ownerCity As String
        Public Property OwnerCity As String
            Get
                Return _ownerCity
            End Get
            Set(value As String)
                _ownerCity = value
                OnPropertyChanged("OwnerCity")
            End Set
        End Property

        Private _ownerState As String
        Public Property OwnerState As String
            Get
                Return _ownerState
            End Get
            Set(value As String)
                _ownerState = value
                OnPropertyChanged("OwnerState")
            End Set
        End Property

        Private _ownerZip As String
        Public Property OwnerZip As String
            Get
                Return _ownerZip
            End Get
            Set(value As String)
                _ownerZip = value
                OnPropertyChanged("OwnerZip")
            End Set
        End Property

        ''' <summary>
        ''' LongSeller shows this value only while _longSeller is Nothing. Setting SellerName
        ''' directly leaves any earlier LongSeller text in place, so after that the two can differ.
        ''' </summary>
        Private _sellerName As String
        Public Property SellerName As String
            Get
                Return _sellerName
            End Get
            Set(value As String)
                _sellerName = value
                OnPropertyChanged("SellerName")
            End Set
        End Property

        Private _sellerName2 As String
        Public Property SellerName2 As String
            Get
                Return _sellerName2
            End Get
            Set(value As String)
                _sellerName2 = value
                OnPropertyChanged("SellerName2")
            End Set
        End Property

        Private _sellerAddress1 As String
        Public Property SellerAddress1 As String
            Get
                Return _sellerAddress1
            End Get
            Set(value As String)
                _sellerAddress1 = value
                OnPropertyChanged("SellerAddress1")
            End Set
        End Property

        Private _sellerAddress2 As String
        Public Property SellerAddress2 As String
            Get
                Return _sellerAddress2
            End Get
            Set(value As String)
                _sellerAddress2 = value
                OnPropertyChanged("SellerAddress2")
            End Set
        End Property

        Private _sellerCity As String
        Public Property SellerCity As String
            Get
                Return _sellerCity
            End Get
            Set(value As String)
                _sellerCity = value
                OnPropertyChanged("SellerCity")
            End Set
        End Property

        Private _sellerState As String
        Public Property SellerState As String
            Get
                Return _sellerState
            End Get
            Set(value As String)
                _sellerState = value
                OnPropertyChanged("SellerState")
            End Set
        End Property

        Private _sellerZip As String
        Public Property SellerZip As String
            Get
                Return _sellerZip
            End Get
            Set(value As String)
                _sellerZip = value
                OnPropertyChanged("SellerZip")
            End Set
        End Property

        Private _sellerCustomerId As Integer?
        Public Property SellerCustomerId As Integer?
            Get
                Return _sellerCustomerId
            End Get
            Set(value As Integer?)
                _sellerCustomerId = value
                OnPropertyChanged("SellerCustomerId")
            End Set
        End Property

        Private _priorTitleNumber As String
        Public Property PriorTitleNumber As String
            Get
                Return _priorTitleNumber
            End Get
            Set(value As String)
                _priorTitleNumber = value
                OnPropertyChanged("PriorTitleNumber")
            End Set
        End Property

        Private _odometerRead As Integer?
        Public Property OdometerRead As Integer?
            Get
                Return _odometerRead
            End Get
            Set(value As Integer?)
                _odometerRead = value
                OnPropertyChanged("OdometerRead")
            End Set
        End Property

        Private _odometerFlag As String
        Public Property OdometerFlag As String
            Get
                Return _odometerFlag
            End Get
            Set(value As String)
                _odometerFlag = value
                OnPropertyChanged("OdometerFlag")
            End Set
        End Property

        Private _salesTaxNumber As String
        Public Property SalesTaxNumber As String
            Get
                Return _salesTaxNumber
            End Get
            Set(value As String)
                _salesTaxNumber = value
                OnPropertyChanged("SalesTaxNumber")
            End Set
        End Property

        Private _fee As Decimal?
        Public Property Fee As Decimal?
            Get
                Return _fee
            End Get
            Set(value As Decimal?)
                _fee = value
                OnPropertyChanged("Fee")
            End Set
        End Property

        Private _branded As String
        Public Property Branded As String
            Get
                Return _branded
            End Get
            Set(value As String)
                _branded = value
                OnPropertyChanged("Branded")
            End Set
        End Property

        Private _brandAlpha As String
        Public Property BrandAlpha As String
            Get
                Return _brandAlpha
            End Get
            Set(value As String)
                _brandAlpha = value
                OnPropertyChanged("BrandAlpha")
            End Set
        End Property

        Private _brandCode As Integer?
        Public Property BrandCode As Integer?
            Get
                Return _brandCode
            End Get
            Set(value As Integer?)
                _brandCode = value
                OnPropertyChanged("BrandCode")
            End Set
        End Property

        Private _inspectionType As String
        Public Property InspectionType As String
            Get
                Return _inspectionType
            End Get
            Set(value As String)
                _inspectionType = value
                OnPropertyChanged("InspectionType")
            End Set
        End Property

        ' Not nullable: a title stored without the flag reads as not inspected.
        Private _vinInspect As Boolean
        Public Property VinInspect As Boolean
            Get
                Return _vinInspect
            End Get
            Set(value As Boolean)
                _vinInspect = value
                OnPropertyChanged("VinInspect")
            End Set
        End Property

        Private _jTWROS As Boolean?
        Public Property JTWROS As Boolean?
            Get
                Return _jTWROS
            End Get
            Set(value As Boolean?)
                _jTWROS = value
                OnPropertyChanged("JTWROS")
            End Set
        End Property

        Private _notes1 As String
        Public Property Notes1 As String
            Get
                Return _notes1
            End Get
            Set(value As String)
                _notes1 = value
                OnPropertyChanged("Notes1")
            End Set
        End Property

        Private _notes2 As String
        Public Property Notes2 As String
            Get
                Return _notes2
            End Get
            Set(value As String)
                _notes2 = value
                OnPropertyChanged("Notes2")
            End Set
        End Property

        Private _notes3 As String
        Public Property Notes3 As String
            Get
                Return _notes3
            End Get
            Set(value As String)
                _notes3 = value
                OnPropertyChanged("Notes3")
            End Set
        End Property

        Private _weight As Integer?
        Public Property Weight As Integer?
            Get
                Return _weight
            End Get
            Set(value As Integer?)
                _weight = value
                OnPropertyChanged("Weight")
            End Set
        End Property

        ''' <summary>
        ''' Status treats Nothing the same as False, and both give "Active". Setting Cancelled
        ''' raises only "Cancelled", not "Status".
        ''' </summary>
        Private _cancelled As Boolean?
        Public Property Cancelled As Boolean?
            Get
                Return _cancelled
            End Get
            Set(value As Boolean?)
                _cancelled = value
                OnPropertyChanged("Cancelled")
            End Set
        End Property

        Private _cancelledDateTime As Date?
        Public Property CancelledDateTime As Date?
            Get
                Return _cancelledDateTime
            End Get
            Set(value As Date?)
                _cancelledDateTime = value
                OnPropertyChanged("CancelledDateTime")
            End Set
        End Property

        Private _cancelledDescription As String
        Public Property CancelledDescription As String
            Get
                Return _cancelledDescription
            End Get
            Set(value As String)
                _cancelledDescription = value
                OnPropertyChanged("CancelledDescription")
            End Set
        End Property

        Private _enteredDateTime As Date?
        Public Property EnteredDateTime As Date?
            Get
                Return _enteredDateTime
            End Get
            Set(value As Date?)
                _enteredDateTime = value
                OnPropertyChanged("EnteredDateTime")
            End Set
        End Property

        Private _receiptID As Integer?
        Public Property ReceiptID As Integer?
            Get
                Return _receiptID
            End Get
            Set(value As Integer?)
                _receiptID = value
                OnPropertyChanged("ReceiptID")
            End Set
        End Property

        Private _duplicateNumber As String
        Public Property DuplicateNumber As String
            Get
                Return _duplicateNumber
            End Get
            Set(value As String)
                _duplicateNumber = value
                OnPropertyChanged("DuplicateNumber")
            End Set
        End Property

        Private _inLieuOfNumber As String
        Public Property InLieuOfNumber As String
            Get
                Return _inLieuOfNumber
            End Get
            Set(value As String)
                _inLieuOfNumber = value
                OnPropertyChanged("InLieuOfNumber")
            End Set
        End Property

        Private _trust1 As String
        Public Property Trust1 As String
            Get
                Return _trust1
            End Get
            Set(value As String)
                _trust1 = value
                OnPropertyChanged("Trust1")
            End Set
        End Property

        Private _trust2 As String
        Public Property Trust2 As String
            Get
                Return _trust2
            End Get
            Set(value As String)
                _trust2 = value
                OnPropertyChanged("Trust2")
            End Set
        End Property

        Private _trust3 As String
        Public Property Trust3 As String
            Get
                Return _trust3
            End Get
            Set(value As String)
                _trust3 = value
                OnPropertyChanged("Trust3")
            End Set
        End Property

        Private _trust4 As String
        Public Property Trust4 As String
            Get
                Return _trust4
            End Get
            Set(value As String)
                _trust4 = value
                OnPropertyChanged("Trust4")
            End Set
        End Property

        Private _gUIComments As String
        Public Property GUIComments As String
            Get
                Return _gUIComments
            End Get
            Set(value As String)
                _gUIComments = value
                OnPropertyChanged("GUIComments")
            End Set
        End Property

        Private _docID As Integer?
        Public Property DocID As Integer?
            Get
                Return _docID
            End Get
            Set(value As Integer?)
                _docID = value
                OnPropertyChanged("DocID")
            End Set
        End Property

        ''' <summary>
        ''' As with SellerName and LongSeller, LongReturn shows this value only until a long
        ''' return-to name has been set through LongReturn.
        ''' </summary>
        Private _returnToName As String
        Public Property ReturnToName As String
            Get
                Return _returnToName
            End Get
            Set(value As String)
                _returnToName = value
                OnPropertyChanged("ReturnToName")
            End Set
        End Property

        Private _returnToAddress1 As String
        Public Property ReturnToAddress1 As String
            Get
                Return _returnToAddress1
            End Get
            Set(value As String)
                _returnToAddress1 = value
                OnPropertyChanged("ReturnToAddress1")
            End Set
        End Property

        Private _returnToAddress2 As String
        Public Property ReturnToAddress2 As String
            Get
                Return _returnToAddress2
            End Get
            Set(value As String)
                _returnToAddress2 = value
                OnPropertyChanged("ReturnToAddress2")
            End Set
        End Property

        Private _returnToAddress3 As String
        Public Property ReturnToAddress3 As String
            Get
                Return _returnToAddress3
            End Get
            Set(value As String)
                _returnToAddress3 = value
                OnPropertyChanged("ReturnToAddress3")
            End Set
        End Property

        Private _returnToCity As String
        Public Property ReturnToCity As String
            Get
                Return _returnToCity
            End Get
            Set(value As String)
                _returnToCity = value
                OnPropertyChanged("ReturnToCity")
            End Set
        End Property

        Private _returnToState As String
        Public Property ReturnToState As String
            Get
                Return _returnToState
            End Get
            Set(value As String)
                _returnToState = value
                OnPropertyChanged("ReturnToState")
            End Set
        End Property

        Private _returnToZip As String
        Public Property ReturnToZip As String
            Get
                Return _returnToZip
            End Get
            Set(value As String)
                _returnToZip = value
                OnPropertyChanged("ReturnToZip")
            End Set
        End Property

        Private _returnToPhone As String
        Public Property ReturnToPhone As String
            Get
                Return _returnToPhone
            End Get
            Set(value As String)
                _returnToPhone = value
                OnPropertyChanged("ReturnToPhone")
            End Set
        End Property

        Private _returnToCustomerId As Integer?
        Public Property ReturnToCustomerId As Integer?
            Get
                Return _returnToCustomerId
            End Get
            Set(value As Integer?)
                _returnToCustomerId = value
                OnPropertyChanged("ReturnToCustomerId")
            End Set
        End Property

        Private _returnedByMail As Boolean?
        Public Property ReturnedByMail As Boolean?
            Get
                Return _returnedByMail
            End Get
            Set(value As Boolean?)
                _returnedByMail = value
                OnPropertyChanged("ReturnedByMail")
            End Set
        End Property

        Private _returnedInPerson As Boolean?
        Public Property ReturnedInPerson As Boolean?
            Get
                Return _returnedInPerson
            End Get
            Set(value As Boolean?)
                _returnedInPerson = value
                OnPropertyChanged("ReturnedInPerson")
            End Set
        End Property

        Private _returnDate As Date?
        Public Property ReturnDate As Date?
            Get
                Return _returnDate
            End Get
            Set(value As Date?)
                _returnDate = value
                OnPropertyChanged("ReturnDate")
            End Set
        End Property

        Private _vesselType As String
        Public Property VesselType As String
            Get
                Return _vesselType
            End Get
            Set(value As String)
                _vesselType = value
                OnPropertyChanged("VesselType")
            End Set
        End Property

        Private _hullType As String
        Public Property HullType As String
            Get
                Return _hullType
            End Get
            Set(value As String)
                _hullType = value
                OnPropertyChanged("HullType")
            End Set
        End Property

        Private _propType As String
        Public Property PropType As String
            Get
                Return _propType
            End Get
            Set(value As String)
                _propType = value
                OnPropertyChanged("PropType")
            End Set
        End Property

        Private _engineType As String
        Public Property EngineType As String
            Get
                Return _engineType
            End Get
            Set(value As String)
                _engineType = value
                OnPropertyChanged("EngineType")
            End Set
        End Property

#End Region

#Region " Derived and working fields "

        ''' <summary>Regular ("R") or watercraft ("W"), kept in TypeCode.</summary>
        Public Property TitleType As TitleTypes
            Get
                ' The shared form of String.Equals accepts Nothing, so an unset TypeCode reads as
                ' Regular instead of throwing. For example, "W" and "w" give Watercraft, while
                ' "R", "X" and "" give Regular.
                Return If(String.Equals(_typeCode, "W", StringComparison.OrdinalIgnoreCase), TitleTypes.Watercraft, TitleTypes.Regular)
            End Get
            Set(value As TitleTypes)
                ' This goes through the TypeCode property, so listeners hear "TypeCode" first and
                ' then "TitleType". Any value other than Watercraft is stored as "R".
                TypeCode = If(value = TitleTypes.Watercraft, "W", "R")
                OnPropertyChanged("TitleType")
            End Set
        End Property

        ''' <summary>The other side of IsNew: setting one sets the other.</summary>
        Public Property IsUsed As Boolean?
            Get
                ' An unknown value stays unknown: with IsNew set to Nothing, IsUsed is Nothing
                ' rather than False.
                If Not _isNew.HasValue Then Return Nothing
                Return Not _isNew.Value
            End Get
            Set(value As Boolean?)
                ' The cast is needed. Without it, If would type the Nothing branch as Boolean and
                ' turn it into False, so clearing IsUsed would set IsNew to False and mark the
                ' title used. For example, IsUsed True stores IsNew False. Listeners hear "IsNew"
                ' and then "IsUsed", but never "NewUsed".
                IsNew = If(value.HasValue, Not value.Value, CType(Nothing, Boolean?))
                OnPropertyChanged("IsUsed")
            End Set
        End Property

        Public ReadOnly Property NewUsed As String
            Get
                ' An unset IsNew gives an empty string, not Nothing. True gives "New" and False
                ' gives "Used".
                If Not _isNew.HasValue Then Return ""
                Return If(_isNew.Value, "New", "Used")
            End Get
        End Property

        ''' <summary>"Cancelled" for a cancelled title, otherwise "Active".</summary>
        Public ReadOnly Property Status As String
            Get
                Return If(_cancelled.GetValueOrDefault(), "Cancelled", "Active")
            End Get
        End Property

        ''' <summary>
        ''' This starts as "" rather than Nothing, so a bound label shows blank before it is filled.
        ''' Nothing in this class derives it from IssuedBy.
        ''' </summary>
        Private _issuedByFullName As String = ""
        Public Property IssuedByFullName As String
            Get
                Return _issuedByFullName
            End Get
            Set(value As String)
                _issuedByFullName = value
                OnPropertyChanged("IssuedByFullName")
            End Set
        End Property

        ''' <summary>
        ''' This stays Nothing until LongSeller is set. The getter relies on that to fall back to
        ''' SellerName.
        ''' </summary>
        Private _longSeller As String
        ''' <summary>The seller's name as typed, of any length; SellerName keeps its first 40 characters.</summary>
        Public Property LongSeller As String
            Get
                ' With two arguments, If returns the first when it is not Nothing. A title where
                ' only SellerName was ever set therefore shows SellerName here.
                Return If(_longSeller, _sellerName)
            End Get
            Set(value As String)
                _longSeller = value
                ' Cut passes Nothing through, so clearing LongSeller also clears SellerName.
                ' Listeners hear "SellerName" before "LongSeller".
                SellerName = Cut(value, 40)
                OnPropertyChanged("LongSeller")
            End Set
        End Property

        ''' <summary>
        ''' This stays Nothing until LongReturn is set, and while it does the getter shows
        ''' ReturnToName.
        ''' </summary>
        Private _longReturn As String
        ''' <summary>The return-to name as typed, of any length; ReturnToName keeps its first 40 characters.</summary>
        Public Property LongReturn As String
            Get
                Return If(_longReturn, _returnToName)
            End Get
            Set(value As String)
                _longReturn = value
                ' This mirrors LongSeller. A 55-character entry stays whole in _longReturn while
                ' ReturnToName gets its first 40 characters, and Nothing clears both.
                ReturnToName = Cut(value, 40)
                OnPropertyChanged("LongReturn")
            End Set
        End Property

        ''' <summary>
        ''' Unlike the stored fields, setting ObjectState raises no PropertyChanged. Bindings are
        ''' not told when it moves away from the Original value the constructor gives it.
        ''' </summary>
        Public Property ObjectState As DomainObjectStates
            Get
                Return _objectState
            End Get
            Set(value As DomainObjectStates)
                _objectState = value
            End Set
        End Property
        Private _objectState As DomainObjectStates

        ''' <summary>The action the next save writes to the event log.</summary>
        Public Property TitleAction As LogActionTypes

        ''' <summary>The title a transfer, duplicate or in-lieu-of title was made from (not stored).</summary>
        Public Property PreviousTitle As Title

        ''' <summary>
        ''' This value is used only while the liens are not loaded. Once they are, the getter
        ''' ignores it.
        ''' </summary>
        Private _activeLienCount As Integer
        ''' <summary>Liens not released: counted from the loaded liens, or as the search read it.</summary>
        Public Property ActiveLienCount As Integer
            Get
                ' While the liens are loaded, the count is taken afresh from the held list on
                ' every read. For example, three loaded liens with one released give 2, whatever
                ' value was last set. With IsLoaded False, the last set value is returned as it
                ' is.
                If _titleLiens.IsLoaded Then Return _titleLiens.Where(Function(l) Not l.Released).Count()
                Return _activeLienCount
            End Get
            Set(value As Integer)
                ' Setting this raises no PropertyChanged. While the liens are loaded, the value
                ' written here is not what the getter returns.
                _activeLienCount = value
            End Set
        End Property

        ''' <summary>
        ''' This field is assigned only in the constructor, so handlers attached to the list stay
        ''' attached for the title's life. Load refills the same list in place.
        ''' </summary>
        Private _titleLiens As TitleLienCollection
        ''' <summary>The liens being edited, new ones included; bound to the form's lien list.</summary>
        Public ReadOnly Property TitleLiens As TitleLienCollection
            Get
                Return _titleLiens
            End Get
        End Property

        ''' <summary>The liens that are in the database (after a save: all of them).</summary>
        Public ReadOnly Property Liens As List(Of TitleLien)
            Get
                ' This filters on EntityState, so liens that are still Detached, such as new
                ' unsaved ones, are left out. Each call builds a new List, so adding to or
                ' removing from the result does not change TitleLiens.
                Return _titleLiens.Where(Function(l) l.EntityState <> EntityState.Detached).ToList()
            End Get
        End Property

        ''' <summary>
        ''' The same string comes back when it is Nothing or already short enough; otherwise the
        ''' result is its first length characters. For example, Cut("ABCDE", 3) gives "ABC" and
        ''' Cut("AB", 3) gives "AB". Length must be zero or more, because a negative length makes
        ''' Substring throw for any string that is not Nothing.
        ''' </summary>
        Friend Shared Function Cut(value As String, length As Integer) As String
            If value Is Nothing OrElse value.Length <= length Then Return value
            Return value.Substring(0, length)
        End Function

        ''' <summary>
        ''' The &amp; operator treats Nothing as empty, so a regular title with no number gives
        ''' "Regular " with a trailing space. A watercraft numbered "A100" gives "Watercraft A100".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return TitleType.ToString() & " " & Number
        End Function

#End Region

    End Class

    ''' <summary>A lien on a title: one row of TitleLiens.</summary>
    Public Class TitleLien
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' BindingList(Of T) hooks this event on each item it holds. A change to any lien field
        ''' therefore reaches TitleLienCollection's listeners as a ListChanged ItemChanged.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This follows the same pattern as Title: RaiseEvent with no handler attached does
        ''' nothing, and the name is the literal the setter passes.
        ''' </summary>
        Protected Sub OnPropertyChanged(name As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
        End Sub

        ''' <summary>
        ''' A new lien is Detached, which keeps it out of Title.Liens until something marks it as
        ''' stored. Its LienID stays Nothing until it is set.
        ''' </summary>
        Public Sub New()
            EntityState = EntityState.Detached
        End Sub

        Private _lienID As Integer?
        Public Property LienID As Integer?
            Get
                Return _lienID
            End Get
            Set(value As Integer?)
                _lienID = value
                OnPropertyChanged("LienID")
            End Set
        End Property

        ''' <summary>
        ''' The lien list fills this from the owning title's ID when it creates a lien through
        ''' AddNew. Liens added with Add keep whatever TitleID they already carry.
        ''' </summary>
        Private _titleID As Integer
        Public Property TitleID As Integer
            Get
                Return _titleID
            End Get
            Set(value As Integer)
                _titleID = value
                OnPropertyChanged("TitleID")
            End Set
        End Property

        Private _docID As Integer?
        Public Property DocID As Integer?
            Get
                Return _docID
            End Get
            Set(value As Integer?)
                _docID = value
                OnPropertyChanged("DocID")
            End Set
        End Property

        Private _lienHolder As String
        Public Property LienHolder As String
            Get
                Return _lienHolder
            End Get
            Set(value As String)
                _lienHolder = value
                OnPropertyChanged("LienHolder")
            End Set
        End Property

        Private _amount As Decimal?
        Public Property Amount As Decimal?
            Get
                Return _amount
            End Get
            Set(value As Decimal?)
                _amount = value
                OnPropertyChanged("Amount")
            End Set
        End Property

        Private _numberOfTitles As Integer?
        Public Property NumberOfTitles As Integer?
            Get
                Return _numberOfTitles
            End Get
            Set(value As Integer?)
                _numberOfTitles = value
                OnPropertyChanged("NumberOfTitles")
            End Set
        End Property

        Private _pages As Integer?
        Public Property Pages As Integer?
            Get
                Return _pages
            End Get
            Set(value As Integer?)
                _pages = value
                OnPropertyChanged("Pages")
            End Set
        End Property

        Private _line1 As String
        Public Property Line1 As String
            Get
                Return _line1
            End Get
            Set(value As String)
                _line1 = value
                OnPropertyChanged("Line1")
            End Set
        End Property

        Private _line2 As String
        Public Property Line2 As String
            Get
                Return _line2
            End Get
            Set(value As String)
                _line2 = value
                OnPropertyChanged("Line2")
            End Set
        End Property

        Private _line3 As String
        Public Property Line3 As String
            Get
                Return _line3
            End Get
            Set(value As String)
                _line3 = value
                OnPropertyChanged("Line3")
            End Set
        End Property

        Private _line4 As String
        Public Property Line4 As String
            Get
                Return _line4
            End Get
            Set(value As String)
                _line4 = value
                OnPropertyChanged("Line4")
            End Set
        End Property

        Private _notes As String
        Public Property Notes As String
            Get
                Return _notes
            End Get
            Set(value As String)
                _notes = value
                OnPropertyChanged("Notes")
            End Set
        End Property

        ''' <summary>
        ''' This is a plain Boolean, so a lien defaults to active. ActiveLienCount counts every
        ''' loaded lien whose flag is False. Setting this does not set ReleaseDateTime.
        ''' </summary>
        Private _released As Boolean
        Public Property Released As Boolean
            Get
                Return _released
            End Get
            Set(value As Boolean)
                _released = value
                OnPropertyChanged("Released")
            End Set
        End Property

        Private _releaseDateTime As Date?
        Public Property ReleaseDateTime As Date?
            Get
                Return _releaseDateTime
            End Get
            Set(value As Date?)
                _releaseDateTime = value
                OnPropertyChanged("ReleaseDateTime")
            End Set
        End Property

        Private _recreateDocument As Boolean
        ''' <summary>Record the lien document again on the next Save and Process.</summary>
        Public Property RecreateDocument As Boolean
            Get
                Return _recreateDocument
            End Get
            Set(value As Boolean)
                _recreateDocument = value
                OnPropertyChanged("RecreateDocument")
            End Set
        End Property

        Private _copiedLien As Boolean
        ''' <summary>Copied from the user's previous title: it keeps that lien's document.</summary>
        Public Property CopiedLien As Boolean
            Get
                Return _copiedLien
            End Get
            Set(value As Boolean)
                _copiedLien = value
                OnPropertyChanged("CopiedLien")
            End Set
        End Property

        ''' <summary>Detached until the lien's title is saved, Unchanged once it is in the database.</summary>
        Public Property EntityState As EntityState

        ''' <summary>The title's lien list that holds this lien.</summary>
        Friend Property Owner As TitleLienCollection

    End Class

    ''' <summary>
    ''' The liens of one title. A title read from the database holds none until Load reads them.
    ''' </summary>
    Public Class TitleLienCollection
        Inherits BindingList(Of TitleLien)

        ''' <summary>
        ''' The owner is fixed at construction, so each collection serves only the title that
        ''' created it.
        ''' </summary>
        Private ReadOnly _owner As Title

        ''' <summary>
        ''' This is Friend, so a lien list can be made only inside this assembly, and the Title
        ''' constructor makes one. The three Allow flags let a bound grid add rows through AddNew
        ''' and also delete and edit them.
        ''' </summary>
        Friend Sub New(owner As Title)
            ' The owner is stored before any lien can be added, so OnAddingNew always has a title
            ' to read.
            _owner = owner
            AllowNew = True
            AllowRemove = True
            AllowEdit = True
        End Sub

        ''' <summary>
        ''' Title.ActiveLienCount uses this flag to choose between counting this list and returning
        ''' the count set from outside. It starts True, and Load sets it True again after a read.
        ''' </summary>
        Public Property IsLoaded As Boolean = True

        ''' <summary>Reads the title's liens from TitleLiens, in place of any held.</summary>
        Public Sub Load()
            ' The read comes first, so if it throws, the held liens, IsLoaded and event raising
            ' are all left as they were. The title's ID is read now, so it must already be set.
            Dim liens = New Data.Repository().Liens.GetByTitle(_owner.ID)
            ' With events off, Clear and each Add raise no ListChanged, so bound controls do not
            ' redraw once per lien.
            RaiseListChangedEvents = False
            Clear()
            For Each l In liens
                ' Add still runs the InsertItem override, so each loaded lien gets this list as
                ' its Owner.
                Add(l)
            Next
            ' Events must be back on before ResetBindings, which then raises a single ListChanged
            ' Reset so bound controls re-read the whole list once.
            RaiseListChangedEvents = True
            IsLoaded = True
            ResetBindings()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TitleLien)
            ' Every lien that enters through Add, Insert or AddNew is tied to this list, while a
            ' Nothing item is passed through with no owner to set. The owner is set before the
            ' base insert, so handlers raised by that insert already see it.
            If item IsNot Nothing Then item.Owner = Me
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            ' The owner is cleared before the base removal, while index still points at the lien
            ' being removed.
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub OnAddingNew(e As AddingNewEventArgs)
            ' This runs before MyBase raises AddingNew, so a handler sees this lien and can still
            ' swap it for another. For example, on a title with ID 57, AddNew yields a Detached
            ' lien with TitleID 57, and adding it through InsertItem sets its Owner.
            If e.NewObject Is Nothing Then e.NewObject = New TitleLien With {.TitleID = _owner.ID}
            MyBase.OnAddingNew(e)
        End Sub
    End Class

    ''' <summary>The DocuPro user the module acts for (written to the event log).</summary>
    Public Class DocuProUser
        ''' <summary>
        ''' Every value is taken at construction, but the properties keep public setters, so any of
        ''' them can be changed later.
        ''' </summary>
        Public Sub New(userName As String, userID As Integer, fullName As String, department As String, departmentID As Integer, cashDrawerID As Integer)
            Me.UserName = userName
            Me.UserID = userID
            Me.FullName = fullName
            Me.Department = department
            Me.DepartmentID = departmentID
            Me.CashDrawerID = cashDrawerID
        End Sub

        Public Property UserName As String
        Public Property UserID As Integer
        Public Property FullName As String
        Public Property Department As String
        Public Property DepartmentID As Integer
        Public Property CashDrawerID As Integer
    End Class

    ''' <summary>Holds the user that DocuPro signed in; the start page sets it before searching.</summary>
    Public NotInheritable Class EventManager
        ''' <summary>
        ''' The private constructor means the class is never instantiated; it is used only through
        ''' its shared property.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' This is one value shared by every caller in the application domain, and it reads Nothing
        ''' until it is set.
        ''' </summary>
        Public Shared Property CurrentUser As DocuProUser
    End Class

End Namespace
