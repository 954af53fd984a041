' Builds a report of package recording fees and taxes: ReportStart fills the header and chooses
' which tax columns appear, Detail1_Format shades alternate rows, and the footers format page
' numbering and vendor totals. Callers must set CriteriaString, bShowTrustTax and bShowMortgageTax
' before the report starts, because ReportStart reads them only once to fix the layout for the
' whole run.
Partial Public Class rptePackageFeesAndTaxes

    Public CriteriaString As String
    Public bShowTrustTax As Boolean
    Public bShowMortgageTax As Boolean
    ''' <summary>
    ''' Counts detail rows formatted so far; it drives the alternating row shading and is never
    ''' reset inside this class.
    ''' </summary>
    Private mRow As Integer = 0
    Dim _currentVendor As String = ""

#Region "Page Footer"
    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the page-number and page-count boxes, so page 3 of 10 reads "Page 3 of 10".
        Me.txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text

    End Sub

#End Region

    Private Sub rptePackageFeesAndTaxes_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Me.lblCountyName.Text = GetOption("county_name")
        Me.lblDate.Text = Format(Now, "Long Date") + " " + Format(Now, "Short Time")
        Me.lblCriteria.Text = CriteriaString

        ' The trust flag is tested first, so if both flags are set the trust layout wins; the
        ' mortgage layout shows both the mortgage and deed tax columns.
        If bShowTrustTax = True Then
            Me.lblTrustTax.Visible = True
            Me.lblMortgageTax.Visible = False
            Me.lblDeedTax.Visible = False

            Me.txtTrustTax.Visible = True
            Me.txtMortgageTax.Visible = False
            Me.txtDeedTax.Visible = False

            Me.txtTotalTrustTax.Visible = True
            Me.txtTotalMortgageTax.Visible = False
            Me.txtTotalDeedTax.Visible = False

            Me.txtGrandTotalTrustTax.Visible = True
            Me.txtGrandTotalMortgageTax.Visible = False
            Me.txtGrandTotalDeedTax.Visible = False

            ' Fewer visible tax columns move the recording-fee column further right and widen the
            ' package number: one trust column gives 6.061 and 2.583, two columns give 5.384 and
            ' 1.802, and none gives 6.69 and 3.2.
            Me.lblRecFees.Left = 6.061
            Me.txtRecordingFees.Left = 6.061
            Me.txtTotalRecordingFees.Left = 6.061
            Me.txtGrandTotalRecordingFees.Left = 6.061

            Me.txtPackageNumber.Width = 2.583
        ElseIf bShowMortgageTax = True Then
            Me.lblTrustTax.Visible = False
            Me.lblMortgageTax.Visible = True
            Me.lblDeedTax.Visible = True

            Me.txtTrustTax.Visible = False
            Me.txtMortgageTax.Visible = True
            Me.txtDeedTax.Visible = True

            Me.txtTotalTrustTax.Visible = False
            Me.txtTotalMortgageTax.Visible = True
            Me.txtTotalDeedTax.Visible = True

            Me.txtGrandTotalTrustTax.Visible = False
            Me.txtGrandTotalMortgageTax.Visible = True
            Me.txtGrandTotalDeedTax.Visible = True

            Me.lblRecFees.Left = 5.384
            Me.txtRecordingFees.Left = 5.384
            Me.txtTotalRecordingFees.Left = 5.384
            Me.txtGrandTotalRecordingFees.Left = 5.384

            Me.txtPackageNumber.Width = 1.802
        Else
            Me.lblTrustTax.Visible = False
            Me.lblMortgageTax.Visible = False
            Me.lblDeedTax.Visible = False

            Me.txtTrustTax.Visible = False
            Me.txtMortgageTax.Visible = False
            Me.txtDeedTax.Visible = False

            Me.txtTotalTrustTax.Visible = False
            Me.txtTotalMortgageTax.Visible = False
            Me.txtTotalDeedTax.Visible = False

            Me.txtGrandTotalTrustTax.Visible = False
            Me.txtGrandTotalMortgageTax.Visible = False
            Me.txtGrandTotalDeedTax.Visible = False

            Me.lblRecFees.Left = 6.69
            Me.txtRecordingFees.Left = 6.69
            Me.txtTotalRecordingFees.Left = 6.69
            Me.txtGrandTotalRecordingFees.Left = 6.69

            Me.txtPackageNumber.Width = 3.2
        End If
    End Sub

    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        ' This is an even-row test: row 4 gives 2 = 2 and is shaded, while row 3 gives 1.5 against
        ' 1 and stays white.
        If mRow / 2 = Int(mRow / 2) Then
            Me.Detail1.BackColor = Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Else
            Me.Detail1.BackColor = Color.White
        End If

    End Sub

    Private Sub GroupFooter2_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupFooter2.Format
        ' Wraps the vendor value already bound to the box, so "X" becomes "Total for X: ".
        VendorTotalTextBox.Text = String.Format("Total for {0}: ", VendorTotalTextBox.Text)
    End Sub
End Class
