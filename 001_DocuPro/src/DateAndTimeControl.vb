' DateAndTimeControl: a record date/time range, "From" date and time and "To" date and time, as
' frmPrintLabels reads it (StartDatePicker, txtStartTime, EndDatePicker, txtEndTime; all text, empty
' when not given). A time is tidied when its box is left (AutoFormatTime: "830a" -> "8:30 AM").

Public Class DateAndTimeControl
    Inherits UserControl

    Friend WithEvents StartDatePicker As New CustomDatePicker
    Friend WithEvents txtStartTime As New TextBox
    Friend WithEvents EndDatePicker As New CustomDatePicker
    Friend WithEvents txtEndTime As New TextBox
    Private ReadOnly lblCaption As New Label
    Private ReadOnly lblFrom As New Label
    Private ReadOnly lblTo As New Label
    Private ReadOnly lblDate As New Label
    Private ReadOnly lblTime As New Label

    Public Sub New()
        lblCaption.Text = "Record date and time"
        lblCaption.AutoSize = True
        lblCaption.Location = New Point(0, 2)
        lblDate.Text = "Date"
        lblDate.AutoSize = True
        lblDate.Location = New Point(44, 22)
        lblTime.Text = "Time"
        lblTime.AutoSize = True
        lblTime.Location = New Point(170, 22)
        lblFrom.Text = "From:"
        lblFrom.AutoSize = True
        lblFrom.Location = New Point(0, 42)
        StartDatePicker.Location = New Point(44, 39)
        StartDatePicker.Size = New Size(118, 20)
        txtStartTime.Location = New Point(170, 39)
        txtStartTime.Size = New Size(90, 20)
        lblTo.Text = "To:"
        lblTo.AutoSize = True
        lblTo.Location = New Point(0, 70)
        EndDatePicker.Location = New Point(44, 67)
        EndDatePicker.Size = New Size(118, 20)
        txtEndTime.Location = New Point(170, 67)
        txtEndTime.Size = New Size(90, 20)
        Controls.AddRange(New Control() {lblCaption, lblDate, lblTime, lblFrom, StartDatePicker, txtStartTime, lblTo, EndDatePicker, txtEndTime})
        Size = New Size(272, 95)
    End Sub

    Private Sub Time_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStartTime.Leave, txtEndTime.Leave
        Dim box As TextBox = DirectCast(sender, TextBox)
        If box.Text.Trim <> "" Then box.Text = AutoFormatTime(box.Text, False)
    End Sub
End Class
