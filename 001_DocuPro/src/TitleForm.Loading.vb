' Populates and reconfigures the title entry form for a new, derived or stored title. The public
' NewTitle, NewTitleFromPrevious and LoadTitle methods each produce a Title, set dirtiness where
' needed, and pass it to the private LoadTitle. That method sets _title, adapts the layout to the
' title type, builds the lookup lists once, binds the title and its liens, and enables save, print
' and preview controls according to the object state. LoadLookups reads _title, so _title must be
' assigned before it runs. Keyboard shortcuts switch tabs and copy previous liens, and preview is
' refused for cancelled titles.
Imports CSA.Titles.Options
Imports CSA.Titles.Domain
Imports DevExpress.XtraBars
Imports System.ComponentModel

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "Public Methods"

    ''' <summary>
    ''' Starts a blank title with a caller-supplied number and object state. Unlike the other
    ''' overload, it leaves IssueDate unset.
    ''' </summary>
    Public Sub NewTitle(ByVal type As TitleTypes, ByVal titleNumber As String, ByVal objectState As DomainObjectStates)
        _title = New Title
        _title.TitleType = type
        _title.Number = titleNumber
        _title.NoCharge = False
        _title.Country = "USA"
        _title.BrandCode = 0
        _title.ObjectState = objectState
        _title.IssuedBy = modMain.CurrentUser.UserID
        ' Val reads leading digits, so an option of "12abc" gives 12 pages, while an empty or
        ' non-numeric option gives 0 and leaves the pages box untouched.
        Dim pages As Integer = Val(GetOption(Keys.DefaultPages))
        If pages > 0 Then
            PagesText.Text = pages
        End If
        ' _isDirty is set before LoadTitle so that SetFormTitle appends the " *" marker to the
        ' caption.
        _isDirty = True
        SetNewness(NewUsedTypes.Used)
        LoadTitle(_title)
        UnlockForm()

        ' Set after LoadTitle so binding cannot overwrite it. The box is checked only when the
        ' option equals "yes".
        CopyOwnerToReturnCheckBox.Checked = GetOption(Keys.DefaultCheckSameAsOwner) = "yes"
    End Sub

    ''' <summary>
    ''' Starts a blank title with IssueDate set to now and a placeholder number. ObjectState keeps
    ''' whatever default Title gives it.
    ''' </summary>
    Public Sub NewTitle(ByVal type As TitleTypes)

        _title = New Title
        _title.TitleType = type
        _title.IssueDate = Now()
        _title.NoCharge = False
        _title.Number = "< - auto - >"
        _title.Country = "USA"
        _title.BrandCode = 0
        _title.IssuedBy = modMain.CurrentUser.UserID
        Dim pages As Integer = Val(GetOption(Keys.DefaultPages))

        If pages > 0 Then
            PagesText.Text = pages
        End If

        _isDirty = True
        SetNewness(NewUsedTypes.Used)
        LoadTitle(_title)
        UnlockForm()

        CopyOwnerToReturnCheckBox.Checked = GetOption(Keys.DefaultCheckSameAsOwner) = "yes"
    End Sub

    ''' <summary>
    ''' Builds the new title from a stored one through the repository's Transfer, InLieuOf or
    ''' Duplicate factory. The source title and action are kept in _previousTitle and _action for
    ''' later use, and _title is assigned inside LoadTitle.
    ''' </summary>
    Public Sub NewTitleFromPrevious(ByVal previousTitleID As Integer, ByVal action As TitleActionTypes)

        _previousTitle = _repo.Titles.GetByID(previousTitleID)
        _action = action

        Dim newTitle As Title

        Select Case action
            Case TitleActionTypes.Transfer
                newTitle = _repo.Titles.CreateTransfer(_previousTitle)
            Case TitleActionTypes.InLieuOf
                newTitle = _repo.Titles.CreateInLieuOf(_previousTitle)
            Case TitleActionTypes.Duplicate
                newTitle = _repo.Titles.CreateDuplicate(_previousTitle)
        End Select

        newTitle.IssuedBy = modMain.CurrentUser.UserID

        _isDirty = True

        LoadTitle(newTitle)
        UnlockForm()

    End Sub

    ''' <summary>
    ''' Loads a stored title by ID without touching _isDirty, so the caption carries the marker only
    ''' if it was already set.
    ''' </summary>
    Public Sub LoadTitle(ByVal titleID As Integer)
        _title = _repo.Titles.GetByID(titleID)
        LoadTitle(_title)
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Ctrl+1, Ctrl+2 and Ctrl+3 select the first three tabs. Ctrl with either plus key copies
    ''' previous liens, but only while the second tab is selected and the tab control itself has
    ''' focus.
    ''' </summary>
    Private Sub TitleForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.D1 AndAlso e.Control Then
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = System.Windows.Forms.Keys.D2 AndAlso e.Control Then
            TabControl1.SelectedIndex = 1
        ElseIf e.KeyCode = System.Windows.Forms.Keys.D3 AndAlso e.Control Then
            TabControl1.SelectedIndex = 2
        ElseIf (e.KeyCode = System.Windows.Forms.Keys.Oemplus OrElse e.KeyCode = System.Windows.Forms.Keys.Add) AndAlso e.Control AndAlso TabControl1.SelectedIndex = 1 AndAlso TabControl1.Focused Then
            Try
                CopyPreviousLiens()
            Catch ex As Exception
                ' Any failure in CopyPreviousLiens is swallowed, and the user hears only a beep.
                Beep()
            End Try
        End If
    End Sub

    Private Sub TitleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes a null bound value in these numeric boxes display as blank text. This touches only
        ' the first binding of each box.
        WeightText.DataBindings.Item(0).NullValue = String.Empty
        YearText.DataBindings.Item(0).NullValue = String.Empty
        OdometerText.DataBindings.Item(0).NullValue = String.Empty
        FactoryPriceText.DataBindings.Item(0).NullValue = String.Empty

        ' The same CopyTextBox_KeyDown handler serves every owner, seller, trust, return-to and
        ' combo field listed here.
        AddHandler OwnerTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler Owner2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler Seller2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine3TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine4TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress3TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnedDatePicker.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToPhoneNumberTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerComboBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToComboBox.KeyDown, AddressOf CopyTextBox_KeyDown
        ' The no-charge box appears only for users holding the "no_charge_item" right. LoadLookups
        ' may later move it but never changes its visibility.
        NoChargeCheckbox.Visible = CurrentUser.HasRights("no_charge_item")

    End Sub

    ''' <summary>
    ''' Builds every combo list. It runs once per form, guarded by _listsLoaded, so any code
    ''' appended for an out-of-list value reflects the title loaded at that first call.
    ''' </summary>
    Private Sub LoadLookups()

        Dim sw As New Stopwatch()
        sw.Start()

        Dim makes = _repo.Makes.GetAllActive
        Dim colors = _repo.Colors.GetAllActive.ToList
        Dim models = _repo.Models.GetAllActive

        Dim ctx = New ServerDataDC()
        Dim customers = (From c In ctx.Customers Where c.Active = True Order By c.Name).ToList()
        ' A dummy customer with ID -1 and empty address fields heads both customer lists as the
        ' empty choice.
        customers.Insert(0, New Customer With {.Address1 = "", .Address2 = "", .City = "", .CustomerID = -1, .State = "", .Zip = ""})


        Dim brands As New List(Of TitleBrand)
        brands.Add(New TitleBrand)
        brands.AddRange(_repo.Brands.GetAllActive)

        Me.SuspendLayout()
        PrimaryColorCombo.DataSource = (From c In colors Order By c.CodeName).ToList()
        PrimaryColorCombo.DisplayMember = "CodeNameCombo"
        PrimaryColorCombo.ValueMember = "Code"

        SecondaryColorCombo.DataSource = (From c In colors Order By c.CodeName).ToList()
        SecondaryColorCombo.DisplayMember = "CodeNameCombo"
        SecondaryColorCombo.ValueMember = "Code"

        Dim mks = (From c In makes Order By c.CodeName).ToList
        ' A blank make heads the list. Step by step: a Make1 code missing from the active makes is
        ' appended so the bound value still has a matching entry. MakeCombo gets a copy, and a
        ' missing Make2 is appended afterwards, so only SecondaryMakeCombo sees that extra entry.
        mks.Insert(0, New TitleMake With {.Code = Nothing, .Name = Nothing})
        If Not mks.Where(Function(m) m.Code = _title.Make1).Any Then
            mks.Add(New TitleMake With {.Code = _title.Make1, .Name = _title.Make1})
        End If

        MakeCombo.DataSource = (From c In mks).ToList
        MakeCombo.DisplayMember = "CodeNameCombo"
        MakeCombo.ValueMember = "Code"

        If Not mks.Where(Function(m) m.Code = _title.Make2).Any Then
            mks.Add(New TitleMake With {.Code = _title.Make2, .Name = _title.Make2})
        End If

        SecondaryMakeCombo.DataSource = (From c In mks).ToList
        SecondaryMakeCombo.DisplayMember = "CodeNameCombo"
        SecondaryMakeCombo.ValueMember = "Code"

        Dim bodyTypes = (From c In _repo.BodyTypes.GetAllActive Order By c.CodeName).ToList
        bodyTypes.Insert(0, New TitleBodyType With {.Code = Nothing, .Name = Nothing})

        ' Same pattern as makes: a blank entry first, then the title's own body type appended if
        ' it is not among the active ones. Odometer flags below do the same.
        If Not bodyTypes.Where(Function(m) m.Code = _title.Body).Any Then
            bodyTypes.Add(New TitleBodyType With {.Code = _title.Body, .Name = _title.Body})
        End If

        BodyTypeCombo.DataSource = bodyTypes
        BodyTypeCombo.DisplayMember = "CodeNameCombo"
        BodyTypeCombo.ValueMember = "Code"

        Dim flags = (From c In _repo.OdometerFlags.GetAllActive Order By c.CodeName).ToList
        flags.Insert(0, New TitleOdometerFlag With {.Code = Nothing, .Name = Nothing})
        If Not flags.Where(Function(m) m.Code = _title.OdometerFlag).Any Then
            flags.Add(New TitleOdometerFlag With {.Code = _title.OdometerFlag, .Name = _title.OdometerFlag})
        End If

        OdometerFlagCombo.DataSource = (From c In flags).ToList
        OdometerFlagCombo.DisplayMember = "CodeNameCombo"
        OdometerFlagCombo.ValueMember = "Code"

        ModelCombo.DataSource = (From c In models Order By c.CodeName).ToList
        ModelCombo.DisplayMember = "CodeNameCombo"
        ModelCombo.ValueMember = "Code"

        BrandCodeCombo.DisplayMember = "AlphaNameCombo"
        BrandCodeCombo.ValueMember = "Code"
        ' Display and value members are set before DataSource here, the reverse of the order used
        ' for the color and make combos.
        BrandCodeCombo.DataSource = (From c In brands Order By c.AlphaNameCombo).ToList()

        SellerComboBox.DisplayMember = "Name"
        SellerComboBox.ValueMember = "CustomerID"
        SellerComboBox.DataSource = (From c In customers).ToList

        ReturnToComboBox.DisplayMember = "Name"
        ReturnToComboBox.ValueMember = "CustomerID"
        ReturnToComboBox.DataSource = (From c In customers).ToList

        'Populate State Combobox

        Dim stateList As New List(Of String)

        Dim lookupDC As New ServerDataDC
        ' Only rows with StateID of 52 or less are kept, sorted by abbreviation. "US" is appended
        ' after sorting, so it always comes last.
        stateList = (From s In lookupDC.States Where s.StateID <= 52 Order By s.Abbreviation Select s.Abbreviation).ToList
        stateList.Add("US")

        PriorStateCombo.DataSource = stateList

        ' Fill the VIN inspection type combobox
        Dim fis = (From fi In lookupDC.FeeInputs
         Where fi.LookupGroup = "vin_inspections"
         Order By fi.SortOrder
         Select fi).ToList

        ' With zero or one VIN inspection fee input, the combo and its label are hidden and a
        ' plain checkbox is shown instead. The no-charge box is then moved into the combo's spot,
        ' 2 pixels lower.
        If fis.Count <= 1 Then
            VinInspectionTypeComboBox.Visible = False
            VinInspectionLabel.Visible = False
            VinInspectionCheckBox.Visible = True

            NoChargeCheckbox.Left = VinInspectionTypeComboBox.Left
            NoChargeCheckbox.Top = VinInspectionTypeComboBox.Top + 2
        Else
            VinInspectionTypeComboBox.Visible = True
            VinInspectionLabel.Visible = True
            VinInspectionCheckBox.Visible = False

            ' With two or more fee inputs, an empty entry is inserted first so that no inspection
            ' type is preselected.
            fis.Insert(0, New FeeInput With {.Name = "", .Code = ""})
            VinInspectionTypeComboBox.DisplayMember = "Name"
            VinInspectionTypeComboBox.ValueMember = "Code"
            VinInspectionTypeComboBox.DataSource = fis
        End If
        If _title.TitleType = TitleTypes.Watercraft Then
            Dim wa As String = GetOptionByUser(Keys.WatercraftAlpha, modMain.CurrentUser.UserID)
            ' Uses the user's stored watercraft alpha, falling back to "A" when none is stored.
            WatercraftAlphaButtonEdit.EditValue = If(wa = "", "A", wa)
            SetWatercraftAlphaActive()
        End If
        Me.ResumeLayout()

        sw.Stop()
        Debug.WriteLine("Loaded lookups in " & sw.ElapsedMilliseconds & "ms")
        _listsLoaded = True
    End Sub

    ''' <summary>
    ''' Call order matters: layout and caption come first, then lookups, which read _title, and then
    ''' binding. The return-to, seller and field loaders run only after the title is bound.
    ''' </summary>
    Private Sub LoadTitle(ByVal title As Title)

        _title = title

        Me.SuspendLayout()

        ChangeType(title.TitleType)
        LockForm()
        SetFormTitle()

        If Not _listsLoaded Then LoadLookups()

        TitleBinding.DataSource = _title

        ' Liens are loaded only for a modified title whose lien collection is not yet loaded, and
        ' only that path enables the two application print and preview buttons.
        If _title.ObjectState = DomainObjectStates.Modified AndAlso Not _title.TitleLiens.IsLoaded Then
            _title.TitleLiens.Load()
            PrintTitleApplicationBarButton.Enabled = True
            PreviewTitleApplicationBarButton.Enabled = True
        End If
        LiensBinding.DataSource = _title.TitleLiens

        ' A link is enabled only when its ID is present and positive, so Nothing or 0 both leave
        ' it disabled.
        ViewReceiptLink.Enabled = If(_title.ReceiptID IsNot Nothing, _title.ReceiptID > 0, False)
        ViewDocumentLink.Enabled = If(_title.DocID IsNot Nothing, _title.DocID > 0, False)

        ' Both new states disable the application print and preview buttons. Only NewIndependent
        ' makes the title number editable here.
        If _title.ObjectState = DomainObjectStates.NewFromPrevious OrElse _title.ObjectState = DomainObjectStates.NewIndependent Then
            SaveTool.Caption = "Save && Process"
            PrintTitleApplicationBarButton.Enabled = False
            PreviewTitleApplicationBarButton.Enabled = False

            If _title.ObjectState = DomainObjectStates.NewIndependent Then
                TitleNumberTextBox.ReadOnly = False

            End If
        End If

        ' Only NewFromPrevious disables the four print and preview tools. A NewIndependent title
        ' keeps them enabled.
        SetPrintTooltips(_title.ObjectState <> DomainObjectStates.NewFromPrevious)

        LoadReturnTo()
        LoadSeller()
        LoadTitleFields()

        Me.ResumeLayout()

        _titleLoaded = True

    End Sub

    ''' <summary>
    ''' Enables or disables all four print and preview items together. When disabled, each gets a
    ''' hint explaining why; when enabled, the hint is cleared to an empty string.
    ''' </summary>
    Private Sub SetPrintTooltips(ByVal enable As Boolean)

        Dim hintText As String = If(enable, "", "You must save the title before printing or previewing.")

        PrintTool.Enabled = enable
        PreviewTool.Enabled = enable
        PreviewTitleBarButton.Enabled = enable
        PrintTitleBarButton.Enabled = enable

        PreviewTitleBarButton.Hint = hintText
        PrintTool.Hint = hintText
        PreviewTool.Hint = hintText
        PrintTitleBarButton.Hint = hintText

    End Sub

    ''' <summary>
    ''' For MotorVehicle, the secondary make, odometer flag, weight and body type controls are
    ''' shown. For Watercraft and any other type, those eight controls are hidden.
    ''' </summary>
    Private Sub ChangeType(ByVal type As TitleTypes)

        Dim showWatercraftFields As Boolean

        Select Case type
            Case TitleTypes.MotorVehicle
                OdometerLabel.Text = "Odometer:"
                VINLabel.Text = "VIN:"
                WatercraftFieldsPanel.Visible = False
                ' Widens the notes panel by the gap between its left edge and the watercraft
                ' panel's left edge, then moves it there, keeping its right edge fixed. For
                ' example, Left 400 and Width 200 with the watercraft panel at 250 give Left 250
                ' and Width 350.
                NotesPanel.Width = NotesPanel.Width + (NotesPanel.Left - WatercraftFieldsPanel.Left)
                NotesPanel.Left = WatercraftFieldsPanel.Left
                showWatercraftFields = True
            Case TitleTypes.Watercraft
                OdometerLabel.Text = "Vessel Length:"
                VINLabel.Text = "HIN:"
                showWatercraftFields = False
        End Select

        SecondaryMakeLabel.Visible = showWatercraftFields
        SecondaryMakeCombo.Visible = showWatercraftFields
        OdometerFlagLabel.Visible = showWatercraftFields
        OdometerFlagCombo.Visible = showWatercraftFields
        WeightLabel.Visible = showWatercraftFields
        WeightText.Visible = showWatercraftFields
        BodyTypeLabel.Visible = showWatercraftFields
        BodyTypeCombo.Visible = showWatercraftFields

    End Sub

    Private Sub SetFormTitle()

        ' The enum member name forms the caption, for example "MotorVehicle Title < - auto - > *"
        ' for a new, dirty motor vehicle title.
        Me.Text = _title.TitleType.ToString() & " Title " & _title.Number
        If _isDirty Then
            Me.Text &= " *"
        End If

    End Sub

    ''' <summary>
    ''' Serves both the toolbar and title-bar preview buttons. A cancelled title gets a warning and
    ''' is never previewed.
    ''' </summary>
    Private Sub PreviewTool_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewTool.ItemClick, PreviewTitleBarButton.ItemClick
        If _title.Cancelled Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        PreviewTitle()
    End Sub

#End Region

End Class
