Imports System.Drawing.Printing
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.DataSources


Public Class rptFeeAndReceptionLglSize
    Inherits DataDynamics.ActiveReports.ActiveReport
    ''' <summary>
    ''' Index of the next "Documents" row to lay out; Detail_Format advances it only after a row is
    ''' fully laid out, and it also picks the shading colour.
    ''' </summary>
    Dim mRow As Integer = 0
    ''' <summary>
    ''' Display switches set by the caller before the report runs; ReportStart and Detail_Format
    ''' both branch on them, so changing them mid-run gives mixed layouts.
    ''' </summary>
    Public ShowAllParties As Boolean
    Public ShowLegals As Boolean
    Public ShowRelated As Boolean
    Public ShowNotes As Boolean
    Public ShowFullReturnTo As Boolean
    Public ShowExtendedFields As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowAssessorInfo As Boolean
    Public ShowAddresses As Boolean
    Public DoShading As Boolean
    ''' <summary>
    ''' Copied as-is into lblCriteria in the header.
    ''' </summary>
    Public CriteriaString As String
    Public ShowDisclaimer As Boolean
    Public ShowClasses As Boolean
    Public ShowAcctBreakdown As Boolean
    ''' <summary>
    ''' When True the header is enlarged to show lblNoData, and all per-row subreport and layout
    ''' work is skipped.
    ''' </summary>
    Public NoResults As Boolean
    Public ShowConsideration As Boolean
    Public ShowReturnDate As Boolean
    ''' <summary>
    ''' Running totals over every formatted row, shown by GroupFooter1_Format.
    ''' </summary>
    Private iDocCount As Integer
    Private iPageCount As Integer
    Private dTotalFees As Double

    ''' <summary>
    ''' One-time setup: binds the return-to field, sets formats and header text from modMain
    ''' options, and creates only the subreports the flags call for, so Detail_Format can later
    ''' assign their DataSource.
    ''' </summary>
    Private Sub rptFeeAndReceptionLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Only one of these two is created, chosen by the "use_metes" option; the custom-label
        ' block further down checks the same option to reach the same instance, so both checks
        ' must stay in step or the call lands on Nothing.
        Dim rptLegals As rptSubFNRLegalsLglSize = Nothing
        Dim rptLegalsMetes As rptSubFNRLegalsLglSizeMetes = Nothing

        ' Selects which column feeds the return-to box: "FullReturnTo" when the full text is
        ' wanted, otherwise "ReturnTo".
        If ShowFullReturnTo Then
            txtReturnTo.DataField = "FullReturnTo"
        Else
            txtReturnTo.DataField = "ReturnTo"
        End If
        ' Options compare to the exact lower-case string "yes"; any other value, including empty,
        ' takes the Else branch.
        If modMain.GetOption("use_long_time_format") = "yes" Then
            TextBox1.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox1.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        lblCountyName.Text = modMain.GetOption("county_name")
        ' Print timestamp is taken once, when the report starts, not per page.
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
        ' The volume/certificate label and its box are shown or hidden together; the caption comes
        ' from the "volcert_display" option.
        If modMain.GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = modMain.GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        BookReportLabel.Text = modMain.BookLabel
        PageReportLabel.Text = modMain.PageLabel
        ' With no results the page header grows to 2 inches and lblNoData is moved to 1.5 inches
        ' so it fits inside it.
        If NoResults Then
            Me.PageHeader.Height = 2.0!
            lblNoData.Visible = True
            lblNoData.Top = 1.5!
        End If
        If NoResults = False Then
            If ShowConsideration = False Then
                TextBox13.Visible = False
                Label14.Visible = False
            Else
                TextBox13.Visible = True
                Label14.Visible = True
            End If

            If ShowReturnDate = False Then
                Me.Label19.Visible = False
                Me.txtReturnDate.Visible = False
            Else
                Me.Label19.Visible = True
                Me.txtReturnDate.Visible = True
            End If


            ' Four party layouts: addresses on uses the address subreports; all parties without
            ' addresses uses the name-list subreports plus TextBox3/TextBox4; otherwise only
            ' TextBox3/TextBox4 remain. Detail_Format feeds data to exactly the subreports created
            ' here.
            If ShowAllParties = True Then
                If ShowAddresses = True Then
                    Me.subGrantorInfo.Report = New rptSubFNRPartyWithAddress()
                    Me.subGranteeInfo.Report = New rptSubFNRPartyWithAddress()
                    subGrantors.Visible = False
                    subGrantees.Visible = False
                    TextBox3.Visible = False
                    TextBox4.Visible = False
                Else
                    TextBox4.Visible = True
                    TextBox3.Visible = True
                    Me.subGrantorInfo.Visible = False
                    Me.subGranteeInfo.Visible = False
                    Me.subGrantors.Report = New rptSubFNRParty()
                    Me.subGrantees.Report = New rptSubFNRParty()
                End If

            Else
                ' Without all parties the name-list subreports are never created, so both are
                ' hidden below regardless of the address setting.
                If ShowAddresses = True Then
                    subGrantorInfo.Visible = True
                    subGranteeInfo.Visible = True
                    Me.subGrantorInfo.Report = New rptSubFNRPartyWithAddress()
                    Me.subGranteeInfo.Report = New rptSubFNRPartyWithAddress()
                    TextBox3.Visible = False
                    TextBox4.Visible = False
                Else
                    TextBox3.Visible = True
                    TextBox4.Visible = True
                    Me.subGranteeInfo.Visible = False
                    Me.subGrantorInfo.Visible = False
                End If
                Me.subGrantors.Visible = False
                Me.subGrantees.Visible = False

            End If

            ' Legals use the metes variant when the "use_metes" option is "yes", else the plain
            ' legal-size subreport.
            If ShowLegals = True Then
                If modMain.GetOption("use_metes") = "yes" Then
                    rptLegalsMetes = New rptSubFNRLegalsLglSizeMetes()
                    SubLegals.Report = rptLegalsMetes
                Else
                    rptLegals = New rptSubFNRLegalsLglSize()
                    SubLegals.Report = rptLegals

                End If
            Else
                SubLegals.Visible = False
            End If
            ' Account breakdown subreport is created only when asked for; otherwise its slot is
            ' hidden for the whole run.
            If ShowAcctBreakdown = True Then
                Dim rptBreakdown As New rptSubFNRDocAccountBreakdown()
                SubAccounts.Report = rptBreakdown
            Else
                SubAccounts.Visible = False
            End If

            ' Both relation lists use the same subreport class, told apart only by the title set
            ' before it is attached.
            If ShowRelated = True Then
                Dim subRelated As New rptSubFNRRelated()
                subRelated.SetTitle("Relates To:")
                SubRelateTo.Report = subRelated

                subRelated = New rptSubFNRRelated()
                subRelated.SetTitle("Relates From:")
                SubRelateFrom.Report = subRelated
            Else
                SubRelateTo.Visible = False
                SubRelateFrom.Visible = False
            End If

            ' Each custom legal label falls back to a fixed default when its option is empty:
            ' "Custom1", "Custom2", "Custom 3".
            If ShowLegals = True Then
                Dim sBuf As String
                sBuf = modMain.GetOption("legal_custom1_label")
                If sBuf = "" Then sBuf = "Custom1"
                If modMain.GetOption("use_metes") = "yes" Then
                    rptLegalsMetes.SetCustom1Label(sBuf)
                Else
                    rptLegals.SetCustom1Label(sBuf)
                End If
                sBuf = modMain.GetOption("legal_custom2_label")
                If sBuf = "" Then sBuf = "Custom2"
                If modMain.GetOption("use_metes") = "yes" Then
                    rptLegalsMetes.SetCustom2Label(sBuf)
                Else
                    rptLegals.SetCustom2Label(sBuf)
                End If
                sBuf = modMain.GetOption("legal_custom3_label")
                If sBuf = "" Then sBuf = "Custom 3"
                If modMain.GetOption("use_metes") = "yes" Then
                    rptLegalsMetes.SetCustom3Label(sBuf)
                Else
                    rptLegals.SetCustom3Label(sBuf)
                End If
            End If



            ' A configured assessor caption gets a colon appended; an empty option gives "Assessor
            ' #:".
            Dim sTmp As String
            sTmp = modMain.GetOption("assessor_tab_label")
            If sTmp = "" Then
                sTmp = "Assessor #:"
            Else
                sTmp = sTmp & ":"
            End If
            lblAssessor.Text = sTmp

            ' Hiding here only covers the case where extended fields are off; Detail_Format
            ' decides visibility again for every row.
            If ShowExtendedFields = True Then
            Else
                rtfExtended.Visible = False
            End If
        End If
        ' The disclaimer is set even when NoResults is True, since this check sits outside the
        ' NoResults block.
        If ShowDisclaimer = True Then
            txtDisclaimer.Text = modMain.GetOption("fnr_disclaimer")
        Else
            txtDisclaimer.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Builds "Page X of Y" from the current text of txtPage and txtPageCount each time the footer
    ''' prints.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    ''' <summary>
    ''' Lays out one document: takes row mRow, adds it to the totals, binds child rows to
    ''' subreports, shows each optional section only when enabled and non-empty, then restacks the
    ''' sections vertically.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' Each section has two values: an extra height (its Height minus a base) used when
        ' visible, and a slot size that is subtracted when hidden, so following sections move up
        ' to close the gap.
        Dim dHeader1 As Double = 0
        Dim dNotes As Double = 0
        Dim dHdrNotes As Double = 0

        Dim dCollat As Double = 0
        Dim dHdrCollat As Double = 0

        Dim dClasses As Double = 0
        Dim dHdrClasses As Double = 0

        Dim dExtended As Double = 0
        Dim dHdrExtended As Double = 0

        Dim dAssessor As Double = 0
        Dim dHdrAssessor As Double = 0

        Dim dLegals As Double = 0
        Dim dHdrLegals As Double = 0

        Dim row As System.Data.DataRow = Nothing
        Dim dSubRelated As Double = 0
        Dim dSpacing3 As Double = 0

        Dim dSpacing4 As Double = 0
        ' Rows are read by position, so this guard stops formatting once mRow passes the last row.
        If CType(DataSource, System.Data.DataSet).Tables("Documents").Rows.Count > mRow Then
            row = CType(DataSource, System.Data.DataSet).Tables("Documents").Rows(mRow)
            iDocCount = iDocCount + 1
            ' Appending "" turns a DBNull into an empty string, which Val reads as 0, so blank
            ' Pages or Fees add nothing.
            iPageCount = iPageCount + Val(row("Pages") & "")
            dTotalFees = dTotalFees + Val(row("Fees") & "")
            If NoResults = False Then
                ' Child rows come from DataSet relations named
                ' "DocPrimaryGrantor"/"DocPrimaryGrantee" (address view) or
                ' "DocGrantors"/"DocGrantees" (name lists), matching the subreports ReportStart
                ' created.
                If ShowAllParties = True Then
                    If ShowAddresses Then
                        Me.subGrantorInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantor")
                        Me.subGranteeInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantee")
                    Else
                        Me.subGrantors.Report.DataSource = row.GetChildRows("DocGrantors")
                        Me.subGrantees.Report.DataSource = row.GetChildRows("DocGrantees")
                    End If
                Else
                    If ShowAddresses = True Then
                        Me.subGrantorInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantor")
                        Me.subGranteeInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantee")
                    End If
                End If
                If ShowLegals = True Then
                    Dim childRows() As System.Data.DataRow = Nothing
                    childRows = row.GetChildRows("DocLegals")
                    Me.SubLegals.Report.DataSource = childRows
                    ' A document with no legal rows hides the subreport, which later gives it the
                    ' collapsed slot in the stacking.
                    If childRows.Length > 0 Then
                        Me.SubLegals.Visible = True
                    Else
                        Me.SubLegals.Visible = False
                    End If
                End If

                If ShowAcctBreakdown = True Then
                    Dim childRows() As System.Data.DataRow = Nothing
                    childRows = row.GetChildRows("RevAcctBreakdown")
                    Me.SubAccounts.Report.DataSource = childRows
                    If childRows.Length > 0 Then
                        Me.SubAccounts.Visible = True
                    Else
                        Me.SubAccounts.Visible = False
                    End If
                End If
                If ShowRelated = True Then

                    Dim childRows() As System.Data.DataRow = Nothing

                    childRows = row.GetChildRows("DocRelateTo")
                    Me.SubRelateTo.Report.DataSource = childRows
                    If childRows.Length > 0 Then
                        Me.SubRelateTo.Visible = True
                    Else
                        Me.SubRelateTo.Visible = False
                    End If

                    childRows = row.GetChildRows("DocRelateFrom")
                    Me.SubRelateFrom.Report.DataSource = childRows
                    If childRows.Length > 0 Then
                        Me.SubRelateFrom.Visible = True
                    Else
                        Me.SubRelateFrom.Visible = False
                    End If
                End If


                ' notes
                If ShowNotes = True And (row.Item("Notes") & "") <> "" Then
                    txtNotes.Visible = True
                    lblNotes.Visible = True
                Else
                    txtNotes.Visible = False
                    lblNotes.Visible = False
                End If

                If ShowAssessorInfo = True And (row.Item("AssessorNumbers") & "") <> "" Then
                    Me.txtAssessor.Visible = True
                    Me.lblAssessor.Visible = True
                Else
                    Me.txtAssessor.Visible = False
                    Me.lblAssessor.Visible = False
                End If
                If ShowCollateralInfo = True And (row.Item("Collateral") & "") <> "" Then
                    txtCollateral.Visible = True
                    lblCollateral.Visible = True
                Else
                    txtCollateral.Visible = False
                    lblCollateral.Visible = False
                End If
                If ShowClasses = True And (row.Item("Classes") & "") <> "" Then
                    txtClasses.Visible = True
                    lblClasses.Visible = True
                Else
                    txtClasses.Visible = False
                    lblClasses.Visible = False
                End If

                ' The RTF is loaded before the visibility test because that test reads the
                ' control's plain Text, so RTF markup with no visible text still counts as empty.
                Me.rtfExtended.RTF = row.Item("Extended") & ""

                If ShowExtendedFields = True And (String.Concat(rtfExtended.Text, "") <> "") Then
                    rtfExtended.Visible = True
                Else
                    rtfExtended.Visible = False
                End If

                ' dHeader1 is the taller of the two party lists minus 0.031; e.g. heights 0.4 and
                ' 0.25 give 0.369. With both hidden, dSpacing3 = 0.062 pulls the next sections up
                ' instead.
                If Me.subGrantors.Visible = True Or Me.subGrantees.Visible = True Then
                    dSpacing3 = 0.0!
                    If Me.subGrantors.Height > Me.subGrantees.Height Then
                        dHeader1 = Me.subGrantors.Height - 0.031
                    ElseIf Me.subGrantees.Height > Me.subGrantors.Height Then
                        dHeader1 = Me.subGrantees.Height - 0.031
                    Else
                        dHeader1 = Me.subGrantors.Height - 0.031
                    End If
                Else
                    dSpacing3 = 0.062
                End If
                ' Visible legals add Height - 0.067; hidden legals remove a 0.125 slot from
                ' everything below.
                If Me.SubLegals.Visible = True Then
                    dHdrLegals = 0.0!
                    dLegals = Me.SubLegals.Height - 0.067
                Else
                    dHdrLegals = 0.125
                End If

                If Me.txtAssessor.Visible = True Then
                    dHdrAssessor = 0.0!
                    dAssessor = Me.txtAssessor.Height - 0.067
                Else
                    dHdrAssessor = 0.125
                End If

                ' relates
                If Me.SubRelateTo.Visible = True Or Me.SubRelateFrom.Visible = True Then
                    ' Relations work like the party lists: the taller of the two, minus 0.031,
                    ' when either is visible, else a 0.063 pull-up.
                    dSpacing4 = 0.0!
                    If Me.SubRelateTo.Height > Me.SubRelateFrom.Height Then
                        dSubRelated = Me.SubRelateTo.Height - 0.031
                    ElseIf Me.SubRelateFrom.Height > Me.SubRelateTo.Height Then
                        dSubRelated = Me.SubRelateFrom.Height - 0.031
                    Else
                        dSubRelated = Me.SubRelateTo.Height - 0.031
                    End If
                Else
                    dSpacing4 = 0.063
                End If

                If Me.txtNotes.Visible = True Then
                    dHdrNotes = 0.0!
                    dNotes = Me.txtNotes.Height - 0.067
                Else
                    dHdrNotes = 0.125
                End If

                ' Collateral, classes and extended use larger slots (0.188/0.187) and bases
                ' (0.094/0.093) than the 0.125/0.067 of legals, assessor and notes.
                If Me.txtCollateral.Visible = True Then
                    dHdrCollat = 0.0!
                    dCollat = Me.txtCollateral.Height - 0.094
                Else
                    dHdrCollat = 0.188
                End If

                If Me.txtClasses.Visible = True Then
                    dHdrClasses = 0.0!
                    dClasses = Me.txtClasses.Height - 0.093
                Else
                    dHdrClasses = 0.187
                End If

                If Me.rtfExtended.Visible = True Then
                    dHdrExtended = 0.0!
                    dExtended = Me.rtfExtended.Height - 0.094
                Else
                    dHdrExtended = 0.188
                End If
                ' sub legals
                Me.SubLegals.Top = 0.5 + (-dSpacing3 + dHeader1)

                ' assessor info
                Me.txtAssessor.Top = 0.625 + (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals)
                ' Each section's Top is its designed position plus the terms of every section
                ' above it. E.g. party lists at 0.369 extra and legals hidden: 0.625 + 0.369 -
                ' 0.125 = 0.869.
                Me.lblAssessor.Top = 0.625 + (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals)

                ' relates to and relates from
                Me.SubRelateTo.Top = 0.75 + (-dHdrAssessor + dAssessor) + (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals)
                ' Both relation subreports share one Top, so they sit side by side, as do the
                ' party lists.
                Me.SubRelateFrom.Top = 0.75 + (-dHdrAssessor + dAssessor) + (-dSpacing3 + dHeader1) + (-dHdrLegals + _
                        dLegals)

                ' notes
                Me.txtNotes.Top = 0.875 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dSpacing3 + _
                        dHeader1) + (-dHdrLegals + dLegals)
                ' The notes label sits 0.025 above its text box; the other label and text pairs
                ' share one Top.
                Me.lblNotes.Top = 0.85 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dSpacing3 + _
                        dHeader1) + (-dHdrLegals + dLegals)

                ' collateral
                Me.txtCollateral.Top = 1.063 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                        (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals)
                ' Collateral adds the notes term, since notes sit directly above it.
                Me.lblCollateral.Top = 1.063 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                        (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals)

                ' classes
                Me.txtClasses.Top = 1.25 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                        (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals) + (-dHdrCollat + dCollat)
                ' Classes add the collateral term; each lower section adds one more term than the
                ' section above.
                Me.lblClasses.Top = 1.25 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                         (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals) + (-dHdrCollat + dCollat)

                ' extended fields
                Me.rtfExtended.Top = 1.375 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                        (-dHdrCollat + dCollat) + (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals) + _
                        (-dHdrClasses + dClasses)

                ' account breakdown
                Me.SubAccounts.Top = 1.55 + (-dHdrAssessor + dAssessor) + (-dSpacing4 + dSubRelated) + (-dHdrNotes + dNotes) + _
                        (-dHdrCollat + dCollat) + (-dSpacing3 + dHeader1) + (-dHdrLegals + dLegals) + _
                        (-dHdrClasses + dClasses) + (-dHdrExtended + dExtended)

                ' Advanced only after a row is laid out; when NoResults is True it stays 0.
                mRow = mRow + 1
            End If
        End If

        ' mRow is already advanced here, so the first row (mRow = 1) is white and the second (mRow
        ' = 2) gets the grey fill (220,220,220); without shading, Line1 separates rows instead.
        If DoShading Then
            If mRow / 2 = Int(mRow / 2) Then
                Me.Detail.BackColor = Drawing.Color.FromArgb(220, 220, 220)
            Else

                Me.Detail.BackColor = Drawing.Color.White
            End If
        Else
            Me.Line1.Visible = True
        End If
        If NoResults = False Then
            ' The bookmark text is "Doc #" plus the DocNumber column, giving one navigation entry
            ' per document.
            Detail.AddBookmark("Doc #" & row("DocNumber"))
        End If

    End Sub

    ''' <summary>
    ''' Shows the totals gathered in Detail_Format; the fees total goes in through Value, so the
    ''' box's own format is applied.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        txtTotalDocs.Text = iDocCount
        txtTotalPages.Text = iPageCount
        txtTotalFees.Value = dTotalFees

    End Sub
End Class
