' Builds a printed lien search report from a DataSet whose "Documents" table holds one row per
' hit. The caller sets DateString, CriteriaString and NoResults before the report runs.
' ReportStart fills the header and, when there are results, attaches the party and
' related-document subreports. Each detail pass then binds one row's child rows to those
' subreports and hides empty sections. It also pulls the later controls up and alternates the row
' shading.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class rptLienSearch

    ''' <summary>
    ''' Index of the Documents row for the next detail pass; it rises by one per pass, so rows are
    ''' read in table order.
    ''' </summary>
    Private mRow As Integer = 0
    Public DateString As String
    Public CriteriaString As String
    ''' <summary>
    ''' When True, no subreports are created and the detail band binds nothing, so this flag must be
    ''' set before the report starts.
    ''' </summary>
    Public NoResults As Boolean

    Private Sub rptLienSearch_NoData(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NoData
        lblNoResults.Visible = True
    End Sub
    Private Sub rptLienSearch_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        txtParties.Text = CriteriaString
        lblRecordDates.Text = DateString

        ' change the report for No Results
        If NoResults Then
            ' A taller header leaves room for the no-results label placed inside it.
            Me.PageHeader1.Height = 2
            lblNoResults.Visible = True
            lblNoResults.Top = 1.5
        End If

        If Not NoResults Then
            ' Subreports exist only in this branch, and Detail1_Format touches them only under the
            ' same condition, so both checks must change together.
            subGrantorInfo.Report = New rptSubPartyWithAddress
            subGranteeInfo.Report = New rptSubPartyWithAddress
            TextBox3.Visible = False
            TextBox4.Visible = False
            Dim relateTo As New rptSubFNRRelated()
            relateTo.SetTitle("Relates To:")
            subRelateTo.Report = relateTo
            Dim relateFrom As New rptSubFNRRelated()
            relateFrom.SetTitle("Relates From:")
            Me.subRelateFrom.Report = relateFrom
        End If

        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail1.Format
        Dim row As DataRow = Nothing
        ' Guards against reading past the last row when the detail band formats more often than
        ' there are rows.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            row = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
            If Not NoResults Then
                subGrantorInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantor")
                subGranteeInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantee")
            End If
        End If
        If Not NoResults Then
            Dim t() As DataRow = row.GetChildRows("DocRelateTo")
            Me.subRelateTo.Report.DataSource = t
            If t.Length > 0 Then
                subRelateTo.Visible = True
            Else
                subRelateTo.Visible = False
            End If
            t = row.GetChildRows("DocRelateFrom")
            subRelateFrom.Report.DataSource = t
            If t.Length > 0 Then
                subRelateFrom.Visible = True
            Else
                subRelateFrom.Visible = False
            End If

            ' Appending "" turns a DBNull field into an empty string, so a null note counts as
            ' absent.
            If row("Notes") & "" <> "" Then
                txtNotes.Visible = True
                lblNotes.Visible = True
            Else
                txtNotes.Visible = False
                lblNotes.Visible = False
            End If

            If row("Collateral") & "" <> "" Then
                txtCollateral.Visible = True
                lblCollateral.Visible = True
            Else
                txtCollateral.Visible = False
                lblCollateral.Visible = False
            End If
            ' Each bump is how far later controls move up when the section above them is hidden.
            ' For example, with grantor shown and relates and notes hidden, collateral moves to
            ' 0.813 - 0.063 - 0.125 = 0.625.
            Dim sugiBump As Double = 0
            Dim subrelateBump As Double = 0
            Dim notesbump As Double = 0

            If Me.subGrantorInfo.Visible = True Or Me.subGranteeInfo.Visible = True Then
                sugiBump = 0
            Else
                sugiBump = 0.062
            End If


            If Me.subRelateTo.Visible = True Or Me.subRelateFrom.Visible = True Then
                subrelateBump = 0
            Else
                subrelateBump = 0.063
            End If

            If Me.txtNotes.Visible Then
                notesbump = 0
            Else
                notesbump = 0.125
            End If

            subRelateTo.Top = 0.5 - sugiBump
            subRelateFrom.Top = 0.5 - sugiBump
            txtNotes.Top = 0.625 - subrelateBump - sugiBump
            lblNotes.Top = 0.625 - subrelateBump - sugiBump
            txtCollateral.Top = 0.813 - subrelateBump - notesbump - sugiBump
            lblCollateral.Top = 0.813 - subrelateBump - notesbump - sugiBump

            mRow += 1
            ' mRow is already advanced, so the first row gets 1/2 = 0.5 ≠ 0 and stays white, while
            ' the second row gets 2/2 = 1 and turns gray.
            If mRow / 2 = Int(mRow / 2) Then
                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Color.White
            End If
        End If
    End Sub
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        ' The disclaimer stays hidden unless the option holds text, since nothing here makes it
        ' visible otherwise.
        If GetOption("lien_disclaimer") & "" <> "" Then
            txtLienDisclaimer.Visible = True
            txtLienDisclaimer.Text = GetOption("lien_disclaimer")
        End If
    End Sub

  
End Class
