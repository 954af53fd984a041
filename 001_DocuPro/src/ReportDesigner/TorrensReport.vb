Imports AutoTorrensModule.Domain

Namespace ReportDesigner
    ''' <summary>
    ''' A Torrens certificate as designed-report data: the certificate's fields, with its memorials
    ''' (ordered by SortOrder) as the child list "Memorials" that a SubReport binds to by DataField.
    ''' </summary>
    <Serializable()>
    Public Class TorrensReport
        Implements CSA.Titles.Reporting.IReportable

        ''' <summary>
        ''' Never Nothing after construction, so every property getter below can read from it
        ''' without a check.
        ''' </summary>
        Private ReadOnly _certificate As ITorrensCertificate
        Private ReadOnly _memorials As List(Of TorrensMemorialReport)

        Public Sub New(ByVal certificate As ITorrensCertificate)
            ' A Nothing certificate is replaced by a new TorrensCertificate, so a report built
            ' from a missing record still has an object behind each field instead of failing when
            ' bound.
            _certificate = If(certificate, New TorrensCertificate())
            _memorials = New List(Of TorrensMemorialReport)
            ' A certificate without a memorial collection gives an empty Memorials list, not
            ' Nothing, so a SubReport bound to "Memorials" always gets a list.
            If _certificate.Memorials IsNot Nothing Then
                For Each m In _certificate.Memorials
                    _memorials.Add(New TorrensMemorialReport(m))
                Next
            End If
            ' Sorts with TorrensMemorialReport's own comparison, so the printed order comes from
            ' that type rather than the order the certificate holds its memorials in.
            _memorials.Sort()
        End Sub

        ''' <summary>The report data of each certificate, in the list's order.</summary>
        Public Shared Function Convert(ByVal certificates As IEnumerable(Of ITorrensCertificate)) As IList
            ' Built as List(Of TorrensReport) but returned as a plain IList, the form a report
            ' data source takes.
            Dim list As New List(Of TorrensReport)
            ' A Nothing sequence gives an empty list; a Nothing item in it still becomes a report
            ' row through the constructor's substitution.
            If certificates IsNot Nothing Then
                For Each c In certificates
                    list.Add(New TorrensReport(c))
                Next
            End If
            Return list
        End Function

        Public ReadOnly Property Number As String
            Get
                Return _certificate.Number
            End Get
        End Property
        Public ReadOnly Property CertificateDate As Date
            Get
                Return _certificate.CertificateDate
            End Get
        End Property
        Public ReadOnly Property CertificateType As String
            Get
                Return _certificate.CertificateType
            End Get
        End Property
        Public ReadOnly Property FileNumber As String
            Get
                Return _certificate.FileNumber
            End Get
        End Property
        Public ReadOnly Property RecordDate As Date?
            Get
                Return _certificate.RecordDate
            End Get
        End Property
        Public ReadOnly Property Owner As String
            Get
                Return _certificate.Owner
            End Get
        End Property
        Public ReadOnly Property OwnerAddress As String
            Get
                Return _certificate.OwnerAddress
            End Get
        End Property
        Public ReadOnly Property OwnerCity As String
            Get
                Return _certificate.OwnerCity
            End Get
        End Property
        Public ReadOnly Property OwnerCounty As String
            Get
                Return _certificate.OwnerCounty
            End Get
        End Property
        Public ReadOnly Property OwnerType As String
            Get
                Return _certificate.OwnerType
            End Get
        End Property
        Public ReadOnly Property ConsiderationType As String
            Get
                Return _certificate.ConsiderationType
            End Get
        End Property
        ''' <summary>"$1500" style text, empty without a consideration.</summary>
        Public ReadOnly Property ConsiderationText As String
            Get
                ' The amount is formatted with its default text and only a dollar sign in front,
                ' so 1500 gives "$1500" and 1500.5 gives "$1500.5", with no thousands separator or
                ' fixed decimals.
                Return If(_certificate.Consideration.HasValue, String.Format("${0}", _certificate.Consideration), String.Empty)
            End Get
        End Property
        Public ReadOnly Property Legal As String
            Get
                Return _certificate.Legal
            End Get
        End Property
        Public ReadOnly Property Status As String
            Get
                ' Reports the status by its text form, so a layout shows words rather than a
                ' stored number.
                Return _certificate.Status.ToString
            End Get
        End Property
        Public ReadOnly Property CancelledDate As Date?
            Get
                Return _certificate.CancelledDate
            End Get
        End Property
        Public ReadOnly Property Memorials As List(Of TorrensMemorialReport)
            Get
                ' Returns the same list instance on each call, so changes a caller makes to it
                ' change what the report prints.
                Return _memorials
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing rather than an empty dictionary; code reading IReportable children must
        ''' allow for that.
        ''' </summary>
        Public ReadOnly Property ChildReports As Dictionary(Of String, CSA.Titles.Reporting.IReportable) Implements CSA.Titles.Reporting.IReportable.ChildReports
            Get
                ' The memorials are a list (Memorials), not single child reports.
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
