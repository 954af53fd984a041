''' <summary>The subdivision list (subdivision-only counties): every subdivision with its code.</summary>
Public Class rptTableSubdivision
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Subdivision List", 7.5!)
        AddColumn("Subdivision", "SubdivisionName", 0, 4.5!)
        AddColumn("Code", "SubCode", 4.5!, 1.2!)
        AddColumn("Jurisdiction", "JurisdictionName", 5.7!, 1.8!)
        ' The total lines up under the Code column (left 4.5, width 1.2) and counts the detail
        ' rows, one per subdivision.
        AddTotal("Subdivisions:", "", 4.5!, 1.2!, "", DataDynamics.ActiveReports.SummaryFunc.Count)
    End Sub

    ''' <summary>
    ''' The LEFT JOIN keeps a subdivision that has no jurisdiction, with a null JurisdictionName,
    ''' and the sort gives the alphabetical list.
    ''' </summary>
    Public Sub PrepareReport()
        DataSource = ReportTable("SELECT Subdivisions.SubdivisionName, Subdivisions.SubCode, Jurisdictions.JurisdictionName " &
            "FROM Subdivisions LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " &
            "ORDER BY Subdivisions.SubdivisionName")
    End Sub
End Class
