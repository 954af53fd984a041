' Stand-in for Telerik's WPF input controls (Telerik.Windows.Controls): buttons, combo, masked text box,
' date/time picker and themes, written from the calls in DocuPro (SearchResults.xaml, eRecAcceptPrompt.xaml
' and their code, SearchCriteria.xaml.vb, DocumentSearch.xaml.vb). WPF does not run on Mono: these only
' need to compile; they keep their values plainly.

Imports System.Windows
Imports System.Windows.Controls

Namespace Telerik.Windows

    ''' <summary>Routed event data of the Telerik controls (RadMaskedTextBox.ValueChanged).</summary>
    Public Class RadRoutedEventArgs
        Inherits RoutedEventArgs
    End Class

End Namespace

Namespace Telerik.Windows.Controls

    Public Class RadButton
        Inherits Button
    End Class

    Public Class RadComboBox
        Inherits ComboBox
    End Class

    Public Class RadWatermarkTextBox
        Inherits TextBox
    End Class

    ''' <summary>Selection data of the grid's SelectionChanged.</summary>
    Public Class SelectionChangeEventArgs
        Inherits RadRoutedEventArgs

        Public Sub New(removedItems As IList, addedItems As IList)
            Me.RemovedItems = If(removedItems, New ArrayList())
            Me.AddedItems = If(addedItems, New ArrayList())
        End Sub

        Public ReadOnly Property AddedItems As IList
        Public ReadOnly Property RemovedItems As IList
    End Class

    ''' <summary>
    ''' Text box whose Value is the entered value and MaskedText the same value as text. Setting
    ''' either raises ValueChanged when the value changes.
    ''' </summary>
    Public Class RadMaskedTextBox
        Inherits Control

        Public Shared ReadOnly ValueProperty As DependencyProperty =
            DependencyProperty.Register("Value", GetType(Object), GetType(RadMaskedTextBox),
                                        New FrameworkPropertyMetadata(Nothing, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, AddressOf OnValueChanged))

        Public Event ValueChanged As EventHandler(Of RadRoutedEventArgs)

        Public Property Value As Object
            Get
                Return GetValue(ValueProperty)
            End Get
            Set(value As Object)
                SetValue(ValueProperty, value)
            End Set
        End Property

        Public Property MaskedText As String
            Get
                Dim v As Object = Value
                Return If(v Is Nothing, String.Empty, v.ToString())
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        Private Shared Sub OnValueChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
            DirectCast(d, RadMaskedTextBox).RaiseValueChanged()
        End Sub

        Private Sub RaiseValueChanged()
            RaiseEvent ValueChanged(Me, New RadRoutedEventArgs())
        End Sub
    End Class

    Public Enum InputMode
        DatePicker
        TimePicker
        DateTimePicker
    End Enum

    Public Enum DateTimePickerFormat
        [Short]
        [Long]
    End Enum

    ''' <summary>
    ''' Date and/or time picker. SelectedValue (bindable), SelectedDate and SelectedTime are views of
    ''' one value: SelectedTime is its time of day, and setting it keeps the date (today when none).
    ''' </summary>
    Public Class RadDateTimePicker
        Inherits Control

        Public Shared ReadOnly SelectedValueProperty As DependencyProperty =
            DependencyProperty.Register("SelectedValue", GetType(DateTime?), GetType(RadDateTimePicker),
                                        New FrameworkPropertyMetadata(Nothing, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, AddressOf OnSelectedValueChanged))

        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event DropDownOpened As RoutedEventHandler
        Public Event DropDownClosed As RoutedEventHandler

        Public Property InputMode As InputMode = InputMode.DateTimePicker
        Public Property DisplayFormat As DateTimePickerFormat = DateTimePickerFormat.Short
        Public Property DisplayDateEnd As DateTime?
        Public Property SelectableDateEnd As DateTime?
        Public Property DateTimeText As String = String.Empty

        Public Property SelectedValue As DateTime?
            Get
                Return CType(GetValue(SelectedValueProperty), DateTime?)
            End Get
            Set(value As DateTime?)
                SetValue(SelectedValueProperty, value)
            End Set
        End Property

        Public Property SelectedDate As DateTime?
            Get
                Return SelectedValue
            End Get
            Set(value As DateTime?)
                SelectedValue = value
            End Set
        End Property

        Public Property SelectedTime As TimeSpan?
            Get
                Dim v As DateTime? = SelectedValue
                If v.HasValue Then Return v.Value.TimeOfDay
                Return Nothing
            End Get
            Set(value As TimeSpan?)
                If value.HasValue Then
                    Dim day As DateTime = If(SelectedValue.HasValue, SelectedValue.Value.Date, DateTime.Today)
                    SelectedValue = day + value.Value
                Else
                    SelectedValue = Nothing
                End If
            End Set
        End Property

        Private Shared Sub OnSelectedValueChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
            DirectCast(d, RadDateTimePicker).RaiseSelectionChanged(e.OldValue, e.NewValue)
        End Sub

        Private Sub RaiseSelectionChanged(oldValue As Object, newValue As Object)
            Dim removed As New ArrayList()
            Dim added As New ArrayList()
            If oldValue IsNot Nothing Then removed.Add(oldValue)
            If newValue IsNot Nothing Then added.Add(newValue)
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(Primitives.Selector.SelectionChangedEvent, removed, added))
        End Sub
    End Class

    ''' <summary>A named look for the Telerik controls.</summary>
    Public Class Theme
    End Class

    Public Class Office_SilverTheme
        Inherits Theme
    End Class

    ''' <summary>Holds the theme the application chose for the Telerik controls.</summary>
    Public NotInheritable Class StyleManager
        Private Sub New()
        End Sub

        Public Shared Property ApplicationTheme As Theme
    End Class

End Namespace
