' The titles module (CSA.Titles), its lookup lists: makes, models, colours, brands, body types and
' odometer flags (tables TitleMakes, TitleModels, TitleColors, TitleBrands, TitleBodyTypes,
' TitleOdometerFlags). Written from the calls in TitleForm.LoadLookups and the title search bar.

Namespace Global.CSA.Titles.Domain

    ''' <summary>A code and name pair of a lookup table; the combos show CodeNameCombo and keep Code.</summary>
    Public MustInherit Class TitleLookupItem
        Public Property ID As Integer
        Public Property Code As String
        Public Property Name As String
        Public Property Active As Boolean = True

        ''' <summary>Sort key: the code, then the name.</summary>
        Public ReadOnly Property CodeName As String
            Get
                Return (Code & "") & " " & (Name & "")
            End Get
        End Property

        ''' <summary>"CODE - Name" as the combos list it; blank for the empty entry.</summary>
        Public ReadOnly Property CodeNameCombo As String
            Get
                If String.IsNullOrEmpty(Code) AndAlso String.IsNullOrEmpty(Name) Then Return ""
                If String.IsNullOrEmpty(Name) OrElse Name = Code Then Return Code & ""
                Return Code & " - " & Name
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return CodeNameCombo
        End Function
    End Class

    Public Class TitleMake
        Inherits TitleLookupItem
    End Class

    Public Class TitleModel
        Inherits TitleLookupItem
    End Class

    Public Class TitleColor
        Inherits TitleLookupItem
    End Class

    Public Class TitleBodyType
        Inherits TitleLookupItem
        ''' <summary>Whether the VIN of this body type is checked.</summary>
        Public Property UseVINCheck As Boolean
    End Class

    Public Class TitleOdometerFlag
        Inherits TitleLookupItem
    End Class

    ''' <summary>A brand (salvage, rebuilt, ...): a number code with an alpha letter.</summary>
    Public Class TitleBrand
        Public Property ID As Integer
        Public Property Code As Integer?
        Public Property Alpha As String
        Public Property Name As String
        Public Property Active As Boolean = True

        ''' <summary>"A - Name" as the brand combo lists it; blank for the empty entry.</summary>
        Public ReadOnly Property AlphaNameCombo As String
            Get
                If String.IsNullOrEmpty(Alpha) AndAlso String.IsNullOrEmpty(Name) Then Return ""
                If String.IsNullOrEmpty(Alpha) Then Return Name
                Return Alpha & " - " & Name
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return AlphaNameCombo
        End Function
    End Class

End Namespace
