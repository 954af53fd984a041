''' <summary>
''' Reports > Index Report: the grantor, grantee, reception number or tract index of the
''' documents recorded in a date range, on letter or legal paper, with its options (page break by
''' first letter, duplex, keep entries together, shading, collateral, legals, related documents).
''' </summary>
Public Class frmIndexReport
    Inherits ReportCriteriaForm

    ''' <summary>
    ''' Each control comes from a ReportCriteriaForm helper in the constructor, which is the only
    ''' place these ReadOnly fields can be assigned.
    ''' </summary>
    Friend ReadOnly cboIndex As ComboBox
    Friend ReadOnly txtNameStart As TextBox
    Friend ReadOnly chkLegalSize As CheckBox
    Friend ReadOnly chkPageBreak As CheckBox
    Friend ReadOnly chkDuplex As CheckBox
    Friend ReadOnly chkKeepTogether As CheckBox
    Friend ReadOnly chkShading As CheckBox
    Friend ReadOnly chkCollateral As CheckBox
    Friend ReadOnly chkLegals As CheckBox
    Friend ReadOnly chkRelated As CheckBox

    Public Sub New()
        Me.Text = "Index Report"
        ' BuildReport reads this choice by position: 0 is grantor, 1 is grantee, 2 is reception
        ' number, and any other index, including -1, builds the tract index.
        cboIndex = AddChoice("Index:", "Grantor Index", "Grantee Index", "Reception Number Index", "Tract Index")
        ' BuildReport uses this text only for the grantor and grantee indexes, both for the query
        ' and for the criteria line.
        txtNameStart = AddTextBox("Names beginning with (grantor and grantee indexes):")
        chkLegalSize = AddCheck("Legal size paper")
        chkPageBreak = AddCheck("New page for each letter")
        chkDuplex = AddCheck("Printing duplex")
        chkKeepTogether = AddCheck("Keep each entry on one page", True)
        chkShading = AddCheck("Shade alternate entries", True)
        chkCollateral = AddCheck("Show collateral")
        chkLegals = AddCheck("Show legals", True)
        chkRelated = AddCheck("Show related documents (tract index)", True)
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim legal = chkLegalSize.Checked
        Dim data As DataSet
        Select Case cboIndex.SelectedIndex
            Case 0, 1
                ' Adding 1 to the selected index passes 1 for the grantor index and 2 for the
                ' grantee index, so the order of the first two choices must not change.
                data = GetPartyIndex(cboIndex.SelectedIndex + 1, StartDate, EndDate, txtNameStart.Text.Trim)
            Case 2
                data = GetReceptionIndex(StartDate, EndDate)
            Case Else
                ' The two ? placeholders take StartDate and EndDate in that order, and both ends
                ' of the range are inclusive.
                data = GetTractIndex("Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ?", StartDate, EndDate)
        End Select
        ' An empty result shows the base form's nothing-found notice and returns Nothing, so no
        ' report object is built. The dataset must contain a table named Documents.
        If data.Tables("Documents").Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        ' The name filter is appended only for the party indexes and only when text was entered.
        ' For example, "Smi" gives DateCriteria followed by "  Names beginning with: Smi".
        Dim criteria = DateCriteria & If(cboIndex.SelectedIndex < 2 AndAlso txtNameStart.Text.Trim <> "", "  Names beginning with: " & txtNameStart.Text.Trim, "")
        PreviewTitle = cboIndex.Text
        Dim rpt As DataDynamics.ActiveReports.ActiveReport
        ' Each index has a letter-size report class and a legal-size report class, and each pair
        ' gets the same settings.
        Select Case cboIndex.SelectedIndex
            Case 0
                If legal Then
                    rpt = New rptIndexByGrantorLglSize With {.PageBreakByLetter = chkPageBreak.Checked, .DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked,
                        .ShowLegals = chkLegals.Checked, .CriteriaString = criteria, .bDuplex = chkDuplex.Checked, .bKeepTogether = chkKeepTogether.Checked}
                Else
                    rpt = New rptIndexByGrantor With {.PageBreakByLetter = chkPageBreak.Checked, .DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked,
                        .ShowLegals = chkLegals.Checked, .CriteriaString = criteria, .bDuplex = chkDuplex.Checked, .bKeepTogether = chkKeepTogether.Checked}
                End If
            Case 1
                If legal Then
                    rpt = New rptIndexByGranteeLglSize With {.PageBreakByLetter = chkPageBreak.Checked, .DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked,
                        .ShowLegals = chkLegals.Checked, .CriteriaString = criteria, .bDuplex = chkDuplex.Checked, .bKeepTogether = chkKeepTogether.Checked}
                Else
                    rpt = New rptIndexByGrantee With {.PageBreakByLetter = chkPageBreak.Checked, .DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked,
                        .ShowLegals = chkLegals.Checked, .CriteriaString = criteria, .bDuplex = chkDuplex.Checked, .bKeepTogether = chkKeepTogether.Checked}
                End If
            Case 2
                If legal Then
                    ' The reception reports take no page-break, duplex or keep-together setting.
                    ' ExcludeLegals is always the opposite of ShowLegals.
                    rpt = New rptIndexByReceptionLglSize With {.DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked, .ShowLegals = chkLegals.Checked,
                        .ExcludeLegals = Not chkLegals.Checked, .CriteriaString = criteria}
                Else
                    rpt = New rptIndexByReception With {.DoShading = chkShading.Checked, .ShowCollateralInfo = chkCollateral.Checked, .ShowLegals = chkLegals.Checked,
                        .ExcludeLegals = Not chkLegals.Checked, .CriteriaString = criteria}
                End If
            Case Else
                If legal Then
                    ' Only the tract reports read chkRelated, and they take no legals, collateral
                    ' or paging settings.
                    rpt = New rptTractIndexLglSize With {.ShowRelated = chkRelated.Checked, .CriteriaString = criteria, .DoShading = chkShading.Checked}
                Else
                    rpt = New rptTractIndex With {.ShowRelated = chkRelated.Checked, .CriteriaString = criteria, .DoShading = chkShading.Checked}
                End If
        End Select
        ' Every report binds to the same dataset and draws its rows from its Documents table.
        rpt.DataSource = data
        rpt.DataMember = "Documents"
        Return rpt
    End Function

End Class
