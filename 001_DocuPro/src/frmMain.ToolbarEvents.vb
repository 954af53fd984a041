' Runs the main window's startup and its toolbar and menu handling. On Load, login finishes first,
' either automatically or through a dialog. After that the tabbed MDI manager, window tracking,
' start page, labels, notification subscription and alert wiring are set up, and license-gated
' items are hidden. Most clicks either open a dialog or report, or pass a string code to the
' active MDI child through SendToolCode. The start page held in fStart is shared by LicenseCheck,
' the navigation handlers, receipts and key handling, so it is created in Load before any of them
' runs. Alerts can arrive off the UI thread, so they are marshalled onto it with Invoke before
' they touch the tray balloon or the player.
Imports DevExpress.XtraTabbedMdi
Imports Infragistics.Win
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Infragistics.Win.UltraWinToolbars
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.ServiceModel.Description
Imports System.Windows.Forms.ComponentModel.Com2Interop

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only after Loaded is set and only for window message 134, and then only when
    ''' UserCapsLockOn has a value. It passes OnActivateApp True when WParam is nonzero.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If Loaded And m.Msg = 134 Then
            If UserCapsLockOn.HasValue Then
                OnActivateApp(m.WParam <> IntPtr.Zero, False)
            End If
        End If
        ' Runs for every message, including the one handled above, so default window processing
        ' always continues.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' In this file the backing field is assigned only at the end of the background subscription
    ''' thread, so a caller reading it early in the session may find it not yet set.
    ''' </summary>
    Public ReadOnly Property NotificationConnector() As NotificationConnectionManager
        Get
            Return _notificationServiceManager
        End Get
    End Property

    ''' <summary>
    ''' The setter stores the flag per workstation as the string from Boolean.ToString. Load reads
    ''' it back with Boolean.TryParse, so the two forms have to stay compatible.
    ''' </summary>
    Public Property DocImageViewerDetached() As Boolean
        Get
            Return _docImageViewerDetached
        End Get
        Set(ByVal value As Boolean)
            _docImageViewerDetached = value
            SetOptionByWorkstation("ImageViewerDetached", _docImageViewerDetached.ToString())
        End Set
    End Property

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fSplash.CloseWhenReady()
        UpdateStatusBar()

        ' The tab manager is detached during login and reattached only after a successful login,
        ' so a cancelled login never hosts tabs.
        TabbedMdiManager.MdiParent = Nothing

        ' If auto-login succeeds, the dialog below is skipped and the status bar is refreshed with
        ' the logged-in user's names.
        If (CurrentUser.TryAutoLogin(False)) Then
            bLoggedIn = LoggedIn
            UpdateStatusBar()
        End If

        If (Not bLoggedIn) Then
            Dim login = New frmLogin
            If login.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                ' Closed once Load has returned: Mono disposes a form closed inside Load and then
                ' fails to show it.
                BeginInvoke(New MethodInvoker(AddressOf Close))
                Exit Sub
            End If
            UpdateStatusBar()
        End If
        bLoggedIn = LoggedIn ' set this again as the form may have been closed if user was not logged in or pressed Cancel
        Me.Cursor = Cursors.WaitCursor
        TabbedMdiManager.MdiParent = Me

        ' Position, size and state tracking are switched on before Attach, so the attached window
        ' manager follows all three from the start.
        _windowManager.TrackPosition = True
        _windowManager.TrackSize = True
        _windowManager.TrackState = True
        _windowManager.Attach(Me)

        ' The start page must exist before LicenseCheck, which changes fStart.navWorkflow, and
        ' before the receipt and navigation handlers use fStart.
        fStart = New frmStartPage
        fStart.MdiParent = Me
        fStart.Show()

        ' New POA and ROA are disabled here on every load, whatever the license or rights.
        tbbNewPOA.Enabled = False
        tbbNewROA.Enabled = False

        LoadLabels()
        AfterLogin() 'moved this from startpage inside of form Shown() so that it only processes once per session

        RegisterWithDocuProServerNotification()
        ' The provider is built from two per-user alert options and the er_access right. Once it
        ' is attached to the notifier, its sound and toast events lead to PlayAlertSound and
        ' ShowMessage, which marshal onto the UI thread themselves.
        _alertProvider = New ePackageStatusAlert(GetOptionByUser(Utilities.Keys.Alerts.ToastForERecording, CurrentUser.UserID), GetOptionByUser(Utilities.Keys.Alerts.SoundForERecording, CurrentUser.UserID), CurrentUser.HasRights("er_access"))
        _alertProvider.AttachEvent(modMain.DocuProNotifier)
        AddHandler _alertProvider.PlayingSound, AddressOf PlayAlertSound
        AddHandler _alertProvider.RaisingToastMessage, AddressOf ShowMessage
        AddHandler modMain.DocuProNotifier.BroadcastNotification, AddressOf HandleDocuProBroadcastMessage



        ' Runs after the start page exists, because an unlicensed workflow also disables and
        ' unlists the start page's workflow pane.
        LicenseCheck()

        'get subdivision only mode and set Subdivision-only switch
        bSubdivisionOnlyMode = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)
        ' Only the exact value "yes" turns subdivision-only mode on. The flag is read once here,
        ' and the Manage City/Sub click later uses it to pick frmSubdivisions.
        If bSubdivisionOnlyMode = True Then
            tbbManageCitySub.Caption = "Subdivisions"
        End If


        ' A network-deployed copy shows only the deployment's Major.Minor, for example 4.2.
        ' Otherwise the full ProductVersion string is shown.
        If ApplicationDeployment.IsNetworkDeployed Then
            siMain.Caption = "Welcome to Document Pro " & ApplicationDeployment.CurrentDeployment.CurrentVersion.Major & "." & ApplicationDeployment.CurrentDeployment.CurrentVersion.Minor
        Else
            siMain.Caption = "Welcome to Document Pro " & Application.ProductVersion
        End If

        ' Writes the backing field directly, not through the setter, so nothing is written back. A
        ' missing or unparsable value leaves it False.
        Dim optionval = GetOptionByWorkstation("ImageViewerDetached")
        Boolean.TryParse(optionval, _docImageViewerDetached)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The tray icon is made visible first, because a balloon tip only shows on a visible icon. The
    ''' 50000 is the timeout in milliseconds.
    ''' </summary>
    Private Sub accessMyNotificationBalloon(ByVal message As String)
        MyNotification.Visible = True
        MyNotification.ShowBalloonTip(50000, "Document Pro Alert", message, ToolTipIcon.Info)
    End Sub

    ''' <summary>
    ''' Rewinds to zero after opening, so a repeated alert plays from the start.
    ''' </summary>
    Private Sub accessPlayer(ByVal fileLocation As String)
        _alertPlayer.Open(New Uri(fileLocation))
        _alertPlayer.Position = TimeSpan.FromMilliseconds(0)
        _alertPlayer.Play()
    End Sub


    ''' <summary>
    ''' Null or empty messages are dropped. Invoke is synchronous, so a background caller waits
    ''' until the balloon call has run on the UI thread.
    ''' </summary>
    Public Sub ShowMessage(ByVal message As String)
        If Not String.IsNullOrEmpty(message) Then
            If Me.InvokeRequired Then

                Me.Invoke(Sub()
                              accessMyNotificationBalloon(message)
                          End Sub)

            Else
                accessMyNotificationBalloon(message)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens unless the alert says it should play. Otherwise playback is marshalled onto
    ''' the UI thread the same way as the toast.
    ''' </summary>
    Public Sub PlayAlertSound(ByVal alert As Utilities.Contracts.AAlert)

        If alert.ShouldPlaySound() Then
            If Me.InvokeRequired Then
                Me.Invoke(Sub()
                              accessPlayer(alert.FileLocation)
                          End Sub)

            Else
                accessPlayer(alert.FileLocation)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The subscription runs on its own thread, so Load does not wait for the service. Inside the
    ''' thread the notifier entry is queued, the connection id is subscribed, and only then is the
    ''' manager created.
    ''' </summary>
    Public Sub RegisterWithDocuProServerNotification()
        Try
            Dim notificationThread = New Thread(New ThreadStart(Sub()
                                                                    Dim client = New DocProBroadcast.TyDocProBroadcastClient("NetTcpBinding_ITyDocProBroadcast")
                                                                    Dim obj As Object = NotificationConnection.CurrentConnection.ConnectionId
                                                                    modMain.DocuProNotifier.QueueEntry()
                                                                    client.Subscribe(obj)
                                                                    _notificationServiceManager = New NotificationConnectionManager
                                                                End Sub))
            ' As a background thread it cannot keep the process alive after the main window
            ' closes.
            notificationThread.IsBackground = True
            notificationThread.Start()

        Catch ex As Exception

            Dim warnForm As New frmWarnList
            warnForm.AddWarning("There was a problem accessing Notification, please contact Ixrolia Technologies support.", False, -1)
            warnForm.ShowDialog(Me)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the notification log modelessly, owned by the main form, so it stays above it without
    ''' blocking it.
    ''' </summary>
    Private Sub tbbServerSettings_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbServerSettings.ItemClick
        Dim notForm As frmNotificationLog
        notForm = New frmNotificationLog
        notForm.Show(Me)
    End Sub

#Region " License checking - "
    ''' <summary>
    ''' Each missing license code hides its toolbar and menu items with Never. Nothing in this file
    ''' makes them visible again, so the check is meant to run once, after the start page exists.
    ''' </summary>
    Sub LicenseCheck()
        If Not IsLicensedFor("DX") Then tbbExport.Visibility = BarItemVisibility.Never
        If Not IsLicensedFor("NX") Then tbbNDRINExport.Visibility = BarItemVisibility.Never
        If Not IsLicensedFor("XF") Then tbbManageFieldSets.Visibility = BarItemVisibility.Never
        If Not IsLicensedFor("RC") Then
            tbbViewReceipts.Visibility = BarItemVisibility.Never
            tbbNewReceipt.Visibility = BarItemVisibility.Never
        End If
        If Not IsLicensedFor("BS") Then tbbBatchScan.Visibility = BarItemVisibility.Never
        ' This item depends on an office option, not a license: it stays visible only when
        ' office_state is exactly "ND".
        If GetOption("office_state") <> "ND" Then tbbScheduleBx.Visibility = BarItemVisibility.Never
        If Not IsLicensedFor("WF") Then
            fStart.navWorkflow.Enabled = False
            fStart.navWorkflow.Listed = False
            tbbViewWorkflow.Visibility = BarItemVisibility.Never
            tbbManageWorkflow.Visibility = BarItemVisibility.Never
            tbbWorkflow.Visibility = BarItemVisibility.Never
            tbbWorkflowStats.Visibility = BarItemVisibility.Never
        End If
        If Not IsLicensedFor("DI") Then tbbImport.Visibility = BarItemVisibility.Never
        If Not IsLicensedFor("ML") Then
            tbbMarriageDesigner.Visibility = BarItemVisibility.Never
            tbbMarriageLicenses.Visibility = BarItemVisibility.Never
            tbbMarriageSubMenu.Visibility = BarItemVisibility.Never
            tbbMarriageApplications.Visibility = BarItemVisibility.Never
        End If
        If Not IsLicensedFor("AT") Then
            tbbTorrensCertificates.Visibility = BarItemVisibility.Never
            tbbTorrensDesigner.Visibility = BarItemVisibility.Never
            tbbTorrensOptions.Visibility = BarItemVisibility.Never
            tbbAutoTorrens.Visibility = BarItemVisibility.Never
        End If
        If Not IsLicensedFor("TL") Then
            tbbTitlesDesigner.Visibility = BarItemVisibility.Never
            TitleApplicationDesignerBarButton.Visibility = BarItemVisibility.Never
            TitleApplicationBarButton.Visibility = BarItemVisibility.Never
            ViewTitlesBarButton.Visibility = BarItemVisibility.Never
            ProcessTitleCancelFileBarButton.Visibility = BarItemVisibility.Never
            tbbTitlesSubMenu.Visibility = BarItemVisibility.Never
            tbbCanceledTitles.Visibility = BarItemVisibility.Never
            DealerReportBarButton.Visibility = BarItemVisibility.Never
        End If
        If Not IsLicensedFor("ER") Then tbbViewERecording.Visibility = BarItemVisibility.Never
    End Sub

#End Region

    ''' <summary>
    ''' The data source caption reads like "Database [Server]". The user caption falls back to
    ''' UserName when FullName is empty.
    ''' </summary>
    Public Sub UpdateStatusBar()

        siDataSource.Caption = SharedConnection.Database & " [" & SharedConnection.DataSource & "]"
        siUser.Caption = IIf(CurrentUser.FullName <> "", CurrentUser.FullName, CurrentUser.UserName)
        siDept.Caption = CurrentUser.CurrentDept

        Dim item As ToolStripButton
        ' The drawer caption takes the text of the first item whose Tag matches the start page's
        ' drawer id. If none matches, the previous caption stays.
        For Each item In cmCashDrawers.Items
            If item.Tag = fStart.iCashDrawerID Then
                siDrawer.Caption = item.Text
                Exit For
            End If
        Next item
    End Sub

#Region " Toolbar Events "


    ''' <summary>
    ''' Document, receipt and view-style keys are passed to the active child. ViewStartPage toggles
    ''' the start page, ManageTRS opens the import dialog, and unknown keys are ignored.
    ''' </summary>
    Public Sub HandleTBEvent(ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        'Loop through each possible tool key and add the necessary code to handle the event
        Select Case e.Tool.Key
            Case "ViewDocInfo"
                SendToolCode(e.Tool.Key)
            Case "ViewReceiptInfo"
                SendToolCode(e.Tool.Key)
            Case "ViewStartPage"
                If e.Tool.IsActiveTool Then
                    ' Toolbar.IsActiveTool doesn't always fire in time so we need to check our
                    '  form-level bool variable
                    If mStartPageVisible Then
                        ' The start page is hidden, not closed: it refuses a close the user
                        ' starts, and the menus and other windows use fStart all session.
                        fStart.Visible = False
                    Else
                        ' When the start page is not showing, a new instance replaces fStart
                        ' instead of reshowing the hidden one, so every later use of fStart refers
                        ' to the new form.
                        fStart = New frmStartPage
                        fStart.MdiParent = Me
                        fStart.Show()
                    End If
                End If
            Case "ManageTRS"
                Dim fTRS As New frmImportTRS
                fTRS.ShowDialog(Me)
            Case "ViewLarge"
                SendToolCode(e.Tool.Key)
            Case "ViewSmall"
                SendToolCode(e.Tool.Key)
            Case "ViewList"
                SendToolCode(e.Tool.Key)
            Case "ViewDetails"
                SendToolCode(e.Tool.Key)
        End Select
    End Sub

    ''' <summary>
    ''' F9 and F12 return at once without doing anything. Ctrl+F starts the start page search only
    ''' when the start page is the active MDI child.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F9
                Exit Sub
            Case Keys.F12
                Exit Sub

            Case Keys.F
                If e.Control And ActiveMdiChild Is fStart Then
                    fStart.SearchHotkeyPressed()
                End If

        End Select

    End Sub

    Public Sub RefreshStartPage()
        fStart.LoadDocs()
    End Sub

    ''' <summary>
    ''' The call is late-bound through Object, so any child form with a ToolCode(String) method
    ''' receives the code. Any exception, including a child that has no ToolCode, is swallowed, and
    ''' the click then does nothing.
    ''' </summary>
    Public Sub SendToolCode(ByVal sCode As String)

        Dim activeChildForm As Object = Me.ActiveMdiChild
        If activeChildForm IsNot Nothing Then
            If activeChildForm.IsDisposed = False Then
                Try
                    activeChildForm.ToolCode(sCode)
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only "DocSearch" is recognized. Because bChecked defaults to False, calling without it
    ''' unchecks the button.
    ''' </summary>
    Public Sub SetToolStatus(ByVal sToolName As String, Optional ByVal bChecked As Boolean = False)

        Select Case sToolName
            Case "DocSearch"
                tbbDocSearch.Checked = bChecked

        End Select

    End Sub

    ''' <summary>
    ''' Any name other than "DocSearch" reports False.
    ''' </summary>
    Public Function GetToolStatus(ByVal sToolName As String) As Boolean

        Dim bChecked As Boolean

        Select Case sToolName
            Case "DocSearch"
                bChecked = tbbDocSearch.Checked
                Return bChecked
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The layout is suspended and resumed around the changes. Only the Marriages and Torrens
    ''' sections change anything, each making its menu always visible whatever the mode.
    ''' </summary>
    Public Sub SetToolbarMode( _
 ByVal TBSec As ToolbarSection, _
 Optional ByVal TBMode As ToolbarMode = ToolbarMode.NotSpecified _
)
        Me.SuspendLayout()
        Select Case TBSec
            Case ToolbarSection.PeopleDocInfo
            Case ToolbarSection.PubDocInfo
            Case ToolbarSection.LegalDescLot
            Case ToolbarSection.CityAndSub
            Case ToolbarSection.BuildingInfo
            Case ToolbarSection.Marriages
                mnuMarriages.Visibility = BarItemVisibility.Always
                If TBMode = ToolbarMode.Edit Then
                ElseIf TBMode = ToolbarMode.IsNew Then
                ElseIf TBMode = ToolbarMode.Locked Then
                End If
            Case ToolbarSection.Torrens
                mnuTorrensCertificates.Visibility = BarItemVisibility.Always
                If TBMode = ToolbarMode.Edit Then
                ElseIf TBMode = ToolbarMode.IsNew Then
                ElseIf TBMode = ToolbarMode.Locked Then
                End If

        End Select
        Me.ResumeLayout()
    End Sub

    Public Sub ShowSearchNav(ByVal Visible As Boolean)

        UpdateNavBar()

    End Sub

    Public Sub UpdateNavBar()

    End Sub

    ''' <summary>
    ''' Whatever the code, the call ends by updating the nav bar and marking the start page's
    ''' selection as read.
    ''' </summary>
    Public Function DoSearchNav(ByVal sCode As String) As Integer

        Select Case sCode
            Case "NavFirst"
            Case "NavPrevious"
            Case "NavNext"
            Case "NavLast"
        End Select
        UpdateNavBar()
        fStart.MarkSelectedAsRead()
    End Function

    Private Sub tbbNewDoc_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNewDoc.ItemClick
        NewDoc()
    End Sub

    ''' <summary>
    ''' DoEvents lets pending paint messages run before the wait cursor is set. The default cursor
    ''' returns once the modal dialog closes.
    ''' </summary>
    Private Sub tbbOptions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbOptions.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim [of] As New frmOptions
        [of].ShowDialog(Me)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbbAbout_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbAbout.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents() ' cursor showing but form not appearing? try it here
        Dim af As New frmAbout
        af.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        af.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbbExit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbExit.ItemClick
        Me.Close()
    End Sub

    Private Sub tbbNewReceipt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNewReceipt.ItemClick
        ' Uses the start page's current cash drawer, with Date.MinValue as the date argument.
        NewReceipt(fStart.iCashDrawerID, Date.MinValue)
    End Sub


