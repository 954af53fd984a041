' The birth and death module (Tyler.BirthAndDeath): the criteria of a birth and death record search,
' filled by BirthDeathSearchControl and the start page's date views and read by
' Data.BirthAndDeathRepository.Search. (DocuPro's own SearchCriteria is the WPF document search view.)
Imports Tyler.BirthAndDeath.Enums

Namespace Global.Tyler.BirthAndDeath

    Public Class SearchCriteria

        ''' <summary>The header the start page shows over the results; {0} and {1} take the recorded-date range.</summary>
        Public Property SearchTitle As String = ""

        ''' <summary>Document number range. From alone matches that number; To alone is an upper bound.</summary>
        Public Property DocNumberFrom As String = ""
        Public Property DocNumberTo As String = ""

        Public Property Type As Types = Types.Both

        ''' <summary>"male" or "female" filters; anything else ("Both", "") does not.</summary>
        Public Property Gender As String = ""

        Public Property Name As String = ""
        Public Property Mother As String = ""
        Public Property Father As String = ""
        Public Property SSN As String = ""

        Public Property NameTypeSearch As StringSearchTypes = StringSearchTypes.Contains
        Public Property MotherTypeSearch As StringSearchTypes = StringSearchTypes.Contains
        Public Property FatherTypeSearch As StringSearchTypes = StringSearchTypes.Contains

        ''' <summary>Each From/To pair covers whole days: From from its midnight, To up to the end of its day.</summary>
        Public Property DocDateFrom As Date?
        Public Property DocDateTo As Date?
        Public Property BirthDateFrom As Date?
        Public Property BirthDateTo As Date?
        Public Property DeathDateFrom As Date?
        Public Property DeathDateTo As Date?
        Public Property RecDateFrom As Date?

        Private _recDateTo As Date?
        ''' <summary>
        ''' Kept as the exclusive end of the range: setting a day stores the midnight after it, so a
        ''' record made at any time that day is found. The start page shows RecDateTo less one day
        ''' as the last day of the range in its header.
        ''' </summary>
        Public Property RecDateTo As Date?
            Get
                Return _recDateTo
            End Get
            Set(value As Date?)
                If value.HasValue Then
                    _recDateTo = value.Value.Date.AddDays(1)
                Else
                    _recDateTo = Nothing
                End If
            End Set
        End Property

    End Class

End Namespace
