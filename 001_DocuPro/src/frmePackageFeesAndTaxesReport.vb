''' <summary>
''' A form that lets the user choose a receipt date range, a layout (summary, detail or daily
''' totals) and tax display options, then builds a report and shows it in a preview window.
''' btnPreview_Click saves the radio button choices for the user, checks the dates, and calls
''' DoReport, DoDetailReport or DoTotalsReport for the selected layout. Each of these calls
''' GetReportData, which reads the same radio buttons to choose its queries and fills sCriteria as a
''' side effect. Because of that, GetReportData must run before a report reads sCriteria. On load,
''' the saved choices for the current user are restored into the same radio buttons.
''' </summary>
Public Class frmePackageFeesAndTaxesReport

    ''' <summary>
    ''' Caption text such as "Date: 3/5/2024" or "Date Range: 3/1/2024 - 3/5/2024". It is set only
    ''' inside GetReportData when a picker holds a date, so otherwise it keeps whatever value the
    ''' last run left in it.
    ''' </summary>
    Private sCriteria As String

    Private css As New ControlStateSerialization() '< SA_COMMENT: a class that helps with the maintaining of state for the passed in controls SA_COMMENT >

    ''' <summary>
    ''' Gets the report data.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetReportData() As DataSet
        'Connections to the database
        Dim cnSQL As New OleDb.OleDbConnection
        Dim cmdSQL As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        ' The returned DataSet depends on the layout. Summary gives a Packages table. Detail gives
        ' Packages and Documents tables joined by a relation. Any other choice gives a Totals
        ' table. Each table name must match the DataMember that the calling report method sets.
        Dim dsReportData As DataSet
        Dim dtPackages As New DataTable
        Dim dtDocuments As New DataTable
        Dim drTemp As DataRow
        Dim sSQL As String = ""
        ' If neither picker parses, these stay at the default Date value. btnPreview_Click rejects
        ' that case before any report runs.
        Dim TempEndDate As Date
        Dim TempStartDate As Date
        Dim sEndDate As String
        Dim sStartDate As String

        dsReportData = New DataSet

        cnSQL.ConnectionString = DBConStr
        Try
        cnSQL.Open()

        Dim iPackageID As Integer
        Dim iReceiptNumber As String
        Dim iDetailReceiptNumber As Integer
        Dim iDocumentSequence As Integer
        Dim iDocID As Integer

        If IsDate(Me.StartDatePicker.Text) Or IsDate(Me.EndDatePicker.Text) Then
            'Get start and end dates
            If IsDate(StartDatePicker.Text) Then
                TempStartDate = DateValue(StartDatePicker.Text)
            Else
                ' A missing start date leaves the range open at the start by using a very early
                ' date.
                TempStartDate = DateValue("1/1/1700")
            End If
            sStartDate = DateValue(Me.StartDatePicker.Text).ToShortDateString()

            If IsDate(EndDatePicker.Text) Then
                TempEndDate = DateValue(EndDatePicker.Text)
            Else
                ' A missing end date closes the range at today.
                TempEndDate = Now.Date
            End If
            sEndDate = DateValue(Me.EndDatePicker.Text).ToShortDateString()

            ' The end date moves forward one day because the queries use "< TempEndDate". For
            ' example, an end date of 3/5/2024 becomes 3/6/2024, so receipts at 3/5/2024 4:30 PM
            ' are still included.
            TempEndDate = DateAdd(DateInterval.Day, 1, TempEndDate)

            ' The end date is moved back one day again before comparing. For example, start 3/5
            ' and end 3/5 give TempEndDate 3/6, minus one is 3/5, so the single-date caption is
            ' used.
            If DateValue(TempStartDate) = DateValue(DateAdd(DateInterval.Day, -1, TempEndDate)) Then
                sCriteria = "Date: " & sStartDate
            Else
                sCriteria = "Date Range: " & sStartDate & " - " & sEndDate
            End If
        End If

        If radSummary.Checked = True Then
            ' DISTINCT gives one row per package and receipt pair, so a package receipted on two
            ' receipts yields two rows. The zero tax and fee columns are placeholders that the
            ' loop below fills. No tax column is selected from the LEFT JOIN, so DISTINCT folds
            ' away any rows that join multiplies. Dates are embedded as short-date strings in the
            ' current culture's format.
            sSQL = "SELECT DISTINCT " & _
                   "eVendors.VendorName, ePackage.SubmitterName, ePackage.PackageNumber, ePackage.ePackageID, " & _
                   "Receipts.ReceiptDateTime, Receipts.ReceiptNumber, " & _
                   "CAST(0 AS DECIMAL) AS MortgageTax, CAST(0 AS DECIMAL) AS DeedTax, CAST(0 AS DECIMAL) AS TrustTax, CAST(0 AS DECIMAL) AS RecordingFees " & _
                   "FROM " & _
                   "ePackage INNER JOIN ePackageDocuments ON ePackage.ePackageID = ePackageDocuments.ePackageID " & _
                   "LEFT JOIN ePackageDocumentTaxes ON ePackage.ePackageID = ePackageDocumentTaxes.ePackageID " & _
                   "INNER JOIN eVendors ON ePackage.eVendorID = eVendors.eVendorID " & _
                   "INNER JOIN ReceiptItems ON ePackageDocuments.DocID = ReceiptItems.DocID " & _
                   "INNER JOIN Receipts ON Receipts.ReceiptID = ReceiptItems.ReceiptID " & _
                   "WHERE " & _
                   "Receipts.ReceiptDateTime >= '" & TempStartDate.ToShortDateString & "' AND " & _
                   "Receipts.ReceiptDateTime < '" & TempEndDate.ToShortDateString & "'"

            cmdSQL.Connection = cnSQL
            cmdSQL.CommandText = SQLCompat(sSQL)
            da.SelectCommand = cmdSQL
            da.Fill(dtPackages)

            ' Every lookup in this loop reuses the one command and open connection. Appending
            ' String.Empty before Val turns a DBNull SUM, as when a package has no tax rows, into
            ' 0.
            For Each drTemp In dtPackages.Rows
                iPackageID = Val(drTemp("ePackageID") & String.Empty)
                iReceiptNumber = drTemp("ReceiptNumber") & String.Empty

                ' Taxes are summed over the whole package, not per receipt. A package that appears
                ' on two receipt rows therefore shows its full tax totals on both rows.
                sSQL = "SELECT SUM(CAST(MortgageTax AS DECIMAL(18,2))) FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("MortgageTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT SUM(CAST(DeedTax AS DECIMAL(18,2))) FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("DeedTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT SUM(CAST(PublicTrustTax AS DECIMAL(18,2))) FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("TrustTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                ' Recording fees are summed per receipt. OleDb matches the ? placeholder by
                ' position, so the parameter name added below does not affect which value is
                ' bound.
                sSQL = "SELECT SUM(CAST(ChargeTotal AS DECIMAL(18,2))) FROM ReceiptItems WHERE ReceiptID = (SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = ?)"
                cmdSQL.CommandText = sSQL
                cmdSQL.Parameters.AddWithValue("@ReceiptNumber", iReceiptNumber)
                drTemp("RecordingFees") = Val(cmdSQL.ExecuteScalar & String.Empty)
                ' Clearing is needed because the command is shared. Otherwise the next row would
                ' add a second parameter, and the later parameterless queries would still carry
                ' this one.
                cmdSQL.Parameters.Clear()
            Next


            ' "Packages" is the DataMember that DoReport binds to.
            dtPackages.TableName = "Packages"
            dsReportData.Tables.Add(dtPackages)

        ElseIf radDetail.Checked = True Then
            ' Unlike the summary query, this one returns ReceiptID and has no join to the tax
            ' table. Rows are still one per package and receipt pair.
            sSQL = "SELECT DISTINCT " &
                           "eVendors.VendorName, ePackage.SubmitterName, ePackage.PackageNumber, ePackage.ePackageID, " &
                           "Receipts.ReceiptDateTime, Receipts.ReceiptNumber, Receipts.ReceiptID, " &
                           "CAST(0 AS DECIMAL) AS MortgageTax, CAST(0 AS DECIMAL) AS DeedTax, CAST(0 AS DECIMAL) AS TrustTax, CAST(0 AS DECIMAL) AS RecordingFees " &
                           "FROM " &
                           "ePackage INNER JOIN ePackageDocuments ON ePackage.ePackageID = ePackageDocuments.ePackageID " &
                           "INNER JOIN eVendors ON ePackage.eVendorID = eVendors.eVendorID " &
                           "INNER JOIN ReceiptItems ON ePackageDocuments.DocID = ReceiptItems.DocID " &
                           "INNER JOIN Receipts ON Receipts.ReceiptID = ReceiptItems.ReceiptID " &
                           "WHERE " &
                           "Receipts.ReceiptDateTime >= '" & TempStartDate.ToShortDateString & "' AND " &
                           "Receipts.ReceiptDateTime < '" & TempEndDate.ToShortDateString & "'"

            cmdSQL.Connection = cnSQL
            cmdSQL.CommandText = SQLCompat(sSQL)
            da.SelectCommand = cmdSQL
            da.Fill(dtPackages)

            For Each drTemp In dtPackages.Rows
                iPackageID = Val(drTemp("ePackageID") & String.Empty)
                ' CInt throws on an empty or non-numeric receipt number. The exception leaves
                ' through the Finally block to the caller.
                iDetailReceiptNumber = CInt(drTemp("ReceiptNumber") & String.Empty)

                sSQL = "SELECT SUM(CAST(ePackageDocumentTaxes.MortgageTax AS DECIMAL(18,2))) " &
                       "FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("MortgageTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT SUM(CAST(DeedTax AS DECIMAL(18,2))) FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("DeedTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT SUM(CAST(PublicTrustTax AS DECIMAL(18,2))) FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID
                cmdSQL.CommandText = sSQL
                drTemp("TrustTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                ' The receipt number is compared as a quoted text literal here.
                sSQL = "SELECT SUM(CAST(ChargeTotal AS DECIMAL(18,2))) FROM ReceiptItems WHERE ReceiptID = (SELECT ReceiptID FROM Receipts WHERE ReceiptNumber ='" & iDetailReceiptNumber & "')"
                cmdSQL.CommandText = sSQL
                drTemp("RecordingFees") = Val(cmdSQL.ExecuteScalar & String.Empty)
            Next

            dtPackages.TableName = "Packages"
            dsReportData.Tables.Add(dtPackages)


            ' Returns every document of any package that has a receipt in the range, with its
            ' primary instrument name. The DocInstruments inner join limited to IsPrimary = 1
            ' drops documents that have no primary instrument.
            sSQL = "SELECT Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Instruments.Name AS InstrumentType, Documents.ReceiptID, ePackageID, " &
                   "DocumentSequence, CAST(0 AS DECIMAL) AS MortgageTax, CAST(0 AS DECIMAL) AS DeedTax, CAST(0 AS DECIMAL) AS TrustTax, " &
                   "CAST(0 AS DECIMAL) AS RecordingFees " &
                   "FROM Documents " &
                   "INNER JOIN ePackageDocuments ON Documents.DocID = ePackageDocuments.DocID " &
                   "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = 1 " &
                   "INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                   "WHERE " &
                   "Documents.DocID IN " &
                   "(SELECT ePackageDocuments.DocID FROM " &
                   "ePackageDocuments " &
                   "INNER JOIN ePackage ON ePackage.ePackageID = ePackageDocuments.ePackageID " &
                   "INNER JOIN ReceiptItems ON ePackageDocuments.DocID = ReceiptItems.DocID " &
                   "INNER JOIN Receipts ON Receipts.ReceiptID = ReceiptItems.ReceiptID " &
                   "WHERE Receipts.ReceiptDateTime >= '" & TempStartDate.ToShortDateString & "' AND " &
                   "Receipts.ReceiptDateTime < '" & TempEndDate.ToShortDateString & "')"

            cmdSQL.Connection = cnSQL
            cmdSQL.CommandText = SQLCompat(sSQL)
            da.SelectCommand = cmdSQL
            da.Fill(dtDocuments)

            For Each drTemp In dtDocuments.Rows
                iPackageID = Val(drTemp("ePackageID") & String.Empty)
                iDocumentSequence = Val(drTemp("DocumentSequence") & String.Empty)
                iDocID = Val(drTemp("DocID") & String.Empty)

                ' Taxes for each document are matched by package and DocSequence. ExecuteScalar
                ' returns only the first row's value, and no row gives 0 through Val.
                sSQL = "SELECT MortgageTax FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID & " AND DocSequence = " & iDocumentSequence
                cmdSQL.CommandText = sSQL
                drTemp("MortgageTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT DeedTax FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID & " AND DocSequence = " & iDocumentSequence
                cmdSQL.CommandText = sSQL
                drTemp("DeedTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                sSQL = "SELECT PublicTrustTax FROM ePackageDocumentTaxes WHERE ePackageID = " & iPackageID & " AND DocSequence = " & iDocumentSequence
                cmdSQL.CommandText = sSQL
                drTemp("TrustTax") = Val(cmdSQL.ExecuteScalar & String.Empty)

                ' Fees are summed over all receipt items for the document, without the date filter
                ' used above.
                sSQL = "SELECT SUM(ChargeTotal) FROM ReceiptItems WHERE DocID = " & iDocID
                cmdSQL.CommandText = sSQL
                drTemp("RecordingFees") = Val(cmdSQL.ExecuteScalar & String.Empty)
            Next

            dtDocuments.TableName = "Documents"
            dsReportData.Tables.Add(dtDocuments)
            ' This relation is added without constraints, because a package receipted on more
            ' than one receipt appears more than once in Packages.
            dsReportData.Relations.Add("DocSubreport", dsReportData.Tables("Packages").Columns("ePackageID"), dsReportData.Tables("Documents").Columns("ePackageID"), False)

        Else
            ' Converting with style 112 gives a yyyymmdd string, and converting that back to
            ' datetime drops the time, so rows are grouped per calendar day and vendor. The
            ' ReceiptItems subquery pre-sums charges per document and receipt, so each document
            ' joins once per receipt. Taxes join per document by package and sequence, and ISNULL
            ' reports a missing tax as 0.
            sSQL = "SELECT CONVERT(datetime,(CONVERT (varchar, Receipts.ReceiptDateTime,112))) AS ReceiptDate, eVendors.VendorName , " &
                   "SUM(ReceiptItems.ChargeTotal) AS RecordingFees, " &
                   "ISNULL(CAST(SUM(ePackageDocumentTaxes.MortgageTax) AS MONEY),0) AS MortgageTax, " &
                   "ISNULL(CAST(SUM(ePackageDocumentTaxes.DeedTax) AS MONEY),0) AS DeedTax, " &
                   "ISNULL(CAST(SUM(ePackageDocumentTaxes.PublicTrustTax) AS MONEY),0) AS TrustTax " &
                   "FROM ePackage INNER JOIN ePackageDocuments ON ePackage.ePackageID = ePackageDocuments.ePackageID " &
                   "INNER JOIN eVendors ON ePackage.eVendorID = eVendors.eVendorID " &
                   "INNER JOIN (SELECT DocID, ReceiptID, SUM(ChargeTotal) AS ChargeTotal FROM ReceiptItems GROUP BY DocID, ReceiptID) ReceiptItems ON ePackageDocuments.DocID = ReceiptItems.DocID " &
                   "INNER JOIN Receipts ON Receipts.ReceiptID = ReceiptItems.ReceiptID " &
                   "LEFT JOIN ePackageDocumentTaxes ON ePackage.ePackageID = ePackageDocumentTaxes.ePackageID " &
                   "AND ePackageDocuments.DocumentSequence = ePackageDocumentTaxes.DocSequence " &
                   "WHERE " &
                   "Receipts.ReceiptDateTime >= '" & TempStartDate.ToShortDateString & "' AND " &
                   "Receipts.ReceiptDateTime < '" & TempEndDate.ToShortDateString & "' " &
                   "GROUP BY CONVERT(datetime,(CONVERT (varchar, Receipts.ReceiptDateTime,112))), VendorName " &
                   "ORDER BY CONVERT(datetime,(CONVERT (varchar, Receipts.ReceiptDateTime,112))), VendorName"

            cmdSQL.Connection = cnSQL
            cmdSQL.CommandText = SQLCompat(sSQL)
            da.SelectCommand = cmdSQL
            da.Fill(dtPackages)

            ' "Totals" is the DataMember that DoTotalsReport binds to.
            dtPackages.TableName = "Totals"
            dsReportData.Tables.Add(dtPackages)
        End If

        ' Lets the form repaint after the queries, which may have taken some time.
        Application.DoEvents()

        Finally
        'Close all reader and database connections.
        cmdSQL.Dispose()
        ' Runs even when a query throws, so the connection is closed while the exception still
        ' reaches the caller.
        cnSQL.Close()
        cnSQL.Dispose()
        End Try

        Return dsReportData
    End Function

    ''' <summary>
    ''' Does the report.
    ''' </summary>
    ''' <param name="Preview">if set to <c>true</c> [preview].</param>
    ''' <remarks></remarks>
    Public Sub DoReport(ByVal Preview As Boolean)
        Dim rptReport As New rptePackageFeesAndTaxes
        Dim frmPreview As New frmPreview(Me)

        ' This call must come before the next lines because GetReportData is what sets sCriteria.
        rptReport.DataSource = GetReportData()
        rptReport.DataMember = "Packages"
        rptReport.CriteriaString = sCriteria
        ' The report receives the checked state of these two option buttons.
        rptReport.bShowTrustTax = radTrustTax.Checked
        rptReport.bShowMortgageTax = radMortgageDeed.Checked
        rptReport.Run()

        Application.DoEvents()

        ' The preview shows the document produced by Run.
        frmPreview.arView.Document = rptReport.Document
        frmPreview.Text = "ePackage Fees Summary Preview"
        ' Placing the preview under this form's owner opens it inside the same MDI parent.
        frmPreview.MdiParent = Me.Owner
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Does the detail report.
    ''' </summary>
    ''' <param name="Preview">if set to <c>true</c> [preview].</param>
    ''' <remarks></remarks>
    Public Sub DoDetailReport(ByVal Preview As Boolean)
        Dim rptReport As New rptePackageDocuments
        Dim frmPreview As New frmPreview(Me)

        rptReport.DataSource = GetReportData()
        ' The detail report also binds to Packages. The Documents table is reachable through the
        ' DocSubreport relation that GetReportData adds.
        rptReport.DataMember = "Packages"
        rptReport.CriteriaString = sCriteria
        rptReport.bShowTrustTax = radTrustTax.Checked
        rptReport.bShowMortgageTax = radMortgageDeed.Checked
        rptReport.Run()

        Application.DoEvents()

        frmPreview.arView.Document = rptReport.Document
        frmPreview.Text = "ePackage Fees Detail Preview"
        frmPreview.MdiParent = Me.Owner
        frmPreview.Show()
    End Sub


    ''' <summary>
    ''' Does the totals report.
    ''' </summary>
    ''' <param name="Preview">if set to <c>true</c> [preview].</param>
    ''' <remarks></remarks>
    Public Sub DoTotalsReport(ByVal Preview As Boolean)
        Dim rptReport As New rptePackageFeesAndTaxesTotals
        Dim frmPreview As New frmPreview(Me)

        rptReport.DataSource = GetReportData()
        ' Binds to the single Totals table that GetReportData builds when neither summary nor
        ' detail is checked.
        rptReport.DataMember = "Totals"
        rptReport.CriteriaString = sCriteria
        rptReport.bShowTrustTax = radTrustTax.Checked
        rptReport.bShowMortgageTax = radMortgageDeed.Checked
        rptReport.Run()

        Application.DoEvents()

        frmPreview.arView.Document = rptReport.Document
        frmPreview.Text = "ePackage Fees by Day Preview"
        frmPreview.MdiParent = Me.Owner
        frmPreview.Show()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The options are saved before the dates are checked, so the user's layout choice persists
        ' even when the date range is rejected.
        Dim sState As String = css.GetState() '< SA_COMMENT: save the state of the controls SA_COMMENT >
        SetOptionByUser("eRec_fee_options", CurrentUser.UserID, sState)
        If StartDatePicker.Text = "" Then
            MessageBox.Show("Please enter a date range")
            StartDatePicker.Focus()
            Exit Sub
        ElseIf EndDatePicker.Text = "" Then
            MessageBox.Show("Please enter an end date")
            EndDatePicker.Focus()
            Exit Sub
        ElseIf Not IsDate(StartDatePicker.Text) OrElse Not IsDate(EndDatePicker.Text) OrElse DateValue(EndDatePicker.Text) < DateValue(StartDatePicker.Text) Then
            MessageBox.Show("Please enter a valid date range")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The radio buttons are tested in the same order as in GetReportData, so the chosen report
        ' and its query branch always agree. radTotals is the fall-through case.
        If radSummary.Checked = True Then
            DoReport(True)
        ElseIf radDetail.Checked = True Then
            DoDetailReport(True)
        Else
            DoTotalsReport(True)
        End If

        Cursor = Cursors.Default
        Application.DoEvents()
        ' Hiding keeps this form instance alive, and the preview was built with a reference to it.
        Me.Hide()

    End Sub

    Private Sub StartDatePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDatePicker.Leave
        StartDatePicker.Text = AutoFormatDate(StartDatePicker.Text)
    End Sub

    Private Sub EndDatePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDatePicker.Leave
        EndDatePicker.Text = AutoFormatDate(EndDatePicker.Text)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub


    ' The form loading event.
    Private Sub frmePackageFeesAndTaxesReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Use the ControlStateSerialization to add the controls that you want to save.
        css.AddControl(radDetail)
        ' Registers the controls whose checked state GetState serializes and SetState restores
        ' under the "eRec_fee_options" key.
        css.AddControl(radSummary)
        css.AddControl(radTotals)
        css.AddControl(radTrustTax)
        css.AddControl(radMortgageDeed)
        css.AddControl(radRecordingFees)

        'Get the options and set the state.
        Dim sState As String = GetOptionByUser("eRec_fee_options", CurrentUser.UserID)
        ' An empty string means the user has no saved options, so the designer defaults stay.
        If sState <> "" Then
            css.SetState(sState)
        End If

    End Sub


End Class
