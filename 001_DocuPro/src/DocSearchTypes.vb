' The document search's small types: how a party name is matched (SearchType), which side of the
' document a party is on (PartyType), and the extended (custom) fields and field sets that the
' search criteria, the results grid and the details sidebar show. Used by DocSearchEngine,
' DocumentSearch, SearchCriteria and SearchResults.

''' <summary>How a party name typed in the search is matched against Parties.PartyName.</summary>
Public Enum SearchType
    BeginsWith = 0
    EndsWith = 1
    Contains = 2
End Enum

''' <summary>
''' The side of the document a searched party is on: Parties.PartyType 1 (grantor) or 2
''' (grantee), or either.
''' </summary>
Public Enum PartyType
    Grantor = 1
    Grantee = 2
    Both = 3
End Enum

''' <summary>
''' One extended field (CustomFields): its id, name and type ("text", "bool", "date", "curr",
''' "list") and a value: what the user typed in the criteria grid, or a document's stored value.
''' </summary>
Public Class ExtendedFieldDetail
    Public Property FieldID As Integer
    Public Property Name As String
    Public Property Type As String
    Public Property Value As Object
End Class

''' <summary>One set of extended fields (CustomFieldGroups).</summary>
Public Class ExtendedFieldSetDetail
    Public Property FieldSetID As Integer
    Public Property FieldSetName As String

    Public Overrides Function ToString() As String
        Return FieldSetName
    End Function
End Class
