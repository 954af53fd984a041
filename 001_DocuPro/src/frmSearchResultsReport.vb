''' <summary>
''' The report of a document search's results (the search window's Report button): the found
''' documents (colDocs) as a search results report on letter or legal paper with its options, or,
''' when the search looked at legals (bTract), as a tract index of the legals it matched (sTract).
''' </summary>
Public Class frmSearchResultsReport
    Inherits ReportCriteriaForm

    ''' <summary>The DocIDs of the documents found.</summary>
    Public colDocs As New Collection
    ''' <summary>The search's criteria as text, printed in the report's heading.</summary>
    Public sFilters As String = ""
    ''' <summary>The condition on Legals that selects the matched legals (tract report).</summary>
    Public sTract As String = ""
    ''' <summary>True when the search looked at legals, so a tract report can be made.</summary>
    Public bTract As Boolean

    Friend ReadOnly cboType As ComboBox
    Friend ReadOnly chkLegalSize As CheckBox
    Friend ReadOnly chkAllParties As CheckBox
    Friend ReadOnly chkAddresses As CheckBox
    Friend ReadOnly chkLegals As CheckBox
    Friend ReadOnly chkRelated As CheckBox
    Friend ReadOnly chkNotes As CheckBox
    Friend ReadOnly chkReturnTo As CheckBox
    Friend ReadOnly chkExtended As CheckBox
    Friend ReadOnly chkCollateral As CheckBox
    Friend ReadOnly chkAssessor As CheckBox
    Friend ReadOnly chkConsideration As CheckBox
    Friend ReadOnly chkShading As CheckBox
    Friend ReadOnly chkSummary As CheckBox

    Public Sub New()
        Me.Text = "Search Results Report"
        PreviewTitle = "Search Results Report"
        gbDate.Visible = False
        cboType = AddChoice("Report:", "Search Results", "Tract Report")
        chkLegalSize = AddCheck("Legal size paper")
        chkAllParties = AddCheck("Show all parties", True)
        chkAddresses = AddCheck("Show party addresses")
        chkLegals = AddCheck("Show legals", True)
        chkRelated = AddCheck("Show related documents", True)
        chkNotes = AddCheck("Show notes")
        chkReturnTo = AddCheck("Show full return to")
        chkExtended = AddCheck("Show extended fields")
        chkCollateral = AddCheck("Show collateral")
        chkAssessor = AddCheck("Show assessor numbers")
        chkConsideration = AddCheck("Show consideration", True)
        chkShading = AddCheck("Shade alternate documents", True)
        chkSummary = AddCheck("Summary only (totals)")
    End Sub

    Private Sub frmSearchResultsReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The tract report lists the legals the search matched, so it needs a legal search.
        If Not bTract Then
            cboType.Items.RemoveAt(1)
            cboType.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>The found DocIDs as a list for an IN (...) condition; "0" when there are none.</summary>
    Private Function DocIdList() As String
        Dim ids As New List(Of String)
        For Each id In colDocs
            ids.Add(CInt(id).ToString)
        Next
        If ids.Count = 0 Then ids.Add("0")
        Return String.Join(",", ids)
    End Function

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim legal = chkLegalSize.Checked
        If cboType.SelectedIndex = 1 Then
            Dim tract = GetTractIndex(If(sTract <> "", sTract, "Legals.DocID IN (" & DocIdList() & ")"))
            PreviewTitle = "Tract Report"
            Dim t As DataDynamics.ActiveReports.ActiveReport
            If legal Then
                t = New rptTractIndexLglSize With {.ShowRelated = chkRelated.Checked, .CriteriaString = sFilters, .DoShading = chkShading.Checked}
            Else
                t = New rptTractIndex With {.ShowRelated = chkRelated.Checked, .CriteriaString = sFilters, .DoShading = chkShading.Checked}
            End If
            t.DataSource = tract
            t.DataMember = "Documents"
            Return t
        End If

        Dim data = GetDocumentSet(DocIdList())
        Dim none = data.Tables("Documents").Rows.Count = 0
        PreviewTitle = "Search Results Report"
        Dim rpt As DataDynamics.ActiveReports.ActiveReport
        If legal Then
            rpt = New rptSearchResultsLglSize With {.ShowAllParties = chkAllParties.Checked, .ShowAddresses = chkAddresses.Checked, .ShowLegals = chkLegals.Checked,
                .ShowRelated = chkRelated.Checked, .ShowNotes = chkNotes.Checked, .ShowFullReturnTo = chkReturnTo.Checked, .ShowExtendedFields = chkExtended.Checked,
                .ShowCollateralInfo = chkCollateral.Checked, .ShowAssessorInfo = chkAssessor.Checked, .ShowConsideration = chkConsideration.Checked,
                .DoShading = chkShading.Checked, .summary = chkSummary.Checked, .noResults = none, .CriteriaString = sFilters}
        Else
            rpt = New rptSearchResults With {.ShowAllParties = chkAllParties.Checked, .ShowAddresses = chkAddresses.Checked, .ShowLegals = chkLegals.Checked,
                .ShowRelated = chkRelated.Checked, .ShowNotes = chkNotes.Checked, .ShowFullReturnTo = chkReturnTo.Checked, .ShowExtendedFields = chkExtended.Checked,
                .ShowCollateralInfo = chkCollateral.Checked, .ShowAssessorInfo = chkAssessor.Checked, .ShowConsideration = chkConsideration.Checked,
                .DoShading = chkShading.Checked, .summary = chkSummary.Checked, .noResults = none, .CriteriaString = sFilters}
        End If
        rpt.DataSource = data
        rpt.DataMember = "Documents"
        Return rpt
    End Function

End Class
