' Holds the annotation state of one page in an Atalasoft WPF viewer. It keeps previous layers
' rebuilt from a saved StampSet, one editable current layer, and the StampSet last assembled from
' them. LoadStampSet and AddStamp render each LabelStamp to an embedded image annotation and store
' the stamp in the annotation's Tag, while each previous layer's Tag holds its StampLayer.
' CacheStampSet reads position, size and rotation back from the annotations into those tagged
' objects, so it expects every annotation to carry a LabelStamp tag. GetRenderedLabel draws a
' label definition file into a bitmap at the given DPI.
Imports System.ComponentModel
Imports System.Windows
Imports ERecordingModule
Namespace eRecording.UI

Public Class PageBinding
    Implements IDisposable, INotifyPropertyChanged

#Region "Properties"
    Private _number As Integer
    Public Property Number As Integer
        Get
            Return _number
        End Get
        Set(ByVal value As Integer)
            _number = value
            NotifyPropertyChanged("Number")
        End Set
    End Property

    ''' <summary>
    ''' One entry per StampLayer passed to LoadStampSet, in the same order.
    ''' </summary>
    Private ReadOnly _previousLayers As New List(Of Atalasoft.Annotate.Wpf.WpfLayerAnnotation)
    Public ReadOnly Property PreviousLayers As List(Of Atalasoft.Annotate.Wpf.WpfLayerAnnotation)
        Get
            Return _previousLayers
        End Get
    End Property

    ''' <summary>
    ''' Created in the constructor; it receives every stamp added through AddStamp and
    ''' AddLabelStamp.
    ''' </summary>
    Private _currentLayer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation
    Public ReadOnly Property CurrentLayer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation
        Get
            Return _currentLayer
        End Get
    End Property

    ''' <summary>
    ''' PlaceLabels writes the backing field directly, so that path raises no change notification.
    ''' </summary>
    Private _annotationsPlaced As Boolean
    Public Property AnnotationsPlaced As Boolean
        Get
            Return _annotationsPlaced
        End Get
        Set(ByVal value As Boolean)
            _annotationsPlaced = value
            NotifyPropertyChanged("AnnotationsPlaced")
        End Set
    End Property

    ''' <summary>
    ''' Replaced as a whole by CacheStampSet; LoadStampSet reads its input without storing it here.
    ''' </summary>
    Private _stampSet As New ERecordingModule.StampSet
    Public ReadOnly Property StampSet As StampSet
        Get
            Return _stampSet
        End Get
    End Property

    ''' <summary>
    ''' Resolution used to render stamp bitmaps in LoadStampSet and AddStamp; PlaceLabels positions
    ''' labels by the image's own horizontal resolution.
    ''' </summary>
    Public Property DPI As Integer = 300

#End Region

#Region "Constructor"
    Public Sub New()
        _currentLayer = New Atalasoft.Annotate.Wpf.WpfLayerAnnotation
    End Sub
#End Region

#Region "Labeling"
    ''' <summary>
    ''' Stacks the current-layer labels down the right edge of the image in item order, with
    ''' verticalOffset carried between calls to GetLabelPosition.
    ''' </summary>
    Public Sub PlaceLabels(ByRef image As Atalasoft.Imaging.AtalaImage)

        Dim verticalOffset As Integer = 0
        For Each label In _currentLayer.Items
            label.Location = GetLabelPosition(New System.Windows.Size(image.Width, image.Height), label.Size, image.Resolution.X, verticalOffset)
        Next
        _annotationsPlaced = True
    End Sub

    Public Sub LoadStampSet(ByVal stamps As StampSet)
        'make sure this sets stamped annotations
        For Each layer In stamps.Layers
            ' A label whose file is missing renders as Nothing and is skipped, so it is absent
            ' from this layer.
            Dim previousLayer As New Atalasoft.Annotate.Wpf.WpfLayerAnnotation
            For Each stamp In layer.Stamps
                Dim label As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation = GetRenderedLabel(stamp, DPI, StampRenderStyle.Previous)
                If label IsNot Nothing Then
                    ' The saved stamp sets position and rotation, but size comes from the freshly
                    ' rendered bitmap.
                    label.Location = New System.Windows.Point(stamp.Left, stamp.Top)
                    label.Rotation = stamp.Rotation
                    label.SetValue(FrameworkElement.TagProperty, stamp)
                    previousLayer.Items.Add(label)
                End If
            Next
            ' The original StampLayer is kept in the tag so CacheStampSet can reuse the same
            ' object and its other properties.
            previousLayer.SetValue(FrameworkElement.TagProperty, layer)
            _previousLayers.Add(previousLayer)
        Next
    End Sub
    Public Sub CacheStampSet(ByVal currentQueueID As Integer)
        Dim ss As New StampSet
        For Each layer In _previousLayers
            ' The StampLayer and LabelStamp objects are updated in place rather than copied.
            Dim sl As StampLayer = layer.GetValue(FrameworkElement.TagProperty)
            ' The stamp list is rebuilt from the layer's current annotations, so stamps skipped
            ' during loading are dropped here.
            sl.Stamps.Clear()
            For Each annotation In layer.Items
                Dim stamp As LabelStamp = annotation.GetValue(FrameworkElement.TagProperty)

                'determine new position, rotation, width, and height
                stamp.Left = annotation.Location.X
                stamp.Top = annotation.Location.Y
                stamp.Width = annotation.Size.Width
                stamp.Height = annotation.Size.Height
                stamp.Rotation = annotation.Rotation

                sl.Stamps.Add(stamp)
            Next
            ss.Layers.Add(sl)
        Next

        ' The current layer becomes a new StampLayer tagged with the given queue id and is always
        ' added last, even when it holds no stamps.
        Dim cur_sl As New StampLayer
        cur_sl.QueueID = currentQueueID
        For Each annotation In _currentLayer.Items
            Dim stamp As LabelStamp = annotation.GetValue(FrameworkElement.TagProperty)

            'determine new position, rotation, width, and height
            stamp.Left = annotation.Location.X
            stamp.Top = annotation.Location.Y
            stamp.Width = annotation.Size.Width
            stamp.Height = annotation.Size.Height
            stamp.Rotation = annotation.Rotation

            cur_sl.Stamps.Add(stamp)
        Next
        ss.Layers.Add(cur_sl)
        _stampSet = ss
    End Sub

    Public Function AddLabelStamp(ByVal label As LabelDefinition) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
        ' Only the filename is set, so the stamp has no fields for tag substitution during
        ' rendering.
        Dim stamp As New LabelStamp
        stamp.LabelFilename = label.Filename
        Return AddStamp(stamp)
    End Function

    Public Function AddStamp(ByVal stamp As LabelStamp) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
        Dim annotation As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation = GetRenderedLabel(stamp, DPI, StampRenderStyle.Current)
        ' When the label file does not exist, nothing is added and the caller receives Nothing.
        If annotation IsNot Nothing Then
            annotation.SetValue(FrameworkElement.TagProperty, stamp)
            annotation.UserName = currentuser.UserName
            _currentLayer.Items.Add(annotation)
        End If
        Return annotation
    End Function

    Private Function GetLabelPosition(ByVal imageSize As System.Windows.Size, ByVal labelSize As System.Windows.Size, ByVal dpi As Integer, ByRef verticalOffset As Integer) As System.Windows.Point
        ' The margin is a sixteenth of the resolution, rounded to Integer. At 300 dpi it is 18.75,
        ' which rounds to 19, and both offsets become 38. A 600-pixel-wide label on a
        ' 2550-pixel-wide image lands at X = 2550 - 600 - 38 = 1912 and Y = offset + 38. A
        ' 300-pixel-high label then moves the offset down by 319.
        Dim pageMargin As Integer = (0.0625 * dpi)

        Dim horizontalOffset As Integer = pageMargin * 2
        Dim verticalMargin As Integer = pageMargin * 2

        Dim output As New System.Windows.Point(imageSize.Width - labelSize.Width - horizontalOffset, verticalOffset + verticalMargin)
        verticalOffset += labelSize.Height + pageMargin

        Return output
    End Function
    Public Function GetRenderedLabel(ByVal stamp As LabelStamp, ByVal dpi As Integer, ByVal style As StampRenderStyle) As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
        Dim images As Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
        Dim label As New ERecordingModule.LabelDefinition
        ' If the file is missing, images is never assigned and the function returns Nothing.
        If IO.File.Exists(stamp.LabelFilename) Then
            label.Open(stamp.LabelFilename)
            For Each l As LabelItem In label.PrimaryItems
                ' For stamp labels, each field's Tag is replaced by its Value in the item text
                ' before preview text is produced. Other label types get preview text only.
                If label.LabelType = LabelTypeEnum.StampLabel Then
                    Dim itemText As String = l.Text
                    For Each t In stamp.Fields
                        itemText = itemText.Replace(t.Tag, t.Value)
                    Next
                    l.Text = itemText
                    l.Text = l.GetPreviewText
                Else
                    l.Text = l.GetPreviewText
                End If
            Next
            For Each l As LabelItem In label.SecondaryItems
                If label.LabelType = LabelTypeEnum.StampLabel Then
                    Dim itemText As String = l.Text
                    For Each t In stamp.Fields
                        itemText = itemText.Replace(t.Tag, t.Value)
                    Next
                    l.Text = itemText
                    l.Text = l.GetPreviewText
                Else
                    l.Text = l.GetPreviewText
                End If
            Next

            ' The bitmap size is the label's Width and Height scaled by dpi, so a width of 2 at
            ' 300 dpi gives 600 pixels.
            Dim bmp As New Drawing.Bitmap(CInt(label.Width * dpi), CInt(label.Height * dpi))
            bmp.SetResolution(dpi, dpi)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                Select Case style
                    Case StampRenderStyle.Current
                        ' Current stamps get a translucent blue background and previous stamps a
                        ' translucent grey one, both with alpha 64. Any other style leaves the
                        ' background transparent.
                        g.Clear(Drawing.Color.FromArgb(64, 0, 0, 200))
                    Case StampRenderStyle.Previous
                        g.Clear(Drawing.Color.FromArgb(64, 200, 200, 200))
                    Case Else
                        g.Clear(Drawing.Color.Transparent)
                End Select
                ' A one-per-page label with secondary items renders with argument 2 on every page
                ' except page 1, so Number must be set before rendering.
                If label.OnePerPage Then
                    If Number = 1 Or label.SecondaryItems.Count = 0 Then
                        label.RenderToGraphics(g, 1)
                    Else
                        label.RenderToGraphics(g, 2)
                    End If


                Else
                    label.RenderToGraphics(g, 1)
                End If
            End Using

            Dim image As New Atalasoft.Annotate.AnnotationImage(bmp)
            images = New Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            images.Image = image
            images.Size = New System.Windows.Size(bmp.Width, bmp.Height)
            ' The annotation is sized to the bitmap's pixel dimensions and cannot be resized.
            images.CanResize = False
        End If
        Return images
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each p In _previousLayers
                    p = Nothing
                Next
                ' After disposal, CurrentLayer and StampSet return Nothing.
                _currentLayer = Nothing
                For Each s In Me.StampSet.Layers
                    s = Nothing
                Next
                _stampSet = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "INotifyPropertyChanged Implementation"
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
    End Sub
#End Region

End Class
End Namespace
