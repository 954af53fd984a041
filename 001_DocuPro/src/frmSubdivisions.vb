''' <summary>
''' Manage ▸ Cities/Subs in subdivision-only mode, and a city's subdivisions from frmCitySub: the
''' Subdivisions table (of one city when made with a city). The document's subdivision list reads
''' it; "Aliases..." edits the other names auto-indexing matches to a subdivision
''' (SubdivisionAlias) and "Units..." its blocks and lots (frmSubdivisionUnits). A subdivision
''' used by legal descriptions cannot be deleted.
''' </summary>
Public Class frmSubdivisions

    Public Sub New()
        InitializeComponent()

        TableName = "Subdivisions"
        KeyColumn = "SubdivisionID"
        OrderBy = "SubdivisionName"

        AddField("SubdivisionName", "Name").Required = True
        AddField("SubCode", "Code")
        AddLookup("JurisdictionID", "Jurisdiction", "SELECT JurisdictionID, JurisdictionName FROM Jurisdictions ORDER BY JurisdictionName")

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Legals WHERE SubdivisionID = ?",
                                                            "Legal descriptions use this subdivision; it cannot be deleted."))
        CascadeDeletes.Add("DELETE FROM SubdivisionAlias WHERE SubdivisionID = ?")
        CascadeDeletes.Add("DELETE FROM SubdivisionUnits WHERE SubdivisionID = ?")

        AddButton("A&liases...", AddressOf btnAliases_Click)
        AddButton("&Units...", AddressOf btnUnits_Click)
    End Sub

    ''' <summary>The subdivisions of one city.</summary>
    Public Sub New(cityID As Integer, cityName As String)
        Me.New()
        ParentColumn = "CityID"
        ParentID = cityID
        Me.Text = "Subdivisions - " & cityName
    End Sub

    Public Function AliasesList(subdivisionID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Subdivision Aliases"
        f.TableName = "SubdivisionAlias"
        f.KeyColumn = "AliasID"
        f.ParentColumn = "SubdivisionID"
        f.ParentID = subdivisionID
        f.OrderBy = "AliasText"
        f.AddField("AliasText", "Alias").Required = True
        Return f
    End Function

    Private Sub btnAliases_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(AliasesList(SelectedID), "Aliases - " & SelectedRow("SubdivisionName"))
    End Sub

    Private Sub btnUnits_Click(sender As Object, e As EventArgs)
        If SelectedID Is Nothing Then Return
        Dim f As New frmSubdivisionUnits
        f.SubID = CInt(SelectedID)
        f.txtSubName.Text = SelectedRow("SubdivisionName") & ""
        f.EditMode = True
        ShowChild(f)
    End Sub

End Class
