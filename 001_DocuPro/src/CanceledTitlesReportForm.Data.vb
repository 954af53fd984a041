Partial Class CanceledTitlesReportForm

    ''' <summary>
    ''' The titles cancelled in the date range (From/To), with the kinds of cancellation whose
    ''' boxes are checked (CANTITLE, ChgTitle; none checked: all), as the report binds them:
    ''' Number, CanceledDate, Make (the make's name), VIN, Description (the cancellation kind),
    ''' Year.
    ''' </summary>
    Public Function GetReportData() As DataTable
        Dim fromDate = CDate(CancelFromDatePicker.Text).Date
        Dim toDate = CDate(CancelToDatePicker.Text).Date.AddDays(1).AddSeconds(-1)
        Dim kinds As New List(Of String)
        If CanTitleCheckBox.Checked Then kinds.Add(CanTitleCheckBox.Text)
        If ChangeTitleCheckBox.Checked Then kinds.Add(ChangeTitleCheckBox.Text)
        Dim values As New List(Of Object) From {fromDate, toDate}
        Dim sql = "SELECT Titles.Number, Titles.CancelledDateTime AS CanceledDate, ISNULL(TitleMakes.Name, Titles.Make1) AS Make, Titles.VIN, " &
            "Titles.CancelledDescription AS Description, Titles.Year FROM Titles LEFT JOIN TitleMakes ON TitleMakes.Code = Titles.Make1 " &
            "WHERE Titles.Cancelled = <TRUE /> AND Titles.CancelledDateTime >= ? AND Titles.CancelledDateTime <= ?"
        If kinds.Count > 0 Then
            sql &= " AND Titles.CancelledDescription IN (" & String.Join(", ", kinds.Select(Function(k) "?")) & ")"
            values.AddRange(kinds)
        End If
        Return ReportTable(sql & " ORDER BY Titles.CancelledDateTime, Titles.Number", values.ToArray)
    End Function

End Class
