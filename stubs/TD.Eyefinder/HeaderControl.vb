' Stand-in for TD.Eyefinder's HeaderControl: a panel whose top strip shows Text (and Image) on a
' gradient from Style.BackColor to Style.FadeColor; the controls put inside it lie below the strip
' where the designer placed them. Written from the calls in DocuPro.

Namespace TD.Eyefinder

    ''' <summary>Look of a header: Navigation is the lighter strip used inside the navigation panes.</summary>
    Public Enum HeaderStyle
        [Default] = 0
        Navigation = 1
    End Enum

    ''' <summary>The two colours of a header's gradient, from BackColor at the top to FadeColor.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class HeaderControlStyle
        Private _backColor As Color = Color.Empty
        Private _fadeColor As Color = Color.Empty
        Friend Event Changed As EventHandler

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FadeColor As Color
            Get
                Return _fadeColor
            End Get
            Set(value As Color)
                _fadeColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>A titled panel: Text and Image drawn in the top strip, children below.</summary>
    Public Class HeaderControl
        Inherits Panel

        Private ReadOnly _style As New HeaderControlStyle
        Private _headerFont As Font
        Private _headerStyle As HeaderStyle = HeaderStyle.Default
        Private _image As Image

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            AddHandler _style.Changed, Sub(sender, e) Invalidate()
        End Sub

        ''' <summary>The gradient colours of the strip; empty colours take the HeaderStyle's own.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Style As HeaderControlStyle
            Get
                Return _style
            End Get
        End Property

        Public Property HeaderFont As Font
            Get
                Return If(_headerFont, Font)
            End Get
            Set(value As Font)
                _headerFont = value
                Invalidate()
            End Set
        End Property

        Public Property HeaderStyle As HeaderStyle
            Get
                Return _headerStyle
            End Get
            Set(value As HeaderStyle)
                _headerStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Drawn before the text in the strip; Nothing draws none.</summary>
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Invalidate()
            End Set
        End Property

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always),
         DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Height of the strip: the header font's line plus a margin, at most the whole control.</summary>
        Private ReadOnly Property StripHeight As Integer
            Get
                Return Math.Min(Height, HeaderFont.Height + 6)
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim strip As New Rectangle(0, 0, Width, StripHeight)
            If strip.Width <= 0 OrElse strip.Height <= 0 Then Return
            Dim top As Color = _style.BackColor
            Dim bottom As Color = _style.FadeColor
            Dim textColour As Color
            If _headerStyle = HeaderStyle.Navigation Then
                If top.IsEmpty Then top = Color.FromArgb(227, 239, 255)
                If bottom.IsEmpty Then bottom = Color.FromArgb(173, 209, 255)
                textColour = Color.FromArgb(21, 66, 139)
            Else
                If top.IsEmpty Then top = Color.FromArgb(128, 192, 255)
                If bottom.IsEmpty Then bottom = Color.FromArgb(0, 128, 255)
                textColour = Color.White
            End If
            Using brush As New Drawing2D.LinearGradientBrush(strip, top, bottom, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, strip)
            End Using
            Dim textLeft As Integer = 4
            If _image IsNot Nothing Then
                Dim side As Integer = Math.Min(strip.Height - 4, 16)
                If side > 0 Then
                    e.Graphics.DrawImage(_image, New Rectangle(4, (strip.Height - side) \ 2, side, side))
                    textLeft += side + 4
                End If
            End If
            TextRenderer.DrawText(e.Graphics, Text, HeaderFont, New Rectangle(textLeft, 0, strip.Width - textLeft - 2, strip.Height),
                                  textColour, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

    End Class

End Namespace
