''' <summary>The city and subdivision list: every subdivision under its city (Cities, Subdivisions).</summary>
Public Class rptTableCitySub
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("City/Subdivision List", 7.5!)
        AddGroup("CityName", "City:")
        AddColumn("Subdivision", "SubdivisionName", 0.3!, 4.0!)
        AddColumn("Code", "SubCode", 4.3!, 1.2!)
        AddColumn("Jurisdiction", "JurisdictionName", 5.5!, 2.0!)
    End Sub

    ''' <summary>Reads the cities with their subdivisions (a city without any is listed once).</summary>
    Public Sub PrepareReport()
        DataSource = ReportTable("SELECT Cities.CityName, Subdivisions.SubdivisionName, Subdivisions.SubCode, Jurisdictions.JurisdictionName " &
            "FROM Cities LEFT JOIN Subdivisions ON Subdivisions.CityID = Cities.CityID " &
            "LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " &
            "ORDER BY Cities.CityName, Subdivisions.SubdivisionName")
    End Sub
End Class
