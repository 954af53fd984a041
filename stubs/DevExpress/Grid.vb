' Stand-in for DevExpress XtraGrid: a grid control showing its DataSource's rows (DataTable, DataView, DataSet member, lists) in
' its main view's visible columns on a Windows Forms DataGridView, with row handles, focus, selection, sorting, display-text,
' format-condition and custom-draw events, layouts saved to and restored from a stream, and a print preview; written from the
' calls in DocuPro.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Linq
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraEditors.Drawing
    ''' <summary>The filter button drawn inside a column header.</summary>
    Public Class GridFilterButtonInfoArgs
        Public Property Bounds As Rectangle
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Drawing
    ''' <summary>What a column header paints: its bounds, its caption's rectangle and inner elements (the filter button).</summary>
    Public Class GridColumnInfoArgs
        Public Property Bounds As Rectangle
        Public Property CaptionRect As Rectangle
        Public ReadOnly Property InnerElements As New List(Of DevExpress.Utils.Drawing.DrawElementInfo)
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' DevExpress's FormatConditionEnum also has Expression, for conditions given as a formula,
    ''' which this stub lacks.
    ''' </summary>
    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
    End Enum

    ''' <summary>An appearance applied to the cells (or whole rows) whose Column value meets Condition against Value1 (and Value2).</summary>
    Public Class StyleFormatCondition
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ApplyToRow As Boolean
        Public Property Column As GridColumn
        Public Property Condition As FormatConditionEnum = FormatConditionEnum.None
        Public Property Value1 As Object
        Public Property Value2 As Object

        Friend Function Matches(ByVal value As Object) As Boolean
            Select Case Condition
                Case FormatConditionEnum.Equal : Return Compare(value, Value1) = 0
                Case FormatConditionEnum.NotEqual : Return Compare(value, Value1) <> 0
                Case FormatConditionEnum.Greater : Return Compare(value, Value1) > 0
                Case FormatConditionEnum.GreaterOrEqual : Return Compare(value, Value1) >= 0
                Case FormatConditionEnum.Less : Return Compare(value, Value1) < 0
                Case FormatConditionEnum.LessOrEqual : Return Compare(value, Value1) <= 0
                Case FormatConditionEnum.Between : Return Compare(value, Value1) >= 0 AndAlso Compare(value, Value2) <= 0
                Case FormatConditionEnum.NotBetween : Return Compare(value, Value1) < 0 OrElse Compare(value, Value2) > 0
            End Select
            Return False
        End Function

        ''' <summary>Compares a cell value with a condition value, numerically or as dates when both allow, else as text.</summary>
        Friend Shared Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            Dim na = a Is Nothing OrElse IsDBNull(a)
            Dim nb = b Is Nothing OrElse IsDBNull(b)
            If na OrElse nb Then Return If(na AndAlso nb, 0, If(na, -1, 1))
            Dim da, db As Double
            If TypeOf a IsNot String AndAlso TypeOf b IsNot String AndAlso Double.TryParse(Convert.ToString(a), da) AndAlso Double.TryParse(Convert.ToString(b), db) Then Return da.CompareTo(db)
            If TypeOf a Is Boolean OrElse TypeOf b Is Boolean Then
                Dim ba, bb As Boolean
                If Boolean.TryParse(Convert.ToString(a), ba) AndAlso Boolean.TryParse(Convert.ToString(b), bb) Then Return ba.CompareTo(bb)
            End If
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return CDate(a).CompareTo(CDate(b))
            If TypeOf a Is IComparable AndAlso a.GetType() Is b.GetType() Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class StyleFormatConditionCollection
        Inherits DevExpress.XtraBars.NotifyingCollection(Of StyleFormatCondition)
    End Class

    ''' <summary>A detail level: the view template shown for a relation of the master rows.</summary>
    Public Class GridLevelNode
        ''' <summary>
        ''' Levels and their templates are only stored here, and no detail view is ever created from
        ''' them. DevExpress shows a level's LevelTemplate as the detail of expanded master rows.
        ''' </summary>
        Public Property LevelTemplate As BaseView
        Public Property RelationName As String = ""
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Public Class GridLevelNodeCollection
        Inherits ObjectModel.Collection(Of GridLevelNode)
        Public Sub AddRange(ByVal nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
        Public Overloads Function Add(ByVal relationName As String, ByVal template As BaseView) As GridLevelNode
            Dim n As New GridLevelNode With {.RelationName = relationName, .LevelTemplate = template}
            Add(n)
            Return n
        End Function
    End Class

    Public Class GridLevelTree
        Inherits GridLevelNode
    End Class

    Public Class ControlNavigator
        Public Property Name As String = ""
    End Class

    Public Class ViewCollection
        Inherits ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(ByVal views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    Public Class GridRepositoryItems
        Inherits RepositoryItemCollection
        ''' <summary>The repository item of a name, Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As RepositoryItem
            Get
                Return Me.FirstOrDefault(Function(r) r.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The grid: a DataGridView showing MainView's visible columns over the rows of DataSource (with DataMember for a DataSet),
    ''' raising Click and DoubleClick (on itself and on MainView).
    ''' </summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mMainView As BaseView
        Friend ReadOnly Grid As New InnerGrid

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.BindingContext = New BindingContext()
            Controls.Add(Grid)
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Grid.Click, Sub(s, e) OnClick(e)
        End Sub

        Public ReadOnly Property ViewCollection As New ViewCollection
        Public ReadOnly Property LevelTree As New GridLevelTree
        Public ReadOnly Property RepositoryItems As New GridRepositoryItems
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public Property ShowOnlyPredefinedDetails As Boolean

        Public Property MainView As BaseView
            Get
                If mMainView Is Nothing Then MainView = New GridView
                Return mMainView
            End Get
            Set(ByVal value As BaseView)
                mMainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                    value.OnDataSourceChanged()
                End If
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return MainView
            End Get
        End Property

        ''' <summary>The view that has focus: the main view (details are not shown as separate views here).</summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return MainView
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                MainView.OnDataSourceChanged()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(ByVal value As String)
                mDataMember = If(value, "")
                If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mMainView IsNot Nothing Then mMainView.OnDataSourceChanged()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If mMainView IsNot Nothing Then mMainView.RaiseDoubleClick(e)
        End Sub

        ''' <summary>A key pressed in the grid or its cell editor, before the grid acts on it; Handled keeps it from the grid.</summary>
        Public Event ProcessGridKey As KeyEventHandler

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Dim e As New KeyEventArgs(keyData)
            RaiseEvent ProcessGridKey(Me, e)
            Return e.Handled OrElse MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Grid.ContextMenuStrip = ContextMenuStrip
        End Sub

        ''' <summary>Shows a print preview of the main view's visible columns and rows.</summary>
        Public Sub ShowPreview()
            ' DevExpress prints through its XtraPrinting system and its own preview form. Here
            ' only a GridView is previewed, with a plain Windows Forms PrintPreviewDialog over the
            ' page layout of CreatePrintDocument.
            Dim view = TryCast(MainView, GridView)
            If view Is Nothing Then Return
            Using doc = view.CreatePrintDocument(), dlg As New PrintPreviewDialog
                dlg.Document = doc
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        ''' <summary>The DataGridView inside; double buffered.</summary>
        Friend Class InnerGrid
            Inherits DataGridView
            Public Sub New()
                DoubleBuffered = True
                AllowUserToAddRows = False
                AllowUserToDeleteRows = False
                AllowUserToResizeRows = False
                SelectionMode = DataGridViewSelectionMode.FullRowSelect
                AutoGenerateColumns = False
                RowHeadersWidth = 24
                BackgroundColor = SystemColors.Window
            End Sub
        End Class
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>
    ''' Only None and Left exist here, while DevExpress also has Right for columns fixed at the
    ''' right edge. Left maps to a frozen DataGridView column in Bind.
    ''' </summary>
    Public Enum FixedStyle
        None
        Left
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property [ReadOnly] As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    ''' <summary>A column of a view: the FieldName it shows, its caption, position, width, format, editor and sort order.</summary>
    Public Class GridColumn
        Inherits Component

        Private mVisibleIndex As Integer = -1
        Private mSortOrder As ColumnSortOrder = ColumnSortOrder.None
        Private mCaption As String = ""
        Private mWidth As Integer = 75
        Friend View As ColumnView

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property ColumnEdit As RepositoryItem
        Public Property Fixed As FixedStyle
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>The caption shown: Caption, else the field name.</summary>
        Public ReadOnly Property GetCaption As String
            Get
                Return If(mCaption <> "", mCaption, FieldName)
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisibleIndex >= 0
            End Get
            Set(ByVal value As Boolean)
                If value = Visible Then Return
                If value Then
                    VisibleIndex = If(View Is Nothing, 0, View.Columns.Max(Function(c) c.mVisibleIndex) + 1)
                Else
                    VisibleIndex = -1
                End If
            End Set
        End Property

        ''' <summary>The column's place among the visible columns (0, 1, 2, ...), -1 when hidden; setting it moves the column
        ''' there and the others close up around it.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(ByVal value As Integer)
                mVisibleIndex = Math.Max(value, -1)
                If View IsNot Nothing Then
                    Dim shown = View.Columns.Where(Function(c) c IsNot Me AndAlso c.mVisibleIndex >= 0).OrderBy(Function(c) c.mVisibleIndex).ToList()
                    If mVisibleIndex >= 0 Then shown.Insert(Math.Min(mVisibleIndex, shown.Count), Me)
                    For i = 0 To shown.Count - 1
                        shown(i).mVisibleIndex = i
                    Next
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Sorting by this column; setting it sorts the rows again.</summary>
        Public Property SortOrder As ColumnSortOrder
            Get
                Return mSortOrder
            End Get
            Set(ByVal value As ColumnSortOrder)
                mSortOrder = value
                If View IsNot Nothing Then View.SortInfo.SetColumn(Me, value)
            End Set
        End Property

        Friend Sub SetWidthSilently(ByVal value As Integer)
            mWidth = value
        End Sub

        Friend Sub SetSortOrderSilently(ByVal value As ColumnSortOrder)
            mSortOrder = value
        End Sub

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)
        Friend View As ColumnView

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        ''' <summary>The column of a field name (or column name), Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return If(Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)),
                          Me.FirstOrDefault(Function(c) c.Name = fieldName))
            End Get
        End Property

        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = View
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>Base of grid views: owner grid, name, caption and the click events.</summary>
    <DesignTimeVisible(False)> Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private mGrid As GridControl
        Public Event DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Property Name As String = ""
        Public Property ViewCaption As String = ""
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles

        Public Property GridControl As GridControl
            Get
                Return mGrid
            End Get
            Set(ByVal value As GridControl)
                mGrid = value
            End Set
        End Property

        Friend Sub RaiseDoubleClick(ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Protected Sub RaiseDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Friend MustOverride Sub OnDataSourceChanged()

        Public Overridable Sub PopulateColumns()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn, ByVal rowHandle As Integer, ByVal value As Object, ByVal displayText As String)
            Me.Column = column
            Me.RowHandle = rowHandle
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    ''' <summary>One sort entry: a column and its direction.</summary>
    Public Class GridColumnSortInfo
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public Property SortOrder As ColumnSortOrder
    End Class

    ''' <summary>The columns the rows are sorted by, first entry first; any change sorts the rows again.</summary>
    Public Class GridColumnSortInfoCollection
        Inherits ObjectModel.Collection(Of GridColumnSortInfo)
        Friend View As ColumnView

        Public Overloads Sub Add(ByVal column As GridColumn, ByVal sortOrder As ColumnSortOrder)
            SetColumn(column, sortOrder)
        End Sub

        Friend Sub SetColumn(ByVal column As GridColumn, ByVal sortOrder As ColumnSortOrder)
            If column Is Nothing Then Return
            Dim existing = Me.FirstOrDefault(Function(s) s.Column Is column)
            If existing IsNot Nothing Then Items.Remove(existing)
            If sortOrder <> ColumnSortOrder.None Then Items.Add(New GridColumnSortInfo(column, sortOrder))
            column.SetSortOrderSilently(sortOrder)
            If View IsNot Nothing Then View.ApplySort()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.Column.SetSortOrderSilently(ColumnSortOrder.None)
            Next
            MyBase.ClearItems()
            If View IsNot Nothing Then View.ApplySort()
        End Sub
    End Class

    ''' <summary>
    ''' A view with columns over a data source. Row handles are the positions of rows in the shown (sorted) order, starting at 0;
    ''' GridControl.InvalidRowHandle stands for no row.
    ''' </summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private mInit As Boolean
        Private mUpdate As Integer
        Protected mRows As IList
        Protected mTable As DataTable
        Protected mSourceList As IList

        Public Sub New()
            Columns.View = Me
            SortInfo.View = Me
        End Sub

        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection

        Public Overrides Sub BeginInit()
            mInit = True
        End Sub
        Public Overrides Sub EndInit()
            mInit = False
            LayoutChanged()
        End Sub

        Public Sub BeginUpdate()
            mUpdate += 1
        End Sub

        Public Sub EndUpdate()
            If mUpdate > 0 Then mUpdate -= 1
            If mUpdate = 0 Then LayoutChanged()
        End Sub

        Protected ReadOnly Property Suspended As Boolean
            Get
                Return mInit OrElse mUpdate > 0
            End Get
        End Property

        Friend MustOverride Sub LayoutChanged()
        Friend MustOverride Sub ApplySort()

        ''' <summary>The data source's rows as a list: a new DataView over a table, or a copy of a list.</summary>
        Protected Sub ResolveSource()
            mTable = Nothing
            mSourceList = Nothing
            mRows = Nothing
            Dim ds = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            If ds Is Nothing Then Return
            Dim member = GridControl.DataMember
            If TypeOf ds Is DataSet Then
                Dim set1 = DirectCast(ds, DataSet)
                If member <> "" AndAlso set1.Tables.Contains(member) Then ds = set1.Tables(member) Else If set1.Tables.Count > 0 Then ds = set1.Tables(0) Else Return
            End If
            If TypeOf ds Is DataTable Then
                mTable = DirectCast(ds, DataTable)
                mRows = New DataView(mTable)
            ElseIf TypeOf ds Is DataView Then
                Dim dv = DirectCast(ds, DataView)
                mTable = dv.Table
                mRows = New DataView(dv.Table, dv.RowFilter, dv.Sort, dv.RowStateFilter)
            ElseIf TypeOf ds Is IListSource Then
                Dim l = DirectCast(ds, IListSource).GetList()
                If TypeOf l Is DataView Then
                    mTable = DirectCast(l, DataView).Table
                    mRows = New DataView(mTable)
                Else
                    mSourceList = l
                    mRows = New List(Of Object)(l.Cast(Of Object))
                End If
            ElseIf TypeOf ds Is IEnumerable Then
                ' List sources are copied into a new list when bound, so later changes to an
                ' IBindingList do not show until DataSource or DataMember is set again. DevExpress
                ' follows an IBindingList's ListChanged notifications.
                mSourceList = If(TryCast(ds, IList), New List(Of Object)(DirectCast(ds, IEnumerable).Cast(Of Object)))
                mRows = New List(Of Object)(mSourceList.Cast(Of Object))
            End If
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(mRows Is Nothing, 0, mRows.Count)
            End Get
        End Property

        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        ''' <summary>The row object of a handle: the DataRowView of a table row, or the list item.</summary>
        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return mRows(rowHandle)
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        ''' <summary>The handle of the row at a position of the data source.</summary>
        Public Function GetRowHandle(ByVal dataSourceIndex As Integer) As Integer
            If mRows Is Nothing OrElse dataSourceIndex < 0 Then Return GridControl.InvalidRowHandle
            Dim target As Object
            If mTable IsNot Nothing Then
                If dataSourceIndex >= mTable.Rows.Count Then Return GridControl.InvalidRowHandle
                target = mTable.Rows(dataSourceIndex)
                For i = 0 To mRows.Count - 1
                    If DirectCast(mRows(i), DataRowView).Row Is target Then Return i
                Next
            Else
                If dataSourceIndex >= mSourceList.Count Then Return GridControl.InvalidRowHandle
                target = mSourceList(dataSourceIndex)
                For i = 0 To mRows.Count - 1
                    If mRows(i) Is target OrElse Object.Equals(mRows(i), target) Then Return i
                Next
            End If
            Return GridControl.InvalidRowHandle
        End Function

        Public Function GetVisibleRowHandle(ByVal rowVisibleIndex As Integer) As Integer
            Return If(IsValidRowHandle(rowVisibleIndex), rowVisibleIndex, GridControl.InvalidRowHandle)
        End Function

        Public Function GetVisibleIndex(ByVal rowHandle As Integer) As Integer
            Return If(IsValidRowHandle(rowHandle), rowHandle, -1)
        End Function

        Protected Function FieldValue(ByVal row As Object, ByVal fieldName As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                If drv.Row.Table.Columns.Contains(fieldName) Then Return drv(fieldName)
                Return Nothing
            End If
            Dim pd = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Return FieldValue(GetRow(rowHandle), fieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                drv.Row(fieldName) = If(value, DBNull.Value)
            Else
                Dim pd = TypeDescriptor.GetProperties(row).Find(fieldName, True)
                If pd IsNot Nothing Then pd.SetValue(row, value)
            End If
            RowChanged(rowHandle)
        End Sub

        Protected Overridable Sub RowChanged(ByVal rowHandle As Integer)
        End Sub

        ''' <summary>The columns shown, in their order.</summary>
        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        ''' <summary>The handle of the row after a visible index, InvalidRowHandle past the last row.</summary>
        Public Function GetNextVisibleRow(ByVal rowVisibleIndex As Integer) As Integer
            Return If(rowVisibleIndex >= -1 AndAlso rowVisibleIndex + 1 < RowCount, rowVisibleIndex + 1, GridControl.InvalidRowHandle)
        End Function

        ''' <summary>Creates one visible column per field of the data source, replacing the columns there were.</summary>
        Public Overrides Sub PopulateColumns()
            If mRows Is Nothing Then ResolveSource()
            PopulateColumns(If(mSourceList, mRows))
        End Sub

        ''' <summary>Creates one visible column per field of a data source (table, view or list), replacing the columns there were.</summary>
        Public Overloads Sub PopulateColumns(ByVal dataSource As Object)
            BeginUpdate()
            Try
                Columns.Clear()
                If dataSource IsNot Nothing Then
                    Dim i = 0
                    For Each pd As PropertyDescriptor In ListBindingHelper.GetListItemProperties(dataSource)
                        If GetType(IList).IsAssignableFrom(pd.PropertyType) AndAlso pd.PropertyType IsNot GetType(Byte()) Then Continue For
                        Dim c As New GridColumn With {.FieldName = pd.Name, .Name = "col" & pd.Name, .Caption = pd.DisplayName}
                        Columns.Add(c)
                        c.VisibleIndex = i
                        i += 1
                    Next
                End If
            Finally
                EndUpdate()
            End Try
        End Sub

        ''' <summary>Writes the columns' layout (and the sort) as XML to a stream.</summary>
        Public Sub SaveLayoutToStream(ByVal stream As Stream)
            SaveLayoutToStream(stream, New OptionsLayoutGrid)
        End Sub

        ''' <summary>
        ''' The options argument is ignored when saving. The XML is this stub's own GridLayout
        ''' format, not the serializer format DevExpress writes, so a layout saved by one cannot be
        ''' restored by the other.
        ''' </summary>
        Public Sub SaveLayoutToStream(ByVal stream As Stream, ByVal options As OptionsLayoutBase)
            Dim root As New XElement("GridLayout")
            For Each c In Columns
                root.Add(New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                                      New XAttribute("Caption", c.Caption), New XAttribute("VisibleIndex", c.VisibleIndex),
                                      New XAttribute("Width", c.Width), New XAttribute("SortOrder", c.SortOrder.ToString()),
                                      New XAttribute("FormatType", c.DisplayFormat.FormatType.ToString()), New XAttribute("FormatString", c.DisplayFormat.FormatString)))
            Next
            For Each s In SortInfo
                root.Add(New XElement("Sort", New XAttribute("FieldName", s.Column.FieldName), New XAttribute("Order", s.SortOrder.ToString())))
            Next
            Dim doc As New XDocument(root)
            Dim w As New StreamWriter(stream, New Text.UTF8Encoding(False), 4096, True)
            doc.Save(w)
            w.Flush()
        End Sub

        ''' <summary>Reads a layout written by SaveLayoutToStream and applies it to the columns of the same name or field.</summary>
        Public Sub RestoreLayoutFromStream(ByVal stream As Stream)
            RestoreLayoutFromStream(stream, New OptionsLayoutGrid)
        End Sub

        Public Sub RestoreLayoutFromStream(ByVal stream As Stream, ByVal options As OptionsLayoutBase)
            Dim doc = XDocument.Load(stream)
            Dim grid = TryCast(options, OptionsLayoutGrid)
            Dim addNew = grid Is Nothing OrElse grid.Columns.AddNewColumns
            Dim storeAll = grid IsNot Nothing AndAlso grid.Columns.StoreAllOptions
            BeginUpdate()
            Try
                Dim seen As New List(Of GridColumn)
                ' In visible order, so that each column moved into place leaves the ones placed before it where they are.
                For Each x In doc.Root.Elements("Column").OrderBy(Function(k) CInt(k.Attribute("VisibleIndex")))
                    Dim name = CStr(x.Attribute("Name"))
                    Dim field = CStr(x.Attribute("FieldName"))
                    Dim c = Columns.FirstOrDefault(Function(k) name <> "" AndAlso k.Name = name)
                    If c Is Nothing Then c = Columns.FirstOrDefault(Function(k) k.FieldName = field AndAlso field <> "")
                    If c Is Nothing Then
                        If Not addNew Then Continue For
                        c = Columns.AddField(field)
                        c.Name = name
                    End If
                    seen.Add(c)
                    c.VisibleIndex = CInt(x.Attribute("VisibleIndex"))
                    c.Width = CInt(x.Attribute("Width"))
                    If storeAll OrElse CStr(x.Attribute("Caption")) <> "" Then c.Caption = CStr(x.Attribute("Caption"))
                    If storeAll Then
                        c.DisplayFormat.FormatType = [Enum].Parse(GetType(FormatType), CStr(x.Attribute("FormatType")))
                        c.DisplayFormat.FormatString = CStr(x.Attribute("FormatString"))
                    End If
                Next
                If grid Is Nothing OrElse grid.StoreDataSettings Then
                    SortInfo.Clear()
                    For Each s In doc.Root.Elements("Sort")
                        Dim c = Columns(CStr(s.Attribute("FieldName")))
                        If c IsNot Nothing Then SortInfo.Add(c, [Enum].Parse(GetType(ColumnSortOrder), CStr(s.Attribute("Order"))))
                    Next
                End If
            Finally
                EndUpdate()
            End Try
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum

    ''' <summary>
    ''' Only Hidden exists here, while DevExpress also has VisibleIfExpanded and VisibleAlways. Rows
    ''' are never grouped in this stub.
    ''' </summary>
    Public Enum GroupFooterShowMode
        Hidden
    End Enum

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property KeepFocusedRowOnUpdate As Boolean = True
    End Class
    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class
    Public Class GridOptionsDetail
        Public Property AllowZoomDetail As Boolean = True
        Public Property EnableDetailToolTip As Boolean
        Public Property ShowDetailTabs As Boolean = True
        Public Property SmartDetailExpand As Boolean = True
        Public Property SmartDetailExpandButton As Boolean = True
    End Class
    Public Class GridOptionsLayout
        Inherits OptionsLayoutGrid
    End Class
    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
    End Class
    Public Class GridOptionsPrint
        Public Property PrintDetails As Boolean
    End Class
    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
    End Class
    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
    End Class

    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal column As GridColumn, ByVal info As Drawing.GridColumnInfoArgs)
            Me.Graphics = graphics
            Me.Column = column
            Me.Info = info
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Info As Drawing.GridColumnInfoArgs
        Public Property Handled As Boolean
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal rowHandle As Integer, ByVal bounds As Rectangle)
            Me.Graphics = graphics
            Me.RowHandle = rowHandle
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Bounds As Rectangle
        Public Property Handled As Boolean
    End Class

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal item As RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = item
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
    End Class

    Public Class GridMenuEventArgs
        Inherits EventArgs
        Public Sub New(ByVal point As Point)
            Me.Point = point
        End Sub
        Public ReadOnly Property Point As Point
    End Class

    ''' <summary>
    ''' The grid view: binds its grid's DataGridView to the data source's rows (re-sorted by SortInfo), builds a column per visible
    ''' GridColumn, formats cells (DisplayFormat, CustomColumnDisplayText, format conditions), tracks the focused and selected rows,
    ''' sorts on a header click, and raises its custom-draw, cell-editor and menu events.
    ''' </summary>
    Public Class GridView
        Inherits ColumnView

        Private mFocused As Integer = GridControl.InvalidRowHandle
        Private mBinding As Boolean
        Private mHooked As DataGridView

        Public Event CustomColumnDisplayText(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs)
        Public Event CustomDrawColumnHeader(ByVal sender As Object, ByVal e As ColumnHeaderCustomDrawEventArgs)
        Public Event CustomDrawRowIndicator(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs)
        Public Event CustomRowCellEdit(ByVal sender As Object, ByVal e As CustomRowCellEditEventArgs)
        Public Event ShowGridMenu(ByVal sender As Object, ByVal e As GridMenuEventArgs)
        Public Event SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

        Public Sub New()
        End Sub
        Public Sub New(ByVal grid As GridControl)
            GridControl = grid
        End Sub

        ''' <summary>
        ''' Bind reads only Editable, KeepFocusedRowOnUpdate, MultiSelect, AllowColumnResizing,
        ''' AllowRowSizing, AllowColumnMoving, ShowIndicator and ColumnAutoWidth from these. A
        ''' header click reads AllowSort, and header custom drawing reads AllowFilter. The other
        ''' options, such as ShowGroupPanel, AllowGroup or the menu, detail and print options, are
        ''' only stored and change nothing on screen, unlike in DevExpress.
        ''' </summary>
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupFooterShowMode As GroupFooterShowMode
        Public Property IndicatorWidth As Integer = -1
        Public Property ChildGridLevelName As String = ""
        Public Property DefaultRelationIndex As Integer

        Private ReadOnly Property Grid As DataGridView
            Get
                If GridControl Is Nothing OrElse GridControl.MainView IsNot Me Then Return Nothing
                Return GridControl.Grid
            End Get
        End Property

        Friend Overrides Sub OnDataSourceChanged()
            ResolveSource()
            If Columns.Count = 0 AndAlso mRows IsNot Nothing Then PopulateColumns() Else Bind()
            RaiseDataSourceChanged()
        End Sub

        Friend Overrides Sub LayoutChanged()
            If Suspended Then Return
            Bind()
        End Sub

        Friend Overrides Sub ApplySort()
            If mRows Is Nothing OrElse Suspended Then Return
            Dim keep = GetRow(FocusedRowHandle)
            Dim dv = TryCast(mRows, DataView)
            If dv IsNot Nothing Then
                dv.Sort = String.Join(", ", SortInfo.Where(Function(s) dv.Table.Columns.Contains(s.Column.FieldName)).Select(Function(s) "[" & s.Column.FieldName & "]" & If(s.SortOrder = ColumnSortOrder.Descending, " DESC", " ASC")))
            ElseIf mSourceList IsNot Nothing Then
                Dim ordered As IEnumerable(Of Object) = mSourceList.Cast(Of Object)
                If SortInfo.Count > 0 Then
                    Dim sorted = ordered.ToList()
                    Dim keys = SortInfo.ToList()
                    Dim cmp As Comparison(Of Object) = Function(a, b)
                                                           For Each s In keys
                                                               Dim r = StyleFormatCondition.Compare(FieldValue(a, s.Column.FieldName), FieldValue(b, s.Column.FieldName))
                                                               If r <> 0 Then Return If(s.SortOrder = ColumnSortOrder.Descending, -r, r)
                                                           Next
                                                           Return mSourceList.IndexOf(a).CompareTo(mSourceList.IndexOf(b))
                                                       End Function
                    sorted.Sort(cmp)
                    ordered = sorted
                End If
                mRows = New List(Of Object)(ordered)
            End If
            Bind()
            If keep IsNot Nothing Then
                For i = 0 To RowCount - 1
                    If Object.Equals(mRows(i), keep) Then FocusedRowHandle = i : Exit For
                Next
            End If
        End Sub

        ''' <summary>Connects the DataGridView: its columns from the visible GridColumns, its rows from the resolved source.</summary>
        Private Sub Bind()
            Dim g = Grid
            If g Is Nothing Then Return
            Hook(g)
            mBinding = True
            Try
                Dim prev = mFocused
                g.DataSource = Nothing
                g.Columns.Clear()
                g.ReadOnly = Not OptionsBehavior.Editable
                g.MultiSelect = OptionsSelection.MultiSelect
                g.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
                g.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
                g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
                g.RowHeadersVisible = OptionsView.ShowIndicator
                If IndicatorWidth > 4 Then g.RowHeadersWidth = IndicatorWidth
                g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                If Appearance.Row.Options.UseBackColor Then g.DefaultCellStyle.BackColor = Appearance.Row.BackColor
                If Appearance.FocusedCell.Options.UseBackColor Then g.DefaultCellStyle.SelectionBackColor = Appearance.FocusedCell.BackColor
                For Each c In VisibleColumns()
                    Dim dc As DataGridViewColumn
                    Dim check = TryCast(c.ColumnEdit, RepositoryItemCheckEdit)
                    If check IsNot Nothing Then
                        dc = New DataGridViewCheckBoxColumn With {.TrueValue = check.ValueChecked, .FalseValue = check.ValueUnchecked}
                    Else
                        dc = New DataGridViewTextBoxColumn
                        Dim te = TryCast(c.ColumnEdit, RepositoryItemTextEdit)
                        If te IsNot Nothing AndAlso te.MaxLength > 0 Then DirectCast(dc, DataGridViewTextBoxColumn).MaxInputLength = te.MaxLength
                    End If
                    dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                    dc.DataPropertyName = c.FieldName
                    dc.HeaderText = c.GetCaption
                    dc.Width = Math.Max(c.Width, 5)
                    dc.MinimumWidth = 5
                    dc.ReadOnly = c.OptionsColumn.ReadOnly OrElse Not c.OptionsColumn.AllowEdit
                    dc.Frozen = (c.Fixed = FixedStyle.Left)
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    If c.SortOrder <> ColumnSortOrder.None Then dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
                    dc.Tag = c
                    g.Columns.Add(dc)
                Next
                g.DataSource = mRows
                ApplyCellEditors(g)
                If IsValidRowHandle(prev) AndAlso OptionsBehavior.KeepFocusedRowOnUpdate Then
                    SetCurrentRow(g, prev)
                ElseIf RowCount > 0 Then
                    SetCurrentRow(g, 0)
                End If
            Finally
                mBinding = False
            End Try
            UpdateFocused()
        End Sub

        ''' <summary>Gives cells the editor that CustomRowCellEdit names for them (check box, list or text).</summary>
        Private Sub ApplyCellEditors(ByVal g As DataGridView)
            If CustomRowCellEditEvent Is Nothing Then Return
            For r = 0 To g.Rows.Count - 1
                For Each dc As DataGridViewColumn In g.Columns
                    Dim col = DirectCast(dc.Tag, GridColumn)
                    Dim e As New CustomRowCellEditEventArgs(r, col, col.ColumnEdit)
                    RaiseEvent CustomRowCellEdit(Me, e)
                    If e.RepositoryItem Is col.ColumnEdit Then Continue For
                    Dim check = TryCast(e.RepositoryItem, RepositoryItemCheckEdit)
                    Dim combo = TryCast(e.RepositoryItem, RepositoryItemComboBox)
                    If check IsNot Nothing Then
                        ReplaceCell(g.Rows(r), dc.Index, New CheckEditCell With {.Edit = check, .TrueValue = check.ValueChecked, .FalseValue = check.ValueUnchecked})
                    ElseIf combo IsNot Nothing Then
                        Dim cell As New DataGridViewComboBoxCell With {.FlatStyle = FlatStyle.Flat}
                        For Each i In combo.Items
                            cell.Items.Add(i)
                        Next
                        Dim v = g.Rows(r).Cells(dc.Index).Value
                        If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Not cell.Items.Contains(v) Then cell.Items.Add(v)
                        ReplaceCell(g.Rows(r), dc.Index, cell)
                    Else
                        Dim te = TryCast(e.RepositoryItem, RepositoryItemTextEdit)
                        If te IsNot Nothing AndAlso te.MaxLength > 0 Then
                            AddHandler g.EditingControlShowing, Sub(s, a)
                                                                    Dim tb = TryCast(a.Control, TextBox)
                                                                    If tb IsNot Nothing AndAlso g.CurrentCell IsNot Nothing AndAlso g.CurrentCell.RowIndex = r Then tb.MaxLength = te.MaxLength
                                                                End Sub
                        End If
                    End If
                Next
            Next
        End Sub

        ''' <summary>Puts a cell in place of a row's cell. Mono's cell collection inserts on set, pushing the old cell past
        ''' the last column; that one is taken out.</summary>
        Private Shared Sub ReplaceCell(ByVal row As DataGridViewRow, ByVal index As Integer, ByVal cell As DataGridViewCell)
            Dim count = row.Cells.Count
            row.Cells(index) = cell
            If row.Cells.Count > count Then row.Cells.RemoveAt(index + 1)
        End Sub

        ''' <summary>The check box cell of a RepositoryItemCheckEdit: checked when the value counts as checked, storing
        ''' ValueChecked or ValueUnchecked (Mono's check box cell draws Boolean values only).</summary>
        Private Class CheckEditCell
            Inherits DataGridViewCheckBoxCell
            Public Edit As RepositoryItemCheckEdit
            Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
                Return Edit.IsChecked(MyBase.GetValue(rowIndex))
            End Function
            Protected Overrides Function SetValue(ByVal rowIndex As Integer, ByVal value As Object) As Boolean
                If TypeOf value Is Boolean Then value = If(CBool(value), Edit.ValueChecked, Edit.ValueUnchecked)
                Return MyBase.SetValue(rowIndex, value)
            End Function
        End Class

        Private Sub Hook(ByVal g As DataGridView)
            If mHooked Is g Then Return
            mHooked = g
            AddHandler g.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler g.CellPainting, AddressOf Grid_CellPainting
            AddHandler g.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
            AddHandler g.CurrentCellChanged, Sub(s, e) If Not mBinding Then UpdateFocused()
            AddHandler g.SelectionChanged, Sub(s, e) If Not mBinding Then RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(FocusedRowHandle))
            AddHandler g.MouseDown, AddressOf Grid_MouseDown
            AddHandler g.DataError, Sub(s, e) e.ThrowException = False
            ' Mono binds its rows anew when the grid's handle is made or its binding context changes.
            AddHandler g.DataBindingComplete, Sub(s, e) If Not mBinding Then ApplyCellEditors(g)
            AddHandler g.ColumnWidthChanged, Sub(s, e)
                                                 Dim c = TryCast(e.Column.Tag, GridColumn)
                                                 If c IsNot Nothing AndAlso Not mBinding Then c.SetWidthSilently(e.Column.Width)
                                             End Sub
        End Sub

        Private Sub UpdateFocused()
            Dim g = Grid
            Dim now = If(g IsNot Nothing AndAlso g.CurrentCell IsNot Nothing, g.CurrentCell.RowIndex, If(RowCount > 0 AndAlso IsValidRowHandle(mFocused), mFocused, GridControl.InvalidRowHandle))
            mFocused = now
        End Sub

        Private Sub SetCurrentRow(ByVal g As DataGridView, ByVal rowHandle As Integer)
            If rowHandle < 0 OrElse rowHandle >= g.Rows.Count Then Return
            Dim col = g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
            Try
                If col IsNot Nothing Then
                    g.CurrentCell = g.Rows(rowHandle).Cells(col.Index)
                End If
                If Not g.MultiSelect Then g.ClearSelection()
                g.Rows(rowHandle).Selected = True
            Catch ex As InvalidOperationException
            End Try
        End Sub

        ''' <summary>The handle of the focused row; setting it moves the focus (and, in single selection, the selection).</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Dim g = Grid
                If g IsNot Nothing AndAlso g.CurrentCell IsNot Nothing Then Return g.CurrentCell.RowIndex
                Return If(IsValidRowHandle(mFocused), mFocused, GridControl.InvalidRowHandle)
            End Get
            Set(ByVal value As Integer)
                If Not IsValidRowHandle(value) Then Return
                Dim g = Grid
                If g IsNot Nothing Then SetCurrentRow(g, value)
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then mFocused = value
                UpdateFocused()
            End Set
        End Property

        ''' <summary>Handles of the selected rows, in row order (in single selection the focused row when nothing is selected;
        ''' none in multiple selection).</summary>
        Public Function GetSelectedRows() As Integer()
            Dim g = Grid
            If g Is Nothing Then Return If(IsValidRowHandle(mFocused), {mFocused}, New Integer() {})
            Dim rows = g.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToList()
            If rows.Count = 0 Then
                rows = g.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.RowIndex).Distinct().ToList()
            End If
            If rows.Count = 0 AndAlso Not g.MultiSelect AndAlso IsValidRowHandle(FocusedRowHandle) Then rows.Add(FocusedRowHandle)
            rows.Sort()
            Return rows.ToArray()
        End Function

        Public ReadOnly Property IsFirstRow As Boolean
            Get
                Return FocusedRowHandle = 0
            End Get
        End Property

        Public ReadOnly Property IsLastRow As Boolean
            Get
                Return RowCount > 0 AndAlso FocusedRowHandle = RowCount - 1
            End Get
        End Property

        ''' <summary>The column of the focused cell.</summary>
        Public Property FocusedColumn As GridColumn
            Get
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return Nothing
                Return TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)
            End Get
            Set(ByVal value As GridColumn)
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentCell Is Nothing OrElse value Is Nothing Then Return
                Dim dc = g.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Tag Is value)
                If dc IsNot Nothing Then g.CurrentCell = g.Rows(g.CurrentCell.RowIndex).Cells(dc.Index)
            End Set
        End Property

        ''' <summary>True while a cell editor is open.</summary>
        Public ReadOnly Property IsEditing As Boolean
            Get
                Dim g = Grid
                Return g IsNot Nothing AndAlso g.IsCurrentCellInEditMode
            End Get
        End Property

        ''' <summary>Closes the open cell editor, committing its value.</summary>
        Public Sub CloseEditor()
            Dim g = Grid
            If g IsNot Nothing AndAlso g.IsCurrentCellInEditMode Then g.EndEdit()
        End Sub

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(ByVal rowHandle As Integer)
            Dim g = Grid
            If g Is Nothing OrElse Not IsValidRowHandle(rowHandle) Then Return
            If Not g.MultiSelect Then
                SetCurrentRow(g, rowHandle)
            Else
                g.Rows(rowHandle).Selected = True
            End If
        End Sub

        Public Sub ClearSelection()
            Dim g = Grid
            If g IsNot Nothing Then g.ClearSelection()
        End Sub

        ''' <summary>The text a cell shows: its DisplayFormat, then CustomColumnDisplayText.</summary>
        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return DisplayText(rowHandle, column, GetRowCellValue(rowHandle, column))
        End Function

        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, Columns(fieldName))
        End Function

        Private Function DisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object) As String
            Dim text As String
            If column.DisplayFormat.FormatType <> FormatType.None Then
                text = column.DisplayFormat.GetDisplayText(value)
            ElseIf column.ColumnEdit IsNot Nothing Then
                text = column.ColumnEdit.GetDisplayText(value)
            Else
                text = If(value Is Nothing OrElse IsDBNull(value), "", Convert.ToString(value))
            End If
            If CustomColumnDisplayTextEvent IsNot Nothing Then
                Dim e As New CustomColumnDisplayTextEventArgs(column, rowHandle, value, text)
                RaiseEvent CustomColumnDisplayText(Me, e)
                text = e.DisplayText
            End If
            Return text
        End Function

        Protected Overrides Sub RowChanged(ByVal rowHandle As Integer)
            Dim g = Grid
            If g IsNot Nothing AndAlso rowHandle < g.Rows.Count Then g.InvalidateRow(rowHandle)
        End Sub

        ''' <summary>
        ''' This only repaints the DataGridView and does not resolve the source again, so items
        ''' added to or removed from a list source since binding stay unseen. DevExpress's
        ''' RefreshData reloads the rows from the data source.
        ''' </summary>
        Public Sub RefreshData()
            Dim g = Grid
            If g IsNot Nothing Then g.Refresh()
        End Sub

        Public Sub BestFitColumns()
            Dim g = Grid
            If g IsNot Nothing AndAlso Not OptionsView.ColumnAutoWidth Then g.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        ''' <summary>Clears the column filters (none are kept here: the view shows every row of its source).</summary>
        Public Sub ClearColumnsFilter()
        End Sub

        ''' <summary>True when the row has child rows through a relation of its table.</summary>
        Public Function IsMasterRow(ByVal rowHandle As Integer) As Boolean
            Dim r = GetDataRow(rowHandle)
            If r Is Nothing Then Return False
            Return r.Table.ChildRelations.Cast(Of DataRelation).Any(Function(rel) r.GetChildRows(rel).Length > 0)
        End Function

        Public Sub SetMasterRowExpanded(ByVal rowHandle As Integer, ByVal expand As Boolean)
            SetMasterRowExpanded(rowHandle, "", expand)
        End Sub

        ''' <summary>Expands a master row's detail: the details are not drawn here, so nothing changes.</summary>
        Public Sub SetMasterRowExpanded(ByVal rowHandle As Integer, ByVal relationName As String, ByVal expand As Boolean)
        End Sub

        ''' <summary>
        ''' This does nothing, as details are never shown here. In DevExpress it collapses every
        ''' expanded master row.
        ''' </summary>
        Public Sub CollapseAllDetails()
        End Sub

        ''' <summary>What is at a point of the grid: a row, or nothing.</summary>
        Public Function CalcHitInfo(ByVal pt As Point) As GridHitInfo
            ' Only InRow and RowHandle are filled, and only for cells and row indicators.
            ' DevExpress's GridHitInfo also reports the column, column headers, group rows and the
            ' view's other areas, none of which are detected here.
            Dim info As New GridHitInfo
            Dim g = Grid
            If g Is Nothing Then Return info
            Dim h = g.HitTest(pt.X, pt.Y)
            If h.RowIndex >= 0 AndAlso (h.Type = DataGridViewHitTestType.Cell OrElse h.Type = DataGridViewHitTestType.RowHeader) Then
                info.RowHandle = h.RowIndex
                info.InRow = True
            End If
            Return info
        End Function

        Private Sub Grid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            RaiseEvent ShowGridMenu(Me, New GridMenuEventArgs(e.Location))
        End Sub

        Private Sub Grid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse Not OptionsCustomization.AllowSort Then Return
            Dim c = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse c.OptionsColumn.AllowSort = DefaultBoolean.False Then Return
            ' Each left click sorts by this column alone, toggling between ascending and
            ' descending. DevExpress also adds a column to the existing sort on Shift+click and
            ' clears the column's sort on Ctrl+click, which is not done here.
            Dim order = If(c.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            BeginUpdate()
            SortInfo.Clear()
            EndUpdate()
            SortInfo.Add(c, order)
        End Sub

        Private Sub Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim g = DirectCast(sender, DataGridView)
            Dim col = TryCast(g.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing Then Return
            Dim value = GetRowCellValue(e.RowIndex, col)
            For Each fc In FormatConditions
                If fc.Column Is Nothing OrElse Not (fc.ApplyToRow OrElse fc.Column Is col) Then Continue For
                If Not fc.Matches(GetRowCellValue(e.RowIndex, fc.Column)) Then Continue For
                If fc.Appearance.Options.UseBackColor Then e.CellStyle.BackColor = fc.Appearance.BackColor
                If fc.Appearance.Options.UseForeColor Then e.CellStyle.ForeColor = fc.Appearance.ForeColor
                If fc.Appearance.Options.UseFont Then e.CellStyle.Font = fc.Appearance.Font
            Next
            If TypeOf g.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewTextBoxCell Then
                e.Value = DisplayText(e.RowIndex, col, value)
                e.FormattingApplied = True
            End If
        End Sub

        Private Sub Grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            Dim g = DirectCast(sender, DataGridView)
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 AndAlso CustomDrawColumnHeaderEvent IsNot Nothing Then
                Dim info As New Drawing.GridColumnInfoArgs With {.Bounds = e.CellBounds, .CaptionRect = Rectangle.Inflate(e.CellBounds, -2, -2)}
                If OptionsCustomization.AllowFilter Then
                    info.InnerElements.Add(New DevExpress.Utils.Drawing.DrawElementInfo(New XtraEditors.Drawing.GridFilterButtonInfoArgs With {.Bounds = New Rectangle(e.CellBounds.Right - 16, e.CellBounds.Y + 2, 14, e.CellBounds.Height - 4)}))
                End If
                Dim a As New ColumnHeaderCustomDrawEventArgs(e.Graphics, TryCast(g.Columns(e.ColumnIndex).Tag, GridColumn), info)
                RaiseEvent CustomDrawColumnHeader(Me, a)
                If a.Handled Then
                    e.Handled = True
                Else
                    e.PaintBackground(e.CellBounds, False)
                    TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), e.CellStyle.Font, info.CaptionRect, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                    e.Handled = True
                End If
            ElseIf e.ColumnIndex = -1 AndAlso e.RowIndex >= 0 AndAlso CustomDrawRowIndicatorEvent IsNot Nothing Then
                Dim a As New RowIndicatorCustomDrawEventArgs(e.Graphics, e.RowIndex, e.CellBounds)
                RaiseEvent CustomDrawRowIndicator(Me, a)
                e.Handled = a.Handled
            End If
        End Sub

        ''' <summary>A print document laying out the visible columns' captions and the rows' display texts, page by page.</summary>
        Friend Function CreatePrintDocument() As Printing.PrintDocument
            Dim doc As New Printing.PrintDocument
            Dim cols = VisibleColumns()
            Dim nextRow = 0
            AddHandler doc.BeginPrint, Sub(s, e) nextRow = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Using f As New Font("Arial", 8), fb As New Font("Arial", 8, FontStyle.Bold)
                                              Dim area = e.MarginBounds
                                              Dim total = Math.Max(1, cols.Sum(Function(c) c.Width))
                                              Dim lineH = CInt(f.GetHeight(e.Graphics)) + 4
                                              Dim y = area.Top
                                              If ViewCaption <> "" Then e.Graphics.DrawString(ViewCaption, fb, Brushes.Black, area.Left, y) : y += lineH
                                              Dim x = area.Left
                                              For Each c In cols
                                                  Dim w = CInt(area.Width * c.Width / total)
                                                  e.Graphics.DrawString(c.GetCaption, fb, Brushes.Black, New RectangleF(x, y, w, lineH))
                                                  x += w
                                              Next
                                              y += lineH
                                              e.Graphics.DrawLine(Pens.Black, area.Left, y - 2, area.Right, y - 2)
                                              While nextRow < RowCount AndAlso y + lineH <= area.Bottom
                                                  x = area.Left
                                                  For Each c In cols
                                                      Dim w = CInt(area.Width * c.Width / total)
                                                      e.Graphics.DrawString(GetRowCellDisplayText(nextRow, c), f, Brushes.Black, New RectangleF(x, y, w, lineH))
                                                      x += w
                                                  Next
                                                  y += lineH
                                                  nextRow += 1
                                              End While
                                              e.HasMorePages = nextRow < RowCount
                                          End Using
                                      End Sub
            Return doc
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>What lies at a point of a grid view.</summary>
    Public Class GridHitInfo
        Public Property InRow As Boolean
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
    End Class
End Namespace
