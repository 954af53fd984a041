' The titles module (CSA.Titles), enumerations of its domain: title types, the actions that make a
' title from an earlier one, the states a title object passes through, and the lookup lists.
' Written from the calls in TitleForm, the start page and modMain.

Namespace Global.CSA.Titles.Domain

    ''' <summary>
    ''' The kind of title. Regular and MotorVehicle are one kind under two names (modMain and the
    ''' start page create Regular titles, TitleForm lays out MotorVehicle ones), so they share a
    ''' value (Regular is declared last: Mono names the value after it). TypeCode is "R" or "W".
    ''' </summary>
    Public Enum TitleTypes
        MotorVehicle = 1
        Regular = 1
        Watercraft = 2
        ''' <summary>Names no kind that any code creates: compared once for VIN editing, never set.</summary>
        [New] = 3
    End Enum

    ''' <summary>
    ''' What the title form does with the earlier title. InLieuOf (the start page and
    ''' NewTitleFromPrevious) and InLieu (the save that cancels the earlier title) are one action, so
    ''' they share a value and an in-lieu-of title cancels the title it replaces.
    ''' </summary>
    Public Enum TitleActionTypes
        Edit = 0
        Transfer = 1
        InLieuOf = 2
        InLieu = 2
        Duplicate = 3
    End Enum

    Public Enum NewUsedTypes
        [New] = 0
        Used = 1
    End Enum

    ''' <summary>
    ''' Where a title object stands. The form's code names the same three states in several ways:
    ''' a new title to be issued (Original; NewFromPrevious and Draft for the same), an older title
    ''' entered by its number without a receipt (Untouched; NewIndependent, NotImplemented and
    ''' Local for the same: modMain passes NotImplemented for older titles, the form tests
    ''' Untouched and NewIndependent) and a saved title read back (Modified). Incomplete and Updated
    ''' are tested by the lien list only and no code sets them.
    ''' </summary>
    Public Enum DomainObjectStates
        Original = 0
        NewFromPrevious = 0
        Draft = 0
        Untouched = 1
        NewIndependent = 1
        NotImplemented = 1
        Local = 1
        Modified = 2
        Incomplete = 3
        Updated = 4
    End Enum

    ''' <summary>Which lookup list changed (modMain.UpdateTitlesLookups).</summary>
    Public Enum LookupType
        Make = 1
        Model = 2
        Color = 3
        Brand = 4
        BodyType = 5
        OdometerStatus = 6
    End Enum

    ''' <summary>The action written to the event log when a title is saved.</summary>
    Public Enum LogActionTypes
        None = 0
        Created = 1
        Updated = 2
        Cancelled = 3
        Reactivated = 4
    End Enum

    ''' <summary>Whether a lien row is in the database yet: a new lien is Detached until its title is saved.</summary>
    Public Enum EntityState
        Detached = 1
        Unchanged = 2
        Added = 4
        Deleted = 8
        Modified = 16
    End Enum

End Namespace
