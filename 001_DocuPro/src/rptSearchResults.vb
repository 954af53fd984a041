' Builds a printed list of search results with ActiveReports. ReportStart runs once: it reads
' display options, attaches the party, legal and related sub-reports and sets fixed labels.
' Detail1_Format then runs for each detail band. It takes the next row of the "Documents" table by
' its own counter mRow, binds that row's child rows to the sub-reports, hides empty sections and
' moves later controls up by the height they free. The public flags, noResults and summary must be
' set before the report runs, because both handlers read them. Totals gathered per row are written
' by GroupFooter1_Format.
Imports DataDynamics.ActiveReports

Public Class rptSearchResults
    ''' <summary>
    ''' Index of the next "Documents" row to print; Detail1_Format advances it by one per printed
    ''' document, so rows are read in table order rather than through bound fields.
    ''' </summary>
    Private mRow As Integer = 0
    Public ShowAllParties As Boolean
    Public ShowLegals As Boolean
    Public ShowRelated As Boolean
    Public ShowNotes As Boolean
    Public ShowFullReturnTo As Boolean
    Public ShowExtendedFields As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowAssessorInfo As Boolean
    Public ShowAddresses As Boolean
    Public CriteriaString As String
    Public DoShading As Boolean
    Public sTitle As String = "Search Results Report"
    Public noResults As Boolean
    Public summary As Boolean
    Public ShowConsideration As Boolean
    ''' <summary>
    ''' Running totals built in Detail1_Format and shown by GroupFooter1_Format.
    ''' </summary>
    Private iDocCount As Integer
    Private iPageCount As Integer

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        If Not noResults Then
            ' Guard so extra Format calls past the last row print nothing and leave mRow and the
            ' totals unchanged.
            If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
                Dim row As DataRow
                Dim assessorOffset As Double
                Dim collateralOffset As Double
                Dim legalsOffset As Double
                Dim relatedOffset As Double

                row = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
                iDocCount += 1
                ' Appending "" turns a DBNull page count into "", which Val reads as 0; "12" adds
                ' 12.
                iPageCount += Val(row("Pages") & "")


                If Not ShowConsideration Then
                    Label14.Visible = False
                    TextBox13.Visible = False
                Else
                    Label14.Visible = True
                    TextBox13.Visible = True
                End If

                ' ShowAddresses picks the address-style party sub-reports
                ' ("DocPrimaryGrantor"/"DocPrimaryGrantee"); otherwise the plain lists are bound,
                ' but only when ShowAllParties is set. These must match the sub-report objects
                ' ReportStart created, or DataSource is set on the wrong report.
                If ShowAllParties Then
                    If ShowAddresses Then

                        subGrantorInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantee")
                    Else
                        subGrantors.Report.DataSource = row.GetChildRows("DocGrantors")
                        subGrantees.Report.DataSource = row.GetChildRows("DocGrantees")
                    End If
                Else
                    If ShowAddresses Then

                        subGrantorInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = row.GetChildRows("DocPrimaryGrantee")

                    End If
                End If
                If ShowLegals Then

                    Dim rows As DataRow()

                    rows = row.GetChildRows("DocLegals")
                    subLegals.Report.DataSource = rows
                    ' An empty legals list is hidden and gives its 1.5/12 band back so the
                    ' controls below can move up.
                    If rows.Length > 0 Then
                        subLegals.Visible = True
                        legalsOffset = 0
                    Else
                        subLegals.Visible = False
                        ' Hidden legals free their space whether or not ShowLegals is set.
                        legalsOffset = 1.5 / 12
                    End If
                Else
                    legalsOffset = 1.5 / 12
                End If

                If ShowRelated Then
                    Dim rows As DataRow()
                    rows = row.GetChildRows("DocRelateTo")
                    subRelateTo.Report.DataSource = rows
                    If rows.Length > 0 Then
                        subRelateTo.Visible = True
                    Else
                        subRelateTo.Visible = False
                    End If
                    rows = row.GetChildRows("DocRelateFrom")
                    subRelateFrom.Report.DataSource = rows
                    If rows.Length > 0 Then
                        subRelateFrom.Visible = True
                    Else
                        subRelateFrom.Visible = False
                    End If
                End If
                ' Checks visibility instead of ShowRelated, because ReportStart already hides both
                ' related sub-reports when ShowRelated is off.
                If subRelateTo.Visible Or subRelateFrom.Visible Then
                    relatedOffset = 0
                Else
                    relatedOffset = 1.5 / 12
                End If
                If ShowNotes Then
                    txtNotes.Visible = True
                    lblNotes.Visible = True
                Else
                    txtNotes.Visible = False
                    lblNotes.Visible = False

                End If
                ' The & "" turns a DBNull column into "", so a null or empty value hides the label
                ' and value and frees 0.188 of height.
                If ShowAssessorInfo And row("AssessorNumbers") & "" <> "" Then
                    txtAssessor.Visible = True
                    lblAssessor.Visible = True
                    assessorOffset = 0
                Else
                    txtAssessor.Visible = False
                    lblAssessor.Visible = False
                    assessorOffset = 0.188
                End If

                If ShowCollateralInfo And row("Collateral") & "" <> "" Then
                    txtCollateral.Visible = True
                    lblCollateral.Visible = True
                    collateralOffset = 0
                Else
                    txtCollateral.Visible = False
                    lblCollateral.Visible = False
                    collateralOffset = 0.187
                End If
                ' The RTF is loaded before the test so visibility depends on its plain text; RTF
                ' holding only formatting gives empty Text and stays hidden.
                rtfExtended.RTF = row("Extended") & ""
                If ShowExtendedFields And rtfExtended.Text <> "" Then
                    rtfExtended.Visible = True
                Else
                    rtfExtended.Visible = False
                End If
                ' Each control's Top is its design position minus the offsets of every hidden
                ' section above it. With legals, related, assessor and collateral all hidden, the
                ' related sub-reports get 0.625 - 0.125 = 0.5, assessor 0.75 - 0.25 = 0.5,
                ' collateral 0.938 - 0.438 = 0.5 and extended 1.125 - 0.625 = 0.5, so all collapse
                ' to the same spot.
                subRelateTo.Top = 7.5 / 12 - legalsOffset
                subRelateFrom.Top = 7.5 / 12 - legalsOffset
                txtAssessor.Top = 9 / 12 - legalsOffset - relatedOffset
                lblAssessor.Top = 9 / 12 - legalsOffset - relatedOffset
                txtCollateral.Top = 0.938 - legalsOffset - relatedOffset - assessorOffset
                lblCollateral.Top = 0.938 - legalsOffset - relatedOffset - assessorOffset
                rtfExtended.Top = 13.5 / 12 - legalsOffset - relatedOffset - assessorOffset - collateralOffset
                mRow += 1
            End If
            ' Summary mode keeps TextBox3 and TextBox4 to one unwrapped line so each document
            ' prints at a fixed height.
            If summary Then
                TextBox3.WordWrap = False
                TextBox3.CanGrow = False
                TextBox4.WordWrap = False
                TextBox4.CanGrow = False
            Else
                TextBox3.WordWrap = True
                TextBox3.CanGrow = True
                TextBox4.WordWrap = True
                TextBox4.CanGrow = True
            End If

            If DoShading Then
                ' mRow has already been advanced, so the first document (mRow 1) is white, the
                ' second (mRow 2) grey, and so on.
                If (mRow / 2) = Int(mRow / 2) Then
                    Detail1.BackColor = Color.FromArgb(220, 220, 220)
                Else
                    Detail1.BackColor = Color.White
                End If


            Else
                Line1.Visible = True
            End If
        End If

    End Sub


    Public Sub New()
        MyBase.New()


        'This call is required by the ActiveReports Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fires when the report has no data rows, showing the no-data label.
    ''' </summary>
    Private Sub rptSearchResults_NoData(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NoData
        lblNoData.Visible = True

    End Sub

    ''' <summary>
    ''' Runs once before any detail band, creating the sub-report objects whose DataSource
    ''' Detail1_Format later sets per row.
    ''' </summary>
    Private Sub rptSearchResults_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        Dim sSubTitle As String
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
        Label5.Text = sTitle
        Label14.Visible = ShowConsideration
        Dim myRep As rptSubFNRLegals
        Dim myRepMetes As rptSubFNRLegalsMetes
        ' When noResults is set, the header grows to 2 so the no-data label fits at Top 1.5 below
        ' the header content.
        If noResults Then
            PageHeader1.Height = 2
            lblNoData.Visible = True
            lblNoData.Top = 1.5
        End If
        ' The volume column appears only when the option is exactly "yes"; its caption comes from
        ' another option.
        If GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If


        ' Party layout has three cases. Addresses use rptSubPartyWithAddress and hide the plain
        ' text boxes and lists. All parties without addresses use rptSubParty lists at Top 3/8.
        ' Otherwise only the text boxes show.
        If ShowAllParties Then
            If ShowAddresses Then

                subGrantorInfo.Report = New rptSubPartyWithAddress
                subGranteeInfo.Report = New rptSubPartyWithAddress
                subGrantors.Visible = False
                subGrantees.Visible = False
                TextBox3.Visible = False
                TextBox4.Visible = False
            Else
                TextBox4.Visible = True
                TextBox3.Visible = True
                subGrantorInfo.Visible = False
                subGranteeInfo.Visible = False

                subGrantors.Report = New rptSubParty
                subGrantors.Top = 3 / 8

                subGrantees.Report = New rptSubParty
                subGrantees.Top = 3 / 8
            End If
        Else
            If ShowAddresses Then
                subGrantorInfo.Visible = True
                subGranteeInfo.Visible = True
                subGrantorInfo.Report = New rptSubPartyWithAddress
                subGranteeInfo.Report = New rptSubPartyWithAddress
                TextBox3.Visible = False
                TextBox4.Visible = False
            Else
                TextBox3.Visible = True
                TextBox3.Visible = True
                subGranteeInfo.Visible = False
                subGrantorInfo.Visible = False
            End If
            subGrantors.Visible = False
            subGrantees.Visible = False
        End If

        If ShowLegals Then
            ' The "use_metes" option decides which legals sub-report type is made; the label block
            ' below reads the same option again so it calls the matching object.
            If GetOption("use_metes") = "yes" Then
                myRepMetes = New rptSubFNRLegalsMetes
                subLegals.Report = myRepMetes
            Else
                myRep = New rptSubFNRLegals
                subLegals.Report = myRep
            End If


        Else
            subLegals.Visible = False
        End If


        ' Two separate rptSubFNRRelated instances are needed because each keeps its own title and
        ' data.
        If ShowRelated Then
            Dim mySubReport As rptSubFNRRelated
            mySubReport = New rptSubFNRRelated
            mySubReport.SetTitle("Relates To:")
            subRelateTo.Report = mySubReport

            mySubReport = New rptSubFNRRelated
            mySubReport.SetTitle("Relates From:")
            subRelateFrom.Report = mySubReport
        Else
            subRelateTo.Visible = False
            subRelateFrom.Visible = False
        End If

        If ShowLegals Then
            ' Each custom legal column caption falls back to "Custom1"–"Custom3" when its option
            ' is empty.
            sSubTitle = GetOption("legal_custom1_label")
            If sSubTitle = "" Then sSubTitle = "Custom1"
            If GetOption("use_metes") = "yes" Then
                myRepMetes.SetCustom1Label(sSubTitle)
            Else
                myRep.SetCustom1Label(sSubTitle)
            End If
            sSubTitle = GetOption("legal_custom2_label")
            If sSubTitle = "" Then sSubTitle = "Custom2"
            If GetOption("use_metes") = "yes" Then
                myRepMetes.SetCustom2Label(sSubTitle)
            Else
                myRep.SetCustom2Label(sSubTitle)
            End If
            sSubTitle = GetOption("legal_custom3_label")
            If sSubTitle = "" Then sSubTitle = "Custom3"
            If GetOption("use_metes") = "yes" Then
                myRepMetes.SetCustom3Label(sSubTitle)
            Else
                myRep.SetCustom3Label(sSubTitle)
            End If
        End If
        If Not noResults Then
            ' An empty option gives "Assessor #:"; any other value gets a colon appended, so
            ' "Parcel" becomes "Parcel:".
            sSubTitle = GetOption("assessor_tab_label")
            If sSubTitle = "" Then
                sSubTitle = "Assessor #:"
            Else
                sSubTitle = sSubTitle & ":"
            End If
            lblAssessor.Text = sSubTitle
        Else
            lblAssessor.Visible = False
            lblCollateral.Visible = False
        End If


        ' With extended fields off, the box is hidden here; Detail1_Format also keeps it hidden
        ' per row, since its test needs ShowExtendedFields.
        If ShowExtendedFields Then
        Else
            rtfExtended.Visible = False
        End If
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub

    Private Sub PageFooter1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.AfterPrint

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint

        ' Combines the page number and page count text boxes into one caption just before the
        ' footer prints.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        ' Shows the totals summed in Detail1_Format: one per printed document and the sum of their
        ' "Pages" values.
        txtTotalDocs.Text = iDocCount
        txtTotalPages.Text = iPageCount
    End Sub

    Private Sub rtfExtended_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfExtended.Disposed

    End Sub
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' The disclaimer is shown only when the option is non-empty; nothing here hides it again,
        ' so once shown it stays visible on later pages.
        If GetOption("locate_disclaimer") & "" <> "" Then
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = GetOption("locate_disclaimer")
        End If
    End Sub
End Class
