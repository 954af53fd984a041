''' <summary>
''' The document statistics window: document and image counts by department (and year), the
''' documents not validated, or the documents whose page count differs from their images, each
''' report reading its own data from the criteria given here.
''' </summary>
Public Class DocumentStatisticsReportForm
    Inherits ReportCriteriaForm

    Private ReadOnly cboReport As ComboBox
    Private ReadOnly txtDocFrom, txtDocTo As TextBox
    Private ReadOnly chkYear, chkWithImages, chkRestricted As CheckBox

    Public Sub New()
        Me.Text = "Document Statistics"
        ' Clearing the start date makes IsDate fail in BuildReport, so DateFrom stays "" until the
        ' user enters a date.
        StartDatePicker.Text = ""
        ' The order of the choices sets the indexes that ReportKind and BuildReport use: 0 is
        ' counts, 1 is not validated, 2 is mismatches.
        cboReport = AddChoice("Report:", "Document and Image Counts", "Documents Not Validated", "Page Mismatches")
        txtDocFrom = AddTextBox("From document #:")
        txtDocTo = AddTextBox("To document #:")
        chkYear = AddCheck("Group by year")
        chkWithImages = AddCheck("Exclude documents without images")
        chkRestricted = AddCheck("Exclude restricted documents")
    End Sub

    ''' <summary>
    ''' Setting a value outside -1 to 2 throws from the ComboBox.
    ''' </summary>
    Public Property ReportKind As Integer
        Get
            Return cboReport.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            cboReport.SelectedIndex = value
        End Set
    End Property

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        ' A bound is passed only when the picker text parses as a date. It is then the short date
        ' string of StartDate or EndDate.
        Dim dateFrom = If(IsDate(StartDatePicker.Text), StartDate.ToShortDateString, "")
        Dim dateTo = If(IsDate(EndDatePicker.Text), EndDate.ToShortDateString, "")
        ' For example, "Page Mismatches Preview".
        PreviewTitle = cboReport.Text & " Preview"
        ' Only indexes 1 and 2 pick their own reports. Index 0 and -1 (nothing selected) fall
        ' through to the counts report.
        Select Case ReportKind
            Case 1
                Return New DocumentsNotValidatedReport With {.DateFrom = dateFrom, .DateTo = dateTo, .DocumentFrom = txtDocFrom.Text.Trim(), .DocumentTo = txtDocTo.Text.Trim(),
                    .YearGrouping = chkYear.Checked, .ExcludeDocsWithoutImage = chkWithImages.Checked, .ExcludeRestricted = chkRestricted.Checked}
            Case 2
                Return New PageMismatchesReport With {.DateFrom = dateFrom, .DateTo = dateTo, .DocumentFrom = txtDocFrom.Text.Trim(), .DocumentTo = txtDocTo.Text.Trim(),
                    .YearGrouping = chkYear.Checked, .ExcludeDocsWithoutImage = chkWithImages.Checked, .ExcludeRestricted = chkRestricted.Checked}
        End Select
        ' All three reports take the same criteria, and the document numbers are passed trimmed.
        Return New DocumentAndImagesCountReport With {.DateFrom = dateFrom, .DateTo = dateTo, .DocumentFrom = txtDocFrom.Text.Trim(), .DocumentTo = txtDocTo.Text.Trim(),
            .YearGrouping = chkYear.Checked, .ExcludeDocsWithoutImage = chkWithImages.Checked, .ExcludeRestricted = chkRestricted.Checked}
    End Function
End Class
