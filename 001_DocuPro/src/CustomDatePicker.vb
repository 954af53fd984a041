' The program's date box: a text box that takes a typed date (or a marker such as "<-auto->") and
' a drop-down calendar. Text is what callers read and set; Date is the typed date, if any.
Public Class CustomDatePicker
    Inherits UserControl

    Private WithEvents txtDate As New TextBox
    Private WithEvents btnDrop As New Button
    Private WithEvents calendar As New MonthCalendar
    Private dropDown As ToolStripDropDown

    Public Sub New()
        btnDrop.Text = "..."
        btnDrop.Width = 22
        btnDrop.Dock = DockStyle.Right
        btnDrop.TabStop = False
        txtDate.Dock = DockStyle.Fill
        Controls.Add(txtDate)
        Controls.Add(btnDrop)
        Height = txtDate.PreferredHeight
        calendar.MaxSelectionCount = 1
        dropDown = New ToolStripDropDown With {.Padding = Padding.Empty}
        dropDown.Items.Add(New ToolStripControlHost(calendar) With {.Padding = Padding.Empty})
    End Sub

    <System.ComponentModel.Browsable(True), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return txtDate.Text
        End Get
        Set(ByVal value As String)
            txtDate.Text = value
        End Set
    End Property

    ''' <summary>The date typed in the box, or DefaultDate when the box holds no date.</summary>
    Public Property [Date] As Date?
        Get
            If IsDate(txtDate.Text) Then Return CDate(txtDate.Text).Date
            Return DefaultDate
        End Get
        Set(ByVal value As Date?)
            txtDate.Text = If(value.HasValue, value.Value.ToShortDateString, "")
        End Set
    End Property

    Public Property DefaultDate As Date?

    Private Sub btnDrop_Click(sender As Object, e As EventArgs) Handles btnDrop.Click
        If Not Enabled Then Exit Sub
        calendar.SetDate(If(Me.Date, Today))
        dropDown.Show(Me, New Point(0, Height))
    End Sub

    Private Sub calendar_DateSelected(sender As Object, e As DateRangeEventArgs) Handles calendar.DateSelected
        txtDate.Text = e.Start.ToShortDateString
        dropDown.Close()
        txtDate.Focus()
    End Sub

    ''' <summary>A typed date is shown as a short date when the box is left.</summary>
    Private Sub txtDate_Leave(sender As Object, e As EventArgs) Handles txtDate.Leave
        If IsDate(txtDate.Text) Then txtDate.Text = CDate(txtDate.Text).ToShortDateString
    End Sub

    Private Sub txtDate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDate.KeyDown
        OnKeyDown(e)
    End Sub

    Private Sub txtDate_TextChanged(sender As Object, e As EventArgs) Handles txtDate.TextChanged
        OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        txtDate.Focus()
    End Sub
End Class
