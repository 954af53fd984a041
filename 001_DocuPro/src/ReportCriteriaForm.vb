''' <summary>
''' The plain criteria window of a report opened from the Reports menu: a date range (blank start:
''' from the beginning, blank end: through today), the report's own options, and Preview, which
''' builds the report's data, runs it and shows it in a preview window (an MDI child of the main
''' window); the criteria window hides meanwhile and comes back when the preview closes.
''' </summary>
Public Class ReportCriteriaForm
    Inherits DocuproFormTemplate

    Protected WithEvents StartDatePicker As New CustomDatePicker
    Protected WithEvents EndDatePicker As New CustomDatePicker
    Protected ReadOnly gbDate As New GroupBox With {.Text = "Date Range"}
    Protected ReadOnly OptionsPanel As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
    Protected WithEvents btnPreview As New Button With {.Text = "Preview"}
    Protected WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
    ''' <summary>The window title of the preview.</summary>
    Protected PreviewTitle As String = "Report Preview"
    ''' <summary>The last report shown (for callers and tests).</summary>
    Public LastReport As DataDynamics.ActiveReports.ActiveReport
    Public LastPreview As frmPreview

    Public Sub New()
        Me.Text = "Report"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.Padding = New Padding(8)
        Dim main As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True, .Dock = DockStyle.Fill}
        gbDate.Size = New Size(330, 80)
        gbDate.Controls.Add(New Label With {.Text = "From:", .Location = New Point(10, 24), .AutoSize = True})
        StartDatePicker.Location = New Point(60, 20) : StartDatePicker.Size = New Size(110, 21)
        gbDate.Controls.Add(StartDatePicker)
        gbDate.Controls.Add(New Label With {.Text = "To:", .Location = New Point(178, 24), .AutoSize = True})
        EndDatePicker.Location = New Point(205, 20) : EndDatePicker.Size = New Size(110, 21)
        gbDate.Controls.Add(EndDatePicker)
        main.Controls.Add(gbDate)
        main.Controls.Add(OptionsPanel)
        Dim buttons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = False, .Size = New Size(330, 32)}
        buttons.Controls.Add(btnCancel)
        buttons.Controls.Add(btnPreview)
        main.Controls.Add(buttons)
        Controls.Add(main)
        AcceptButton = btnPreview
        CancelButton = btnCancel
        StartDatePicker.Text = Today.ToShortDateString
        EndDatePicker.Text = Today.ToShortDateString
    End Sub

    ''' <summary>Adds a check box to the options.</summary>
    Protected Function AddCheck(ByVal caption As String, Optional ByVal checked As Boolean = False) As CheckBox
        Dim c As New CheckBox With {.Text = caption, .Checked = checked, .AutoSize = True}
        OptionsPanel.Controls.Add(c)
        Return c
    End Function

    ''' <summary>Adds a captioned drop-down list to the options; the first item is selected.</summary>
    Protected Function AddChoice(ByVal caption As String, ByVal ParamArray items() As String) As ComboBox
        OptionsPanel.Controls.Add(New Label With {.Text = caption, .AutoSize = True})
        Dim c As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 320}
        c.Items.AddRange(items)
        If items.Length > 0 Then c.SelectedIndex = 0
        OptionsPanel.Controls.Add(c)
        Return c
    End Function

    ''' <summary>Adds a captioned text box to the options.</summary>
    Protected Function AddTextBox(ByVal caption As String) As TextBox
        OptionsPanel.Controls.Add(New Label With {.Text = caption, .AutoSize = True})
        Dim t As New TextBox With {.Width = 320}
        OptionsPanel.Controls.Add(t)
        Return t
    End Function

    ''' <summary>The start of the range: the start date, or 1/1/1700 when blank.</summary>
    Public ReadOnly Property StartDate As Date
        Get
            If IsDate(StartDatePicker.Text) Then Return CDate(StartDatePicker.Text).Date
            Return #1/1/1700#
        End Get
    End Property

    ''' <summary>The end of the range: the last second of the end date (today when blank).</summary>
    Public ReadOnly Property EndDate As Date
        Get
            Dim d = If(IsDate(EndDatePicker.Text), CDate(EndDatePicker.Text).Date, Today)
            Return d.AddDays(1).AddSeconds(-1)
        End Get
    End Property

    ''' <summary>The date range as the report headings print it.</summary>
    Protected ReadOnly Property DateCriteria As String
        Get
            If Not IsDate(StartDatePicker.Text) AndAlso Not IsDate(EndDatePicker.Text) Then Return "All Dates"
            If StartDate = EndDate.Date Then Return "Date: " & StartDate.ToShortDateString
            Return "Date Range: " & If(IsDate(StartDatePicker.Text), StartDate.ToShortDateString, "(start)") & " - " & EndDate.ToShortDateString
        End Get
    End Property

    ''' <summary>Builds the report with its data from the criteria; Nothing when there is nothing to show.</summary>
    Protected Overridable Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Return Nothing
    End Function

    ''' <summary>Builds and runs the report and opens its preview.</summary>
    Public Function ShowReport() As frmPreview
        Dim rpt = BuildReport()
        If rpt Is Nothing Then Return Nothing
        rpt.Run()
        LastReport = rpt
        Dim preview As New frmPreview(Me)
        preview.arView.Document = rpt.Document
        preview.Text = PreviewTitle
        If Owner IsNot Nothing AndAlso Owner.IsMdiContainer Then
            preview.MdiParent = Owner
        ElseIf MainForm IsNot Nothing AndAlso MainForm.IsMdiContainer Then
            preview.MdiParent = MainForm
        End If
        preview.Show()
        LastPreview = preview
        Return preview
    End Function

    Private Sub StartDatePicker_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles StartDatePicker.Leave
        StartDatePicker.Text = AutoFormatDate(StartDatePicker.Text)
    End Sub

    Private Sub EndDatePicker_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles EndDatePicker.Leave
        EndDatePicker.Text = AutoFormatDate(EndDatePicker.Text)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If ShowReport() IsNot Nothing Then Me.Hide()
        Catch ex As Exception
            MessageBox.Show("The report could not be built: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>Tells the user that the criteria selected nothing.</summary>
    Protected Sub NothingFound()
        MessageBox.Show("No records were found for the selected criteria.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
