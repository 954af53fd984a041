''' <summary>
''' Manage ▸ Party Lookup: the PartyLookup table, the names and addresses that a party code typed
''' in a document fills in (modMain's lookup by PartyCode).
''' </summary>
Public Class frmPartyLookupEdit

    Public Sub New()
        InitializeComponent()

        TableName = "PartyLookup"
        KeyColumn = "PartyLookupID"
        OrderBy = "PartyCode"

        AddField("PartyCode", "Code").Required = True
        AddField("PartyName", "Name").Required = True
        AddField("Address1", "Address")
        AddField("Address2", "Address 2").ShowInList = False
        AddField("City", "City")
        AddField("State", "State")
        AddField("Zip", "Zip")
    End Sub

End Class
