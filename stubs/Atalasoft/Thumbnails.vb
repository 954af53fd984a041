' Stand-in for Atalasoft dotImage WinControls ThumbnailView: a scrolling grid with a thumbnail and
' caption per page (loaded from the file's frame or given as an image), selection by click or code,
' raising ThumbnailClicked, written from the calls in DocuPro.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Atalasoft.Imaging.WinControls

    Public Enum ThumbLoadMethod
        Page
    End Enum

    Public Class Margin
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Class

    ''' <summary>One page in a ThumbnailView.</summary>
    Public Class Thumbnail
        Public Property Text As String
        Public Property Tag As Object
        Public ReadOnly Property FileName As String
        Public ReadOnly Property Frame As Integer
        Friend Picture As Image
        Friend LoadFailed As Boolean
        Friend View As ThumbnailView

        Friend Sub New(fileName As String, frame As Integer, text As String)
            Me.FileName = fileName
            Me.Frame = frame
            Me.Text = text
        End Sub

        Public Property Selected As Boolean
            Get
                Return View IsNot Nothing AndAlso View.SelectedSet.Contains(Me)
            End Get
            Set(value As Boolean)
                If View IsNot Nothing Then View.SetSelected(Me, value)
            End Set
        End Property
    End Class

    Public Class ThumbnailEventArgs
        Inherits EventArgs
        Public ReadOnly Property Thumbnail As Thumbnail
        Public Sub New(thumbnail As Thumbnail)
            Me.Thumbnail = thumbnail
        End Sub
    End Class

    Public Class ThumbnailCollection
        Inherits System.Collections.ObjectModel.Collection(Of Thumbnail)
        Private ReadOnly _view As ThumbnailView
        Friend Sub New(view As ThumbnailView)
            _view = view
        End Sub

        Public Overloads Function Add(fileName As String, frame As Integer, text As String) As Thumbnail
            Return Insert(Count, fileName, frame, text)
        End Function
        Public Overloads Function Add(image As AtalaImage, text As String) As Thumbnail
            Return Insert(Count, image, text)
        End Function
        Public Overloads Function Insert(index As Integer, fileName As String, frame As Integer, text As String) As Thumbnail
            Dim t As New Thumbnail(fileName, frame, text)
            MyBase.Insert(index, t)
            Return t
        End Function
        Public Overloads Function Insert(index As Integer, image As AtalaImage, text As String) As Thumbnail
            Dim t As New Thumbnail(Nothing, 0, text)
            t.Picture = _view.MakePicture(image.Bitmap)
            MyBase.Insert(index, t)
            Return t
        End Function
        ''' <summary>Shows the given image for the thumbnail.</summary>
        Public Sub Update(item As Thumbnail, image As AtalaImage)
            item.Picture = _view.MakePicture(image.Bitmap)
            item.LoadFailed = False
            _view.Invalidate()
        End Sub
        ''' <summary>Stops loading pictures not yet shown (they load when painted).</summary>
        Public Sub Cancel()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Thumbnail)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.ItemsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            _view.SelectedSet.Remove(Me(index))
            MyBase.RemoveItem(index)
            _view.ItemsChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            _view.SelectedSet.Clear()
            MyBase.ClearItems()
            _view.ItemsChanged()
        End Sub
    End Class

    ''' <summary>The selected thumbnails, in list order.</summary>
    Public Class SelectedThumbnailCollection
        Implements IEnumerable(Of Thumbnail)
        Private ReadOnly _view As ThumbnailView
        Friend Sub New(view As ThumbnailView)
            _view = view
        End Sub
        Private Function Ordered() As List(Of Thumbnail)
            Return _view.Items.Where(Function(t) _view.SelectedSet.Contains(t)).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _view.SelectedSet.Count
            End Get
        End Property
        Public Sub Clear()
            _view.SelectedSet.Clear()
            _view.Invalidate()
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of Thumbnail) Implements IEnumerable(Of Thumbnail).GetEnumerator
            Return Ordered().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ThumbnailView
        Inherits ScrollableControl

        Friend ReadOnly SelectedSet As New HashSet(Of Thumbnail)
        Private _thumbnailSize As New Size(80, 80)

        Public ReadOnly Property Items As ThumbnailCollection
        Public ReadOnly Property SelectedItems As SelectedThumbnailCollection
        ''' <summary>
        ''' This stub ignores Asynchronous. A picture read from a file is loaded on the UI thread
        ''' the first time its cell is painted, through EnsurePicture in OnPaint. The library view
        ''' can instead load thumbnails in the background.
        ''' </summary>
        Public Property Asynchronous As Boolean
        ''' <summary>
        ''' LoadMethod is stored but never read by this stub. Pictures always come from the given
        ''' frame of the file.
        ''' </summary>
        Public Property LoadMethod As ThumbLoadMethod = ThumbLoadMethod.Page
        Public Property CaptionLines As Integer = 1
        Public Property MultiSelect As Boolean
        Public Property LoadErrorMessage As String = ""
        Public Property Margins As New Margin(4, 4, 4, 4)
        Public Property HighlightBackgroundColor As Color = SystemColors.Highlight
        Public Property HighlightTextColor As Color = SystemColors.HighlightText
        ''' <summary>
        ''' This setting and the rest down to ThumbnailOffset are only stored in this stub. OnPaint
        ''' draws none of them, so there is no drag rectangle, cell background image or offset,
        ''' unlike the library control, which uses them when drawing.
        ''' </summary>
        Public Property DragSelectionColor As Color = Color.Red
        Public Property SelectionRectangleBackColor As Color = Color.Transparent
        Public Property SelectionRectangleDashStyle As DashStyle = DashStyle.Solid
        Public Property SelectionRectangleLineColor As Color = Color.Black
        Public Property ThumbnailBackground As Image
        Public Property ThumbnailOffset As Point

        Public Event ThumbnailClicked As EventHandler(Of ThumbnailEventArgs)
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Items = New ThumbnailCollection(Me)
            SelectedItems = New SelectedThumbnailCollection(Me)
            DoubleBuffered = True
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public Property ThumbnailSize As Size
            Get
                Return _thumbnailSize
            End Get
            Set(value As Size)
                _thumbnailSize = value
                For Each t In Items
                    If t.FileName IsNot Nothing Then t.Picture = Nothing
                Next
                ItemsChanged()
            End Set
        End Property

        ''' <summary>Indexes of the selected thumbnails, in list order.</summary>
        Public ReadOnly Property SelectedIndices As IList(Of Integer)
            Get
                Return Enumerable.Range(0, Items.Count).Where(Function(i) SelectedSet.Contains(Items(i))).ToList().AsReadOnly()
            End Get
        End Property

        Friend Sub SetSelected(t As Thumbnail, value As Boolean)
            If value Then
                If Not MultiSelect Then SelectedSet.Clear()
                SelectedSet.Add(t)
            Else
                SelectedSet.Remove(t)
            End If
            Invalidate()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub ItemsChanged()
            Dim cols = Columns()
            AutoScrollMinSize = New Size(0, ((Items.Count + cols - 1) \ cols) * CellSize.Height)
            Invalidate()
        End Sub

        Private ReadOnly Property CellSize As Size
            Get
                Return New Size(_thumbnailSize.Width + Margins.Left + Margins.Right,
                                _thumbnailSize.Height + Margins.Top + Margins.Bottom + Font.Height * Math.Max(1, CaptionLines))
            End Get
        End Property

        Private Function Columns() As Integer
            Return Math.Max(1, ClientSize.Width \ Math.Max(1, CellSize.Width))
        End Function

        Private Function CellRect(index As Integer) As Rectangle
            Dim cols = Columns(), c = CellSize
            Return New Rectangle((index Mod cols) * c.Width + AutoScrollPosition.X, (index \ cols) * c.Height + AutoScrollPosition.Y, c.Width, c.Height)
        End Function

        ''' <summary>A copy of the image scaled to fit ThumbnailSize.</summary>
        Friend Function MakePicture(bmp As Bitmap) As Image
            Dim s = Math.Min(_thumbnailSize.Width / CDbl(bmp.Width), _thumbnailSize.Height / CDbl(bmp.Height))
            Dim pic As New Bitmap(Math.Max(1, CInt(bmp.Width * s)), Math.Max(1, CInt(bmp.Height * s)), System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(pic)
                g.InterpolationMode = InterpolationMode.HighQualityBilinear
                g.DrawImage(bmp, New Rectangle(0, 0, pic.Width, pic.Height))
            End Using
            Return pic
        End Function

        Private Sub EnsurePicture(t As Thumbnail)
            If t.Picture IsNot Nothing OrElse t.LoadFailed OrElse t.FileName Is Nothing Then Return
            Try
                Using img As New AtalaImage(t.FileName, t.Frame)
                    t.Picture = MakePicture(img.Bitmap)
                End Using
            Catch ex As Exception
                t.LoadFailed = True
            End Try
        End Sub

        Public Sub EnsureVisible(index As Integer)
            If index < 0 OrElse index >= Items.Count Then Return
            Dim r = CellRect(index)
            If r.Top < 0 OrElse r.Bottom > ClientSize.Height Then
                AutoScrollPosition = New Point(0, r.Top - AutoScrollPosition.Y)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            ItemsChanged()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            For i As Integer = 0 To Items.Count - 1
                Dim r = CellRect(i)
                If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                Dim t = Items(i)
                Dim sel = SelectedSet.Contains(t)
                If sel Then
                    Using b As New SolidBrush(HighlightBackgroundColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                EnsurePicture(t)
                Dim box As New Rectangle(r.X + Margins.Left, r.Y + Margins.Top, _thumbnailSize.Width, _thumbnailSize.Height)
                If t.Picture IsNot Nothing Then
                    g.DrawImage(t.Picture, box.X + (box.Width - t.Picture.Width) \ 2, box.Y + (box.Height - t.Picture.Height) \ 2, t.Picture.Width, t.Picture.Height)
                ElseIf t.LoadFailed Then
                    TextRenderer.DrawText(g, LoadErrorMessage, Font, box, ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                Dim caption As New Rectangle(r.X, box.Bottom, r.Width, r.Bottom - box.Bottom)
                TextRenderer.DrawText(g, t.Text, Font, caption, If(sel, HighlightTextColor, ForeColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Private Function HitItem(p As Point) As Thumbnail
            For i As Integer = 0 To Items.Count - 1
                If CellRect(i).Contains(p) Then Return Items(i)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim t = HitItem(e.Location)
            If t Is Nothing Then Return
            If MultiSelect AndAlso (ModifierKeys And Keys.Control) <> 0 Then
                SetSelected(t, Not t.Selected)
            ElseIf Not (e.Button = MouseButtons.Right AndAlso t.Selected) Then
                SelectedSet.Clear()
                SetSelected(t, True)
            End If
            If e.Button = MouseButtons.Left Then RaiseEvent ThumbnailClicked(Me, New ThumbnailEventArgs(t))
        End Sub
    End Class

End Namespace
