''' <summary>
''' Reports > Deed Schedule Bx: the North Dakota "Report of the County Recorder" sheets for the
''' documents recorded in a date range with the deed class the options name for Schedule Bx
''' (deed_class_bx), or for the manufactured/mobile home Schedule Bmh (deed_class_schedulebmh),
''' one numbered sheet a document, optionally with the parties.
''' </summary>
Public Class frmBxReport
    Inherits ReportCriteriaForm

    Friend ReadOnly cboSchedule As ComboBox
    Friend ReadOnly chkParties As CheckBox

    Public Sub New()
        Me.Text = "Deed Schedule Report"
        cboSchedule = AddChoice("Schedule:", "Schedule Bx", "Schedule Bmh (manufactured homes)")
        chkParties = AddCheck("Show grantor and grantee", True)
    End Sub

    ''' <summary>
    ''' The documents of the deed class in the range (DocID, DocNumber, DocumentDate,
    ''' recorddatetime, Consideration, first Grantor and Grantee, Code = county_number option,
    ''' SheetNumber 1, 2, ...).
    ''' </summary>
    Public Shared Function GetScheduleData(ByVal classId As Integer, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim dt = ReportTable("SELECT Documents.DocID, Documents.DocNumber, Documents.DocumentDate, Documents.RecordDateTime AS recorddatetime, " &
            "ISNULL(Documents.Consideration, 0) AS Consideration FROM Documents " &
            "WHERE Documents.DocID IN (SELECT DocID FROM DocClasses WHERE ClassID = ?) AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? " &
            "ORDER BY Documents.RecordDateTime, Documents.DocNumber", classId, fromDate, toDate)
        dt.Columns.Add("Grantor", GetType(String))
        dt.Columns.Add("Grantee", GetType(String))
        dt.Columns.Add("Code", GetType(String))
        dt.Columns.Add("SheetNumber", GetType(Integer))
        Dim sheet = 0
        For Each r As DataRow In dt.Rows
            sheet += 1
            Dim parties = ReportTable("SELECT PartyName, PartyType FROM Parties WHERE DocID = ? ORDER BY PartyType, SortOrder, PartyID", r("DocID"))
            r("Grantor") = parties.Select("PartyType = 1").Select(Function(p) p("PartyName") & "").FirstOrDefault
            r("Grantee") = parties.Select("PartyType = 2").Select(Function(p) p("PartyName") & "").FirstOrDefault
            r("Code") = GetOption("county_number")
            r("SheetNumber") = sheet
        Next
        Return dt
    End Function

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim bmh = cboSchedule.SelectedIndex = 1
        Dim classId = CInt(Val(GetOption(If(bmh, "deed_class_schedulebmh", "deed_class_bx"))))
        If classId = 0 Then
            MessageBox.Show("No deed class is set for this schedule in the options (Deed Classes).", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        Dim data = GetScheduleData(classId, StartDate, EndDate)
        If data.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        PreviewTitle = cboSchedule.Text
        If bmh Then
            Return New rptScheduleBmh With {.bShowParties = chkParties.Checked, .DataSource = data}
        End If
        Return New rptScheduleBx With {.bShowParties = chkParties.Checked, .DataSource = data}
    End Function

End Class
