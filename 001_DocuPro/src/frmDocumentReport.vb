''' <summary>
''' The document report window: the one-document sheet (rptDocument) of the document whose number
''' is entered, or of each document recorded in the date range when none is entered.
''' </summary>
Public Class frmDocumentReport
    Inherits ReportCriteriaForm

    Friend ReadOnly txtDocNumber As TextBox

    Public Sub New()
        Me.Text = "Document Report"
        txtDocNumber = AddTextBox("Document # (blank: every document recorded in the date range):")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim ids As DataTable
        If txtDocNumber.Text.Trim() <> "" Then
            ids = ReportTable("SELECT DocID, DocNumber FROM Documents WHERE DocNumber = ?", txtDocNumber.Text.Trim())
        Else
            ids = ReportTable("SELECT DocID, DocNumber FROM Documents WHERE RecordDateTime >= ? AND RecordDateTime <= ? ORDER BY DocNumber", StartDate, EndDate)
        End If
        If ids.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        PreviewTitle = "Document Report Preview"
        Dim first As rptDocument = Nothing
        For Each r As DataRow In ids.Rows
            Dim rpt As New rptDocument
            rpt.PrepareReport(CInt(r("DocID")))
            If first Is Nothing Then
                first = rpt
            Else
                ' Each further document's pages follow the first's.
                rpt.Run()
                For Each pg In rpt.Document.Pages
                    first.Document.Pages.Add(pg)
                Next
            End If
        Next
        If ids.Rows.Count = 1 Then Return first
        Return New CombinedDocument(first)
    End Function

    ''' <summary>Runs the first sheet and keeps the pages of the others after it.</summary>
    Private Class CombinedDocument
        Inherits DataDynamics.ActiveReports.ActiveReport
        Private ReadOnly _first As rptDocument
        Private ReadOnly _rest As List(Of DataDynamics.ActiveReports.Document.Page)
        Public Sub New(ByVal first As rptDocument)
            _first = first
            _rest = first.Document.Pages.ToList()
            AddHandler ReportEnd, AddressOf Combine
        End Sub
        Private Sub Combine(ByVal sender As Object, ByVal e As EventArgs)
            _first.Run()
            Document.Pages.Clear()
            For Each pg In _first.Document.Pages.Concat(_rest)
                Document.Pages.Add(pg)
            Next
        End Sub
    End Class
End Class
