' Builds the outline of a rectangle with rounded corners as a GraphicsPath, which callers can then
' draw or fill.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace MonoFlat
Module RoundRectangle
    Public Function RoundRect(Rectangle As Rectangle, Curve As Integer) As GraphicsPath
        Dim GP As New GraphicsPath() ' Initialize the path.
        Dim D As Integer = Curve * 2 ' Define the arc's diameter.
        ' The corner arcs are added clockwise, and each new arc is joined to the previous one by a
        ' straight edge. Those joins form the top, right and bottom sides.
        GP.AddArc(New Rectangle(Rectangle.X, Rectangle.Y, D, D), -180, 90) 'topLeft
        GP.AddArc(New Rectangle(Rectangle.Width - D + Rectangle.X, Rectangle.Y, D, D), -90, 90) 'topRight
        GP.AddArc(New Rectangle(Rectangle.Width - D + Rectangle.X, Rectangle.Height - D + Rectangle.Y, D, D), 0, 90) 'bottomRight
        GP.AddArc(New Rectangle(Rectangle.X, Rectangle.Height - D + Rectangle.Y, D, D), 90, 90) 'bottomLeft
        ' Adds the left side, leading back up to where the top-left arc starts, at Curve below the
        ' top.
        GP.AddLine(New Point(Rectangle.X, Rectangle.Height - D + Rectangle.Y), New Point(Rectangle.X, Curve + Rectangle.Y)) 'Left
        Return GP
    End Function
End Module
End Namespace
