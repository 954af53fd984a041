' A WPF user control that asks for a receipt date and time and reports the user's choice through
' its Closing event, with the outcome held in DialogStatus. Accept needs a time to be set. A time
' outside 8:00 to 17:00 does not close the prompt; it opens a nested warning dialog in an overlay
' inside this control. That dialog's Closing is routed to DialogClosing, which clears the overlay
' and, unless the warning was cancelled, closes this prompt as accepted. Changes in either picker
' are merged so both hold one combined date and time, and the time pickers show a hint tooltip
' while focused.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Animation

Partial Public Class eRecAcceptPrompt
    Inherits System.Windows.Controls.UserControl
    Implements IeRecDialog

    ''' <summary>
    ''' Cancelled is set before every raise of Closing, so a listener reads the outcome from
    ''' DialogStatus inside its handler.
    ''' </summary>
    Private _status As New eRecDialogStatus()
    Private _setTab As Boolean = False
    ''' <summary>
    ''' Holds at most one open tooltip per picker, keyed by PersistId; Dictionary.Add throws on an
    ''' existing key, so each ShowToolTip has to be followed by a HideToolTip for the same picker.
    ''' </summary>
    Private _openToolTips As New Dictionary(Of Integer, ToolTip)
    Public Event Closing(dialog As IeRecDialog) Implements IeRecDialog.Closing
    Public ReadOnly Property DialogStatus() As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim dt As New DateTime?
        Dim ts As New TimeSpan?
        ' Default Receipt Date and Time to Current Date and Time
        If GetOption(Utilities.Keys.eRecording.UseDefaultPackageTime) = "no" Then
            ReceiptTimePicker.SelectedTime = Nothing
        End If
        If GetOption("use_long_time_format") = "yes" Then ReceiptTimePicker.DisplayFormat = Telerik.Windows.Controls.DateTimePickerFormat.Long
        ' This only limits the calendar display; ReceiptDatePicker_SelectionChanged still resets a
        ' later date to today.
        If GetOption("AllowFutureDates") = "no" Then ReceiptDatePicker.DisplayDateEnd = Today
    End Sub
    Private Sub AcceptButton_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles AcceptButton.Click
        ' A missing time blocks acceptance: beep, focus the time picker, and play the blink
        ' storyboard if the resource is found.
        If (ReceiptTimePicker.SelectedTime Is Nothing) Then
            Beep()
            ReceiptTimePicker.Focus()
            ' Get the Storyboard from the element's Resources.
            Dim sb = CType(Me.TryFindResource("blinkAnimation"), Storyboard)
            If sb IsNot Nothing Then
                ' Begin animating the Storyboard.
                sb.Begin()
            End If
            Return
        End If


        ' Both ends are inclusive, so 8:00 and 17:00 pass while 17:30 or 7:59 opens the warning; a
        ' null time never gets here because of the check above.
        If Not ((ReceiptTimePicker.SelectedTime >= New TimeSpan(8, 0, 0)) AndAlso (ReceiptTimePicker.SelectedTime <= New TimeSpan(17, 0, 0))) Then
            ShowTimeWarning()
            Return
        End If

        _status.Cancelled = False
        RaiseEvent Closing(Me)
    End Sub
    Private Sub CancelButton_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles CancelButton.Click
        ' Cancel always closes the prompt, with Cancelled set first so listeners see it.
        _status.Cancelled = True
        RaiseEvent Closing(Me)
    End Sub
    Private Sub eRecAcceptPrompt_Loaded(sender As Object, e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded
        Dim dt As New DateTime?
        Dim ts As New TimeSpan?
        ' Runs the constructor's option check again on load, then focuses the first enabled
        ' control among date picker, time picker and Accept.
        If GetOption(Utilities.Keys.eRecording.UseDefaultPackageTime) = "no" Then ReceiptTimePicker.SelectedTime = Nothing
        If Me.ReceiptDatePicker.IsEnabled Then
            Me.ReceiptDatePicker.Focus()
        ElseIf Me.ReceiptTimePicker.IsEnabled Then
            Me.ReceiptTimePicker.Focus()
        Else
            Me.AcceptButton.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Only sizes the control; the callback is not invoked and showing the control is left to
    ''' whoever hosts it.
    ''' </summary>
    Public Sub ShowDialog(width As Integer, height As Integer, callback As Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
    End Sub
    Private Sub ReceiptDatePicker_PreviewKeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles ReceiptDatePicker.PreviewKeyDown
        ' Tab without Shift moves from the date picker to the time picker; Handled stops the
        ' default traversal from moving focus again.
        If ((e.Key = System.Windows.Input.Key.Tab) AndAlso (Keyboard.Modifiers <> ModifierKeys.Shift)) Then
            ReceiptTimePicker.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the next element and, if that is a watermark text box, selects its contents
    ''' so typing replaces them.
    ''' </summary>
    Private Sub ForceTabToTextBox(sender As Object, e As System.Windows.Input.KeyEventArgs)
        If ((e.Key = System.Windows.Input.Key.Tab) AndAlso (Keyboard.Modifiers <> ModifierKeys.Shift)) Then
            ' Focus has not yet moved to the textbox, but when it does, make sure the contents are selected.
            Dim traversalRequest = New System.Windows.Input.TraversalRequest(System.Windows.Input.FocusNavigationDirection.Next)
            Dim elementWithFocus As UIElement = CType(Keyboard.FocusedElement, UIElement)
            elementWithFocus.MoveFocus(traversalRequest)
            elementWithFocus = CType(Keyboard.FocusedElement, UIElement)
            If TypeOf elementWithFocus Is Telerik.Windows.Controls.RadWatermarkTextBox Then
                elementWithFocus.Focus()
                TryCast(elementWithFocus, Telerik.Windows.Controls.RadWatermarkTextBox).SelectAll()
            End If

            e.Handled = True
        End If
    End Sub

    Private Sub ReceiptDatePicker_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles ReceiptDatePicker.SelectionChanged
        ' The clamp applies only when SelectableDateEnd is set: a date after today is replaced by
        ' today and a beep sounds.
        If ReceiptDatePicker.SelectableDateEnd IsNot Nothing Then
            Dim selectedItem As Object = If(e.AddedItems.Count > 0, e.AddedItems(0), Nothing)
            If selectedItem IsNot Nothing Then
                Dim selectedDate As Date = selectedItem
                If selectedDate.Date > Today Then
                    ReceiptDatePicker.SelectedDate = Today
                    Beep()
                End If
            End If
        End If

        syncDateAndTime()
    End Sub

    Private Sub TimePicker_GotFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        ShowToolTip(sender)
    End Sub

    Private Sub ShowToolTip(ByVal sender As Object)
        Dim tip As New ToolTip
        tip.Content = "Enter time in Military format" + Environment.NewLine + "to ensure correct time of day."
        tip.PlacementTarget = CType(sender, Telerik.Windows.Controls.RadDateTimePicker)
        tip.Placement = Primitives.PlacementMode.Right
        tip.IsOpen = True

        _openToolTips.Add(CType(sender, Telerik.Windows.Controls.RadDateTimePicker).PersistId, tip)
    End Sub

    Private Sub HideToolTip(ByVal sender As Object)
        If _openToolTips.ContainsKey(CType(sender, Telerik.Windows.Controls.RadDateTimePicker).PersistId) Then
            _openToolTips(CType(sender, Telerik.Windows.Controls.RadDateTimePicker).PersistId).IsOpen = False
            _openToolTips.Remove(CType(sender, Control).PersistId)
        End If
    End Sub

    Private Sub TimePicker_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        HideToolTip(sender)
    End Sub

    Private Sub TimePicker_DropDownClosed(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        ' Shows the hint again after the drop-down closes only if the picker still has focus;
        ' otherwise LostFocus has already hidden it.
        If CType(sender, Telerik.Windows.Controls.RadDateTimePicker).IsFocused Then
            ShowToolTip(sender)
        End If
    End Sub

    Private Sub TimePicker_DropDownOpened(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        HideToolTip(sender)
    End Sub

    Private Sub ReceiptTimePicker_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles ReceiptTimePicker.SelectionChanged
        syncDateAndTime()
    End Sub

    Private Sub syncDateAndTime()
        If ReceiptDatePicker.SelectedDate IsNot Nothing AndAlso ReceiptTimePicker.SelectedDate IsNot Nothing Then
            ' Date drops any time already on the date picker, so a day carrying 09:00 plus a time
            ' of 14:30 gives that day at 14:30, not 23:30.
            Dim combinedDate As Date = ReceiptDatePicker.SelectedDate.Value.Date + ReceiptTimePicker.SelectedTime

            ReceiptDatePicker.SelectedDate = combinedDate
            ReceiptTimePicker.SelectedDate = combinedDate
        End If
    End Sub

#Region "Dialog Handling"


    Private Sub ShowTimeWarning(Optional warningHeader As String = "Correct Time?", Optional warningMessage As String = "The receipt time you provided is outside the expected 8 AM - 5 PM range.")
        ' The warning dialog shares this control's data context, which is cast to PackageBinding.
        Dim dialogContext As eRecording.UI.PackageBinding = Me.DataContext

        Dim eRecWarnTimeDialog As New eRecWarnTimeRange()
        eRecWarnTimeDialog.DataContext = dialogContext

        eRecWarnTimeDialog.WarningMessage.Text = warningMessage
        eRecWarnTimeDialog.WarningHeader.Text = warningHeader

        ShowDialog(eRecWarnTimeDialog, 560, 335)
    End Sub


    ''' <summary>
    ''' The blocker and container are made visible and Closing is subscribed before the dialog is
    ''' sized and added to PopupContainer.
    ''' </summary>
    Private Sub ShowDialog(dlg As IeRecDialog, width As Integer, height As Integer)
        Dim element As UIElement = CType(dlg, UIElement)

        ShowPopup()

        AddHandler dlg.Closing, AddressOf DialogClosing
        dlg.ShowDialog(width, height, Nothing)

        PopupContainer.Children.Add(element)
    End Sub
    Private Sub ShowPopup()
        Blocker.Visibility = Visibility.Visible
        PopupContainer.Visibility = Visibility.Visible
    End Sub
    ''' <summary>
    ''' Closing event handler for the popup dialog.
    ''' </summary>
    Public Sub DialogClosing(ByVal dlg As IeRecDialog)
        ' Unsubscribing keeps repeated warnings from stacking handlers on the same dialog.
        RemoveHandler dlg.Closing, AddressOf DialogClosing
        PopupContainer.Children.Clear()
        HidePopup()

        ' If status was canceled, don't close the outer dialog.
        If Not dlg.DialogStatus.Cancelled Then
            _status.Cancelled = False
            RaiseEvent Closing(Me)
        End If
    End Sub
    Private Sub HidePopup()
        PopupContainer.Visibility = Visibility.Collapsed
        Blocker.Visibility = Visibility.Collapsed
    End Sub

#End Region

End Class
