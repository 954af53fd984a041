' The birth and death module (Tyler.BirthAndDeath), its domain objects: a birth or death record (one
' row of BirthAndDeath), the document it is recorded as (its Documents row and primary instrument),
' and the user the module acts for. Written from the calls in the start page (New Birth / New Death,
' the results grid's columns), frmDocument (CreateBirthDeathDoc, SaveBirthDeath) and the search bar.
Imports Tyler.BirthAndDeath.Enums

Namespace Global.Tyler.BirthAndDeath.Domain

    ''' <summary>A birth or death record. The read-only properties after Document are the results grid's columns.</summary>
    Public Class BirthAndDeath

        ''' <summary>A record read from the table (the repository fills it).</summary>
        Public Sub New()
            Me.New(Types.Birth)
            ObjectState = DomainObjectStates.Loaded
        End Sub

        ''' <summary>A new, unsaved record of the given kind, recorded with that kind's instrument (option BirthInstrument or DeathInstrument).</summary>
        Public Sub New(type As Types)
            Me.Type = type
            Me.Document = New Document(Me)
            ObjectState = DomainObjectStates.NewDomainObject
        End Sub

        Public Property BirthDeathID As Integer
        Public Property Type As Types
        Public Property ObjectState As DomainObjectStates
        Public Property Document As Document

        Public Property Name As String = ""
        Public Property Mother As String = ""
        Public Property Father As String = ""
        ''' <summary>"male" or "female", as SaveBirthDeath writes it.</summary>
        Public Property Gender As String = ""
        Public Property SSN As String = ""
        Public Property BirthDate As Date?
        Public Property DeathDate As Date?
        Public Property CityBirth As String = ""
        Public Property CountyBirth As String = ""

        Public ReadOnly Property DocumentNumber As String
            Get
                Return Document.DocNumber
            End Get
        End Property

        Public ReadOnly Property RecordDateTime As Date?
            Get
                Return Document.RecordDateTime
            End Get
        End Property

        Public ReadOnly Property DocumentDate As Date?
            Get
                Return Document.DocumentDate
            End Get
        End Property

        Public ReadOnly Property InstrumentName As String
            Get
                Dim ins As Instrument = Document.Instrument
                Return If(ins Is Nothing, "", ins.Name)
            End Get
        End Property

    End Class

    ''' <summary>The DocuPro document a record is recorded as.</summary>
    Public Class Document

        Private ReadOnly _owner As BirthAndDeath
        Private _instrument As Instrument
        Private _instrumentLoaded As Boolean

        Friend Sub New(owner As BirthAndDeath)
            _owner = owner
        End Sub

        Public Property DocID As Integer
        Public Property DocNumber As String = ""
        Public Property RecordDateTime As Date?
        Public Property DocumentDate As Date?
        Public Property DepartmentID As Integer

        ''' <summary>
        ''' The document's primary instrument. A new record reads it on first use from the option of
        ''' its kind; Nothing when that option names no instrument (CreateBirthDeathDoc then opens the
        ''' options window).
        ''' </summary>
        Public Property Instrument As Instrument
            Get
                If Not _instrumentLoaded Then LoadInstrument()
                Return _instrument
            End Get
            Set(value As Instrument)
                _instrument = value
                _instrumentLoaded = True
            End Set
        End Property

        ''' <summary>Reads the instrument named by the option for the record's kind again (after the options window was saved).</summary>
        Public Sub LoadInstrument()
            Dim key As String = If(_owner.Type = Types.Death, Options.Keys.DeathInstrument, Options.Keys.BirthInstrument)
            Dim id As Integer = CInt(Val(DataManager.GetOption(key)))
            _instrument = If(id > 0, Data.BirthAndDeathRepository.GetInstrument(id), Nothing)
            _instrumentLoaded = True
        End Sub

    End Class

    ''' <summary>An instrument (Instruments row) as the document window's instrument box shows it.</summary>
    Public Class Instrument
        Public Property InstrumentID As Integer
        Public Property Name As String = ""

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>The DocuPro user the module acts for.</summary>
    Public Class DocuProUser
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

    ''' <summary>Holds the user that DocuPro signed in; the start page and the document window set it.</summary>
    Public NotInheritable Class EventManager
        Private Sub New()
        End Sub

        Public Shared Property CurrentUser As DocuProUser
    End Class

End Namespace
