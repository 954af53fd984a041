' Connects the start page's marriage licensing, auto Torrens and eRecording panes to their module
' controls and keeps each module's user snapshot in step with the signed-in user. Each load
' routine subscribes the form to grid, task and search control events, copies the current user
' into the module's static EventManager or Manager, sets up the module's data connection and runs
' a default this-week search. Searches from the task or search controls all pass through
' SearchMarriageLicenses or SearchTorrens, which store the criteria in MarriageLicenseCriteria or
' TorrensCriteria so that refreshes after a child form closes rerun the last search. Grid layouts
' are saved per user as options, and eRecording queue loads finish on a worker and are marshalled
' back to the UI thread.
Imports System.Threading
Imports MarriageLicenseModule.Domain
Imports DocuPro.ViewModel
Imports MarriageLicenseModule.Model.Data
Imports AutoTorrensModule.Model.Data
Imports System.Drawing.Printing
Imports DocuPro.CustomLayouts
Imports ERecordingModule.Model.Entities
Imports Utilities.Contracts
Imports MarriageLicenseModule
Imports BrateNo.LegalUtil

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

#Region " Start Page Load "
    ''' <summary>
    ''' The event handlers are attached before the default search below, so that the grid's
    ''' SearchComplete for that first search reaches MarriageLicenseSearchComplete.
    ''' </summary>
    Public Sub LoadLicensingModule()
        AddHandler MarriageLicensingGridControl.LicenseSelected, AddressOf LicenseSelected
        AddHandler MarriageLicensingGridControl.StoreGridView, AddressOf StoreMarriageGridView
        AddHandler MarriageLicensingGridControl.ReceiptSelected, AddressOf ReceiptSelected
        AddHandler MarriageLicensingGridControl.DocumentSelected, AddressOf DocumentSelected
        AddHandler MarriageLicensingGridControl.SearchComplete, AddressOf MarriageLicenseSearchComplete

        AddHandler MarriageLicensingTaskControl.AddNewLicense, AddressOf AddNewLicense
        AddHandler MarriageLicensingTaskControl.SearchMarriage, AddressOf SelectMarriageLicenses
        AddHandler MarriageLicensingTaskControl.ReportPrint, AddressOf PrintReport
        AddHandler MarriageLicensingTaskControl.ExportLicenses, AddressOf ExportMarriageLicenses
        AddHandler MarriageLicensingTaskControl.ValidationError, AddressOf ValidationHandler
        AddHandler MarriageLicensingTaskControl.OpenSearch, AddressOf MarriageLicensingTaskControl_OpenSearch

        AddHandler MarriageLicensingGridSearchControl.SearchMarriageLicenses, AddressOf BeginMarriageLicenseSearch
        AddHandler MarriageLicensingGridSearchControl.ClearResults, AddressOf MarriageSearchingControl_ClearResults

        AddHandler EventManager.MarriageApplicationError, AddressOf MarriageApplicationErrorEvent
        AddHandler UserChanged, AddressOf ReassignUserToMarriageLicense

        ' The module keeps its own DocuProUser copy rather than a reference to CurrentUser, which
        ' is why ReassignUserToMarriageLicense rebuilds it whenever UserChanged fires.
        EventManager.CurrentUser = New DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        ' The connection is set up before the default search further down, so that search runs
        ' against the current server and database.
        EntityDataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)

        ' The default window is the week containing today, and SearchTitle carries {0} and {1}
        ' placeholders that SearchMarriageLicenses fills with the short forms of DateFrom and
        ' DateTo.
        MarriageLicenseCriteria = New MarriageSearchCriteria With { _
            .DateFrom = Today.getBeginningOfWeek(),
            .DateTo = Today.getEndOfWeek(),
            .SearchTitle = "This Week's Marriage Licenses [{0} to {1}]" _
        }
        SearchMarriageLicenses(MarriageLicenseCriteria)

        MarriageLicensingTaskControl.LoadMarriageLicenseTaskViews()

        MarriageLicensingTaskControl.ConnectionString = DbConStr
        ' The rights checks only switch task control features on or off; a user without
        ' ml_add_license cannot start a new license from the task pane.
        MarriageLicensingTaskControl.CanAddNew = CurrentUser.HasRights("ml_add_license")
        MarriageLicensingTaskControl.CanExportLicenses = CurrentUser.HasRights("ml_export_group")


        MarriageLicensingGridSearchControl.ClearForm()

        ' The layout is a per-user option string written by StoreMarriageGridView under the same
        ' key; when nothing has been stored yet, the grid falls back to the layout embedded in the
        ' resources.
        Dim layout = GetOptionByUser("marriage_grid_view", CurrentUser.UserID)
        If String.IsNullOrEmpty(layout) Then
            MarriageLicensingGridControl.LoadGridLayout(My.Resources.DefaultMarriageLicenseGrid)
        Else
            MarriageLicensingGridControl.LoadGridLayout(layout)
        End If
    End Sub
    ''' <summary>
    ''' Runs on UserChanged so that later module actions carry the newly signed-in user's name,
    ''' department and cash drawer.
    ''' </summary>
    Private Sub ReassignUserToMarriageLicense(ByVal sender As Object, ByVal e As EventArgs)
        EventManager.CurrentUser = New DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
    End Sub
