''' <summary>
''' The time check window: the documents recorded in a date range in reception-number order with
''' their recording times; a document recorded earlier than the one numbered before it is marked.
''' </summary>
Public Class frmTimeCheckReport
    Inherits ReportCriteriaForm

    ''' <summary>
    ''' Its Checked value becomes GetReportData's problemsOnly, so checking it keeps only the rows
    ''' marked out of order.
    ''' </summary>
    Private ReadOnly chkProblemsOnly As CheckBox

    Public Sub New()
        Me.Text = "Time Check Report"
        chkProblemsOnly = AddCheck("Only documents out of time order")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim dt = GetReportData(StartDate, EndDate, chkProblemsOnly.Checked)
        If dt.Rows.Count = 0 Then NothingFound() : Return Nothing
        PreviewTitle = "Time Check Preview"
        Return New TimeCheckReport With {.DataSource = dt, .CriteriaString = DateCriteria}
    End Function

    ''' <summary>The documents by number; Check is "Out of order" where RecordDateTime is before the previous document's.</summary>
    Public Shared Function GetReportData(ByVal fromDate As Date, ByVal toDate As Date, ByVal problemsOnly As Boolean) As DataTable
        ' Both date bounds are inclusive, and the LEFT JOINs keep documents without a primary
        ' instrument, with a null Instrument.
        Dim dt = ReportTable("SELECT Documents.DocNumber, Instruments.Name AS Instrument, Documents.RecordDateTime FROM Documents " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ?", fromDate, toDate)
        dt.Columns.Add("Check", GetType(String))
        ' Val orders by the number's numeric value, so "9" comes before "10". Numbers with the
        ' same value, such as "12" and "12A", fall back to text order, and a number not starting
        ' with digits counts as 0 and sorts first.
        Dim rows = dt.Rows.Cast(Of DataRow)().OrderBy(Function(r) Val(r("DocNumber") & "")).ThenBy(Function(r) r("DocNumber") & "").ToList()
        ' Clone copies the columns, Check included, but no rows.
        Dim result = dt.Clone()
        Dim last As Date? = Nothing
        For Each r In rows
            Dim t As Date? = If(IsDate(r("RecordDateTime")), CDate(r("RecordDateTime")), CType(Nothing, Date?))
            ' Each dated row is compared with the last dated row before it, even one already
            ' marked, and undated rows are skipped; for times 10:00, 9:00, 9:30 only the 9:00 row
            ' is marked.
            If last.HasValue AndAlso t.HasValue AndAlso t.Value < last.Value Then r("Check") = "Out of order"
            If t.HasValue Then last = t
            If Not problemsOnly OrElse (r("Check") & "") <> "" Then result.ImportRow(r)
        Next
        Return result
    End Function

    Private Class TimeCheckReport
        Inherits SimpleListReport
        Public Sub New()
            MyBase.New("Time Check Report", 7.5!)
            AddColumn("Doc #", "DocNumber", 0, 1.3!)
            AddColumn("Instrument", "Instrument", 1.3!, 2.7!)
            AddColumn("Recorded", "RecordDateTime", 4.0!, 1.8!, "M/d/yyyy h:mm:ss tt")
            AddColumn("Check", "Check", 5.8!, 1.7!)
        End Sub
    End Class
End Class
