' The titles module (CSA.Titles), the criteria of a title search as the start page's views and
' search bar build them. Written from frmStartPage and its designer.

Namespace Global.CSA.Titles.Data.Criteria

    ''' <summary>
    ''' How a text criterion matches. All (the designer's default) matches the text anywhere, as
    ''' Contains does.
    ''' </summary>
    Public Enum StringSearchTypes
        All = 0
        [Is] = 1
        Contains = 2
        StartsWith = 3
        EndsWith = 4
    End Enum

    ''' <summary>What to look for; an empty or Nothing criterion does not limit the search.</summary>
    Public Class TitleCriteria
        ''' <summary>The results header: {0} takes the first date, {1} the second.</summary>
        Public Property SearchTitle As String = ""
        Public Property Number As String = ""
        ''' <summary>"R" regular, "W" watercraft, "" both.</summary>
        Public Property TypeCode As String = ""
        ''' <summary>First and last day of issue, both included.</summary>
        Public Property DateFrom As Date?
        Public Property DateTo As Date?
        Public Property IssuedBy As Integer?
        Public Property OwnerName As String = ""
        Public Property OwnerSearchType As StringSearchTypes = StringSearchTypes.All
        Public Property SellerName As String = ""
        Public Property SellerSearchType As StringSearchTypes = StringSearchTypes.All
        Public Property VIN As String = ""
        Public Property VinSearchType As StringSearchTypes = StringSearchTypes.All
        Public Property Make As String = ""
        Public Property BodyType As String = ""
        Public Property Year As Integer?
    End Class

End Namespace
