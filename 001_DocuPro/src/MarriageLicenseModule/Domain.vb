' MarriageLicenseModule.Domain: the marriage license and its two applicants, the lookup kinds
' (races, end reasons, proofs), the event arguments the module's controls raise, the module's
' user and its error channel to the host program, written from the calls in frmStartPage,
' frmMain and the marriage windows.

Namespace Global.MarriageLicenseModule.Domain

    Public NotInheritable Class TypeDefinition
        ''' <summary>The lookup lists kept in MarriageLookups (LookupType).</summary>
        Public Enum ValidationType
            Race = 1
            EndReason = 2
            Proof = 3
        End Enum
    End Class

    ''' <summary>Status column of MarriageLicenses.</summary>
    Public Enum LicenseStatus
        Application = 0
        Issued = 1
        Returned = 2
        Void = 3
    End Enum

    ''' <summary>What a print request prints; each has its own workstation printer option.</summary>
    Public Enum LicenseReportType
        License = 1
        Application = 2
        Report = 3
    End Enum

    ''' <summary>The workstation option that names the printer of each report type.</summary>
    Public NotInheritable Class PrinterOptionKeys
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Keys As New Dictionary(Of LicenseReportType, String) From {
            {LicenseReportType.License, "ml_license_printer"},
            {LicenseReportType.Application, "ml_application_printer"},
            {LicenseReportType.Report, "ml_report_printer"}}
    End Class

    ''' <summary>An entry of one of the lookup lists.</summary>
    Public Class LookupValue
        Public Property Id As Integer
        Public Property LookupType As TypeDefinition.ValidationType
        Public Property Code As String = ""
        Public Property Description As String = ""
        Public Property Inactive As Boolean

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>One of the two people who apply for a license.</summary>
    Public Class MarriageApplicant
        Public Property FirstName As String = ""
        Public Property MiddleName As String = ""
        Public Property LastName As String = ""
        ''' <summary>The last name the applicant takes after the marriage.</summary>
        Public Property NewLastName As String = ""
        Public Property BirthDate As Date?
        Public Property BirthPlace As String = ""
        Public Property Address As String = ""
        Public Property City As String = ""
        Public Property State As String = ""
        Public Property Zip As String = ""
        Public Property RaceId As Integer
        Public Property PreviousMarriages As Integer
        ''' <summary>How the last previous marriage ended (an EndReason lookup).</summary>
        Public Property EndReasonId As Integer
        Public Property EndDate As Date?
        ''' <summary>The proof of age and identity shown (a Proof lookup) and its number.</summary>
        Public Property ProofId As Integer
        Public Property ProofNumber As String = ""

        Public ReadOnly Property FullName As String
            Get
                Return String.Join(" ", New String() {FirstName, MiddleName, LastName}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            End Get
        End Property

        ''' <summary>Age in whole years on a date, or Nothing with no birth date.</summary>
        Public Function AgeOn(ByVal day As Date) As Integer?
            If Not BirthDate.HasValue Then Return Nothing
            Dim b = BirthDate.Value.Date
            Dim age = day.Year - b.Year
            If day.Date < b.AddYears(age) Then age -= 1
            Return age
        End Function
    End Class

    ''' <summary>A marriage license, from its application to its return by the officiant.</summary>
    Public Class MarriageLicense
        Public Property Id As Integer
        Public Property LicenseNumber As String = ""
        Public Property Status As LicenseStatus = LicenseStatus.Application
        Public Property ApplicationDate As Date? = Today
        Public Property IssueDate As Date?
        Public Property ExpirationDate As Date?
        Public Property MarriageDate As Date?
        Public Property CeremonyCity As String = ""
        Public Property CeremonyCounty As String = ""
        Public Property OfficiantName As String = ""
        Public Property OfficiantTitle As String = ""
        Public Property Notes As String = ""
        Public Property Applicant1 As New MarriageApplicant
        Public Property Applicant2 As New MarriageApplicant
        Public Property ReceiptId As Integer
        ''' <summary>The program's document of the application.</summary>
        Public Property DocId As Integer
        ''' <summary>The program's document the returned license is recorded as.</summary>
        Public Property RecordedDocId As Integer
        Public Property Exported As Boolean
        Public Property ExportedDate As Date?
        Public Property EnteredBy As Integer
        Public Property EnteredDate As Date?
        Public Property ModifiedBy As Integer
        Public Property ModifiedDate As Date?

        Public ReadOnly Property IsNew As Boolean
            Get
                Return Id <= 0
            End Get
        End Property
    End Class

#Region " Event arguments "
    Public Class MarriageEventArgs(Of T) : Inherits EventArgs
        Public Sub New(ByVal value As T)
            Me.Value = value
        End Sub
        Public Property Value As T
    End Class

    Public Class SelectedLicenseEventArgs : Inherits EventArgs
        Public Sub New(ByVal licenseId As Integer, ByVal licenseNumber As String)
            Me.LicenseId = licenseId
            Me.LicenseNumber = If(licenseNumber, "")
        End Sub
        Public Property LicenseId As Integer
        Public Property LicenseNumber As String
    End Class

    ''' <summary>A print request. With an ActiveReport the host prints it on the workstation's
    ''' printer for ReportType; without one it prints DefaultReport (a MarriageLayout loaded from
    ''' ReportAdapter) for License, blank when no license is given.</summary>
    Public Class LicenseReportEventArgs : Inherits EventArgs
        Public Property ActiveReport As DataDynamics.ActiveReports.ActiveReport
        Public Property ReportType As LicenseReportType = LicenseReportType.License
        Public Property CopiesToPrint As Integer = 1
        Public Property DefaultReport As Object
        ''' <summary>The layout file the default report loads (empty: the built-in layout).</summary>
        Public Property ReportAdapter As Object
        Public Property PrintPreview As Boolean
        Public Property License As MarriageLicense
    End Class

    Public Class ValidationErrorEventArgs : Inherits EventArgs
        Public Sub New(ByVal warnings As IEnumerable(Of String), ByVal criticals As IEnumerable(Of String))
            Me.Warnings = If(warnings Is Nothing, Nothing, warnings.ToList)
            Me.Criticals = If(criticals Is Nothing, Nothing, criticals.ToList)
        End Sub
        Public Property Warnings As List(Of String)
        Public Property Criticals As List(Of String)
    End Class

    Public Class MarriageApplicationErrorEventArgs : Inherits EventArgs
        Public Sub New(ByVal message As String, ByVal exception As Exception, ByVal shouldDisplayMessage As Boolean)
            Me.Message = message
            Me.Exception = exception
            Me.ShouldDisplayMessage = shouldDisplayMessage
        End Sub
        Public Property Message As String
        Public Property Exception As Exception
        Public Property ShouldDisplayMessage As Boolean
    End Class
#End Region

    ''' <summary>The program's user as the module sees it (set by the start page).</summary>
    Public Class DocuProUser
        Public Sub New(ByVal userName As String, ByVal userId As Integer, ByVal fullName As String, ByVal department As String, ByVal departmentId As Integer, ByVal cashDrawerId As Integer)
            Me.UserName = userName
            Me.UserId = userId
            Me.FullName = fullName
            Me.Department = department
            Me.DepartmentId = departmentId
            Me.CashDrawerId = cashDrawerId
        End Sub
        Public Property UserName As String
        Public Property UserId As Integer
        Public Property FullName As String
        Public Property Department As String
        Public Property DepartmentId As Integer
        Public Property CashDrawerId As Integer
    End Class

    ''' <summary>The module's user and its error channel to the host program.</summary>
    Public NotInheritable Class EventManager
        Private Sub New()
        End Sub

        Public Shared Property CurrentUser As DocuProUser
        Public Shared Event MarriageApplicationError(ByVal sender As Object, ByVal e As MarriageApplicationErrorEventArgs)

        ''' <summary>Tells the host that something failed; it shows the message.</summary>
        Public Shared Sub RaiseApplicationError(ByVal sender As Object, ByVal message As String, ByVal ex As Exception)
            RaiseEvent MarriageApplicationError(sender, New MarriageApplicationErrorEventArgs(message, ex, True))
        End Sub

        Friend Shared ReadOnly Property CurrentUserId As Integer
            Get
                Return If(CurrentUser Is Nothing, 0, CurrentUser.UserId)
            End Get
        End Property
    End Class

End Namespace
