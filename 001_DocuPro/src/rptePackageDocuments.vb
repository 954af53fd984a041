''' <summary>
''' Prints a list of packages in which each detail row shows that package's documents through a
''' subreport. ReportStart fills the header labels from the public fields, attaches the detail
''' subreport and chooses which tax total boxes show. Each Detail format takes the next Packages row
''' by the mRow counter, gives the subreport that row's DocSubreport child rows and shades alternate
''' rows. The caller must set CriteriaString and both flags before the report starts, and DataSource
''' must be a DataSet with a Packages table.
''' </summary>
Public Class rptePackageDocuments
    Inherits DataDynamics.ActiveReports.ActiveReport

    Public CriteriaString As String
    Public bShowTrustTax As Boolean
    Public bShowMortgageTax As Boolean

    ''' <summary>
    ''' Holds the index of the next Packages row to bind, so rows bind in the order details are
    ''' formatted.
    ''' </summary>
    Private mRow As Integer = 0

    Private Sub PageFooter1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.AfterPrint

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " + txtPage.Text + " of " + txtPageCount.Text
    End Sub

    Private Sub rptePackageDocuments_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format$(Now, "Long Date") & " " & Format$(Now, "Short Time")
        lblCriteria.Text = CriteriaString

        SubDocuments.Report = New rptePackageDocumentDetails

        ' When both flags are set, trust tax wins. The recording-fee totals move left as more tax
        ' boxes show.
        If bShowTrustTax Then
            txtTotalTrustTax.Visible = True
            txtTotalMortgageTax.Visible = False
            txtTotalDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = True
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False

            txtTotalRecordingFees.Left = 5.895
            txtGrandTotalRecordingFees.Left = 5.895
        ElseIf bShowMortgageTax Then
            txtTotalTrustTax.Visible = False
            txtTotalMortgageTax.Visible = True
            txtTotalDeedTax.Visible = True
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = True
            txtGrandTotalDeedTax.Visible = True

            txtTotalRecordingFees.Left = 5.145
            txtGrandTotalRecordingFees.Left = 5.145
        Else
            txtTotalTrustTax.Visible = False
            txtTotalMortgageTax.Visible = False
            txtTotalDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False

            txtTotalRecordingFees.Left = 6.56
            txtGrandTotalRecordingFees.Left = 6.56
        End If

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim dr As DataRow

        ' Past the last row, the subreport keeps its previous rows.
        If CType(DataSource, DataSet).Tables("Packages").Rows.Count > mRow Then
            dr = CType(DataSource, DataSet).Tables("Packages").Rows.Item(mRow)

            SubDocuments.Report.DataSource = dr.GetChildRows("DocSubreport")

            mRow += 1
        End If

        ' The test runs after the increment, so the first row (mRow = 1) is white and the second
        ' (2/2 = Int(1)) is gray.
        If (mRow / 2) = Int(mRow / 2) Then
            Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub GroupFooter2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter2.Format
        ' Wraps the bound vendor text, so "X" becomes "Total for X: ".
        VendorTotalTextBox.Text = String.Format("Total for {0}: ", VendorTotalTextBox.Text)
    End Sub

End Class
