' OptionHeader: the section heading of an options page, its Caption in the control's (bold) font
' followed by a rule to the right edge, as the options window's pages lay it out.

Public Class OptionHeader
    Inherits Control

    Private _caption As String = ""

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.Selectable, False)
        BackColor = Color.Transparent
        ForeColor = Color.Navy
        TabStop = False
    End Sub

    ''' <summary>The heading text.</summary>
    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = If(value, "")
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim textSize As Size = TextRenderer.MeasureText(e.Graphics, _caption, Font)
        Dim y As Integer = Math.Max(0, (Height - textSize.Height) \ 2)
        TextRenderer.DrawText(e.Graphics, _caption, Font, New Point(0, y), ForeColor)
        ' The rule starts a little after the caption and runs to the right edge, at mid height.
        Dim lineX As Integer = textSize.Width + 6
        Dim lineY As Integer = Height \ 2
        If lineX < Width Then
            Using p As New Pen(SystemColors.ControlDark)
                e.Graphics.DrawLine(p, lineX, lineY, Width - 1, lineY)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        Invalidate()
    End Sub
End Class
