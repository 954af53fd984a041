''' <summary>
''' The receipt audit report window: the receipt changes logged in a date range (EventLog entries
''' with their EventLogReceiptDetails: field, old and new value), by date.
''' </summary>
Public Class frmReceiptAuditReport
    Inherits ReportCriteriaForm

    Public Sub New()
        Me.Text = "Receipt Audit Report"
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        PreviewTitle = "Receipt Audit Preview"
        ' The LEFT JOINs keep events that have no user or no detail rows, but an event with three
        ' detail rows yields three report rows. Both date bounds are inclusive, and EntryID orders
        ' events that share a timestamp.
        Dim dt = ReportTable("SELECT EventLog.EventDateTime, EventLog.Title, Users.UserName, EventLog.Workstation, EventLog.Details, " &
            "EventLogReceiptDetails.OldValue, EventLogReceiptDetails.NewValue FROM EventLog " &
            "LEFT JOIN Users ON EventLog.UserID = Users.UserID LEFT JOIN EventLogReceiptDetails ON EventLogReceiptDetails.EntryID = EventLog.EntryID " &
            "WHERE (EventLog.Title LIKE '%Receipt%' OR EventLogReceiptDetails.DetailID IS NOT NULL) AND EventLog.EventDateTime >= ? AND EventLog.EventDateTime <= ? " &
            "ORDER BY EventLog.EventDateTime, EventLog.EntryID", StartDate, EndDate)
        ' With no rows, NothingFound is called and Nothing is returned in place of a report.
        If dt.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        Return New AuditReport With {.DataSource = dt, .CriteriaString = DateCriteria}
    End Function

    Private Class AuditReport
        Inherits SimpleListReport
        Public Sub New()
            MyBase.New("Receipt Audit Report", 10.0!)
            ' Each column starts where the previous one ends: 0 + 1.3 = 1.3, 1.3 + 0.9 = 2.2, and
            ' so on. The last column ends at 8.8 + 1.2 = 10.0, the value passed to the base
            ' constructor.
            AddColumn("Date/Time", "EventDateTime", 0, 1.3!, "M/d/yyyy h:mm tt")
            AddColumn("User", "UserName", 1.3!, 0.9!)
            AddColumn("Workstation", "Workstation", 2.2!, 1.0!)
            AddColumn("Event", "Title", 3.2!, 1.6!)
            AddColumn("Details", "Details", 4.8!, 2.8!)
            AddColumn("Old Value", "OldValue", 7.6!, 1.2!)
            AddColumn("New Value", "NewValue", 8.8!, 1.2!)
        End Sub
    End Class
End Class
