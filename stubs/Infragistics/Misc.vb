' Stand-in for Infragistics Windows Forms misc controls (Infragistics.Win.Misc): label and button of
' the start page's receipt login, written from the calls in DocuPro.
Imports Infragistics.Win

Namespace Infragistics.Win.Misc

    ''' <summary>Label that can draw a dotted outer border in its Appearance's BorderColor.</summary>
    Public Class UltraLabel
        Inherits Label

        Private _appearance As New Infragistics.Win.Appearance
        Private _borderStyleOuter As UIElementBorderStyle = UIElementBorderStyle.Default

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                _appearance = If(value, New Infragistics.Win.Appearance)
                Invalidate()
            End Set
        End Property

        Public Property BorderStyleOuter As UIElementBorderStyle
            Get
                Return _borderStyleOuter
            End Get
            Set(value As UIElementBorderStyle)
                _borderStyleOuter = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _borderStyleOuter = UIElementBorderStyle.Dotted Then
                Dim colour As Color = If(_appearance.BorderColor.IsEmpty, SystemColors.ControlDark, _appearance.BorderColor)
                Using pen As New Pen(colour)
                    pen.DashStyle = Drawing2D.DashStyle.Dot
                    e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Push button raising Click.</summary>
    Public Class UltraButton
        Inherits Button
    End Class

End Namespace