#Region " Marriage License "
    ''' <summary>
    ''' When the event carries no positive id but does carry a license number, the id is looked up
    ''' by that number. If the resulting id is still not positive, nothing opens. An already open
    ''' license form with the same id is reused and activated instead of opening a duplicate window.
    ''' </summary>
    Public Sub LicenseSelected(sender As Object, e As SelectedLicenseEventArgs)
        Dim nextChild = New frmMarriageLicense
        Dim updateGrid As Boolean = False
        Dim nextLicenseId = e.LicenseId

        If nextLicenseId <= 0 AndAlso Not String.IsNullOrEmpty(e.LicenseNumber) Then
            nextLicenseId = MarriageLicenseModule.Data.MarriageDataFactory.GetSingleLicense(e.LicenseNumber).Id
        End If
        If nextLicenseId > 0 Then
            ' Only MDI children of the main window are searched, so a license form opened
            ' elsewhere would not be found.
            For Each child As Form In DirectCast(MainForm, frmMain).MdiChildren
                If TypeOf (child) Is frmMarriageLicense Then
                    Dim nextPosition As frmMarriageLicense = DirectCast(child, frmMarriageLicense)
                    ' The flag is reassigned for each license form checked, and the loop stops at
                    ' the first match, so it ends True only when a matching form was found.
                    updateGrid = nextPosition.LicenseId = nextLicenseId
                    If updateGrid Then
                        nextChild = DirectCast(child, frmMarriageLicense)
                        Exit For
                    End If
                    nextPosition = Nothing
                End If
            Next
            If updateGrid Then
                nextChild.Activate()
            Else
                With nextChild
                    .Text = "Marriage License " + e.LicenseNumber
                    .MdiParent = Me.MdiParent
                    .LoadLicense(nextLicenseId)
                    ' When the form closes, the grid reloads with the stored criteria so that
                    ' edits made in the form show up.
                    AddHandler .FormClosing, AddressOf RefreshLicenseGrid
                    .IsSaved = True
                    .Show()
                    .Activate()
                End With
            End If
            ' These two steps run for both a reused form and a newly opened one.
            nextChild.CanExportLicense = CurrentUser.HasRights("ml_export_single")
            nextChild.AttachEvent(modMain.DocuProNotifier)
        End If
    End Sub

    ''' <summary>
    ''' LoadLicense(0) opens an empty license; IsSaved False and the asterisk in the title mark it
    ''' as unsaved until the form saves it.
    ''' </summary>
    Public Sub AddNewLicense(sender As Object, e As EventArgs)
        Dim nextChild = New frmMarriageLicense
        With nextChild
            .IsSaved = False
            .Text = "New Marriage License *"
            .CanExportLicense = CurrentUser.HasRights("ml_export_single")
            .MdiParent = Me.MdiParent
            .LoadLicense(0)
            AddHandler .FormClosing, AddressOf RefreshLicenseGrid
            .Show()
            .Activate()
            .AttachEvent(modMain.DocuProNotifier)
        End With
    End Sub

    ''' <summary>
    ''' Expands all group rows in the license grid.
    ''' </summary>
    Protected Sub ExpandMarriageLicenseRows(sender As Object, e As EventArgs)
        MarriageLicensingGridControl.ExpandAll()
    End Sub

    ''' <summary>
    ''' Collapses all group rows in the license grid.
    ''' </summary>
    Protected Sub CollapseMarriageLicenseRows(sender As Object, e As EventArgs)
        MarriageLicensingGridControl.CollapseAll()
    End Sub

    ''' <summary>
    ''' Saves the layout under the same user option key that LoadLicensingModule reads back on the
    ''' next load.
    ''' </summary>
    Protected Sub StoreMarriageGridView(layout As String)
        SetOptionByUser("marriage_grid_view", CurrentUser.UserID, layout)
    End Sub

    ''' <summary>
    ''' When a configured report is supplied, it is sent straight to the printer chosen for this
    ''' workstation and report type. When no report is supplied, the default layout prints a blank
    ''' license form, with preview controlled by PrintPreview.
    ''' </summary>
    Protected Sub PrintReport(sender As Object, e As LicenseReportEventArgs)
        If e.ActiveReport IsNot Nothing Then
            Dim workstationPrinter = New PrinterDefinition
            Dim optionKey = GetOptionByWorkstation(PrinterOptionKeys.Keys(e.ReportType))
            ' If no printer option is stored for this workstation, or the value is exactly "||",
            ' nothing is printed at all.
            If optionKey <> "||" AndAlso optionKey <> "" Then
                workstationPrinter.SetValue(optionKey)

                ' The printer name is set both on the report document and on the PrintDocument's
                ' default settings, and the copies count is set there too.
                e.ActiveReport.Document.Printer.PrinterName = workstationPrinter.PrinterName
                DirectCast(e.ActiveReport.Document.Printer, PrintDocument).DefaultPageSettings.PrinterSettings.PrinterName = workstationPrinter.PrinterName
                ' CopiesToPrint is narrowed to Short, so a value above 32767 raises an overflow
                ' exception here instead of printing.
                DirectCast(e.ActiveReport.Document.Printer, PrintDocument).DefaultPageSettings.PrinterSettings.Copies = CType(e.CopiesToPrint, Short)

                e.ActiveReport.Document.Name = "Marriage License " + e.ReportType.ToString
                ' Run produces the report pages that the following Print call then sends to the
                ' chosen printer.
                e.ActiveReport.Run()
                e.ActiveReport.Document.Print(False, True)
            End If

        Else
            ' The adapter is loaded first and BlankForm is set before printing a new, empty
            ' MarriageLicense, so the output is an unfilled form.
            With DirectCast(e.DefaultReport, MarriageLayout)
                .Load(e.ReportAdapter)
                .BlankForm = True
                .Print(New Domain.MarriageLicense, e.PrintPreview)
            End With
        End If
    End Sub

    ''' <summary>
    ''' The dialog appears only when the module asks for it. An empty message is replaced by a
    ''' generic one, and the support contact sentence is appended either way.
    ''' </summary>
    Public Sub MarriageApplicationErrorEvent(sender As Object, e As MarriageApplicationErrorEventArgs)
        If e.ShouldDisplayMessage Then
            Dim nextWarn = New frmWarnList()
            nextWarn.Text = "Marriage Licensing Error"
            nextWarn.AddWarning(If(String.IsNullOrEmpty(e.Message), "An Error has occurred in Marriage Licensing,", e.Message) & " Please contact Ixrolia Technologies Support", False, -1)
            nextWarn.ShowDialog(Me)
        End If
    End Sub


    ''' <summary>
    ''' The upload runs on a separate thread so the start page stays responsive; the license list is
    ''' handed over through Thread.Start's state argument.
    ''' </summary>
    Protected Sub ExportMarriageLicenses(sender As Object, e As MarriageEventArgs(Of List(Of Domain.MarriageLicense)))
        Dim licenses As List(Of Domain.MarriageLicense) = e.Value
        Dim t As New System.Threading.Thread(AddressOf UploadToFTP)
        t.Start(licenses)
    End Sub
    ''' <summary>
    ''' Used for the task pane's saved searches: the search bar is cleared and collapsed so it does
    ''' not show criteria that no longer match the results.
    ''' </summary>
    Protected Sub SelectMarriageLicenses(criteria As MarriageSearchCriteria)
        MarriageLicensingGridSearchControl.ClearForm()
        MarriageLicensingGridSearchControl.CollapseBar()
        SearchMarriageLicenses(criteria)
    End Sub
    ''' <summary>
    ''' Reruns the last stored criteria, including updating the header text.
    ''' </summary>
    Public Sub RefreshMarriageLicenses()
        SearchMarriageLicenses(MarriageLicenseCriteria)
    End Sub
    ''' <summary>
    ''' Used by the search bar: the waiting overlay shown here is hidden again in
    ''' MarriageLicenseSearchComplete.
    ''' </summary>
    Protected Sub BeginMarriageLicenseSearch(criteria As MarriageSearchCriteria)
        ShowWaiting(MarriageSearchingControl, MarriageLicensingGridControl)
        SearchMarriageLicenses(criteria)
    End Sub
    Protected Sub MarriageSearchingControl_ClearResults()
        MarriageLicensingGridControl.ClearGrid()
    End Sub

    ''' <summary>
    ''' This is the common path for every marriage search. It caps the result count with the
    ''' max_locate_docs option, loads the grid and stores the criteria for later refreshes. It then
    ''' builds the header from the criteria's title template.
    ''' </summary>
    Protected Sub SearchMarriageLicenses(criteria As MarriageSearchCriteria)
        criteria.MaxReturns = GetOption("max_locate_docs")
        MarriageLicensingGridControl.LoadLicenseSearch(criteria)
        MarriageLicenseCriteria = criteria

        ' A missing DateFrom or DateTo becomes an empty string, so with neither date set the
        ' placeholders in the title are left blank.
        headerMarriageLicense.Text = String.Format(criteria.SearchTitle, If(criteria.DateFrom.HasValue, CDate(criteria.DateFrom).ToShortDateString, ""), If(criteria.DateTo.HasValue, CDate(criteria.DateTo).ToShortDateString, ""))
    End Sub
    ''' <summary>
    ''' With a result count of 1 the label reads "Found 1 license", with 3 it reads "Found 3
    ''' licenses", and with 0 it reads "No licenses found", where the format arguments go unused.
    ''' </summary>
    Protected Sub MarriageLicenseSearchComplete(resultCount As Integer)
        MarriageSearchingControl.Visible = False
        MarriageLicenseResultCountLabel.Text = String.Format(If(resultCount > 0, "Found {0} license{1}", "No licenses found"), resultCount, If(resultCount = 1, "", "s"))
        MarriageLicensingGridSearchControl.SearchComplete()
    End Sub

    ''' <summary>
    ''' Runs on the export thread started by ExportMarriageLicenses. On success it reports the
    ''' number of licenses sent; on failure it shows the error dialog through ShowFTPErrors.
    ''' </summary>
    Private Sub UploadToFTP(licenses As List(Of Domain.MarriageLicense))
        Dim output As DocuProExternalFactory.AExportResult = ExternalExportProxy.SendMarriageLicenses(licenses)

        If output.Successful Then
            MarriageLicensingTaskControl.UploadSuccess()
            MessageBox.Show("Uploaded " & licenses.Count & " license(s) successfully", "Marriage License Export", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            ' The error dialog is started on its own thread, and ShowFTPErrors then marshals it
            ' onto the form's UI thread.
            Dim errorThread As New Thread(AddressOf ShowFTPErrors)
            errorThread.Start()

            MarriageLicensingTaskControl.UploadFailure()
        End If
    End Sub

    ''' <summary>
    ''' When called off the UI thread, the method reinvokes itself through Invoke, so the dialog is
    ''' created and shown modally on the form's own thread.
    ''' </summary>
    Private Sub ShowFTPErrors()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ShowFTPErrors))
        Else
            Dim show As New frmWarnList
            show.AddWarning("Marriage License export failed", True, -1)
            show.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Warnings are added as non-critical entries and Criticals as critical ones. Null collections
    ''' are skipped, and the dialog appears only if at least one message was added.
    ''' </summary>
    Private Sub ValidationHandler(sender As Object, e As ValidationErrorEventArgs)
        Dim hasMessages As Boolean
        Dim warnList As New frmWarnList
        If e.Warnings IsNot Nothing Then
            For Each message As String In e.Warnings
                warnList.AddWarning(message, False, -1)
                hasMessages = True
            Next
        End If

        If e.Criticals IsNot Nothing Then
            For Each message As String In e.Criticals
                warnList.AddWarning(message, True, -1)
                hasMessages = True
            Next
        End If

        If hasMessages Then
            warnList.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' The header is replaced with a plain search title; the next completed search call overwrites
    ''' it with the formatted criteria title.
    ''' </summary>
    Private Sub MarriageLicensingTaskControl_OpenSearch()
        MarriageLicensingGridSearchControl.ShowBar()
        headerMarriageLicense.Text = "Marriage License Search"

    End Sub
    ''' <summary>
    ''' Unlike SearchMarriageLicenses, this reloads the grid with the stored criteria without
    ''' changing the header or the result cap.
    ''' </summary>
    Private Sub RefreshLicenseGrid(sender As Object, e As EventArgs)
        MarriageLicensingGridControl.LoadLicenseSearch(MarriageLicenseCriteria)
    End Sub
    ''' <summary>
    ''' Opens the receipt whose id the grid passed in the event.
    ''' </summary>
    Private Sub ReceiptSelected(sender As Object, e As MarriageEventArgs(Of Integer))
        OpenReceipt(e.Value)
    End Sub
    ''' <summary>
    ''' Opens the document with DocOpenSource.Search as its source.
    ''' </summary>
    Private Sub DocumentSelected(sender As Object, e As MarriageEventArgs(Of Integer))
        OpenDocument(e.Value, DocOpenSource.Search, Nothing)
    End Sub
