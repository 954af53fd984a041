' Drives the title form's lock and unlock, cancel, validation, save and print steps, all working
' on the shared _title, _previousTitle, _action and _isDirty fields. A save pushes the control
' values into _title, checks them in IsValid, locks the form and writes through _repo. It then
' closes out the previous title for a transfer, in lieu or duplicate action, runs printing and
' reloads the controls from _title. The title's ObjectState chooses each branch: Original gets a
' receipt and full printing, Untouched gets documents without a receipt, and Modified can be
' rolled back by Cancel.
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports CSA.Titles.Data
Imports CSA.Titles.Validation

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "Print Title"

    Private Sub PrintTool_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintTool.ItemClick, PrintTitleBarButton.ItemClick
        ' Cancelled titles stop here. Otherwise the printer comes from the workstation's title
        ' printer option and the copy count is never below one.
        If _title.Cancelled Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Print Title", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            PrintTitle(GetPrinterName(Options.Keys.TitlePrinter), GetTitlePrintCopies())
        End If
    End Sub

#End Region

#Region "State Management"

    Private Sub UnlockTool_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnlockTool.ItemClick
        ' Unlocking needs the "tl_edit" right; without it the user only gets the rights message.
        If CurrentUser.HasRights("tl_edit") Then UnlockForm() Else InsRightsMessage()
    End Sub

    ''' <summary>
    ''' Enables editing through LockStateManager, then narrows it again with EditStateManager for
    ''' Modified and Untouched titles. An Original title keeps every control enabled.
    ''' </summary>
    Private Sub UnlockForm()
        Me.SuspendLayout()

        LockStateManager.SetState(FormControlStates.Normal)
        VinEnable(FormControlStates.Normal)
        IssuedByTextBox.ReadOnly = True ' This control must always remain read only.
        IssuedByTextBox.Enabled = False
        UnlockTool.Enabled = False
        SaveTool.Enabled = True
        CancelTool.Enabled = True
        MainPanel.Enabled = True
        TabControl1.Enabled = True

        LienRepeater.Enabled = True
        LienRepeater.ItemTemplate.Enabled = True
        ViewLienDocumentLinkLabel.Enabled = True
        ' The lien repeater is only forced to redraw when its tab is showing.
        If TabControl1.SelectedTab Is TabPage2 Then
            ForceLienRepeaterRedraw()
        End If
        LienRepeater.Refresh()
        LienRepeater.ItemTemplate.Refresh()
        ' The form counts as dirty as soon as it is unlocked, before any field changes, so
        ' SetFormTitle shows the editing state.
        _isDirty = True
        SetFormTitle()

        If _title.ObjectState = DomainObjectStates.Modified Then
            EditStateManager.SetState(FormControlStates.Disabled)
        ElseIf _title.ObjectState = DomainObjectStates.Untouched Then
            EditStateManager.SetState(FormControlStates.Disabled)
            ' Of the fields that EditStateManager disables, only the page count is re-enabled for
            ' an Untouched title.
            PagesText.Enabled = True
        End If
        Me.ResumeLayout()

        ' Focus is set after ResumeLayout, once the target controls are enabled.
        If _title.ObjectState = DomainObjectStates.Untouched Then
            TitleNumberTextBox.Focus()
        Else
            IssueDatePicker.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Only the lock-managed controls, the VIN controls and the toolbar are switched. The panels
    ''' and the lien repeater keep whatever state UnlockForm gave them.
    ''' </summary>
    Private Sub LockForm()
        Me.SuspendLayout()

        LockStateManager.SetState(FormControlStates.Disabled)
        VinEnable(FormControlStates.Disabled)
        UnlockTool.Enabled = True
        SaveTool.Enabled = False
        CancelTool.Enabled = False

        Me.ResumeLayout()
    End Sub

#End Region

