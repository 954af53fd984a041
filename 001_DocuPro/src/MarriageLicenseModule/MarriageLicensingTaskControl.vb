' MarriageLicenseModule.MarriageLicensingTaskControl: the task list in the start page's marriage
' pane, written from the calls in frmStartPage and its designer. Links add a license, open the
' search bar, run the stored views (today, this week, this month, not issued, not exported), print
' a blank application and export the licenses not yet exported (the host uploads them and reports
' back through UploadSuccess or UploadFailure).
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Model.Data

Namespace Global.MarriageLicenseModule

    ''' <summary>
    ''' The control is one scrolling top-down FlowLayoutPanel of links. Its export state is
    ''' _exporting. Export fills it, and UploadSuccess or UploadFailure clears it. While it is set,
    ''' the export link stays off whatever CanExportLicenses says. The Views heading stays empty
    ''' until the host calls LoadMarriageLicenseTaskViews.
    ''' </summary>
    Public Class MarriageLicensingTaskControl
        Inherits UserControl

        Public Event AddNewLicense(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SearchMarriage(ByVal criteria As MarriageSearchCriteria)
        Public Event ReportPrint(ByVal sender As Object, ByVal e As LicenseReportEventArgs)
        ''' <summary>
        ''' The list carried here is the same list Export keeps in _exporting, and UploadSuccess
        ''' later passes that list to MarkExported.
        ''' </summary>
        Public Event ExportLicenses(ByVal sender As Object, ByVal e As MarriageEventArgs(Of List(Of MarriageLicense)))
        ''' <summary>
        ''' Only Export raises this, with a single message and Nothing as the second argument.
        ''' </summary>
        Public Event ValidationError(ByVal sender As Object, ByVal e As ValidationErrorEventArgs)
        ''' <summary>
        ''' Raised by the Search link. Unlike SearchMarriage, it carries no criteria, so the host
        ''' decides what the search bar starts with.
        ''' </summary>
        Public Event OpenSearch()

        ''' <summary>
        ''' The root container flows top-down without wrapping and with AutoScroll. A long list
        ''' therefore scrolls vertically instead of flowing into a second column.
        ''' </summary>
        Private ReadOnly panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True, .Padding = New Padding(6)}
        Private ReadOnly lnkAddNew As LinkLabel
        Private ReadOnly lnkSearch As LinkLabel
        Private ReadOnly lnkPrintBlank As LinkLabel
        Private ReadOnly lnkExport As LinkLabel
        ''' <summary>
        ''' The view links sit in their own AutoSize panel. LoadMarriageLicenseTaskViews can then
        ''' clear and refill them in place between the two headings without touching the other
        ''' links.
        ''' </summary>
        Private ReadOnly viewsPanel As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .Margin = New Padding(0)}
        Private _canAddNew As Boolean = True
        ''' <summary>
        ''' Starts False, matching the link the constructor disables, so export stays off until the
        ''' host sets CanExportLicenses to True.
        ''' </summary>
        Private _canExport As Boolean
        ''' <summary>
        ''' Holds the licenses handed out by the last Export that the host has not yet reported on.
        ''' Non-Nothing means an upload is pending.
        ''' </summary>
        Private _exporting As List(Of MarriageLicense)

        Public Sub New()
            ' The panel flows top-down, so the order of these AddLink and Controls.Add calls is
            ' the order the user sees, top to bottom.
            lnkAddNew = AddLink(panel, "Add New License", Sub() RaiseEvent AddNewLicense(Me, EventArgs.Empty))
            lnkSearch = AddLink(panel, "Search Licenses", Sub() RaiseEvent OpenSearch())
            ' The heading font is derived from the control's current font, made bold.
            panel.Controls.Add(New Label With {.Text = "Views", .AutoSize = True, .Font = New Font(Font, FontStyle.Bold), .Margin = New Padding(0, 10, 0, 2)})
            panel.Controls.Add(viewsPanel)
            panel.Controls.Add(New Label With {.Text = "Other Tasks", .AutoSize = True, .Font = New Font(Font, FontStyle.Bold), .Margin = New Padding(0, 10, 0, 2)})
            lnkPrintBlank = AddLink(panel, "Print Blank Application", AddressOf PrintBlankApplication)
            lnkExport = AddLink(panel, "Export Licenses", AddressOf Export)
            Controls.Add(panel)
            lnkExport.Enabled = False
        End Sub

        ''' <summary>
        ''' Creates a link, runs the action on each click and adds the link to the parent. It
        ''' returns the link so the constructor can keep it for enabling and disabling; the view
        ''' links discard it.
        ''' </summary>
        Private Shared Function AddLink(ByVal parent As Control, ByVal text As String, ByVal action As Action) As LinkLabel
            Dim l As New LinkLabel With {.Text = text, .AutoSize = True, .Margin = New Padding(8, 2, 0, 2)}
            ' The parameterless lambda drops the sender and LinkClicked arguments, so any Action
            ' can be wired without matching the event signature.
            AddHandler l.LinkClicked, Sub() action()
            parent.Controls.Add(l)
            Return l
        End Function

        Public Property CanAddNew As Boolean
            Get
                Return _canAddNew
            End Get
            Set(ByVal value As Boolean)
                _canAddNew = value
                lnkAddNew.Enabled = value
            End Set
        End Property

        Public Property CanExportLicenses As Boolean
            Get
                Return _canExport
            End Get
            Set(ByVal value As Boolean)
                _canExport = value
                ' The link is on only when export is allowed and nothing is pending. Setting True
                ' during an upload stores True but leaves the link off. UploadSuccess or
                ' UploadFailure then turns it on from _canExport.
                lnkExport.Enabled = value AndAlso _exporting Is Nothing
            End Set
        End Property

        ''' <summary>The host's connection string (the module reads through EntityDataManager).</summary>
        Public Property ConnectionString As String = ""

        ''' <summary>Lists the stored views; each raises SearchMarriage with its criteria.</summary>
        Public Sub LoadMarriageLicenseTaskViews()
            ' Clearing first lets the method be called again without duplicating the view links.
            viewsPanel.Controls.Clear()
            ' Today is read inside the lambda, so each view's dates are computed when its link is
            ' clicked, not when the views were loaded.
            AddLink(viewsPanel, "Today's Licenses", Sub() RaiseEvent SearchMarriage(New MarriageSearchCriteria With {
                .DateFrom = Today, .DateTo = Today, .SearchTitle = "Today's Marriage Licenses [{0}]"}))
            ' DayOfWeek counts Sunday as 0, so the week runs Sunday to Saturday. On a Wednesday
            ' (3), DateFrom is 3 days back (the Sunday) and DateTo is 6 − 3 = 3 days ahead (the
            ' Saturday).
            AddLink(viewsPanel, "This Week's Licenses", Sub() RaiseEvent SearchMarriage(New MarriageSearchCriteria With {
                .DateFrom = Today.AddDays(-CInt(Today.DayOfWeek)), .DateTo = Today.AddDays(6 - CInt(Today.DayOfWeek)),
                .SearchTitle = "This Week's Marriage Licenses [{0} to {1}]"}))
            ' The first of the month plus one month minus one day is the month's last day, so the
            ' range covers 28 to 31 days as the month has.
            AddLink(viewsPanel, "This Month's Licenses", Sub() RaiseEvent SearchMarriage(New MarriageSearchCriteria With {
                .DateFrom = New Date(Today.Year, Today.Month, 1), .DateTo = New Date(Today.Year, Today.Month, 1).AddMonths(1).AddDays(-1),
                .SearchTitle = "This Month's Marriage Licenses [{0} to {1}]"}))
            ' Filters by status only, with no date range.
            AddLink(viewsPanel, "Applications Not Issued", Sub() RaiseEvent SearchMarriage(New MarriageSearchCriteria With {
                .Status = LicenseStatus.Application, .SearchTitle = "Marriage License Applications Not Issued"}))
            ' Filters on the not-exported flag only, with no date range.
            AddLink(viewsPanel, "Licenses Not Exported", Sub() RaiseEvent SearchMarriage(New MarriageSearchCriteria With {
                .NotExportedOnly = True, .SearchTitle = "Marriage Licenses Not Exported"}))
        End Sub

        Private Sub PrintBlankApplication()
            ' No license data is attached, only the report type, a fresh MarriageLayout, the
            ' stored LicenseLayout setting and PrintPreview set to True.
            RaiseEvent ReportPrint(Me, New LicenseReportEventArgs With {
                .ReportType = LicenseReportType.Application,
                .DefaultReport = New Global.DocuPro.CustomLayouts.MarriageLayout,
                .ReportAdapter = Data.MarriageDataFactory.GetSetting(Global.DocuPro.MarriageLicense.MarriageOptions.LicenseLayout),
                .PrintPreview = True})
        End Sub

        ''' <summary>Hands the issued and returned licenses not yet exported to the host; with none,
        ''' raises ValidationError. The link stays off until the host reports the upload.</summary>
        Public Sub Export()
            Dim licenses As List(Of MarriageLicense)
            ' On a read failure the error is reported and the method returns with _exporting and
            ' the link unchanged.
            Try
                licenses = Data.MarriageDataFactory.GetUnexportedLicenses()
            Catch ex As Exception
                EventManager.RaiseApplicationError(Me, "The licenses to export could not be read: " & ex.Message & ".", ex)
                Return
            End Try
            If licenses.Count = 0 Then
                RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(New String() {"There are no issued licenses waiting to be exported."}, Nothing))
                Return
            End If
            ' _exporting is set and the link turned off before the event is raised. A host that
            ' calls UploadSuccess from inside its handler therefore finds the list to mark, and a
            ' second click cannot start another export meanwhile.
            _exporting = licenses
            lnkExport.Enabled = False
            RaiseEvent ExportLicenses(Me, New MarriageEventArgs(Of List(Of MarriageLicense))(licenses))
        End Sub

        ''' <summary>The upload worked: the licenses are marked exported. May be called from any thread.</summary>
        Public Sub UploadSuccess()
            ' Invoke runs the method again on the UI thread and waits, so a caller on another
            ' thread returns only after the marking is done.
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf UploadSuccess))
                Return
            End If
            Try
                ' A marking failure is reported, but the pending state is still cleared below. The
                ' licenses stay unmarked, so the next Export reads them again.
                Data.MarriageDataFactory.MarkExported(_exporting)
            Catch ex As Exception
                EventManager.RaiseApplicationError(Me, "The exported licenses could not be marked: " & ex.Message & ".", ex)
            End Try
            _exporting = Nothing
            ' Re-enables the link only if export is still allowed.
            lnkExport.Enabled = _canExport
        End Sub

        ''' <summary>The upload failed: the licenses stay waiting. May be called from any thread.</summary>
        Public Sub UploadFailure()
            If InvokeRequired Then
                ' The same UI-thread hand-off as UploadSuccess, again waiting for completion.
                Invoke(New MethodInvoker(AddressOf UploadFailure))
                Return
            End If
            ' Nothing is marked; clearing the pending state lets the same licenses be exported
            ' again.
            _exporting = Nothing
            lnkExport.Enabled = _canExport
        End Sub

    End Class

End Namespace
