' MarriageLicenseModule.MarriageLicensingSearchControl: the search bar above the start page's
' marriage license grid (license number, applicant name, application dates, status, not yet
' exported), written from the calls in frmStartPage. It is collapsed to no height until shown;
' Search raises SearchMarriageLicenses with the criteria, Clear empties the form and raises
' ClearResults.
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Model.Data

Namespace Global.MarriageLicenseModule

    Public Class MarriageLicensingSearchControl
        Inherits UserControl

        ''' <summary>
        ''' Carries the criteria from GetCriteria.
        ''' </summary>
        Public Event SearchMarriageLicenses(ByVal criteria As MarriageSearchCriteria)
        Public Event ClearResults()

        ''' <summary>
        ''' Tall enough for the three layout rows; a Height of 0 hides the bar.
        ''' </summary>
        Private Const BarHeight As Integer = 86

        Private ReadOnly txtLicenseNumber As New TextBox With {.Name = "txtLicenseNumber"}
        Private ReadOnly txtApplicant As New TextBox With {.Name = "txtApplicant"}
        ''' <summary>
        ''' The check box decides whether the date is a bound; GetCriteria reads Checked, not the
        ''' value.
        ''' </summary>
        Private ReadOnly dtFrom As New DateTimePicker With {.Name = "dtFrom", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True}
        Private ReadOnly dtTo As New DateTimePicker With {.Name = "dtTo", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True}
        ''' <summary>
        ''' DropDownList allows only the listed items, which GetCriteria relies on when it casts the
        ''' selection.
        ''' </summary>
        Private ReadOnly cboStatus As New ComboBox With {.Name = "cboStatus", .DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly chkNotExported As New CheckBox With {.Name = "chkNotExported", .Text = "Not exported only", .AutoSize = True}
        Private ReadOnly btnSearch As New Button With {.Name = "btnSearch", .Text = "Search"}
        Private ReadOnly btnClear As New Button With {.Name = "btnClear", .Text = "Clear"}
        Private ReadOnly btnClose As New Button With {.Name = "btnClose", .Text = "Close"}

        Public Sub New()
            ' Six columns of label and field pairs in the first two rows; the buttons span the
            ' third.
            Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 6, .RowCount = 3, .Padding = New Padding(2)}
            layout.Controls.Add(New Label With {.Text = "License #", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
            layout.Controls.Add(txtLicenseNumber, 1, 0)
            layout.Controls.Add(New Label With {.Text = "Applicant", .AutoSize = True, .Anchor = AnchorStyles.Left}, 2, 0)
            layout.Controls.Add(txtApplicant, 3, 0)
            layout.Controls.Add(New Label With {.Text = "Status", .AutoSize = True, .Anchor = AnchorStyles.Left}, 4, 0)
            layout.Controls.Add(cboStatus, 5, 0)
            layout.Controls.Add(New Label With {.Text = "Applied from", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 1)
            layout.Controls.Add(dtFrom, 1, 1)
            layout.Controls.Add(New Label With {.Text = "to", .AutoSize = True, .Anchor = AnchorStyles.Left}, 2, 1)
            layout.Controls.Add(dtTo, 3, 1)
            layout.Controls.Add(chkNotExported, 4, 1)
            layout.SetColumnSpan(chkNotExported, 2)
            Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.LeftToRight}
            buttons.Controls.AddRange(New Control() {btnSearch, btnClear, btnClose})
            layout.Controls.Add(buttons, 0, 2)
            layout.SetColumnSpan(buttons, 6)
            Controls.Add(layout)

            ' Index 0 is "(Any)", meaning no status filter; from index 1 on, the items are the
            ' enum values themselves.
            cboStatus.Items.Add("(Any)")
            For Each s As LicenseStatus In [Enum].GetValues(GetType(LicenseStatus))
                cboStatus.Items.Add(s)
            Next
            cboStatus.SelectedIndex = 0

            AddHandler btnSearch.Click, Sub() Search()
            ' The form is reset before ClearResults is raised, so a listener sees empty criteria.
            AddHandler btnClear.Click, Sub()
                                           ClearForm()
                                           RaiseEvent ClearResults()
                                       End Sub
            ' Close only hides the bar; the criteria stay for the next ShowBar.
            AddHandler btnClose.Click, Sub() CollapseBar()
            AddHandler txtLicenseNumber.KeyDown, AddressOf Field_KeyDown
            AddHandler txtApplicant.KeyDown, AddressOf Field_KeyDown
        End Sub

        Private Sub Field_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                ' Suppressing the key stops the Enter from also reaching the text box.
                e.SuppressKeyPress = True
                Search()
            End If
        End Sub

        ''' <summary>The criteria the form holds.</summary>
        Public Function GetCriteria() As MarriageSearchCriteria
            ' Blank text boxes give empty strings, not Nothing.
            Dim c As New MarriageSearchCriteria With {
                .LicenseNumber = txtLicenseNumber.Text.Trim,
                .ApplicantName = txtApplicant.Text.Trim,
                .NotExportedOnly = chkNotExported.Checked,
                .SearchTitle = "Marriage License Search Results"}
            ' Only a checked picker sets a bound; .Date drops the time, so the bound is that whole
            ' day.
            If dtFrom.Checked Then c.DateFrom = dtFrom.Value.Date
            If dtTo.Checked Then c.DateTo = dtTo.Value.Date
            ' The cast works because every item after "(Any)" is a LicenseStatus value.
            If cboStatus.SelectedIndex > 0 Then c.Status = CType(cboStatus.SelectedItem, LicenseStatus)
            ' The title gets {0} and {1} placeholders for the two dates; they are not filled in
            ' here.
            If c.DateFrom.HasValue OrElse c.DateTo.HasValue Then c.SearchTitle = "Marriage License Search Results [{0} to {1}]"
            Return c
        End Function

        ''' <summary>Raises SearchMarriageLicenses; the button stays off until SearchComplete.</summary>
        Public Sub Search()
            ' The button stays off so a second search cannot start while one runs; only
            ' SearchComplete or ClearForm turns it back on.
            btnSearch.Enabled = False
            RaiseEvent SearchMarriageLicenses(GetCriteria())
        End Sub

        Public Sub SearchComplete()
            btnSearch.Enabled = True
        End Sub

        Public Sub ClearForm()
            txtLicenseNumber.Text = ""
            txtApplicant.Text = ""
            ' The values go back to today before the pickers are unchecked, so a picker checked
            ' again starts at today.
            dtFrom.Value = Today
            dtTo.Value = Today
            dtFrom.Checked = False
            dtTo.Checked = False
            cboStatus.SelectedIndex = 0
            chkNotExported.Checked = False
            ' Re-enabled here as well, in case a search never reported back.
            btnSearch.Enabled = True
        End Sub

        Public Sub ShowBar()
            Height = BarHeight
            ' Focus goes to the license number, so the user can type straight away.
            txtLicenseNumber.Focus()
        End Sub

        Public Sub CollapseBar()
            Height = 0
        End Sub

        Public Sub ToggleBar()
            ' Any positive height counts as shown.
            If Height > 0 Then CollapseBar() Else ShowBar()
        End Sub

    End Class

End Namespace
