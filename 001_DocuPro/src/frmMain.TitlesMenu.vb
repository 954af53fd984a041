' Handlers for the main form's titles-related toolbar buttons, plus the form's closing logic, all
' in this part of frmMain. Most buttons create a lookup editor, report form, designer or admin
' form and show it, either modally with ShowDialog(Me) or modelessly with Show. Some handlers
' refresh the start page fStart afterwards, such as its title search combos or its reminder list.
' The closing handler uses the running-process list and the tabbed MDI pages to decide whether the
' window may close now or must wait.
Imports System.ServiceModel
Imports ActiveReports.Export.Pdf
Imports ActiveReports.Export.Pdf.Section
Imports AutoTorrensModule
Imports AutoTorrensModule.Data
Imports AutoTorrensModule.Domain
Imports CSA.Titles
Imports CSA.Titles.Data
Imports CSA.Titles.Domain
Imports CSA.Titles.Messages
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraTabbedMdi
Imports DocuPro.ReportDesigner
Imports Infragistics.Win.UltraWinGrid
Imports Tyler.BirthAndDeath

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Public Enumerations "

    ''' <summary>
    ''' Members take values 0 to 11 in declaration order; Marriages and Torrens are aliases holding
    ''' the same values as MarriageLicensing and AutoTorrens, so comparisons treat each pair as one
    ''' section.
    ''' </summary>
    Public Enum ToolbarSection
        StartPage
        Document
        Receipt
        POA
        BatchScanning
        MarriageLicensing
        AutoTorrens
        PeopleDocInfo
        PubDocInfo
        LegalDescLot
        CityAndSub
        BuildingInfo
        Marriages = MarriageLicensing
        Torrens = AutoTorrens
    End Enum

    ''' <summary>
    ''' NotSpecified is 0, so it is the value of any field of this type that has not been assigned.
    ''' </summary>
    Public Enum ToolbarMode
        NotSpecified
        Edit
        Locked
        IsNew
        Workflow
    End Enum
#End Region

#Region " Public Variables "

#End Region

#Region "Private Variables"

#End Region

    ''' <summary>
    ''' When processes are still running, the handler closes every tabbed child, shows a waiting
    ''' form and cancels the close; otherwise it lets the close go ahead after hiding the start page
    ''' and unregistering notifications.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Another FormClosing handler may already have vetoed the close, and then there is nothing
        ' to tear down.
        If e.Cancel = True Then Return

        If ProcessesRunning.Count > 0 Then

            ' Child forms are copied into a separate list first, because closing a child removes
            ' its tab from TabbedMdiManager.Pages, and that collection would otherwise change
            ' while it is being enumerated.
            Dim formsToClose As New List(Of Form)
            For Each tp As XtraMdiTabPage In Me.TabbedMdiManager.Pages
                formsToClose.Add(CType(tp.MdiChild, Form))
            Next

            For Each childForm As Form In formsToClose
                Dim f = TryCast(childForm, frmStartPage)
                ' The start page gets its OverrideCloseForm flag set before Close is called on it,
                ' so it takes a different path while closing.
                If f IsNot Nothing Then f.OverrideCloseForm = True
                childForm.Close()
            Next

            ' The waiting form is opened as an MDI child of this window, so it stays inside the
            ' main form after the close is cancelled.
            Dim runningProcessForm As New ProcessRunningForm()
            runningProcessForm.MdiParent = Me
            runningProcessForm.Show()

            e.Cancel = True

            Exit Sub
        End If

        ' Runs only on a close that goes through: the start page is hidden and the notification
        ' registration is released.
        If Me.fStart Is Nothing = False Then fStart.Visible = False

        If _notificationServiceManager IsNot Nothing Then
            _notificationServiceManager.Unregister()
        End If

    End Sub

#Region "Private Functions"

    Private Sub tbbViewERecording_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbViewERecording.ItemClick
        fStart.navBar.SelectedPane = fStart.navERecording
        fStart.Activate()
    End Sub

    ''' <summary>
    ''' Opens the Torrens lookup editor for certificate types; LoadLookupValue must run before
    ''' ShowDialog so the grid has data when the dialog appears.
    ''' </summary>
    Private Sub tbbCertificateTypes_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbCertificateTypes.ItemClick

        Dim f As New frmTorrensLookupEditor
        Dim VT As TypeDefinition.ValidationType = TypeDefinition.ValidationType.CertificateType
        Dim FS As String = String.Empty

        f.LoadLookupValue(VT)

        f.ShowDialog(Me)

    End Sub

    Private Sub tbbUserAlerts_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbUserAlerts.ItemClick

        Dim reminderSettingsForm As New frmUserAlertSettings()

        reminderSettingsForm.ShowDialog(Me)

        ' The reminder list on the start page is reloaded only when the settings dialog was
        ' confirmed with OK; a Cancel leaves it as it was.
        If reminderSettingsForm.DialogResult = System.Windows.Forms.DialogResult.OK Then
            fStart.LoadERecordingReminder()
        End If

    End Sub

    Private Sub tbbTitlesDesigner_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbTitlesDesigner.ItemClick

        ' Builds a Title report definition whose data source comes from the titles repository,
        ' then opens the designer modelessly.
        Dim frmDesigner As New ReportDesigner.frmReportDesigner
        Dim report As New ReportDesigner.ReportDefinition()
        report.ReportType = ReportDesigner.ReportTypeEnum.Title
        Dim managaer As New CSA.Titles.Data.Repository()
        report.DataSource = managaer.TitlesReports.GetDesignerDataSource
        frmDesigner.LoadDefinition(report)
        frmDesigner.Show()
    End Sub

    Private Sub tbbePackageFees_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbePackageFees.ItemClick
        ' Pending window messages are processed before the report form is built, so the menu can
        ' repaint first.
        Application.DoEvents()

        Dim frm As New frmePackageFeesAndTaxesReport
        frm.Show(Me)
    End Sub

