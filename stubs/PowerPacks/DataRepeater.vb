' Stand-in for Microsoft.VisualBasic.PowerPacks' DataRepeater: the title window's liens list, written
' from the calls in DocuPro. For each item of its DataSource it shows a copy of its ItemTemplate: the
' template's controls are cloned with their designer properties, their data bindings (bound to that
' item instead of the list) and the event handlers the form attached to them. It raises DrawItem
' per item (again when the item's data changes or on Refresh) and DeletingItems before the Delete
' key removes the current item, and follows the data source's changes and current position.
Imports System.Collections
Imports System.Collections.Specialized
Imports System.Reflection

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>One shown item of a DataRepeater (and the repeater's ItemTemplate).</summary>
    <ToolboxItem(False)>
    Public Class DataRepeaterItem
        Inherits Panel

        Private _itemIndex As Integer = -1
        Friend Repeater As DataRepeater
        Friend DataItem As Object

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        ''' <summary>Position of this item's data in the data source; -1 for the template.</summary>
        <Browsable(False)>
        Public ReadOnly Property ItemIndex As Integer
            Get
                Return _itemIndex
            End Get
        End Property

        Friend Sub SetItemIndex(value As Integer)
            _itemIndex = value
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Repeater IsNot Nothing Then Focus()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            ' Focus on the item or any of its controls makes the item current.
            If Repeater IsNot Nothing AndAlso _itemIndex >= 0 Then Repeater.CurrentItemIndex = _itemIndex
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Repeater IsNot Nothing AndAlso Not e.Handled Then Repeater.ItemKeyDown(Me, e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Repeater Is Nothing Then Return
            ' A line under each item parts it from the next.
            Using pen As New Pen(SystemColors.ControlDark)
                e.Graphics.DrawLine(pen, 0, Height - 1, Width, Height - 1)
            End Using
            If Repeater.CurrentItem Is Me Then
                ' The current item is marked by a bar on its left edge.
                Using brush As New SolidBrush(SystemColors.Highlight)
                    e.Graphics.FillRectangle(brush, 0, 0, 4, Height)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Arguments naming one item: DrawItem.</summary>
    Public Class DataRepeaterItemEventArgs
        Inherits EventArgs

        Private ReadOnly _item As DataRepeaterItem

        Public Sub New(dataRepeaterItem As DataRepeaterItem)
            _item = dataRepeaterItem
        End Sub

        Public ReadOnly Property DataRepeaterItem As DataRepeaterItem
            Get
                Return _item
            End Get
        End Property
    End Class

    ''' <summary>Arguments of DeletingItems: Cancel keeps the items.</summary>
    Public Class DataRepeaterAddRemoveItemsCancelEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>
    ''' Repeats ItemTemplate once per item of DataSource, one under another, in a scrolling area.
    ''' The current item follows the data source's Position both ways.
    ''' </summary>
    Public Class DataRepeater
        Inherits Panel

        Private ReadOnly _template As New DataRepeaterItem
        Private ReadOnly _items As New List(Of DataRepeaterItem)
        Private _dataSource As Object
        Private _source As BindingSource
        Private _ownsSource As Boolean
        Private _collection As INotifyCollectionChanged
        Private _currentIndex As Integer = -1
        Private _building As Boolean
        Private _refreshing As Boolean

        ''' <summary>Raised when an item is shown and whenever its data changes.</summary>
        Public Event DrawItem As EventHandler(Of DataRepeaterItemEventArgs)
        ''' <summary>Raised before items are removed by the user; Cancel keeps them.</summary>
        Public Event DeletingItems As EventHandler(Of DataRepeaterAddRemoveItemsCancelEventArgs)

        Public Sub New()
            AutoScroll = True
            AddHandler _template.ControlAdded, AddressOf TemplateChanged
            AddHandler _template.ControlRemoved, AddressOf TemplateChanged
        End Sub

        ''' <summary>The panel whose controls each item copies. It is never shown itself.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ItemTemplate As DataRepeaterItem
            Get
                Return _template
            End Get
        End Property

        ''' <summary>A BindingSource or a list; each of its items gets a copy of the template.</summary>
        <AttributeProvider(GetType(IListSource))>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If value Is _dataSource Then Return
                Unhook()
                _dataSource = value
                If value Is Nothing Then
                    _source = Nothing
                ElseIf TypeOf value Is BindingSource Then
                    _source = DirectCast(value, BindingSource)
                Else
                    _source = New BindingSource(value, "")
                    _ownsSource = True
                End If
                If _source IsNot Nothing Then
                    AddHandler _source.ListChanged, AddressOf SourceListChanged
                    AddHandler _source.PositionChanged, AddressOf SourcePositionChanged
                End If
                Rebuild()
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property ItemCount As Integer
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>Index of the current item; setting it also moves the data source's Position.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CurrentItemIndex As Integer
            Get
                Return _currentIndex
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= _items.Count Then Throw New ArgumentOutOfRangeException(NameOf(value))
                SetCurrent(value)
                If value >= 0 AndAlso _source IsNot Nothing AndAlso _source.Position <> value Then _source.Position = value
            End Set
        End Property

        ''' <summary>The item at CurrentItemIndex, or Nothing when there is none.</summary>
        <Browsable(False)>
        Public ReadOnly Property CurrentItem As DataRepeaterItem
            Get
                If _currentIndex < 0 OrElse _currentIndex >= _items.Count Then Return Nothing
                Return _items(_currentIndex)
            End Get
        End Property

        ' ---- items ----

        Private Function DataItems() As IList
            If _source Is Nothing Then Return New ArrayList
            Return _source.List
        End Function

        Private Sub Rebuild()
            _building = True
            SuspendLayout()
            Try
                For Each item As DataRepeaterItem In _items
                    Unwatch(item)
                    Controls.Remove(item)
                    item.Dispose()
                Next
                _items.Clear()
                HookCollection()
                Dim list As IList = DataItems()
                For index As Integer = 0 To list.Count - 1
                    _items.Add(MakeItem(list(index), index))
                Next
                Dim position As Integer = If(_source Is Nothing, -1, _source.Position)
                _currentIndex = If(position >= 0 AndAlso position < _items.Count, position, If(_items.Count > 0, 0, -1))
            Finally
                ResumeLayout(True)
                _building = False
            End Try
            ' Every item exists before any is drawn, so CurrentItem is there for the handlers.
            For Each item As DataRepeaterItem In _items
                OnDrawItem(New DataRepeaterItemEventArgs(item))
            Next
        End Sub

        Private Sub InsertAt(index As Integer)
            Dim item As DataRepeaterItem
            ' The new copy's first values may write back to its data; the notices of that wait.
            _building = True
            Try
                item = MakeItem(DataItems()(index), index)
                _items.Insert(index, item)
                Renumber()
                PerformLayout()
                If _currentIndex >= index Then _currentIndex += 1
                If _currentIndex < 0 Then _currentIndex = 0
            Finally
                _building = False
            End Try
            OnDrawItem(New DataRepeaterItemEventArgs(item))
        End Sub

        Private Sub RemoveAt(index As Integer)
            Dim item As DataRepeaterItem = _items(index)
            _items.RemoveAt(index)
            Unwatch(item)
            Controls.Remove(item)
            item.Dispose()
            Renumber()
            If _currentIndex >= _items.Count Then _currentIndex = _items.Count - 1
            PerformLayout()
            Invalidate(True)
        End Sub

        Private Sub Renumber()
            For index As Integer = 0 To _items.Count - 1
                _items(index).SetItemIndex(index)
            Next
        End Sub

        ''' <summary>A copy of the template for one data item: controls, bindings, then handlers.</summary>
        Private Function MakeItem(dataItem As Object, index As Integer) As DataRepeaterItem
            Dim item As New DataRepeaterItem
            item.Repeater = Me
            item.DataItem = dataItem
            item.SetItemIndex(index)
            item.BackColor = _template.BackColor
            item.ForeColor = _template.ForeColor
            item.Font = _template.Font
            item.Size = _template.Size
            item.Enabled = _template.Enabled
            item.SuspendLayout()
            Dim pairs As New List(Of KeyValuePair(Of Control, Control))
            For Each original As Control In _template.Controls
                item.Controls.Add(CloneControl(original, dataItem, pairs))
            Next
            item.ResumeLayout(False)
            ' Added to the repeater, the copies bind through the form's binding context and take
            ' their values; the handlers come after, so those first values raise none of them.
            ' Mono binds them only when told of that context, which it makes unasked while the
            ' repeater is hidden (the Liens tab not yet shown): the item is handed it here.
            Controls.Add(item)
            item.BindingContext = BindingContext
            For Each pair As KeyValuePair(Of Control, Control) In pairs
                CopyHandlers(pair.Key, pair.Value)
            Next
            Watch(item)
            Return item
        End Function

        Private Function CloneControl(original As Control, dataItem As Object, pairs As List(Of KeyValuePair(Of Control, Control))) As Control
            Dim copy As Control = DirectCast(Activator.CreateInstance(original.GetType()), Control)
            copy.Name = original.Name
            Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(original)
            Dim placing As New List(Of PropertyDescriptor)
            For Each prop As PropertyDescriptor In properties
                If Not Copyable(prop, original) Then Continue For
                If prop.Name = "Location" OrElse prop.Name = "Size" OrElse prop.Name = "ClientSize" Then
                    placing.Add(prop)
                    Continue For
                End If
                SetValue(prop, original, copy)
            Next
            ' Size and place last, after what limits them (Multiline, AutoSize, Dock).
            For Each prop As PropertyDescriptor In placing
                SetValue(prop, original, copy)
            Next
            For Each binding As Binding In original.DataBindings
                copy.DataBindings.Add(CopyBinding(binding, dataItem))
            Next
            For Each child As Control In original.Controls
                copy.Controls.Add(CloneControl(child, dataItem, pairs))
            Next
            pairs.Add(New KeyValuePair(Of Control, Control)(original, copy))
            Return copy
        End Function

        ''' <summary>Properties the designer would write: settable, serialized and not left at their default.</summary>
        Private Shared Function Copyable(prop As PropertyDescriptor, original As Control) As Boolean
            If prop.IsReadOnly Then Return False
            Select Case prop.Name
                Case "Name", "Parent", "Site", "WindowTarget", "DataBindings", "BindingContext", "ContextMenu", "ContextMenuStrip"
                    Return False
            End Select
            If prop.SerializationVisibility = DesignerSerializationVisibility.Hidden Then Return False
            Try
                Return prop.ShouldSerializeValue(original)
            Catch
                Return False
            End Try
        End Function

        Private Shared Sub SetValue(prop As PropertyDescriptor, original As Control, copy As Control)
            Try
                prop.SetValue(copy, prop.GetValue(original))
            Catch
                ' A property the copy refuses keeps its default.
            End Try
        End Sub

        ''' <summary>A binding to the repeater's source becomes a binding to this item; others are copied as they are.</summary>
        Private Function CopyBinding(binding As Binding, dataItem As Object) As Binding
            Dim source As Object = binding.DataSource
            If source Is _dataSource OrElse source Is _source Then source = dataItem
            Dim copy As New Binding(binding.PropertyName, source, binding.BindingMemberInfo.BindingMember,
                                    binding.FormattingEnabled, binding.DataSourceUpdateMode, binding.NullValue,
                                    binding.FormatString, binding.FormatInfo)
            copy.DataSourceNullValue = binding.DataSourceNullValue
            copy.ControlUpdateMode = binding.ControlUpdateMode
            Return copy
        End Function

        ' ---- handlers the form attached to the template's controls ----

        Private Shared ReadOnly EventsProperty As PropertyInfo =
            GetType(Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic)

        ''' <summary>
        ''' Attaches to the copy every handler of the form's code found on the original (its Handles
        ''' clauses), read from the original's event list. Handlers of the framework are left out.
        ''' </summary>
        Private Shared Sub CopyHandlers(original As Control, copy As Control)
            Dim source As EventHandlerList = TryCast(EventsProperty.GetValue(original, Nothing), EventHandlerList)
            Dim target As EventHandlerList = TryCast(EventsProperty.GetValue(copy, Nothing), EventHandlerList)
            If source Is Nothing OrElse target Is Nothing Then Return
            Dim headField As FieldInfo = Nothing
            For Each field As FieldInfo In GetType(EventHandlerList).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If field.FieldType.DeclaringType Is GetType(EventHandlerList) Then headField = field
            Next
            If headField Is Nothing Then Return
            Dim entryType As Type = headField.FieldType
            Dim nextField As FieldInfo = Nothing, keyField As FieldInfo = Nothing, handlerField As FieldInfo = Nothing
            For Each field As FieldInfo In entryType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                If field.FieldType Is entryType Then
                    nextField = field
                ElseIf field.FieldType Is GetType(Object) Then
                    keyField = field
                ElseIf field.FieldType Is GetType([Delegate]) Then
                    handlerField = field
                End If
            Next
            If nextField Is Nothing OrElse keyField Is Nothing OrElse handlerField Is Nothing Then Return
            Dim entry As Object = headField.GetValue(source)
            While entry IsNot Nothing
                Dim handler As [Delegate] = TryCast(handlerField.GetValue(entry), [Delegate])
                If handler IsNot Nothing Then
                    For Each part As [Delegate] In handler.GetInvocationList()
                        If FromProgram(part) Then target.AddHandler(keyField.GetValue(entry), part)
                    Next
                End If
                entry = nextField.GetValue(entry)
            End While
        End Sub

        Private Shared Function FromProgram(handler As [Delegate]) As Boolean
            Dim declaring As Type = handler.Method.DeclaringType
            If declaring Is Nothing Then Return False
            Dim assembly As Assembly = declaring.Assembly
            Return assembly IsNot GetType(Control).Assembly AndAlso assembly IsNot GetType(Component).Assembly AndAlso
                   assembly IsNot GetType(Object).Assembly AndAlso assembly IsNot GetType(DataRepeater).Assembly
        End Function

        ' ---- following the data ----

        Private Sub Watch(item As DataRepeaterItem)
            Dim notifying As INotifyPropertyChanged = TryCast(item.DataItem, INotifyPropertyChanged)
            If notifying IsNot Nothing Then AddHandler notifying.PropertyChanged, AddressOf DataItemPropertyChanged
        End Sub

        Private Sub Unwatch(item As DataRepeaterItem)
            Dim notifying As INotifyPropertyChanged = TryCast(item.DataItem, INotifyPropertyChanged)
            If notifying IsNot Nothing Then RemoveHandler notifying.PropertyChanged, AddressOf DataItemPropertyChanged
        End Sub

        ''' <summary>An item's data changed: its controls show the new values (except the one being typed in) and it is drawn again.
        ''' A value a control writes back while it is shown again does not start another round (Mono's text box tells of
        ''' a change when given Nothing for its empty text).</summary>
        Private Sub DataItemPropertyChanged(sender As Object, e As PropertyChangedEventArgs)
            If _building OrElse _refreshing Then Return
            _refreshing = True
            Try
                For Each item As DataRepeaterItem In _items.ToArray()
                    If item.DataItem IsNot sender Then Continue For
                    RefreshBindings(item, e.PropertyName)
                    OnDrawItem(New DataRepeaterItemEventArgs(item))
                Next
            Finally
                _refreshing = False
            End Try
        End Sub

        Private Shared Sub RefreshBindings(parent As Control, propertyName As String)
            For Each control As Control In parent.Controls
                If Not control.Focused Then
                    For Each binding As Binding In control.DataBindings
                        If String.IsNullOrEmpty(propertyName) OrElse
                           String.Equals(binding.BindingMemberInfo.BindingField, propertyName, StringComparison.OrdinalIgnoreCase) Then
                            Try
                                binding.ReadValue()
                            Catch
                            End Try
                        End If
                    Next
                End If
                RefreshBindings(control, propertyName)
            Next
        End Sub

        Private Sub SourceListChanged(sender As Object, e As ListChangedEventArgs)
            If _building Then Return
            Dim count As Integer = DataItems().Count
            Select Case e.ListChangedType
                Case ListChangedType.ItemAdded
                    If _items.Count = count - 1 AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < count Then InsertAt(e.NewIndex) Else If _items.Count <> count Then Rebuild()
                Case ListChangedType.ItemDeleted
                    If _items.Count = count + 1 AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < _items.Count Then RemoveAt(e.NewIndex) Else If _items.Count <> count Then Rebuild()
                Case ListChangedType.ItemChanged
                    If _items.Count <> count Then
                        Rebuild()
                    ElseIf e.NewIndex >= 0 AndAlso e.NewIndex < _items.Count Then
                        Dim item As DataRepeaterItem = _items(e.NewIndex)
                        If item.DataItem IsNot DataItems()(e.NewIndex) Then
                            Rebuild()
                        ElseIf Not TypeOf item.DataItem Is INotifyPropertyChanged Then
                            RefreshBindings(item, Nothing)
                            OnDrawItem(New DataRepeaterItemEventArgs(item))
                        End If
                    End If
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorChanged, ListChangedType.PropertyDescriptorDeleted
                Case Else
                    Rebuild()
            End Select
        End Sub

        Private Sub SourcePositionChanged(sender As Object, e As EventArgs)
            If _building Then Return
            Dim position As Integer = _source.Position
            If position >= 0 AndAlso position < _items.Count Then SetCurrent(position)
        End Sub

        ''' <summary>A list that tells of its changes only as a collection (not as a binding list) is followed too.</summary>
        Private Sub HookCollection()
            Dim list As IList = DataItems()
            Dim notifying As INotifyCollectionChanged = If(TypeOf list Is IBindingList, Nothing, TryCast(list, INotifyCollectionChanged))
            If notifying Is _collection Then Return
            If _collection IsNot Nothing Then RemoveHandler _collection.CollectionChanged, AddressOf CollectionChanged
            _collection = notifying
            If _collection IsNot Nothing Then AddHandler _collection.CollectionChanged, AddressOf CollectionChanged
        End Sub

        Private Sub CollectionChanged(sender As Object, e As NotifyCollectionChangedEventArgs)
            If _building OrElse _source Is Nothing Then Return
            If _items.Count <> DataItems().Count OrElse e.Action <> NotifyCollectionChangedAction.Add Then _source.ResetBindings(False)
        End Sub

        Private Sub Unhook()
            If _source IsNot Nothing Then
                RemoveHandler _source.ListChanged, AddressOf SourceListChanged
                RemoveHandler _source.PositionChanged, AddressOf SourcePositionChanged
                If _ownsSource Then _source.Dispose()
            End If
            If _collection IsNot Nothing Then RemoveHandler _collection.CollectionChanged, AddressOf CollectionChanged
            _collection = Nothing
            _ownsSource = False
        End Sub

        Private Sub TemplateChanged(sender As Object, e As ControlEventArgs)
            If _items.Count > 0 AndAlso Not _building Then Rebuild()
        End Sub

        Private Sub SetCurrent(index As Integer)
            If index = _currentIndex Then Return
            Dim before As DataRepeaterItem = CurrentItem
            _currentIndex = index
            If before IsNot Nothing Then before.Invalidate()
            If CurrentItem IsNot Nothing Then CurrentItem.Invalidate()
        End Sub

        ' ---- keys ----

        ''' <summary>Keys on an item reach the repeater's KeyDown; Delete on the item itself deletes it.</summary>
        Friend Sub ItemKeyDown(item As DataRepeaterItem, e As KeyEventArgs)
            OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Delete AndAlso e.Modifiers = Keys.None Then
                DeleteItem(item.ItemIndex)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Removes one item from the data source unless a DeletingItems handler cancels.</summary>
        Private Sub DeleteItem(index As Integer)
            If _source Is Nothing OrElse index < 0 OrElse index >= _items.Count Then Return
            CurrentItemIndex = index
            Dim args As New DataRepeaterAddRemoveItemsCancelEventArgs
            OnDeletingItems(args)
            If args.Cancel Then Return
            _source.RemoveAt(index)
            If _items.Count <> DataItems().Count Then Rebuild()
        End Sub

        ' ---- layout and events ----

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            If _items.Count > 0 Then
                Dim itemHeight As Integer = _template.Height
                ' Items fill the width inside the border, less the vertical scroll bar when they
                ' are taller than the repeater (worked out from the outer size, which every
                ' runtime reports alike).
                Dim border As Integer = 0
                If BorderStyle = BorderStyle.FixedSingle Then border = 2
                If BorderStyle = BorderStyle.Fixed3D Then border = SystemInformation.Border3DSize.Width * 2
                Dim itemWidth As Integer = Me.Width - border
                If _items.Count * itemHeight > Me.Height - border Then itemWidth -= SystemInformation.VerticalScrollBarWidth
                Dim origin As Point = AutoScrollPosition
                For index As Integer = 0 To _items.Count - 1
                    _items(index).SetBounds(origin.X, origin.Y + index * itemHeight, Math.Max(itemWidth, 1), itemHeight)
                Next
            End If
            MyBase.OnLayout(levent)
        End Sub

        ''' <summary>Draws every item again: DrawItem is raised for each, then the repeater repaints.</summary>
        Public Overrides Sub Refresh()
            For Each item As DataRepeaterItem In _items.ToArray()
                OnDrawItem(New DataRepeaterItemEventArgs(item))
            Next
            MyBase.Refresh()
        End Sub

        Protected Overridable Sub OnDrawItem(e As DataRepeaterItemEventArgs)
            RaiseEvent DrawItem(Me, e)
        End Sub

        Protected Overridable Sub OnDeletingItems(e As DataRepeaterAddRemoveItemsCancelEventArgs)
            RaiseEvent DeletingItems(Me, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Unhook()
                For Each item As DataRepeaterItem In _items
                    Unwatch(item)
                Next
                _template.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
