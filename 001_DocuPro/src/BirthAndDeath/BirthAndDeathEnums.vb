' The birth and death module (Tyler.BirthAndDeath), its enumerations: the kind of record, how a
' name is matched in a search, and whether a record is new or read from the BirthAndDeath table.
' Written from the calls in BirthDeathSearchControl, the start page and frmDocument.

Namespace Global.Tyler.BirthAndDeath.Enums

    ''' <summary>
    ''' The kind of record. Both (the search bar) and All (the start page designer) both mean "no
    ''' filter on the kind". ToString of Birth and Death is shown in captions ("New Birth Record").
    ''' </summary>
    Public Enum Types
        Both = 0
        All = 0
        Birth = 1
        Death = 2
    End Enum

    ''' <summary>How a name, mother or father criterion is matched (search bar: Equals, Contains, Starts With, Ends With).</summary>
    Public Enum StringSearchTypes
        [Is] = 0
        Contains = 1
        StartsWith = 2
        EndsWith = 3
    End Enum

    ''' <summary>
    ''' A record made with New is NewDomainObject (0, which CreateBirthDeathDoc also assigns), and
    ''' SaveBirthDeath then inserts it; one read from the table is Loaded and is updated by its ID.
    ''' </summary>
    Public Enum DomainObjectStates
        NewDomainObject = 0
        Loaded = 1
    End Enum

End Namespace
