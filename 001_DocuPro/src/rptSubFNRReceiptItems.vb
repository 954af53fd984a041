' Lays out one receipt per detail band, taking its display switches from the parent receipts
' report at start and then, on each detail format, reading the next "Receipts" row by a running
' counter. ReportStart picks which child subreports, labels and header height are used.
' Detail_Format feeds those subreports the current receipt's child rows, places the memo and
' shades alternate rows. The counter mRow, not the bound record, chooses which receipt is shown,
' so it must advance in step with the detail bands.
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class rptSubFNRReceiptItems

    ''' <summary>
    ''' Copied from the parent in ReportStart; the first true flag among ShowDetail,
    ''' ShowPaymentDetail, ShowReceiptDocInfo and ShowItemAndPayment, checked in that order, decides
    ''' the layout.
    ''' </summary>
    Dim ShowDetail, ShowPaymentDetail, ShowMemo, DoShading, ShowReceiptDocInfo, ShowItemAndPayment As Boolean
    Dim VoidFilter As Boolean
    ''' <summary>
    ''' Index of the next "Receipts" row to show; it rises by one for each formatted detail that
    ''' finds a row.
    ''' </summary>
    Private mRow As Integer = 0

    Private Sub rptSubFNRReceiptItems_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The implicit conversion needs the parent to be an rptFNRReceipts, since the flags are
        ' read from its members.
        Dim rptParent As rptFNRReceipts = ParentReport
        ShowDetail = rptParent.ShowDetail
        ShowPaymentDetail = rptParent.ShowPaymentDetail
        ShowMemo = rptParent.ShowMemo
        DoShading = rptParent.DoShading
        ShowReceiptDocInfo = rptParent.ShowDocInfo
        ShowItemAndPayment = rptParent.ShowItemAndPayment
        VoidFilter = rptParent.bVoidFilter

        If ShowDetail Then
            Me.subItems.Visible = True
            Me.SubPayments.Visible = False
            subItems.Report = New rptSubFNRReceiptList
            Label10.Visible = True
            Label13.Visible = False
            Label8.Visible = True
            Label9.Visible = True

            Me.BookReportLabel.Visible = False
            Me.PageReportLabel.Visible = False
            Me.lblGrantor.Visible = False
            Me.lblGrantee.Visible = False
            Me.lblReturnTo.Visible = False
            ' Header height and divider line move together so the line sits at the header's lower
            ' edge; the doc-info layout uses 0.563 to fit its extra labels.
            GroupHeader1.Height = 0.385
            Me.Line.Y1 = 0.38
            Me.Line.Y2 = 0.38

        ElseIf ShowPaymentDetail Then
            Me.subItems.Visible = False
            Me.SubPayments.Visible = True
            SubPayments.Report = New rptSubFNRPaymentList
            Label8.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label13.Visible = True

            Me.BookReportLabel.Visible = False
            Me.PageReportLabel.Visible = False
            Me.lblGrantor.Visible = False
            Me.lblGrantee.Visible = False
            Me.lblReturnTo.Visible = False
            GroupHeader1.Height = 0.385
            Me.Line.Y1 = 0.38
            Me.Line.Y2 = 0.38

        ElseIf ShowReceiptDocInfo Then
            Me.subItems.Visible = True
            Me.SubPayments.Visible = False
            subItems.Report = New rptSubFNRReceiptList
            Label10.Visible = True
            Label13.Visible = False
            Label8.Visible = True
            Label9.Visible = True

            Me.BookReportLabel.Visible = True
            Me.PageReportLabel.Visible = True
            Me.lblGrantor.Visible = True
            Me.lblGrantee.Visible = True
            Me.lblReturnTo.Visible = True
            GroupHeader1.Height = 0.563
            Me.Line.Y1 = 0.56
            Me.Line.Y2 = 0.56


        ElseIf ShowItemAndPayment Then
            ' Both subreports are shown and lblGrantee becomes the payment column heading; header
            ' height and line keep their designed values here.
            Me.subItems.Visible = True
            Me.SubPayments.Visible = True
            subItems.Report = New rptSubFNRReceiptList
            SubPayments.Report = New rptSubFNRPaymentList
            Label10.Visible = True
            Label13.Visible = False

            lblGrantee.Text = "Payment Type/Ref"

            Label8.Visible = True
            Label9.Visible = True

            Me.BookReportLabel.Visible = False
            Me.PageReportLabel.Visible = False
            Me.lblGrantor.Visible = False
            Me.lblGrantee.Visible = True
            Me.lblReturnTo.Visible = False

        Else
            ' With no detail flag set, the header shrinks to 0.156.
            Me.subItems.Visible = False
            GroupHeader1.Height = 0.156
            Me.Line.Y1 = 0.156
            Me.Line.Y2 = 0.156
        End If

        If GetOption("use_long_time_format") = "yes" Then
            TextBox1.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox1.OutputFormat = "M/d/yyyy h:mm tt"
        End If
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        Dim dr As DataRow
        ' The bounds check stops a band past the table's end from indexing out of range; such a
        ' band keeps the previous row's controls and only gets shading.
        If CType(DataSource, DataSet).Tables("Receipts").Rows.Count > mRow Then
            dr = CType(DataSource, DataSet).Tables("Receipts").Rows(mRow)
            If dr("Void") = SQL_TRUE Then lblVoid.Visible = True Else lblVoid.Visible = False
            ' With items and payments together, the payment subreport moves down to 0.313 so it
            ' sits below the items.
            If ShowDetail Or ShowReceiptDocInfo Then
                subItems.Report.DataSource = dr.GetChildRows("ReceiptItems")
            ElseIf ShowPaymentDetail Then
                SubPayments.Report.DataSource = dr.GetChildRows("PaymentDetails")
                SubPayments.Top = 0.188
            ElseIf ShowItemAndPayment Then
                subItems.Report.DataSource = dr.GetChildRows("ReceiptItems")
                SubPayments.Report.DataSource = dr.GetChildRows("PaymentDetails")
                SubPayments.Top = 0.313
            End If

            ' Appending "" turns a DBNull memo into an empty string, so a null or blank memo hides
            ' both memo controls.
            If ShowMemo And dr("Memo") & "" <> "" Then
                txtMemo.Visible = True
                lblMemo.Visible = True
                ' Memo top follows the layout: 0.318 under one subreport, 0.445 under two, 0.125
                ' when none is shown.
                If ShowDetail Or ShowReceiptDocInfo Or ShowPaymentDetail Then
                    lblMemo.Top = 0.318
                    txtMemo.Top = 0.318
                ElseIf ShowItemAndPayment Then
                    lblMemo.Top = 0.445
                    txtMemo.Top = 0.445
                Else
                    lblMemo.Top = 0.125
                    txtMemo.Top = 0.125
                End If
            Else
                txtMemo.Visible = False
                lblMemo.Visible = False
            End If

            mRow += 1
        End If

        If DoShading Then
            ' mRow is already incremented here, so the first receipt (mRow 1) is white and the
            ' second (2/2 = Int(1)) is grey.
            If mRow / 2 = Int(mRow / 2) Then
                Me.Detail.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Me.Detail.BackColor = Color.White
            End If
        Else
            ' Without shading, a separator line is shown between receipts instead.
            Me.Line1.Visible = True
        End If
    End Sub
End Class
