' Handles the main window's menu and toolbar clicks, mostly by building a form and showing it as
' an MDI child, an owned window or a modal dialog. Several handlers set a wait cursor around that
' construction and reset it afterwards. Other handlers work on the start page held in fStart: they
' switch its navigation pane or reload the data behind the selected pane. Some forward a command
' string to SendToolCode instead. The tabbed MDI strip is also managed here: tab icons, header
' buttons, and a right-click menu whose close commands act on the page remembered in _menuTabPage.
' One government lot lookup window is kept in _govLotsForm and fed by TRSUpdated, and a child
' form's top toolbar is merged into tbMain.
Option Explicit On

Imports DocuPro.ReportDesigner
Imports DocuPro.Modules
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraTabbedMdi

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DoEvents lets pending paint messages run first. Show does not block, so the cursor goes back
    ''' to default as soon as the batch window is built. The wait cursor covers only construction,
    ''' not the window's lifetime.
    ''' </summary>
    Private Sub tbbBatchScan_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbBatchScan.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fBatch As New frmBatchScan
        fBatch.MdiParent = Me
        fBatch.Show()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbbNewPOA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNewPOA.ItemClick
        ' The drawer id comes from the start page, so which cash drawer the new entry uses depends
        ' on fStart's current state.
        NewPOA(fStart.iCashDrawerID)
    End Sub

    Private Sub tbbNewROA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNewROA.ItemClick
        NewRefund(fStart.iCashDrawerID)
    End Sub

    Private Sub tbbManageCashDrawers_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageCashDrawers.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fDrawer As New frmCashDrawers
        ' ShowDialog blocks until the dialog closes, so the main form keeps the wait cursor for
        ' the dialog's whole lifetime.
        fDrawer.ShowDialog(Me)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbbRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbRefresh.ItemClick
        ' The refresh target depends on the active child. On the start page, the data behind the
        ' selected navigation pane is reloaded, chosen by the pane's Tag. For any other child, the
        ' "F5" code is passed to SendToolCode. A Tag that matches none of the branches does
        ' nothing.
        If ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.Name = "frmStartPage" Then
            ' Stays 0 when no workflow node is selected, so LoadWorkflow is then called with 0.
            Dim lDocID As Integer
            If fStart.navBar.SelectedPane.Tag = "documents" Then
                fStart.LoadDocs()
            ElseIf fStart.navBar.SelectedPane.Tag = "receipts" Then
                fStart.RefreshReceipts()
            ElseIf fStart.navBar.SelectedPane.Tag = "welcome" Then
                fStart.LoadNews()
            ElseIf fStart.navBar.SelectedPane.Tag = "workflow" Then
                If fStart.tvwWorkflowTasks.SelectedNode IsNot Nothing Then
                    ' Val reads the leading number of the node's Tag. A Tag of "42" gives 42, and
                    ' a non-numeric Tag gives 0.
                    lDocID = CInt(Val(fStart.tvwWorkflowTasks.SelectedNode.Tag))
                End If
                fStart.LoadWorkflow(lDocID)
            ElseIf fStart.navBar.SelectedPane.Tag = "marriagelicenses" Then
                fStart.RefreshMarriageLicenses()
            ElseIf fStart.navBar.SelectedPane.Tag = "autotorrens" Then
                fStart.RefreshTorrensGrid()
            ElseIf fStart.navBar.SelectedPane.Tag = "erecording" Then
                fStart.LoadERecordingQueue_Start()
            ElseIf fStart.navBar.SelectedPane.Tag = "titles" Then
                fStart.LoadTitles()
            ElseIf fStart.navBar.SelectedPane.Tag = "birthdeath" Then
                fStart.LoadBirthAndDeath()
            End If
        Else
            SendToolCode("F5")
        End If
    End Sub

    ''' <summary>
    ''' Builds the window caption from two options, and each part is used only when its option is
    ''' exactly "yes". With user U and department D the result is "U [D] - Document Pro". With only
    ''' the department it is "[D] - Document Pro", and with neither it is just "Document Pro".
    ''' </summary>
    Public Function GetTitleBarText() As String
        Dim szUser As String = ""
        Dim szDept As String = ""
        Dim szUserDept As String = ""
        Dim szTitle As String = ""

        If GetOption("show_user_title") = "yes" Then szUser = CurrentUser.UserName
        If GetOption("show_dept_title") = "yes" Then szDept = CurrentUser.CurrentDept

        If szUser <> "" And szDept <> "" Then
            szUserDept = szUser & " [" & szDept & "]"
        Else
            If szUser <> "" Then
                szUserDept = szUser
            Else
                If szDept <> "" Then
                    szUserDept = "[" & szDept & "]"
                End If
            End If
        End If

        szTitle = "Document Pro"
        ' The product name always stays last, so the user and department text leads when present.
        If szUserDept <> "" Then szTitle = szUserDept & " - " & szTitle

        Return szTitle
    End Function

    ''' <summary>
    ''' The report is prepared and run to completion before its Document is handed to the preview's
    ''' viewer, so the MDI preview opens on generated pages. The cursor resets only after Show
    ''' returns.
    ''' </summary>
    Private Sub OpenCitySubList()
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fPView As New frmPreview
        Dim rptDoc As New rptTableCitySub

        rptDoc.PrepareReport()
        rptDoc.Run()

        fPView.arView.Document = rptDoc.Document
        fPView.Text = "City/Subdivision List Preview"
        fPView.MdiParent = Me
        fPView.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same prepare, run, then assign order as OpenCitySubList, but with the
    ''' subdivision-only report and caption.
    ''' </summary>
    Private Sub OpenSubdivisionList()
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fPView As New frmPreview
        Dim rptDoc As New rptTableSubdivision

        rptDoc.PrepareReport()
        rptDoc.Run()

        fPView.arView.Document = rptDoc.Document
        fPView.Text = "Subdivision List Preview"
        fPView.MdiParent = Me
        fPView.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs whenever the Reports menu asks for its items, so both captions reflect the options as
    ''' they are each time the menu opens.
    ''' </summary>
    Private Sub BarSubItem2_GetItemData(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReports.GetItemData
        ' Adding "" turns a Nothing option into an empty string, so Val gives 0 rather than
        ' failing. The looked-up name is stored in sPayOrderInst as well as used for the caption.
        sPayOrderInst = GetPayOrderInstrumentName(CInt(Val(GetOption("pay_order_inst") + "")))
        ' A blank instrument name falls back to the generic caption. Otherwise the trimmed name is
        ' followed by " Report...".
        If sPayOrderInst = "" Then
            tbbPayOrders.Caption = "Pay Order Report..."
        Else
            tbbPayOrders.Caption = Trim(sPayOrderInst) + " Report..."
        End If

        ' Only the exact value "yes" switches the caption to the subdivision-only wording.
        If GetOption("lgl_subdiv_only") = "yes" Then
            tbbReportCitySubList.Caption = "Subdivision Listing"
        Else
            tbbReportCitySubList.Caption = "City/Subdivision Listing"
        End If
    End Sub

    Private Sub tbbCustomerBalances_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCustomerBalances.ItemClick
        Application.DoEvents()

        Dim fBalance As New frmCustomerBalancesReport
        ' Owner is set instead of MdiParent, so the balances report floats as a top-level window
        ' above the main form rather than docking as a tab.
        fBalance.Owner = Me
        fBalance.Show()
    End Sub


    Private Sub tbbLienSearch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbLienSearch.ItemClick
        Application.DoEvents()

        Dim fLienSearch As New frmLienSearch
        fLienSearch.Show(Me)
    End Sub


    Private Sub tbbPrintDocLabels_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintDocLabels.ItemClick
        Dim f As New frmPrintLabels
        ' The label list is checked before the dialog opens. With no labels, an error box is shown
        ' and the already-built dialog is never displayed.
        If GetLabelList().Count = 0 Then
            MessageBox.Show("No labels found in the Document Pro resource folder", "No Labels Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            f.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Keeps a single direct-indexing window. An open child with the caption "Direct Indexing" is
    ''' brought forward instead of creating another. The cast assumes that child is a frmDocument.
    ''' </summary>
    Private Sub tbbBackIndex_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbBackIndex.ItemClick
        Dim fDoc As frmDocument
        For Each fChild As Form In Me.MdiChildren
            If fChild.Text = "Direct Indexing" Then
                fDoc = CType(fChild, frmDocument)
                fDoc.BringToFront()
                Exit Sub
            End If
        Next

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        fDoc = New frmDocument
        ' BackIndexMode is set before NewDoc runs, so the new document starts in that mode before
        ' it becomes an MDI child.
        fDoc.BackIndexMode = True
        fDoc.NewDoc()
        fDoc.MdiParent = Me
        fDoc.Show()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub tbbManageWorkflow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageWorkflow.ItemClick
        ' The cursor is changed before DoEvents here, so the wait cursor is painted before the
        ' dialog is built. It is restored only after the modal dialog closes.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim fWF As New frmWorkflow
        fWF.ShowDialog(Me)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub tbbWorkstationOptions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbWorkstationOptions.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim fWO As New frmWorkstationSettings
        fWO.ShowDialog(Me)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub tbbChangePassword_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbChangePassword.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim fCP As New frmChangePassword
        fCP.ShowDialog(Me)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub tbbPT55_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPT55.ItemClick
        Application.DoEvents()

        Dim fRO As New frmPT55ReportOptions
        fRO.Show(Me)
    End Sub

    Private Sub tbbImport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbImport.ItemClick
        Application.DoEvents()

        Dim fImport As New frmImport
        fImport.ShowDialog(Me)
    End Sub

    Private Sub tbbWorkflow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbWorkflow.ItemClick
        Application.DoEvents()

        Dim fRO As New frmWorkFlowReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbPartyLookup_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPartyLookup.ItemClick
        ' Opens modally with no cursor change.
        Dim PartyLookEdit As New frmPartyLookupEdit
        PartyLookEdit.ShowDialog(Me)
    End Sub

    Private Sub tbbScheduleBx_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbScheduleBx.ItemClick
        Application.DoEvents()

        Dim fRO As New frmBxReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbManageCustomers_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageCustomers.ItemClick
        Application.DoEvents()

        Dim fCustomers As New frmCustomers
        fCustomers.ShowDialog(Me)
    End Sub

    Private Sub tbbWorkflowStats_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbWorkflowStats.ItemClick
        Application.DoEvents()

        Dim fRO As New frmWorkFlowReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbTurnAround_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbTurnAround.ItemClick
        Application.DoEvents()

        Dim fRO As New frmTurnAroundTimeReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbAuditLog_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbAuditLog.ItemClick
        Application.DoEvents()

        Dim fRO As New frmReceiptAuditReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbPayOrders_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPayOrders.ItemClick
        Application.DoEvents()

        Dim fPORO As New frmPayOrderReport
        fPORO.Show(Me)
    End Sub

    Private Sub tbbTorrensCertificates_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbTorrensOptions.ItemClick
        Dim fTorrensManage As New frmTorrensManagement
        fTorrensManage.ShowDialog(Me)
    End Sub

    Private Sub tbbTorrensConsiderationTypes_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbConsiderationTypes.ItemClick
        ' The consideration types are the only validation type this editor is opened for here.
        Dim lvType As AutoTorrensModule.Domain.TypeDefinition.ValidationType
        Dim sLookup As String
        Dim lookupF As frmTorrensLookupEditor

        lvType = AutoTorrensModule.Domain.TypeDefinition.ValidationType.ConsiderationTypes
        sLookup = String.Empty

        lookupF = New frmTorrensLookupEditor
        With lookupF
            ' The lookup values are loaded before ShowDialog, so the editor opens already
            ' populated.
            .LoadLookupValue(lvType)
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub tbbViewWorkflow_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewWorkflow.ItemClick
        ' Selects the workflow pane, then activates the start page so it becomes the visible tab.
        ' A later refresh then follows the "workflow" branch through this pane's Tag.
        fStart.navBar.SelectedPane = fStart.navWorkflow
        fStart.Activate()
    End Sub

    Private Sub tbbMarriageLicenses_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbMarriageLicenses.ItemClick
        fStart.navBar.SelectedPane = fStart.navMarriageLicenses
        fStart.Activate()
    End Sub

    Private Sub tbbAutoTorrens_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbAutoTorrens.ItemClick
        fStart.navBar.SelectedPane = fStart.navAutoTorrens
        fStart.Activate()
    End Sub

    Private Sub tbbManagePaymentTypes_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManagePaymentTypes.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fPayTypes As New frmPaymentTypes
        fPayTypes.ShowDialog(Me)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tbbViewMarriageDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewMarriageDetails.ItemClick
        ' Forwards the command to SendToolCode rather than opening a form here.
        SendToolCode("ViewMarriageInfo")
    End Sub

    Private Sub tbbViewTorrensDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewTorrensDetails.ItemClick
        SendToolCode("ViewTorrensInfo")
    End Sub

    Private Sub tbbTimeCheck_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbTimeCheck.ItemClick
        Application.DoEvents()

        Dim fRO As New frmTimeCheckReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbUserWorkflowStats_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUserWorkflowStats.ItemClick
        Application.DoEvents()

        Dim fRO As New frmWorkFlowReport
        ' The flag is set before Show, so the report form has it from the start. Otherwise this
        ' opens the same report form as the other workflow items.
        fRO.bCurrentUser = True
        fRO.Show(Me)
    End Sub

    Private Sub tbbSalesReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSalesReport.ItemClick
        Application.DoEvents()

        Dim fSales As New frmSalesReport
        fSales.Show(Me)
    End Sub

    Private Sub tbbPartyLookupReport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPartyLookupReport.ItemClick
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim fPView As New frmPreview
        Dim rptDoc As New rptPartyLookupList

        rptDoc.PrepareReport()
        rptDoc.Run()

        fPView.arView.Document = rptDoc.Document
        fPView.Text = "Party Lookup Preview"
        fPView.MdiParent = Me
        fPView.Show()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnManageLicensing_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMarriageOptions.ItemClick
        Dim fMarriageManage As New frmMarriageManagement
        fMarriageManage.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' One handler serves several lookup buttons. It compares the clicked item's Name with each
    ''' button's Name to pick the validation type and the dialog caption.
    ''' </summary>
    Private Sub btnMarriage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRaces.ItemClick, btnEndReasons.ItemClick, btnProofType.ItemClick, btnStates.ItemClick
        Dim item As DevExpress.XtraBars.BarItem = e.Item
        Dim lvType As MarriageLicenseModule.Domain.TypeDefinition.ValidationType
        Dim sLookup As String
        Dim lookupF As frmMarriageEditLookup

        ' Starts empty, so any item without a matching case opens the editor with an empty
        ' caption.
        sLookup = String.Empty

        Select Case item.Name
            Case btnRaces.Name
                lvType = MarriageLicenseModule.Domain.TypeDefinition.ValidationType.Race
                sLookup = "Race Validation Items"
            Case btnEndReasons.Name
                lvType = MarriageLicenseModule.Domain.TypeDefinition.ValidationType.EndReason
                sLookup = "End Reason Validation Items"
            Case btnProofType.Name
                lvType = MarriageLicenseModule.Domain.TypeDefinition.ValidationType.Proof
                sLookup = "Proof Validation Items"
        End Select

        lookupF = New frmMarriageEditLookup
        With lookupF
            ' The type is loaded before the caption is set and the dialog is shown, so the editor
            ' is filled when it appears.
            .LoadLookupValue(lvType)
            .Text = sLookup
            .ShowDialog(Me)
        End With
    End Sub

    Public Sub ShowHelp()
        ' Make a dummy form to act as a parent.
        Dim frm As New Form
        ' CreateControl forces the parent form's window handle to exist before Help.ShowHelp uses
        ' it. The help file is looked up under Application.StartupPath, beside the executable.
        frm.CreateControl()

        ' Associate the help file with the parent form.
        Help.ShowHelp(frm, Path.Combine(Application.StartupPath, "docupro.chm"))
    End Sub
    Private Sub tbbHelp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbHelp.ItemClick
        ShowHelp()
    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    ''' <summary>
    ''' Keeps one government lot window. A new one is built when none exists or when the old one has
    ''' been disposed, for example after the user closed it.
    ''' </summary>
    Private Sub tbbGovernmentLotDisplay_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbGovernmentLotDisplay.ItemClick
        Dim fDoc As frmDocument
        If _govLotsForm Is Nothing Then
            _govLotsForm = New frmGovernmentLotLookup
        Else
            If _govLotsForm.IsDisposed Then _govLotsForm = New frmGovernmentLotLookup
        End If

        _govLotsForm.Show(Me)

        ' The window is shown before the active document's SendUpdatedTRS is called. TRSUpdated
        ' does nothing while _govLotsForm is Nothing or disposed.
        If TypeOf ActiveMdiChild Is frmDocument Then
            fDoc = CType(ActiveMdiChild, frmDocument)
            fDoc.SendUpdatedTRS()
        End If
    End Sub

    ''' <summary>
    ''' Pushes township, range and section into the lookup window's template and caption. With "12",
    ''' "3" and "4" the caption reads "Township: 12, Range: 3, Section: 4". The call is ignored when
    ''' no live window exists.
    ''' </summary>
    Public Sub TRSUpdated(ByVal township As String, ByVal range As String, ByVal section As String)
        If _govLotsForm Is Nothing = False Then
            If _govLotsForm.IsDisposed = False Then
                _govLotsForm.GovLotLookup.ShowTemplate(township, range, section)
                _govLotsForm.lblCaption.Text = "Township: " & township & ", Range: " & range & ", Section: " & section
            End If
        End If
    End Sub


    Private Sub tbbEmailSettings_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEmailSettings.ItemClick
        Dim fMail As New frmMailSettings
        fMail.ShowDialog(Me)
    End Sub

    Private Sub tbbMarriageDesigner_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbMarriageDesigner.ItemClick
        Dim fDesigner As New frmLayoutDesigner
        fDesigner.DesignerMode = frmLayoutDesigner.DesignerModeEnum.MarriageLicenseMode
        fDesigner.Show(Me)
    End Sub

    Private Sub tbbMortgageRegistration_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbMortgageRegistration.ItemClick
        Application.DoEvents()

        Dim fRO As New frmMortgageRegistrationReport
        fRO.Show(Me)
    End Sub

    Private Sub tbbCertificateDesigner_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCertificateDesigner.ItemClick
        Application.DoEvents()

        Dim fDesigner As New frmLayoutDesigner
        fDesigner.DesignerMode = frmLayoutDesigner.DesignerModeEnum.Certificate
        ' Unlike the marriage designer, this designer opens modally with no owner argument.
        fDesigner.ShowDialog()
    End Sub

    Private Sub tbbRestoreDocs_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbRestoreDocs.ItemClick
        Dim fRestore As New frmRestoreDeletedDocs
        fRestore.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Set on a right-click over a tab in TabbedMdiManager_MouseUp. The two context-menu close
    ''' commands read it, and while it is Nothing they fall back to the selected page.
    ''' </summary>
    Private _menuTabPage As XtraMdiTabPage

    Private Sub TabbedMdiManager_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabbedMdiManager.MouseUp
        If e.Button = MouseButtons.Right Then
            ' The hit test gives the page under the cursor, or Nothing when the click is not on a
            ' tab, in which case no menu is shown.
            Dim currentPage As XtraMdiTabPage = CType(TabbedMdiManager.CalcHitInfo(e.Location).Page, XtraMdiTabPage)
            If currentPage IsNot Nothing Then
                ' The start page must stay open, so its Close entry is disabled.
                If currentPage.MdiChild.Name = "frmStartPage" Then
                    tsbMDIClose.Enabled = False
                Else
                    tsbMDIClose.Enabled = True
                End If

                _menuTabPage = currentPage
                ' Control.MousePosition is in screen coordinates and is converted to client
                ' coordinates before the menu is shown.
                Me.cmMDITabs.Show(Me, Me.PointToClient(Control.MousePosition))
            End If
        End If
    End Sub

    Private Sub TabbedMdiManager_PageAdded(sender As Object, e As MdiTabPageEventArgs) Handles TabbedMdiManager.PageAdded
        'Use the icon from the form, drawn at 16x16
        Dim maxIcon As New System.Drawing.Bitmap(20, 20, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Using gr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(maxIcon)
            gr.DrawImage(e.Page.MdiChild.Icon.ToBitmap(), 2, 2, 16, 16)
        End Using

        e.Page.Image = maxIcon
    End Sub

    Private Sub TabbedMdiManager_SelectedPageChanged(sender As Object, e As System.EventArgs) Handles TabbedMdiManager.SelectedPageChanged
        ' No page may be selected, for example while the last tab is being removed, so nothing
        ' else is touched then.
        If TabbedMdiManager.SelectedPage Is Nothing Then Exit Sub

        ' The start page gets no Close header button, matching the disabled context-menu entry.
        If TabbedMdiManager.SelectedPage.MdiChild.Name = "frmStartPage" Then
            TabbedMdiManager.HeaderButtons = DevExpress.XtraTab.TabButtons.Prev Or DevExpress.XtraTab.TabButtons.Next
        Else
            TabbedMdiManager.HeaderButtons = DevExpress.XtraTab.TabButtons.Prev Or DevExpress.XtraTab.TabButtons.Next Or DevExpress.XtraTab.TabButtons.Close
        End If

        ' siNDRIN is shown only for a selected frmDocument whose ExportedToNDRIN is True. Every
        ' other page hides it.
        If TabbedMdiManager.SelectedPage.MdiChild.Name = "frmDocument" Then
            Dim fDoc As frmDocument = CType(TabbedMdiManager.SelectedPage.MdiChild, frmDocument)
            If fDoc.ExportedToNDRIN = True Then
                siNDRIN.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                siNDRIN.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
        Else
            siNDRIN.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    Private Sub tsbMDIClose_Click(sender As Object, e As System.EventArgs) Handles tsbMDIClose.Click
        ' If returns _menuTabPage when set, otherwise the currently selected page.
        Dim page As XtraMdiTabPage = If(_menuTabPage, TabbedMdiManager.SelectedPage)
        page.MdiChild.Close()
    End Sub

    Private Sub tsbMDICloseAllButThis_Click(sender As Object, e As System.EventArgs) Handles tsbMDICloseAllButThis.Click
        ' Forms are gathered first and closed afterwards, because closing a form inside the loop
        ' would change the Pages collection being enumerated. The start page and the chosen page
        ' are skipped.
        Dim l As New List(Of Form)
        Dim currentPageForm As Form = If(_menuTabPage, TabbedMdiManager.SelectedPage).MdiChild
        For Each p As XtraMdiTabPage In TabbedMdiManager.Pages
            If p.MdiChild.Name <> "frmStartPage" And p.MdiChild IsNot currentPageForm Then
                l.Add(p.MdiChild)
            End If
        Next

        For Each f As Form In l
            f.Close()
        Next

        ' Activating the kept form makes its tab the selected page once the others are closed.
        currentPageForm.Activate()
    End Sub


#Region "Report Designer"
    ''' <summary>
    ''' Builds a Torrens report definition whose data source is every Torrens record, converted for
    ''' the designer. The definition is loaded before the designer is shown as a separate window.
    ''' </summary>
    Private Sub tbbTorrensDesigner_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbTorrensDesigner.ItemClick
        Dim repF As frmReportDesigner
        Dim repD As ReportDesigner.ReportDefinition

        repF = New frmReportDesigner()
        repD = New ReportDesigner.ReportDefinition()
        repD.ReportType = ReportTypeEnum.Torrens
        repD.DataSource = DocuPro.ReportDesigner.TorrensReport.Convert(AutoTorrensModule.Repository.Torrens.GetAll)

        repF.LoadDefinition(repD)
        repF.Show()
    End Sub
#End Region

    Public Sub RemergeTools()
        bmTools_Merge(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' When a child form's bar manager merges, the first top-docked child bar is merged into
    ''' tbMain. The child bar is then hidden so its commands appear only on the main toolbar. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub bmTools_Merge(ByVal sender As Object, ByVal e As DevExpress.XtraBars.BarManagerMergeEventArgs) Handles bmTools.Merge
        Try
            Dim bMerge As Bar = (From b As Bar In e.ChildManager.Bars
                                 Where b.DockStyle = BarDockStyle.Top
                                 Take 1).FirstOrDefault
            If bMerge Is Nothing = False Then
                tbMain.Merge(bMerge)
                bMerge.Visible = False
            End If
        Catch
        End Try
    End Sub

    Private Sub bmTools_UnMerge(ByVal sender As Object, ByVal e As DevExpress.XtraBars.BarManagerMergeEventArgs) Handles bmTools.UnMerge
        Try
            ' Unmerges only when the child manager has bars. Exceptions are swallowed, as in the
            ' merge handler.
            If e.ChildManager.Bars.Count > 0 Then tbMain.UnMerge()
        Catch
        End Try
    End Sub

    Private Sub tbbMarriageApplications_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbMarriageApplications.ItemClick
        Dim f As New frmMarriageReportCriteria

        ' Opens modally without passing the main form as owner.
        f.ShowDialog()
    End Sub

    Private Sub tbbManageFileNumberGroups_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageFileNumberGroups.ItemClick
        Application.DoEvents()

        Dim f As New frmFileNumberGroups
        f.ShowDialog(Me)
    End Sub

    Private Sub tbbLabelSettings_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbLabelSettings.ItemClick
        Application.DoEvents()
        Dim f As New frmLabelContracts
        f.ShowDialog(Me)
    End Sub

    Private Sub tbbDocumentSearch_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDocumentSearch.ItemClick
        Application.DoEvents()

        ' Each click creates a new search window as an MDI child. Earlier search windows are not
        ' looked up or reused.
        Dim fs As New frmDocSearch
        fs.MdiParent = Me
        fs.Show()
    End Sub
End Class
