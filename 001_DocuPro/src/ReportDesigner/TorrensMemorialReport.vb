' Presents one Torrens memorial record as read-only report fields, passing most values straight
' through from the wrapped ITorrensMemorial. It adds formatted consideration text, a zero default
' for missing consideration, a reflection-built list of its own public property names, and
' ordering by SortOrder. It supplies no child reports.
Imports AutoTorrensModule.Domain
Imports System.Reflection

Namespace ReportDesigner
<Serializable()> _
Public Class TorrensMemorialReport
    Implements CSA.Titles.Reporting.IReportable
    Implements IComparable

    Private _memorial As ITorrensMemorial

#Region " Properties "
    Public ReadOnly Property ConsiderationText As String
        Get
            ' With a value, puts a dollar sign before the decimal's default current-culture text,
            ' so 1500.50 gives "$1500.50" with no thousands separator. Without a value it returns
            ' an empty string.
            Dim consid As String = If(_memorial.Consideration.HasValue,
                                      String.Format("${0}", _memorial.Consideration.ToString),
                                      String.Empty)
            Return consid
        End Get
    End Property

    Public ReadOnly Property Consideration As Decimal
        Get
            ' A missing consideration reads as 0 here, while ConsiderationText shows it as blank.
            Return If(_memorial.Consideration.HasValue, _memorial.Consideration, 0D)
        End Get
    End Property

    Public ReadOnly Property DocumentDate As Date?
        Get
            Return _memorial.DocumentDate
        End Get
    End Property

    Public ReadOnly Property DocumentNumber As String
        Get
            Return _memorial.DocumentNumber
        End Get
    End Property

    Public ReadOnly Property InstrumentType As String
        Get
            Return _memorial.InstrumentType
        End Get
    End Property

    Public ReadOnly Property RecordDate As Date?
        Get
            Return _memorial.RecordDate
        End Get
    End Property

    Public ReadOnly Property Signature As String
        Get
            Return _memorial.Signature
        End Get
    End Property

    Public ReadOnly Property Notes As String
        Get
            Return _memorial.Notes
        End Get
    End Property

    Public ReadOnly Property SortOrder As Integer
        Get
            Return _memorial.SortOrder
        End Get
    End Property

    Public ReadOnly Property RunningFavor As String
        Get
            Return _memorial.RunningFavor
        End Get
    End Property

    ''' <summary>
    ''' Being private, this property is left out of Fieldnames, because GetProperties without
    ''' binding flags returns only public properties.
    ''' </summary>
    Private ReadOnly Property TorrensCertificateId As Integer
        Get
            Return _memorial.TorrensCertificateId
        End Get
    End Property

    ''' <summary>
    ''' List of the names of all properties of this class
    ''' </summary>
    ''' <remarks>Used to generate report information.</remarks>
    Public ReadOnly Property Fieldnames As System.Collections.Generic.List(Of String)
        Get
            ' The list also contains Fieldnames and ChildReports themselves, since they are public
            ' properties of this class.
            Dim names As New List(Of String)
            For Each p As System.Reflection.PropertyInfo In GetType(TorrensMemorialReport).GetProperties
                names.Add(p.Name)
            Next
            Return names
        End Get
    End Property

    Public ReadOnly Property ChildReports As System.Collections.Generic.Dictionary(Of String, Global.CSA.Titles.Reporting.IReportable) Implements Global.CSA.Titles.Reporting.IReportable.ChildReports
        Get
            ' Returns Nothing instead of an empty dictionary, so callers must test for Nothing
            ' before enumerating.
            Return Nothing
        End Get
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' A Nothing memorial is replaced with a new TorrensMemorial, so _memorial itself is never
    ''' Nothing when the getters read it.
    ''' </summary>
    Public Sub New(ByVal memorial As ITorrensMemorial)
        If memorial IsNot Nothing Then
            _memorial = memorial
        Else
            _memorial = New TorrensMemorial()
        End If
    End Sub

    ''' <summary>
    ''' Orders ascending by SortOrder, so comparing an item with SortOrder 2 to one with 5 returns a
    ''' negative number.
    ''' </summary>
    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        If TypeOf obj Is TorrensMemorialReport Then
            Dim otherMemorial As TorrensMemorialReport = CType(obj, TorrensMemorialReport)
            Return SortOrder.CompareTo(otherMemorial.SortOrder)
        End If
    End Function
#End Region

End Class
End Namespace
