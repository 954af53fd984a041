''' <summary>
''' Reports > Mortgage Registration: the mortgage registration detail of the documents recorded
''' in a date range (registration fee, heritage trust tax and indebtedness per document, which
''' the report reads itself in LoadData), with or without legals and the disclaimer.
''' </summary>
Public Class frmMortgageRegistrationReport
    Inherits ReportCriteriaForm

    Friend ReadOnly chkLegals As CheckBox
    Friend ReadOnly chkDisclaimer As CheckBox

    Public Sub New()
        Me.Text = "Mortgage Registration Report"
        PreviewTitle = "Mortgage Registration Detail"
        chkLegals = AddCheck("Show legals", True)
        chkDisclaimer = AddCheck("Show disclaimer", GetOption("mortgage_disclaimer") <> "")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim rpt As New rptMortgageRegistrationDetail
        rpt.ShowLegals = chkLegals.Checked
        rpt.ShowDisclaimer = chkDisclaimer.Checked
        rpt.CriteriaString = DateCriteria
        rpt.sDate = DateCriteria
        ' LoadData's end is exclusive: the day after the end date.
        rpt.LoadData(StartDate, EndDate.Date.AddDays(1))
        Return rpt
    End Function

End Class
