' A printer's page drawn in hundredths of an inch (the marriage license, the receipt layouts, the
' endorsement): Mono's printer places text as if its coordinates were points whatever the page unit,
' and drops text in a rectangle unless the unit is Point. So the page is set to points scaled to
' hundredths of an inch, and its fonts are given in those units, as a font in points is scaled too.

Friend Module PrinterPage

    ''' <summary>Readies a printer page's Graphics for drawing in hundredths of an inch.</summary>
    Friend Sub DrawInHundredths(ByVal g As Graphics)
        g.PageUnit = GraphicsUnit.Point
        g.ScaleTransform(0.72F, 0.72F)
    End Sub

    ''' <summary>The font of that size in points to draw with on the page: in hundredths of an inch
    ''' where DrawInHundredths readied it, else the font in points.</summary>
    Friend Function PageFont(ByVal g As Graphics, ByVal name As String, ByVal points As Single, Optional ByVal style As FontStyle = FontStyle.Regular) As Font
        If g.PageUnit <> GraphicsUnit.Point Then Return New Font(name, points, style)
        Return New Font(name, points / 0.72F, style, GraphicsUnit.World)
    End Function

End Module
