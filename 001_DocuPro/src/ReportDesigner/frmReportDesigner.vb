Namespace ReportDesigner
    ''' <summary>
    ''' The report designer window (Tools > Designers): opens a stored layout of the definition's
    ''' type from ReportDefinitions, shows its layout XML as text to edit, saves it under a name and
    ''' previews it over the definition's data source.
    ''' </summary>
    Public Class frmReportDesigner
        Inherits DocuproFormTemplate

        ''' <summary>
        ''' Set only by LoadDefinition, which must run before any button is used, since every
        ''' handler reads its type, data source or layout.
        ''' </summary>
        Private _definition As ReportDefinition
        Private ReadOnly cboLayouts As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
        Private WithEvents btnOpen As New Button With {.Text = "Open", .AutoSize = True}
        Private WithEvents btnNew As New Button With {.Text = "New", .AutoSize = True}
        Private ReadOnly txtName As New TextBox With {.Width = 260}
        Private ReadOnly txtDescription As New TextBox With {.Width = 420}
        Friend ReadOnly txtLayout As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font("Courier New", 9), .AcceptsTab = True}
        Private WithEvents btnSave As New Button With {.Text = "Save", .AutoSize = True}
        Private WithEvents btnPreview As New Button With {.Text = "Preview", .AutoSize = True}
        Private WithEvents btnClose As New Button With {.Text = "Close", .AutoSize = True}

        Public Sub New()
            Text = "Report Designer"
            Size = New Size(900, 650)
            Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(4)}
            top.Controls.AddRange(New Control() {New Label With {.Text = "Stored layouts:", .AutoSize = True, .Margin = New Padding(3, 7, 3, 3)}, cboLayouts, btnOpen, btnNew})
            Dim names As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(4)}
            names.Controls.AddRange(New Control() {New Label With {.Text = "Name:", .AutoSize = True, .Margin = New Padding(3, 7, 3, 3)}, txtName,
                                                   New Label With {.Text = "Description:", .AutoSize = True, .Margin = New Padding(3, 7, 3, 3)}, txtDescription})
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
            buttons.Controls.AddRange(New Control() {btnClose, btnSave, btnPreview})
            ' Docked controls are laid out from the last added back to the first, so the fill text
            ' box goes in first to take only the space the panels leave, and names goes in before
            ' top so it sits below it.
            Controls.Add(txtLayout)
            Controls.Add(names)
            Controls.Add(top)
            Controls.Add(buttons)
        End Sub

        ''' <summary>The definition being edited.</summary>
        Public ReadOnly Property Definition As ReportDefinition
            Get
                Return _definition
            End Get
        End Property

        ''' <summary>Edits the definition (its type and data source come from the caller).</summary>
        Public Sub LoadDefinition(ByVal definition As ReportDefinition)
            ' Used by Open and New as well, so it replaces all shown state and refreshes the
            ' stored list each time.
            _definition = definition
            Text = "Report Designer - " & definition.ReportType.ToString
            txtName.Text = definition.Name
            txtDescription.Text = definition.Description
            ' Shown indented for editing; text that does not parse as XML is shown as stored.
            txtLayout.Text = FormatXml(definition.LayoutData)
            FillLayouts()
        End Sub

        Private Sub FillLayouts()
            cboLayouts.Items.Clear()
            Dim db As New ServerDataDC
            ' The enum is turned into its number to compare with the stored ReportType column in
            ' the query.
            Dim type As Integer = CInt(_definition.ReportType)
            For Each d In (From r In db.ReportDefinitions Where r.ReportType = type Order By r.Name).ToList
                ' The ID travels as text and is parsed back in btnOpen_Click; appending "" turns a
                ' Nothing name into empty text.
                cboLayouts.Items.Add(New NameValuePair(d.Name & "", d.ReportDefinitionID.ToString))
            Next
            ' Preselects the first layout so Open works without a pick; with no stored layouts
            ' nothing is selected and Open does nothing.
            If cboLayouts.Items.Count > 0 Then cboLayouts.SelectedIndex = 0
        End Sub

        Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
            Dim item = TryCast(cboLayouts.SelectedItem, NameValuePair)
            If item Is Nothing Then Return
            ' Open is given only the ID and type, so the data source is copied from the current
            ' definition for the preview to use.
            Dim def As New ReportDefinition With {.ReportType = _definition.ReportType, .DataSource = _definition.DataSource}
            def.Open(CInt(item.Value), _definition.ReportType)
            LoadDefinition(def)
        End Sub

        Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click
            ' A new definition keeps the type and data source but starts with no name, description
            ' or layout.
            LoadDefinition(New ReportDefinition With {.ReportType = _definition.ReportType, .DataSource = _definition.DataSource})
        End Sub

        ''' <summary>Puts the edited text into the definition; False (with a message) when it is not a layout.</summary>
        Private Function ApplyText() As Boolean
            ' The old layout text is kept so a failed load restores it; Report is assigned only
            ' after ToReport succeeds, so it keeps the last good report.
            Dim keep = _definition.LayoutData
            Try
                _definition.LayoutData = txtLayout.Text
                _definition.Report = _definition.ToReport()
                Return True
            Catch ex As Exception
                _definition.LayoutData = keep
                MessageBox.Show("The layout could not be read: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
            ' Checked before ApplyText so an unnamed save leaves the definition's layout
            ' untouched.
            If txtName.Text.Trim = "" Then
                MessageBox.Show("Please enter a name for the report.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtName.Focus()
                Return
            End If
            If Not ApplyText() Then Return
            _definition.Name = txtName.Text.Trim
            _definition.Description = txtDescription.Text
            ' The list is refilled only after a successful save, so a newly named layout appears
            ' in it.
            If _definition.Save() Then
                FillLayouts()
                MessageBox.Show("The report """ & _definition.Name & """ was saved.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
            ' The preview runs the text in the box, saved or not.
            If Not ApplyText() Then Return
            Try
                ' The preview window returned gets the title; an empty name gives "Report
                ' Preview", while a name of spaces is used untrimmed, unlike Save.
                _definition.Preview().Text = If(txtName.Text = "", "Report", txtName.Text) & " Preview"
            Catch ex As Exception
                MessageBox.Show("The report could not be run: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
            Close()
        End Sub

        Private Shared Function FormatXml(ByVal xml As String) As String
            If String.IsNullOrEmpty(xml) Then Return ""
            Try
                ' XDocument.ToString re-indents the XML and leaves out any XML declaration.
                Return XDocument.Parse(xml).ToString
            Catch
                ' Malformed text is returned unchanged so it can still be edited and corrected.
                Return xml
            End Try
        End Function

    End Class
End Namespace
