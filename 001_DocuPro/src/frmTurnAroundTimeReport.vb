''' <summary>
''' The turn-around time window: the documents recorded in a date range with the days from
''' recording to their return (or validation), and the average.
''' </summary>
Public Class frmTurnAroundTimeReport
    Inherits ReportCriteriaForm

    Public Sub New()
        Me.Text = "Turn Around Time Report"
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim dt = GetReportData(StartDate, EndDate)
        If dt.Rows.Count = 0 Then NothingFound() : Return Nothing
        PreviewTitle = "Turn Around Time Preview"
        Return New TurnAroundReport With {.DataSource = dt, .CriteriaString = DateCriteria}
    End Function

    ''' <summary>Each document with Days = whole days from RecordDateTime to DateReturned (else ValidatedDate); empty while open.</summary>
    Public Shared Function GetReportData(ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        ' Both date bounds are inclusive, and the LEFT JOINs keep documents with no primary
        ' instrument.
        Dim dt = ReportTable("SELECT Documents.DocNumber, Instruments.Name AS Instrument, Documents.RecordDateTime, Documents.DateReturned, Documents.ValidatedDate " &
            "FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? ORDER BY Documents.DocNumber", fromDate, toDate)
        ' Finished and Days stay null for a document with neither date, which is what leaves them
        ' blank while it is open.
        dt.Columns.Add("Finished", GetType(Date))
        dt.Columns.Add("Days", GetType(Double))
        For Each r As DataRow In dt.Rows
            ' DateReturned is used when it holds a date; otherwise ValidatedDate is used, and if
            ' that is not a date either the row stays open.
            Dim done = If(IsDate(r("DateReturned")), r("DateReturned"), r("ValidatedDate"))
            If IsDate(done) AndAlso IsDate(r("RecordDateTime")) Then
                r("Finished") = CDate(done)
                ' Only the calendar dates count: recorded 3/1 at 4:55 PM and returned 3/2 at 8:00
                ' AM give 1 day, and a finish before the recording day gives 0 rather than a
                ' negative.
                r("Days") = Math.Max(0, (CDate(done).Date - CDate(r("RecordDateTime")).Date).TotalDays)
            End If
        Next
        Return dt
    End Function

    Private Class TurnAroundReport
        Inherits SimpleListReport
        Public Sub New()
            MyBase.New("Turn Around Time Report", 7.5!)
            AddColumn("Doc #", "DocNumber", 0, 1.2!)
            AddColumn("Instrument", "Instrument", 1.2!, 2.3!)
            AddColumn("Recorded", "RecordDateTime", 3.5!, 1.4!, "M/d/yyyy h:mm tt")
            AddColumn("Returned", "Finished", 4.9!, 1.4!, "M/d/yyyy")
            AddColumn("Days", "Days", 6.5!, 1.0!, "0", True)
            ' The average sits under the Days column at the same left edge and width, with one
            ' decimal place where the rows show whole days.
            AddTotal("Average days:", "Days", 6.5!, 1.0!, "0.0", DataDynamics.ActiveReports.SummaryFunc.Avg)
        End Sub
    End Class
End Class
