''' <summary>
''' Manage ▸ Cities/Subs: the Cities table; "Subdivisions..." lists the selected city's
''' subdivisions (frmSubdivisions). The document's city list reads the cities, its subdivision list
''' the chosen city's subdivisions. A city with subdivisions or legal descriptions cannot be deleted.
''' </summary>
Public Class frmCitySub

    Public Sub New()
        InitializeComponent()

        TableName = "Cities"
        KeyColumn = "CityID"
        OrderBy = "CityName"

        AddField("CityName", "City").Required = True

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Subdivisions WHERE CityID = ?",
                                                            "This city has subdivisions; delete them first."))
        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Legals WHERE CityID = ?",
                                                            "Legal descriptions use this city; it cannot be deleted."))

        AddButton("&Subdivisions...", AddressOf btnSubdivisions_Click)
    End Sub

    Private Sub btnSubdivisions_Click(sender As Object, e As EventArgs)
        If SelectedID Is Nothing Then Return
        ShowChild(New frmSubdivisions(CInt(SelectedID), SelectedRow("CityName") & ""))
    End Sub

End Class
