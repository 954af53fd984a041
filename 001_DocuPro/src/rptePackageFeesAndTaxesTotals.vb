''' <summary>
''' Lays out a fee-and-tax totals report whose tax columns depend on two flags the caller sets
''' before the run. At report start it fills the header text and picks one of three column layouts.
''' When all tax columns are hidden, it moves the recording-fee column right. Second-level group
''' headers count groups, and that shared counter gives each group and its detail rows one
''' alternating background.
''' </summary>
Public Class rptePackageFeesAndTaxesTotals
    ''' <summary>
    ''' Read once at report start, so this and both flags must be set before the report runs.
    ''' </summary>
    Public CriteriaString As String
    Public bShowTrustTax As Boolean
    Public bShowMortgageTax As Boolean
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the page number and page count fields into one "Page n of m" line.
        Me.txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptePackageFeesAndTaxesTotals_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        lblCountyName.Text = modMain.GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString

        ' Trust tax wins when both flags are set, and mortgage mode shows the mortgage and deed
        ' tax columns together.
        If bShowTrustTax Then
            lblTrustTax.Visible = True
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False
            txtTrustTax.Visible = True
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = True
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False
            lblRecordingFees.Left = 5.25
            txtRecordingFees.Left = 5.052
            txtGrandTotalRecordingFees.Left = 5.052
        Else
            If bShowMortgageTax Then
                lblTrustTax.Visible = False
                lblMortgageTax.Visible = True
                lblDeedTax.Visible = True
                txtTrustTax.Visible = False
                txtMortgageTax.Visible = True
                txtDeedTax.Visible = True
                txtGrandTotalTrustTax.Visible = False
                txtGrandTotalMortgageTax.Visible = True
                txtGrandTotalDeedTax.Visible = True
                lblRecordingFees.Left = 5.25
                txtRecordingFees.Left = 5.052
                txtGrandTotalRecordingFees.Left = 5.052
            Else
                lblTrustTax.Visible = False
                lblMortgageTax.Visible = False
                lblDeedTax.Visible = False
                txtTrustTax.Visible = False
                txtMortgageTax.Visible = False
                txtDeedTax.Visible = False
                txtGrandTotalTrustTax.Visible = False
                txtGrandTotalMortgageTax.Visible = False
                txtGrandTotalDeedTax.Visible = False
                ' With no tax columns, recording fees move 1.385 to the right (5.25 to 6.635), and
                ' the label stays 0.198 right of its values.
                lblRecordingFees.Left = 6.635
                txtRecordingFees.Left = 6.437
                txtGrandTotalRecordingFees.Left = 6.437
            End If
        End If

    End Sub
    Private mRow As Integer = 0
    Private mGroup As Integer = 0
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Even test: when mGroup is 3, 3/2 gives 1.5 against Int's 1, so the row is white.
        If mGroup / 2 = Int(mGroup / 2) Then
            Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
    End Sub

    Private Sub GroupHeader2_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format
        ' Counted before the test, so the first group is 1 and white and the second is gray;
        ' detail rows then reuse this value.
        mGroup += 1
        If mGroup / 2 = Int(mGroup / 2) Then
            Me.GroupHeader2.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Me.GroupHeader2.BackColor = System.Drawing.Color.White
        End If
    End Sub
End Class
