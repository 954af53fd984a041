' frmMarriageReportCriteria: the marriage applications report (frmMain's Reports menu): the
' licenses applied for in a date range, of one status or all, listed in a grid and printed from
' its preview. Written from the call in frmMain (tbbMarriageApplications_ItemClick: ShowDialog).
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Model.Data
Imports MLData = MarriageLicenseModule.Data.MarriageDataFactory

''' <summary>
''' The top bar collects the criteria. Show runs the search and binds its table to the grid, and
''' Print opens the grid's preview of whatever is currently listed.
''' </summary>
Public Class frmMarriageReportCriteria : Inherits DocuPro.DocuproFormTemplate

    Private ReadOnly dtFrom As New DateTimePicker With {.Name = "dtFrom", .Format = DateTimePickerFormat.Short, .Width = 110}
    Private ReadOnly dtTo As New DateTimePicker With {.Name = "dtTo", .Format = DateTimePickerFormat.Short, .Width = 110}
    Private ReadOnly cboStatus As New ComboBox With {.Name = "cboStatus", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 110}
    Private ReadOnly btnShow As New Button With {.Text = "Show", .Name = "btnShow"}
    Private ReadOnly btnPrint As New Button With {.Text = "Print", .Name = "btnPrint"}
    Private ReadOnly btnClose As New Button With {.Text = "Close", .Name = "btnClose", .DialogResult = DialogResult.Cancel}
    Private ReadOnly lblCount As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left}
    Private ReadOnly grid As New GridControl With {.Dock = DockStyle.Fill}
    Private ReadOnly view As New GridView

    Public Sub New()
        MyBase.New()
        Text = "Marriage License Applications"
        Size = New Size(760, 480)
        StartPosition = FormStartPosition.CenterParent
        ' The default range runs from the first of the current month to today; on the 17th, for
        ' example, it covers the 1st through the 17th.
        dtFrom.Value = New Date(Today.Year, Today.Month, 1)
        dtTo.Value = Today
        ' Index 0 is the "(Any)" entry, followed by the enum values as boxed items. GetCriteria
        ' relies on this order to read any index above 0 as a status.
        cboStatus.Items.Add("(Any)")
        For Each s As LicenseStatus In [Enum].GetValues(GetType(LicenseStatus))
            cboStatus.Items.Add(s)
        Next
        cboStatus.SelectedIndex = 0
        ' WrapContents is False, so all the criteria and buttons stay on one line within the
        ' 34-pixel bar.
        Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34, .WrapContents = False}
        top.Controls.AddRange(New Control() {New Label With {.Text = "Applied from", .AutoSize = True, .Anchor = AnchorStyles.Left}, dtFrom,
                                             New Label With {.Text = "to", .AutoSize = True, .Anchor = AnchorStyles.Left}, dtTo,
                                             New Label With {.Text = "Status", .AutoSize = True, .Anchor = AnchorStyles.Left}, cboStatus,
                                             btnShow, btnPrint, btnClose, lblCount})
        grid.MainView = view
        view.OptionsBehavior.Editable = False
        ' Each pair gives a field name and its caption. Both applicant fields share the caption
        ' "Applicant".
        For Each c In {({"LicenseNumber", "License #"}), ({"StatusText", "Status"}), ({"ApplicationDate", "Applied"}), ({"IssueDate", "Issued"}),
                       ({"Applicant1", "Applicant"}), ({"Applicant2", "Applicant"}), ({"MarriageDate", "Married"})}
            Dim col = view.Columns.AddField(c(0))
            col.Caption = c(1)
            col.Visible = True
            ' Every field whose name ends in "Date" (ApplicationDate, IssueDate, MarriageDate) is
            ' shown as a short date.
            If c(0).EndsWith("Date") Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                col.DisplayFormat.FormatString = "d"
            End If
        Next
        ' The grid is added before the top panel, so the panel docks first and the grid fills the
        ' space below it.
        Controls.Add(grid)
        Controls.Add(top)
        CancelButton = btnClose
        AddHandler btnShow.Click, Sub() ShowReport()
        AddHandler btnPrint.Click, Sub() PrintReport()
    End Sub

    Public Function GetCriteria() As MarriageSearchCriteria
        ' Only the date parts of the pickers are kept, so a picker's time of day never narrows the
        ' range.
        Dim c As New MarriageSearchCriteria With {.DateFrom = dtFrom.Value.Date, .DateTo = dtTo.Value.Date}
        ' With "(Any)" selected, Status is left unset on the criteria.
        If cboStatus.SelectedIndex > 0 Then c.Status = CType(cboStatus.SelectedItem, LicenseStatus)
        Return c
    End Function

    ''' <summary>Lists the matching licenses; returns their count.</summary>
    Public Function ShowReport() As Integer
        Try
            Dim dt = MLData.SearchLicenses(GetCriteria())
            grid.DataSource = dt
            lblCount.Text = dt.Rows.Count & " license(s)"
            Return dt.Rows.Count
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage applications could not be read: " & ex.Message & ".", ex)
            ' On a failure, the grid and the count label keep what the last successful search
            ' showed.
            Return 0
        End Try
    End Function

    Private Sub PrintReport()
        ' Print searches first only if nothing has been listed yet. Otherwise it previews the rows
        ' last shown, even if the criteria have changed since. If that search fails, the preview
        ' still opens.
        If grid.DataSource Is Nothing Then ShowReport()
        Try
            grid.ShowPreview()
        Catch ex As Exception
            MessageBox.Show(Me, "The report could not be printed: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
