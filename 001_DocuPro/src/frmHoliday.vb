' frmHoliday: adds one holiday from the options window's Holidays page, either a fixed date
' ("Every July 4") or a weekday of a week of a month ("The fourth Thursday of November"), as
' GetHolidayDisplay reads it back (Holidays.Month, Day; or DayOfWeek 1-7 from Sunday and Week 1-5).
' OK saves the row and closes with DialogResult.OK.

Public Class frmHoliday
    Inherits Form

    Private ReadOnly txtName As New TextBox
    Private ReadOnly radFixed As New RadioButton
    Private ReadOnly radFloating As New RadioButton
    ''' <summary>
    ''' Items are January to December, so SelectedIndex + 1 is the month number stored.
    ''' </summary>
    Private ReadOnly cboMonth As New ComboBox
    Private ReadOnly nudDay As New NumericUpDown
    Private ReadOnly cboWeek As New ComboBox
    Private ReadOnly cboDayOfWeek As New ComboBox
    Private ReadOnly cboFloatMonth As New ComboBox
    Private ReadOnly btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        Text = "Add Holiday"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(400, 190)

        Dim lblName As New Label With {.Text = "Name:", .AutoSize = True, .Location = New Point(12, 15)}
        txtName.Location = New Point(80, 12)
        txtName.Size = New Size(305, 20)
        txtName.MaxLength = 50

        radFixed.Text = "Every"
        radFixed.AutoSize = True
        radFixed.Location = New Point(12, 50)
        radFixed.Checked = True
        cboMonth.DropDownStyle = ComboBoxStyle.DropDownList
        cboMonth.Location = New Point(80, 48)
        cboMonth.Size = New Size(120, 21)
        nudDay.Location = New Point(210, 48)
        nudDay.Size = New Size(50, 20)
        nudDay.Minimum = 1
        ' The limit of 31 holds for every month; the month-specific limit is checked when OK is
        ' clicked.
        nudDay.Maximum = 31

        radFloating.Text = "The"
        radFloating.AutoSize = True
        radFloating.Location = New Point(12, 90)
        cboWeek.DropDownStyle = ComboBoxStyle.DropDownList
        cboWeek.Location = New Point(80, 88)
        cboWeek.Size = New Size(80, 21)
        ' Index 0 to 4 becomes Week 1 to 5 on save.
        cboWeek.Items.AddRange(New Object() {"first", "second", "third", "fourth", "fifth"})
        cboDayOfWeek.DropDownStyle = ComboBoxStyle.DropDownList
        cboDayOfWeek.Location = New Point(168, 88)
        cboDayOfWeek.Size = New Size(100, 21)
        Dim lblOf As New Label With {.Text = "of", .AutoSize = True, .Location = New Point(274, 91)}
        cboFloatMonth.DropDownStyle = ComboBoxStyle.DropDownList
        cboFloatMonth.Location = New Point(295, 88)
        cboFloatMonth.Size = New Size(90, 21)

        For m As Integer = 1 To 12
            cboMonth.Items.Add(MonthName(m))
            cboFloatMonth.Items.Add(MonthName(m))
        Next
        For d As Integer = 1 To 7
            ' Full weekday names, starting from Sunday, so index 0 is Sunday.
            cboDayOfWeek.Items.Add(WeekdayName(d, False, FirstDayOfWeek.Sunday))
        Next
        cboMonth.SelectedIndex = 0
        cboFloatMonth.SelectedIndex = 0
        cboWeek.SelectedIndex = 0
        ' The floating kind starts on Monday (index 1), with first week of January preselected.
        cboDayOfWeek.SelectedIndex = 1

        btnOK.Text = "OK"
        btnOK.Location = New Point(224, 150)
        btnOK.Size = New Size(75, 24)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(310, 150)
        btnCancel.Size = New Size(75, 24)
        ' Only Cancel closes by itself; OK has no DialogResult, so a failed check in btnOK_Click
        ' leaves the dialog open.
        btnCancel.DialogResult = DialogResult.Cancel
        AcceptButton = btnOK
        CancelButton = btnCancel

        Controls.AddRange(New Control() {lblName, txtName, radFixed, cboMonth, nudDay, radFloating, cboWeek, cboDayOfWeek, lblOf, cboFloatMonth, btnOK, btnCancel})
        ' Only radFixed is watched: the two radio buttons share one container, so switching either
        ' way changes radFixed.Checked and raises this event.
        AddHandler radFixed.CheckedChanged, AddressOf Kind_CheckedChanged
        AddHandler btnOK.Click, AddressOf btnOK_Click
        ' Sets the initial enabled state, with the fixed-date controls active because radFixed
        ' starts checked.
        UpdateKind()
    End Sub

    Private Sub Kind_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateKind()
    End Sub

    Private Sub UpdateKind()
        cboMonth.Enabled = radFixed.Checked
        nudDay.Enabled = radFixed.Checked
        cboWeek.Enabled = Not radFixed.Checked
        cboDayOfWeek.Enabled = Not radFixed.Checked
        cboFloatMonth.Enabled = Not radFixed.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A name of only spaces counts as empty, and the name is saved trimmed.
        If txtName.Text.Trim = "" Then
            MessageBox.Show("Enter a name for the holiday.", "Add Holiday", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtName.Focus()
            Return
        End If

        Dim h As New Holiday With {.Name = txtName.Text.Trim}
        If radFixed.Checked Then
            h.Month = cboMonth.SelectedIndex + 1
            ' The day must exist in that month (February 29 is allowed).
            If nudDay.Value > Date.DaysInMonth(2000, h.Month.Value) Then
                MessageBox.Show(MonthName(h.Month.Value) & " has no day " & nudDay.Value & ".", "Add Holiday", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            h.Day = CInt(nudDay.Value)
            ' Zero marks the parts a fixed date does not use; the floating branch zeroes Day
            ' instead.
            h.DayOfWeek = 0
            h.Week = 0
        Else
            h.Month = cboFloatMonth.SelectedIndex + 1
            h.Day = 0
            h.DayOfWeek = cboDayOfWeek.SelectedIndex + 1
            h.Week = cboWeek.SelectedIndex + 1
        End If

        ' A new data context is used for this one insert; the row is written only when
        ' SubmitChanges runs.
        Dim dc As New ServerDataDC
        dc.Holidays.InsertOnSubmit(h)
        dc.SubmitChanges()

        ' Setting DialogResult tells the caller that a row was saved.
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
