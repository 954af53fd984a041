' Stand-in for Telerik's WPF grid (RadGridView with its columns, column collection, item collection,
' filter descriptors and event data), written from the calls in DocuPro (SearchResults.xaml and its code,
' DocumentSearch.xaml.vb, frmDocument.Instruments.vb search-grid navigation). WPF does not run on Mono: these
' only need to compile; the grid keeps its rows, columns and current row plainly.

Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Namespace Telerik.Windows.Data

    ''' <summary>A filter on the grid's rows.</summary>
    Public Interface IFilterDescriptor
    End Interface

    Public Class FilterDescriptorCollection
        Inherits ObservableCollection(Of IFilterDescriptor)
    End Class

    ''' <summary>
    ''' The grid's rows as they stand after its ItemsSource was set, with a current-row position
    ''' (before the first row when there is none). No filters are applied, so Count equals
    ''' TotalItemCount.
    ''' </summary>
    Public Class DataItemCollection
        Implements IEnumerable

        Private ReadOnly _items As New List(Of Object)
        Private _position As Integer = -1

        ''' <summary>
        ''' Items holds a copy made when ItemsSource is set, so later adds or removes in an
        ''' observable source never reach it in this stub, whereas Telerik's grid follows such
        ''' changes.
        ''' </summary>
        Friend Sub Reset(source As IEnumerable)
            _items.Clear()
            If source IsNot Nothing Then
                For Each item As Object In source
                    _items.Add(item)
                Next
            End If
            _position = If(_items.Count > 0, 0, -1)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public ReadOnly Property TotalItemCount As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property CurrentItem As Object
            Get
                If _position >= 0 AndAlso _position < _items.Count Then Return _items(_position)
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property IsCurrentBeforeFirst As Boolean
            Get
                Return _position < 0
            End Get
        End Property

        Public ReadOnly Property IsCurrentAfterLast As Boolean
            Get
                Return _position >= _items.Count
            End Get
        End Property

        Public Function MoveCurrentTo(item As Object) As Boolean
            _position = _items.IndexOf(item)
            Return _position >= 0
        End Function

        Public Function MoveCurrentToFirst() As Boolean
            _position = 0
            Return Not IsCurrentAfterLast
        End Function

        Public Function MoveCurrentToLast() As Boolean
            _position = _items.Count - 1
            Return Not IsCurrentBeforeFirst
        End Function

        Public Function MoveCurrentToNext() As Boolean
            If _position < _items.Count Then _position += 1
            Return Not IsCurrentAfterLast
        End Function

        Public Function MoveCurrentToPrevious() As Boolean
            If _position >= 0 Then _position -= 1
            Return Not IsCurrentBeforeFirst
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

End Namespace

Namespace Telerik.Windows.Controls

    ''' <summary>A column width, in device-independent units.</summary>
    Public Structure GridViewLength
        Public Sub New(value As Double)
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As Double
    End Structure

    ''' <summary>A grid column. UniqueName names it in the grid's Columns.</summary>
    Public Class GridViewColumn
        Inherits FrameworkContentElement

        Public Property Header As Object
        Public Property UniqueName As String
        Public Property Width As GridViewLength
        Public Property CellTemplate As DataTemplate
        Public Property TextWrapping As TextWrapping = TextWrapping.NoWrap
        Public Property TextTrimming As TextTrimming = TextTrimming.None
        Public Property IsVisible As Boolean = True

        Public Overrides Function ToString() As String
            Return If(Header Is Nothing, UniqueName, Header.ToString())
        End Function
    End Class

    ''' <summary>A column bound to a property of the row.</summary>
    Public Class GridViewBoundColumnBase
        Inherits GridViewColumn

        Public Property DataMemberBinding As Binding
        Public Property DataType As Type
        Public Property DataFormatString As String
        Public Property FilteringControl As GridView.IFilteringControl
    End Class

    Public Class GridViewDataColumn
        Inherits GridViewBoundColumnBase
    End Class

    ''' <summary>The grid's columns; a column is also found by its UniqueName.</summary>
    Public Class GridViewColumnCollection
        Inherits ObservableCollection(Of GridViewColumn)

        Default Public Overloads ReadOnly Property Item(uniqueName As String) As GridViewColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.UniqueName, uniqueName, StringComparison.Ordinal))
            End Get
        End Property
    End Class

    ''' <summary>Column generation data: Cancel leaves the column out.</summary>
    Public Class GridViewAutoGeneratingColumnEventArgs
        Inherits RadRoutedEventArgs

        Public Property Column As GridViewColumn
        Public Property Cancel As Boolean
    End Class

    ''' <summary>
    ''' Data grid. Setting ItemsSource loads its rows into Items, puts the first row current and
    ''' raises DataLoaded.
    ''' </summary>
    Public Class RadGridView
        Inherits Control

        Public Shared ReadOnly ItemsSourceProperty As DependencyProperty =
            DependencyProperty.Register("ItemsSource", GetType(IEnumerable), GetType(RadGridView),
                                        New FrameworkPropertyMetadata(Nothing, AddressOf OnItemsSourceChanged))

        Public Shared ReadOnly SelectedItemProperty As DependencyProperty =
            DependencyProperty.Register("SelectedItem", GetType(Object), GetType(RadGridView),
                                        New FrameworkPropertyMetadata(Nothing, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault))

        ''' <summary>
        ''' This stub builds no columns, applies no filters and creates no rows, so
        ''' AutoGeneratingColumn, Filtered and RowLoaded are never raised here; Telerik's grid
        ''' raises them while generating columns, filtering and loading rows.
        ''' </summary>
        Public Event AutoGeneratingColumn As EventHandler(Of GridViewAutoGeneratingColumnEventArgs)
        Public Event DataLoaded As EventHandler
        Public Event Filtered As EventHandler(Of GridView.GridViewFilteredEventArgs)
        Public Event RowLoaded As EventHandler(Of GridView.RowLoadedEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangeEventArgs)

        Public ReadOnly Property Columns As New GridViewColumnCollection()
        Public ReadOnly Property Items As New Telerik.Windows.Data.DataItemCollection()
        Public ReadOnly Property SelectedItems As New ObservableCollection(Of Object)()
        Public ReadOnly Property FilterDescriptors As New Telerik.Windows.Data.FilterDescriptorCollection()

        Public Property IsReadOnly As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property SelectionMode As SelectionMode = SelectionMode.Single
        Public Property FrozenColumnCount As Integer
        Public Property RowHeight As Double = 24
        Public Property CanUserFreezeColumns As Boolean = True
        Public Property CanUserReorderColumns As Boolean = True
        Public Property CanUserResizeColumns As Boolean = True
        Public Property DataLoadMode As GridView.DataLoadMode = GridView.DataLoadMode.Synchronous

        Public Property ItemsSource As IEnumerable
            Get
                Return CType(GetValue(ItemsSourceProperty), IEnumerable)
            End Get
            Set(value As IEnumerable)
                SetValue(ItemsSourceProperty, value)
            End Set
        End Property

        ''' <summary>The selected row; setting it makes it the only one in SelectedItems.</summary>
        Public Property SelectedItem As Object
            Get
                Return GetValue(SelectedItemProperty)
            End Get
            Set(value As Object)
                ' Only assignments through this property refresh SelectedItems and raise
                ' SelectionChanged, even when the same row is set again; a binding that writes
                ' SelectedItemProperty directly skips both in this stub, unlike Telerik's grid,
                ' which keeps the selection in step on any change.
                Dim removed As New ArrayList(SelectedItems.ToList())
                SetValue(SelectedItemProperty, value)
                SelectedItems.Clear()
                If value IsNot Nothing Then SelectedItems.Add(value)
                RaiseEvent SelectionChanged(Me, New SelectionChangeEventArgs(removed, New ArrayList(SelectedItems.ToList())))
            End Set
        End Property

        Public Property CurrentItem As Object
            Get
                Return Items.CurrentItem
            End Get
            Set(value As Object)
                Items.MoveCurrentTo(value)
            End Set
        End Property

        Private Shared Sub OnItemsSourceChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
            Dim grid = DirectCast(d, RadGridView)
            grid.Items.Reset(TryCast(e.NewValue, IEnumerable))
            grid.RaiseDataLoaded()
        End Sub

        Private Sub RaiseDataLoaded()
            RaiseEvent DataLoaded(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace Telerik.Windows.Controls.GridView

    Public Enum DataLoadMode
        Synchronous
        Asynchronous
    End Enum

    ''' <summary>The popup that filters one column.</summary>
    Public Interface IFilteringControl
    End Interface

    Public Class FilteringControl
        Inherits Control
        Implements IFilteringControl
    End Class

    ''' <summary>A row of the grid as shown.</summary>
    Public Class GridViewRowItem
        Inherits Control
    End Class

    Public Class RowLoadedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As GridViewRowItem
    End Class

    Public Class GridViewFilteredEventArgs
        Inherits EventArgs
    End Class

End Namespace