#Region " Button Handlers "
    Private Sub SaveTool_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveTool.ItemClick
        SaveTitle()
    End Sub
    Private Sub CancelTool_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CancelTool.ItemClick
        ' Original and Untouched titles just close the form. A Modified title is locked, its
        ' changes are discarded in the repository and the controls are reloaded. Any other state
        ' does nothing.
        Select Case _title.ObjectState
            Case DomainObjectStates.Original, DomainObjectStates.Untouched
                Close()
            Case DomainObjectStates.Modified
                LockForm()
                ' Lets the locked state paint before the slower rollback and reload.
                Application.DoEvents()
                _repo.Titles.CancelChanges(_title)
                _isDirty = False
                SetFormTitle()
                LoadReturnTo()
                LoadSeller()
                LoadTitleFields()
        End Select

    End Sub

#End Region

#Region "Validation"
    ''' <summary>
    ''' Returns True when nothing is reported, or when the user closes the warning list with OK.
    ''' Otherwise it returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim isNew As Boolean = _title.ObjectState = DomainObjectStates.Original
        Dim isUntouched As Boolean = _title.ObjectState = DomainObjectStates.Untouched
        Dim purchaseDateMonths As String = GetOption(Options.Keys.WarnPurchaseDateMonths)

        Dim validator As New TitleValidator(_title)
        With validator
            .RequireBody = GetOption(Options.Keys.RequireBody) = "yes"
            ' These two checks are on unless their option is exactly "no". The other Require and
            ' Warn flags are on only when their option is exactly "yes", so a blank option enables
            ' these two and disables the rest.
            .RequireOdometerFlag = GetOption(Options.Keys.RequireOdometerFlag) <> "no"
            .RequirePurchaseDateTimeFrame = GetOption(Options.Keys.RequirePurchaseDateTimeFrame) = "yes"
            .RequireSeller = GetOption(Options.Keys.RequireSeller) = "yes"
            .RequireUsedPriorState = GetOption(Options.Keys.RequireUsedPriorState) <> "no"
            .RequireVesselLength = GetOption(Options.Keys.RequireVesselLength) = "yes"
            ' A VIN is only required when creating a new (Original) title.
            .RequireVin = GetOption(Options.Keys.RequireVin) = "yes" And _title.ObjectState = DomainObjectStates.Original
            .WarnPurchaseDateIsOld = GetOption(Options.Keys.WarnPurchaseDateIsOld) = "yes"
            ' A blank option falls back to 6 months.
            .WarnPurchaseDateMonths = If(purchaseDateMonths <> "", purchaseDateMonths, 6)
            .RequireVehicleYear = GetOption(Options.Keys.RequireVehicleYear) = "yes"
            .RequireOdometerReading = GetOption(Options.Keys.RequireOdometerReading) = "yes"
            .WarnHINLessThan12Characters = GetOption(Options.Keys.WarnHINLessThan12Characters) = "yes"
            .AllowFuturePurchaseDates = GetOption(Options.Keys.AllowFutureDates) = "yes"
            .WarnOdometerLessOnTransfer = GetOption(Options.Keys.WarnOdometerLessOnTransfer) = "yes"
        End With

        ' Commits pending edits from the bindings so _title holds what is on screen before it is
        ' checked.
        TitleBinding.EndEdit()
        TitleBinding.ResetCurrentItem()
        LiensBinding.EndEdit()

        'We moved focus here in order to kick off the focusEnter event of issueDatePicker, which takes the current date if there is no date present.
        If LienRepeater.ContainsFocus Then
            IssueDatePicker.Focus()
        End If

        Dim additionalErrors As New List(Of ValidationError)
        ' Val reads the leading number, so "abc" gives 0 and raises the error, while "3 pages"
        ' gives 3.
        If isNew AndAlso Val(PagesText.Text) <= 0 Then
            additionalErrors.Add(New ValidationError("Please enter number of pages for the title document.", True))
        End If

        Dim linesTooLong = False
        For Each l In _title.TitleLiens
            If Not l.Pages.HasValue Then
                ' A missing lien page count is set to 0 for titles that are not Original and for
                ' released liens. Only an unreleased lien on a new title raises an error.
                If Not isNew Or isUntouched Or l.Released = True Then
                    l.Pages = 0
                Else
                    additionalErrors.Add(New ValidationError("Please enter number of pages for the lien document.", True))
                End If
            End If
            ' The flag keeps the line-length error to a single message, however many liens fail.
            If Not linesTooLong AndAlso Not LienLinesValid(l) Then
                additionalErrors.Add(New ValidationError("One or more lien lines are longer than 46 characters.", True))
                linesTooLong = True
            End If
        Next

        ' Or does not short-circuit, so Validate always runs and fills validator.Errors even when
        ' extra errors already exist.
        If Not validator.Validate() Or additionalErrors.Count > 0 Then
            Dim warnList As New frmWarnList
            For Each e In validator.Errors.Union(additionalErrors)
                warnList.AddWarning(e.Message, e.IsCritical, -1)
            Next

            If warnList.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If

    End Function

#End Region

#Region " Actions "

    ''' <summary>
    ''' Returns True only when validation passes and the whole save runs. A failed receipt on a new
    ''' title unlocks the form and returns False before anything is saved or reloaded.
    ''' </summary>
    Private Function SaveTitle() As Boolean
        Dim saved As Boolean = False
        Dim isNew As Boolean = _title.ObjectState = DomainObjectStates.Original
        Dim isUntouched As Boolean = _title.ObjectState = DomainObjectStates.Untouched

        ' Copies the control values into _title so validation and saving see them.
        SetReturnTo()
        SetSeller()
        SetTitleFields()

        If IsValid() Then
            Cursor = Cursors.WaitCursor
            LockForm()
            If isNew Then
                _title.IssuedBy = CurrentUser.UserID
                If Not CreateReceipt() Then
                    UnlockForm()
                    Cursor = Cursors.Default
                    Return False
                End If
            ElseIf isUntouched Then
                CreateDocumentsWithoutReceipt()
                _title.IssuedBy = CurrentUser.UserID
            End If
            ' isNew and isUntouched were captured before this save, so the print branches below
            ' follow the state the title had when saving began.
            _repo.Titles.Save(_title)

            For Each l As TitleLien In _title.Liens
                ' Copies the CopiedLien flag from the matching TitleLiens entry to each Liens
                ' entry. A lien with no LienID is compared as 0.
                Dim x = _title.TitleLiens.Where(Function(t) t.LienID = If(l.LienID, 0)).FirstOrDefault
                If x IsNot Nothing Then l.CopiedLien = x.CopiedLien
            Next

            UpdateDoc()

            'previous title
            Select Case _action
                Case TitleActionTypes.Transfer
                    _previousTitle.Cancelled = True
                    _previousTitle.CancelledDateTime = Now
                    _previousTitle.CancelledDescription = "TITLE TRANSFERRED"
                    _previousTitle.GUIComments = String.Format("Title transferred to Title # {0}", _title.Number)
                Case TitleActionTypes.InLieu
                    _previousTitle.Cancelled = True
                    _previousTitle.CancelledDateTime = Now
                    _previousTitle.CancelledDescription = "IN LIEU OF TITLE CREATED"
                    _previousTitle.GUIComments = String.Format("Title in lieu of to Title # {0}", _title.Number)
                Case TitleActionTypes.Duplicate
                    _previousTitle.Cancelled = True
                    _previousTitle.CancelledDateTime = Now
                    _previousTitle.CancelledDescription = "TITLE DUPLICATED"
                    _previousTitle.GUIComments = String.Format("Title duplicated to Title # {0}", _title.Number)
            End Select
            ' Every action other than Edit saves the previous title. That includes actions that
            ' have no case above, which are saved with no cancellation fields set.
            If _action <> TitleActionTypes.Edit Then
                _previousTitle.TitleAction = LogActionTypes.Updated
                _repo.Titles.Save(_previousTitle)
            End If

            Cursor = Cursors.Default
            If isNew Then
                PrintItems()
            End If
            If isUntouched Then
                PrintOldTitleItems()
                TitleNumberTextBox.ReadOnly = True
            End If
            saved = True
            _isDirty = False
            SetFormTitle()
            SaveTool.Caption = "Save"
        End If
        ' These links are refreshed even when validation failed, using whatever IDs _title holds
        ' now.
        ViewReceiptLink.Enabled = _title.ReceiptID.HasValue AndAlso _title.ReceiptID > 0
        ViewDocumentLink.Enabled = _title.DocID.HasValue AndAlso _title.DocID > 0

        ' The CopiedLien flags are cleared after every save attempt, whether or not it succeeded.
        For Each lien As TitleLien In _title.TitleLiens
            lien.CopiedLien = False
        Next

        HideCreateNewLienCheckBox()
        LoadReturnTo()
        LoadSeller()
        LoadTitleFields()

        If saved Then
            SetPrintTooltips(True)
        End If
        Return saved
    End Function

#End Region

#Region "Print"
    ''' <summary>
    ''' The dialog picks what to print. Printing the title takes precedence over previewing it.
    ''' Labels need a DocID above 0, and the receipt and application need a ReceiptID above 0.
    ''' </summary>
    Private Sub PrintItems()
        Dim dlg As New TitlePrintForm
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If dlg.PrintTitle Then
                PrintTitle(GetPrinterName(Options.Keys.TitlePrinter), GetTitlePrintCopies())
            ElseIf dlg.PreviewTitle Then
                PreviewTitle()
            End If

            If dlg.PrintLabels Then
                If _title.DocID > 0 Then
                    PrintDocLabels(_title.DocID)
                    For Each lien As TitleLien In _title.Liens
                        ' Lien labels are printed for liens that were not copied, or that are
                        ' flagged to recreate their document.
                        If Not lien.CopiedLien Or lien.RecreateDocument Then
                            PrintDocLabels(lien.DocID)
                        End If
                    Next
                End If

            End If

            If dlg.PrintReceipt Then
                If _title.ReceiptID > 0 Then
                    PrintReceipt(_title.ReceiptID)
                End If
            End If

            If dlg.PrintApplication Then
                If _title.ReceiptID > 0 Then
                    PrintApplication(False, GetPrinterName(Options.Keys.ApplicationPrinter))
                End If
            End If
        End If

    End Sub
    Private Sub PrintOldTitleItems()
        ' If DocID has no value, canPrint is Nothing and the If below treats it as False, so no
        ' labels print.
        Dim canPrint As Boolean? = _title.DocID > 0
        Dim doPrintLabels As Boolean? = If(GetOption(Options.Keys.PrintLabelsForOldTitles) <> "yes", False, canPrint)

        If doPrintLabels Then
            PrintDocLabels(_title.DocID)
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string when the workstation has no value for the key. Otherwise it returns
    ''' the printer name parsed by PrinterDefinition.
    ''' </summary>
    Private Function GetPrinterName(ByVal printerKey As String) As String
        Dim name = String.Empty
        Dim p = GetOptionByWorkstation(printerKey)
        If Not String.IsNullOrWhiteSpace(p) Then
            Dim d As New PrinterDefinition
            d.SetValue(p)
            name = d.PrinterName
        End If
        Return name
    End Function
    Private Function GetTitlePrintCopies() As Integer
        ' Val("") and Val("0") both give 0, which is raised to 1, while "3" gives 3 copies.
        Dim cp As Integer = Val(GetOption(Options.Keys.TitlePrintCopies))
        If cp < 1 Then cp = 1
        Return cp
    End Function
    Private Sub PrintDocLabels(ByVal docID As Integer)
        Dim def As New LabelDefinition
        ' One LabelDefinition is reused. It is opened with each printable contract before its
        ' labels print.
        For Each contract As LabelContract In LabelController.GetForCurrentReceipt(docID)
            If contract.IsPrintable Then
                def.Open(contract)
                def.PrintDocLabels(docID, False, False, Nothing)
            End If
        Next
    End Sub

#End Region
End Class