#End Region

    Private Sub TitleApplicationDesignerBarButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles TitleApplicationDesignerBarButton.ItemClick

        Dim frmDesigner As New ReportDesigner.frmReportDesigner
        Dim report As New ReportDesigner.ReportDefinition()
        Dim managaer As New CSA.Titles.Data.Repository()

        ' The titles connection is set up from the current server and database only if that has
        ' not been done yet, and this must happen before the repository is asked for the designer
        ' data source.
        If Not CSA.Titles.DataManager.ConnectionInitialized Then
            CSA.Titles.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
        End If

        report.DataSource = managaer.TitlesReports.GetApplicationDesignerDataSource
        report.ReportType = ReportTypeEnum.TitleApplication
        frmDesigner.LoadDefinition(report)
        frmDesigner.Show()

    End Sub

    ''' <summary>
    ''' Shown with Show(Me): the form is owned by the main window but not modal, so the user can
    ''' keep working alongside it.
    ''' </summary>
    Private Sub DocumentStatisticsBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles DocumentStatisticsBarButtonItem.ItemClick

        Dim documentStatisticsForm As New DocumentStatisticsReportForm

        documentStatisticsForm.Show(Me)

    End Sub

    Private Sub ViewTitlesBarButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles ViewTitlesBarButton.ItemClick

        fStart.navBar.SelectedPane = fStart.navTitles
        fStart.Activate()

    End Sub

    Private Sub ProcessTitleCancelFileBarButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles ProcessTitleCancelFileBarButton.ItemClick

        Dim processCancelFileForm As New TitlesProcessCancelFileForm

        processCancelFileForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Each lookup handler below sets the LookupType and then blocks in ShowDialog; the body-type
    ''' and make handlers then reload the title search combos so that edits appear right away.
    ''' </summary>
    Private Sub tbbBody_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbBody.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.BodyType
        LookupEditor.ShowDialog(Me)
        fStart.TitleSearchBar.LoadCombos()
    End Sub

    ''' <summary>
    ''' Brands, colors, models and odometer statuses are edited the same way, but no search combos
    ''' are reloaded afterwards.
    ''' </summary>
    Private Sub tbbBrands_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbBrands.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.Brand
        LookupEditor.ShowDialog(Me)
    End Sub

    Private Sub tbbColors_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbColors.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.Color
        LookupEditor.ShowDialog(Me)
    End Sub

    Private Sub tbbMakes_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbMakes.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.Make
        LookupEditor.ShowDialog(Me)
        fStart.TitleSearchBar.LoadCombos()
    End Sub

    Private Sub tbbModel_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbModel.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.Model
        LookupEditor.ShowDialog(Me)
    End Sub

    Private Sub tbbOdometer_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbOdometer.ItemClick
        Dim LookupEditor As New TitleEditLookup
        LookupEditor.Lookup = LookupType.OdometerStatus
        LookupEditor.ShowDialog(Me)
    End Sub

    Private Sub tbbManageTRS_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tbbManageTRS.ItemClick

        Dim manageTrsForm As New frmTRSManagement
        manageTrsForm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The canceled-titles, printing-statistics, check-out admin and dealer report forms are all
    ''' opened modally, owned by the main form.
    ''' </summary>
    Private Sub tbbCanceledTitles_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbCanceledTitles.ItemClick
        Dim canceledTitlesReport As New CanceledTitlesReportForm()
        canceledTitlesReport.ShowDialog(Me)
    End Sub

    Private Sub tbbPrintingStats_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles tbbPrintingStats.ItemClick
        Dim userPrintsReport As New UserPrintsReportForm()
        userPrintsReport.ShowDialog(Me)
    End Sub

    Private Sub CheckOutAdminBarButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CheckOutAdminBarButton.ItemClick
        Dim admin As New CheckOutAdminForm
        admin.ShowDialog(Me)
    End Sub

    Private Sub DealerReportBarButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DealerReportBarButton.ItemClick
        Dim report As New DealersTitleReportForm
        report.ShowDialog(Me)
    End Sub

End Class