#End Region


    Private Sub tbbManageInstruments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageInstruments.ItemClick
        Dim fInstruments As New frmInstruments
        fInstruments.ShowDialog()
    End Sub


    Private Sub tbbManageDepts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageDepts.ItemClick
        Dim fDepts As New frmDepartments
        fDepts.ShowDialog(Me)
    End Sub

    Private Sub tbbManageFeeStructures_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageFeeStructures.ItemClick
        Dim fStructure As New frmFeeStructures
        fStructure.ShowDialog(Me)
    End Sub

    Private Sub tbbUserManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUserManager.ItemClick
        Dim fLogins As New frmSecurity
        fLogins.ShowDialog()
        ' After the security dialog closes, AfterLogin runs again, repeating the post-login step
        ' Load performs.
        AfterLogin()

    End Sub

    ''' <summary>
    ''' Bound to the Torrens print button, but it just sends "Print" to whichever child is active.
    ''' </summary>
    Private Sub tbbPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintTorrens.ItemClick
        SendToolCode("Print")
    End Sub

    Private Sub tbbOnlineSupport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbOnlineSupport.ItemClick
        ' Opens the support page with the shell's default handler for the address.
        System.Diagnostics.Process.Start("http://helpdesk.example")
    End Sub

    Private Sub tbbContents_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbContents.ItemClick
        ShowHelp()
    End Sub

    Private Sub tbbDocSearch_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDocSearch.CheckedChanged
    End Sub


    Private Sub tbbSaveView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSaveView.ItemClick
        SendToolCode("SaveGridView")
    End Sub

    Private Sub tbbViewWelcome_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewWelcome.ItemClick
        ' Selects the pane before activating, so the start page comes forward already showing it.
        fStart.navBar.SelectedPane = fStart.navWelcome
        fStart.Activate()

    End Sub

    Private Sub tbbViewReceipts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewReceipts.ItemClick
        fStart.navBar.SelectedPane = fStart.navReceipts
        fStart.Activate()
    End Sub


    Private Sub tbbViewDocuments_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDocuments.ItemClick
        fStart.navBar.SelectedPane = fStart.navDocuments
        fStart.Activate()

    End Sub

    Private Sub tbbRestoreGridView_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbRestoreGridView.ItemClick
        SendToolCode("RestoreGridView")
    End Sub

    ''' <summary>
    ''' The caption is assigned only when it changes, so repeated identical statuses cause no
    ''' update.
    ''' </summary>
    Public Sub SetStatus(ByVal Status As String)
        If siMain.Caption <> Status Then
            siMain.Caption = Status
        End If
    End Sub

#Region " Menus "


    Private Sub tbbManageAccounts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageAccounts.ItemClick
        Dim fAccounts As New frmAccounts
        fAccounts.ShowDialog(Me)
    End Sub


#End Region

    Private Sub tbbDatabaseServer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDatabaseServer.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim fdb As New frmDatabaseInfo
        fdb.ShowDialog(Me)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The list is cleared and refilled in the order mLabels enumerates, so each list entry's text
    ''' is a label name that can be looked up in mLabels.
    ''' </summary>
    Public Sub LoadLabels()
        Dim na As NameValuePair
        blLabels.Strings.Clear()
        mLabels = GetLabelList()
        For Each na In mLabels
            blLabels.Strings.Add(na.Name)
        Next

    End Sub

    Private Sub tbbLabelDesigner_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbLabelDesigner.ItemClick
        Dim f As New frmLabelDefinition
        f.ShowDialog(Me)
        ' Reloads after the designer closes, so added or renamed labels appear in the menu list.
        LoadLabels()

    End Sub

    ''' <summary>
    ''' Prints only when the active child is a document form with a saved id above zero. The clicked
    ''' entry's text is used as the key into mLabels, so this depends on GetLabelList keying each
    ''' pair by its name.
    ''' </summary>
    Private Sub blLabels_ListItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles blLabels.ListItemClick
        ' for the label combo in the menu bar
        Dim ld As LabelDefinition = New LabelDefinition
        Dim a As NameValuePair
        Dim sLabel As String
        If TypeOf (ActiveMdiChild) Is frmDocument Then
            Dim frm As frmDocument = ActiveMdiChild
            Dim DocID As Integer = frm.lDocID
            If DocID > 0 Then
                sLabel = blLabels.Strings(e.Index)
                a = mLabels(sLabel)
                ld.Open(a.Value)
                ld.PrintDocLabels(DocID, False, False, Nothing)
            End If
        End If
    End Sub

    Public ReadOnly Property Labels() As Collection
        Get
            Return mLabels
        End Get
    End Property

    Private Sub tbbReturnDocs_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReturnDocs.ItemClick
        Application.DoEvents()
        ' Modeless, with the main form as owner, so it stays in front while the rest of the
        ' application can still be used.
        Dim fr As New frmReturnDocuments
        fr.Owner = Me
        fr.Show()
    End Sub

    Private Sub tbbManageCitySub_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageCitySub.ItemClick
        Dim fCitySub As Form


        ' subdivision-only mode added

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Uses the flag read at Load, so a change to lgl_subdiv_only takes effect here only after
        ' a restart.
        If bSubdivisionOnlyMode = True Then
            fCitySub = New frmSubdivisions
            fCitySub.ShowDialog(Me)
        Else
            fCitySub = New frmCitySub
            fCitySub.ShowDialog(Me)
        End If

        Me.Cursor = Cursors.Default
        ' Lets pending messages run after the dialog closes and the cursor resets.
        Application.DoEvents()

    End Sub

    Private Sub tbbReportInstrumentList_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportInstrumentList.ItemClick
        Application.DoEvents()
        Dim fInstrumentList As New frmInstrumentList
        fInstrumentList.Show(Me)

    End Sub

    Private Sub tbbReportCitySubList_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportCitySubList.ItemClick

        ' subdivision-only mode added
        If GetOption("lgl_subdiv_only") = "yes" Then
            OpenSubdivisionList()
        Else
            Me.OpenCitySubList()
        End If

    End Sub


    Private Sub tbbReportDocument_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportDocument.ItemClick
        Application.DoEvents()
        Dim fdr As New frmDocumentReport
        fdr.Show(Me)
    End Sub

    Private Sub tbbReportCustomerList_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportCustomerList.ItemClick
        Application.DoEvents()
        Dim fc As New frmCustomerStatus
        fc.Show(Me)
    End Sub


    ''' <summary>
    ''' A new report is built first but replaced by an existing MDI child of the same type if one is
    ''' open; with several open, the last one found wins. Either way it is then shown and brought to
    ''' the front.
    ''' </summary>
    Private Sub tbbReportFeeAndReception_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportFeeAndReception.ItemClick
        Application.DoEvents()
        Dim frm As frmFeeAndReceptionReport_II = New frmFeeAndReceptionReport_II
        Dim f As Form
        For Each f In modMain.MainForm.MdiChildren
            If TypeOf (f) Is frmFeeAndReceptionReport_II Then
                frm = f
            End If
        Next
        frm.Show(Me)
        frm.Activate()


    End Sub




End Class