#End Region
#Region " Auto Torrens "
    Private Sub navAutoTorrens_Click(sender As Object, e As EventArgs) Handles navAutoTorrens.Click
        TorrensTaskControl.Focus()
    End Sub

    ''' <summary>
    ''' Follows the same setup order as LoadLicensingModule, but this module needs two connection
    ''' setups: DataManager takes the server and database, and the Repository gets its connection
    ''' string from the application settings.
    ''' </summary>
    Private Sub LoadTorrensModule()
        AddHandler TorrensGridControl.TorrensSelected, AddressOf TorrensSelected
        AddHandler TorrensGridControl.StoreGridView, AddressOf StoreTorrensGridview
        AddHandler TorrensGridControl.ShowRecordedDocument, AddressOf ShowTorrensRecordedDocument
        AddHandler TorrensGridControl.MemorialSelected, AddressOf MemorialSelected
        AddHandler TorrensGridControl.SearchComplete, AddressOf TorrensSearchComplete

        AddHandler TorrensTaskControl.SearchTorrens, AddressOf SelectTorrens
        AddHandler TorrensTaskControl.AddNewTorrens, AddressOf AddNewTorrens
        AddHandler TorrensTaskControl.OpenSearch, AddressOf TorrensTaskControl_OpenSearch

        AddHandler TorrensGridSearchControl.SearchTorrens, AddressOf BeginTorrensSearch
        AddHandler TorrensGridSearchControl.ClearResults, AddressOf TorrensGridSearchControl_ClearResults

        AddHandler AutoTorrensModule.Domain.EventManager.TorrensApplicationError, AddressOf TorrrensErrorEvent
        AddHandler UserChanged, AddressOf ReassignUserToAutoTorrens

        AutoTorrensModule.Domain.EventManager.CurrentUser = New AutoTorrensModule.Domain.DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
        AutoTorrensModule.Repository.CreateConnectionString(My.Settings.PrimaryConnectionString)

        ' Uses the same this-week default as the marriage pane; SearchTorrens fills the two
        ' placeholders with the short dates.
        TorrensCriteria = New TorrensSearchCriteria With { _
            .DateFrom = Today.getBeginningOfWeek(),
            .DateTo = Today.getEndOfWeek(),
            .SearchTitle = "This Week's Certificates [{0} to {1}]" _
        }

        SearchTorrens(TorrensCriteria)

        TorrensTaskControl.LoadTorrensTaskViews()

        TorrensGridSearchControl.ClearForm()
        ' A missing per-user layout falls back to the default Torrens grid resource.
        Dim layout = GetOptionByUser("torrens_grid_view", CurrentUser.UserID)
        If String.IsNullOrEmpty(layout) Then
            TorrensGridControl.LoadGridLayout(My.Resources.DefaultTorrensGrid)
        Else
            TorrensGridControl.LoadGridLayout(layout)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the Torrens module's user snapshot whenever UserChanged fires.
    ''' </summary>
    Private Sub ReassignUserToAutoTorrens(ByVal sender As Object, ByVal e As EventArgs)
        AutoTorrensModule.Domain.EventManager.CurrentUser = New AutoTorrensModule.Domain.DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
    End Sub

    ''' <summary>
    ''' Unlike LicenseSelected, there is no lookup by number: a non-positive TorrensId opens
    ''' nothing. A new form loads the certificate object carried in the event instead of reloading
    ''' it by id.
    ''' </summary>
    Public Sub TorrensSelected(sender As Object, e As AutoTorrensModule.Domain.SelectedTorrensEventArgs)
        Dim nextChild = New frmTorrensCertificate
        Dim updateGrid As Boolean = False
        Dim nextTorrensId = e.TorrensId
        If nextTorrensId > 0 Then
            For Each child As Form In DirectCast(MainForm, frmMain).MdiChildren
                If TypeOf (child) Is frmTorrensCertificate Then
                    Dim nextPosition As frmTorrensCertificate = DirectCast(child, frmTorrensCertificate)
                    updateGrid = nextPosition.TorrensId = nextTorrensId
                    If updateGrid Then
                        nextChild = DirectCast(child, frmTorrensCertificate)
                        Exit For
                    End If
                    nextPosition = Nothing
                End If
            Next
            If updateGrid Then
                nextChild.Activate()
            Else
                With nextChild
                    .Text = "Torrens Certificate " + e.TorrensNumber
                    .MdiParent = Me.MdiParent
                    .LoadTorrensCertificate(e.TorrensCertificate)
                    AddHandler .FormClosing, AddressOf RefreshTorrensGrid
                    .IsSaved = True
                    .Show()
                    .Activate()
                    .AttachEvent(modMain.DocuProNotifier)
                    ' UpdateGrid lets the open certificate form refresh the grid while it stays
                    ' open, in addition to the refresh on close.
                    AddHandler .UpdateGrid, AddressOf RefreshTorrensGrid
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' LoadTorrensCertificate(Nothing) starts an empty certificate, and the grid reruns the stored
    ''' search when this form closes.
    ''' </summary>
    Public Sub AddNewTorrens(sender As Object, e As EventArgs)
        Dim nextChild = New frmTorrensCertificate
        With nextChild
            .MdiParent = Me.MdiParent
            .IsSaved = False
            .Text = "New Torrens Certificate *"
            .LoadTorrensCertificate(Nothing)
            AddHandler .FormClosing, AddressOf RefreshTorrensGrid
            .Show()
            .Activate()
        End With
    End Sub
    ''' <summary>
    ''' Saves the Torrens grid layout under the key read back by LoadTorrensModule.
    ''' </summary>
    Protected Sub StoreTorrensGridview(ByVal layout As String)
        SetOptionByUser("torrens_grid_view", CurrentUser.UserID, layout)
    End Sub

    ''' <summary>
    ''' Opens the recorded document with DocOpenSource.Grid as its source.
    ''' </summary>
    Protected Sub ShowTorrensRecordedDocument(ByVal documentId As Integer)
        OpenDocument(documentId, DocOpenSource.Grid, Nothing)
    End Sub

    Private Sub MemorialSelected(sender As Object, e As TorrensEventArgs(Of Integer))

    End Sub

    ''' <summary>
    ''' Saved searches from the task pane clear and collapse the search bar before running.
    ''' </summary>
    Private Sub SelectTorrens(criteria As TorrensSearchCriteria)
        TorrensGridSearchControl.ClearForm()
        TorrensGridSearchControl.CollapseBar()
        SearchTorrens(criteria)

    End Sub
    ''' <summary>
    ''' The waiting overlay is hidden again by TorrensSearchComplete.
    ''' </summary>
    Private Sub BeginTorrensSearch(criteria As TorrensSearchCriteria)
        ShowWaiting(TorrensSearchingControl, TorrensGridControl)
        SearchTorrens(criteria)
    End Sub
    Private Sub TorrensGridSearchControl_ClearResults()
        TorrensGridControl.ClearGrid()
    End Sub

    ''' <summary>
    ''' The header is replaced until the next SearchTorrens call sets the formatted title.
    ''' </summary>
    Protected Sub TorrensTaskControl_OpenSearch()
        TorrensGridSearchControl.ShowBar()
        headerAutoTorrens.Text = "Torrens Search"
    End Sub

    ''' <summary>
    ''' Caps the result count, loads the grid, stores the criteria for refreshes and formats the
    ''' header, in the same way as SearchMarriageLicenses.
    ''' </summary>
    Private Sub SearchTorrens(criteria As TorrensSearchCriteria)
        criteria.MaxReturns = GetOption("max_locate_docs")
        TorrensGridControl.LoadTorrensSearch(criteria)
        TorrensCriteria = criteria

        headerAutoTorrens.Text = String.Format(criteria.SearchTitle, If(criteria.DateFrom.HasValue, CDate(criteria.DateFrom).ToShortDateString, ""), If(criteria.DateTo.HasValue, CDate(criteria.DateTo).ToShortDateString, ""))

    End Sub
    ''' <summary>
    ''' The dialog is shown only when the event asks for it, with the generic text used when no
    ''' message is given.
    ''' </summary>
    Public Sub TorrrensErrorEvent(sender As Object, e As AutoTorrensModule.Domain.TorrensApplicationErrorEventArgs)
        If e.ShouldDisplayMessage Then
            Dim nextWarn = New frmWarnList
            nextWarn.Text = "Marriage Licensing Error"
            nextWarn.AddWarning(If(String.IsNullOrEmpty(e.Message), "An Error has occurred in Marriage Licensing,", e.Message) & " Please contact Ixrolia Technologies Support", False, -1)
            nextWarn.ShowDialog(Me)
        End If
    End Sub
    ''' <summary>
    ''' Handler form used for FormClosing and UpdateGrid; unlike RefreshLicenseGrid, it goes through
    ''' SearchTorrens and so also resets the header.
    ''' </summary>
    Private Sub RefreshTorrensGrid(sender As Object, e As EventArgs)
        SearchTorrens(TorrensCriteria)
    End Sub
    ''' <summary>
    ''' Parameterless overload with the same effect, for callers outside the event wiring.
    ''' </summary>
    Public Sub RefreshTorrensGrid()
        SearchTorrens(TorrensCriteria)
    End Sub
    ''' <summary>
    ''' 1 gives "Found 1 certificate", 2 gives "Found 2 certificates" and 0 gives "No certificates
    ''' found".
    ''' </summary>
    Private Sub TorrensSearchComplete(resultCount As Integer)
        TorrensSearchingControl.Visible = False
        TorrensResultsCountLabel.Text = String.Format(If(resultCount > 0, "Found {0} certificate{1}", "No certificates found"), resultCount, If(resultCount = 1, "", "s"))
        TorrensGridSearchControl.SearchComplete()
    End Sub
#End Region
#Region " eRecording "

    ''' <summary>
    ''' _queueSelector must be assigned and have its views initialized before LoadERecording,
    ''' because LoadERecordingQueue_Start subscribes to it and loads packages through it.
    ''' </summary>
    Public Sub InitializeERecording()
        ERecordingModule.Repository.CreateConnectionString(SharedConnection.DataSource, SharedConnection.Database)
        _queueSelector = eQueueSelector
        _queueSelector.InitViews(CurrentUser)


        LoadERecording()
    End Sub

    ''' <summary>
    ''' The user is set first, then the reminder alerts, then the queue load starts, and the grid
    ''' view loads with an empty argument.
    ''' </summary>
    Private Sub LoadERecording()
        LoadERecordingUser()
        LoadERecordingReminder()

        LoadERecordingQueue_Start()
        LoadERecordingGridView("")
    End Sub

    ''' <summary>
    ''' Unlike the other modules, an existing eRecording user is kept; a new one is built only when
    ''' none is set or its UserID is 0.
    ''' </summary>
    Private Sub LoadERecordingUser()
        If ERecordingModule.Manager.DocuProUser Is Nothing OrElse ERecordingModule.Manager.DocuProUser.UserID = 0 Then
            ERecordingModule.Manager.DocuProUser = New ERecordingModule.Domain.DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        End If
    End Sub

    ''' <summary>
    ''' The previous provider's alert is cleared before it is replaced. The new provider gets the
    ''' user id and whether the user holds er_access.
    ''' </summary>
    Friend Sub LoadERecordingReminder()
        If _reminderAlertProvider IsNot Nothing Then
            _reminderAlertProvider.ClearAlert()
        End If
        _reminderAlertProvider = New ReminderAlert(CurrentUser.UserID, CurrentUser.HasRights("er_access"))
        Dim mainWindow As frmMain = DirectCast(MainForm, frmMain)

        RemoveHandler _reminderAlertProvider.PlayingSound, AddressOf mainWindow.ReminderAlertProvider_PlaySound
        RemoveHandler _reminderAlertProvider.RaisingToastMessage, AddressOf mainWindow.ReminderAlertProvider_RaisingToastMessage

        'listen for an play sound event in the reminderAlert class
        AddHandler _reminderAlertProvider.PlayingSound, AddressOf mainWindow.ReminderAlertProvider_PlaySound
        'listen for a raise toasts event
        AddHandler _reminderAlertProvider.RaisingToastMessage, AddressOf mainWindow.ReminderAlertProvider_RaisingToastMessage
    End Sub

    ''' <summary>
    ''' Removing before adding keeps each handler subscribed once, even though this method runs
    ''' again on each refresh button click against the same selector.
    ''' </summary>
    Friend Sub LoadERecordingQueue_Start()
        RemoveHandler _queueSelector.QueueLoadingComplete, AddressOf LoadERecordingQueue_Completed
        RemoveHandler _queueSelector.PendingPackagesCountChanged, AddressOf UpdatePendingERecordingCount

        AddHandler _queueSelector.QueueLoadingComplete, AddressOf LoadERecordingQueue_Completed
        AddHandler _queueSelector.PendingPackagesCountChanged, AddressOf UpdatePendingERecordingCount

        ' LoadPackages returns before the load finishes; results arrive later through
        ' QueueLoadingComplete.
        _queueSelector.LoadPackages(CurrentUser)
    End Sub

    ''' <summary>
    ''' Completion arrives from a background worker, so the grid update is reissued on the UI thread
    ''' through Invoke. Any exception is reported in a message box instead of being thrown.
    ''' </summary>
    Private Sub LoadERecordingQueue_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Me.InvokeRequired Then
                Dim d As New MethodInvoker(Sub() LoadERecordingQueue_Completed(sender, e))
                Me.Invoke(d)
            Else
                grideRecording.DataSource = DirectCast(e.Result, ERecordingPackages)
                ' The count comes from the grid view's rows after binding, for example 1 gives
                ' "Found 1 package" and 0 gives "No packages found".
                eRecordingCountLabel.Text = String.Format(If(gveRecording.RowCount > 0, "Found {0} package{1}", "No packages found"), gveRecording.RowCount, If(gveRecording.RowCount = 1, "", "s"))
            End If
            ' The expand and collapse buttons are shown only while the pane's header text starts
            ' with "Accept".
            If headeRecording.Text.StartsWith("Accept") Then
                eRecordingCollapseAllButton.Visible = True
                eRecordingExpandAllButton.Visible = True
            Else
                eRecordingCollapseAllButton.Visible = False
                eRecordingExpandAllButton.Visible = False
            End If

        Catch ex As Exception
            Dim exMsg = ex.Message

            ' The inner exception chain is flattened into one line; an outer message "A" with
            ' inner "B" becomes "A | InnerException: B".
            While ex.InnerException IsNot Nothing
                ex = ex.InnerException
                exMsg &= " | InnerException: " & ex.Message
            End While

            MessageBox.Show("Unable to load eRecording Queue: " + exMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Reloading through LoadERecordingQueue_Start reuses the existing subscriptions without
    ''' doubling them.
    ''' </summary>
    Private Sub btnRefreshERecording_Click(sender As System.Object, e As System.EventArgs) Handles btnRefreshERecording.Click
        LoadERecordingQueue_Start()
    End Sub

#End Region
#End Region

End Class
