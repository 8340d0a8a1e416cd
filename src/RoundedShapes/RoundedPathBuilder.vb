' Builds a closed GraphicsPath over a rectangle with chosen corners rounded. The corner code picks
' which corners get a quarter-circle arc of the given diameter. The other corners are joined by
' straight lines, and CloseFigure adds the final edge. With forBorder set, right and bottom
' coordinates move in one pixel so those edges sit on the last pixel inside bounds.
Imports System.Drawing.Drawing2D

Namespace RoundedShapes
    Friend Class RoundedPathBuilder
        Public Shared Function CreateRoundedPath(ByVal bounds As Rectangle, ByVal diameter As Integer, ByVal corners As Integer, ByVal forBorder As Boolean) As GraphicsPath
            Dim result As GraphicsPath
            Dim path As New GraphicsPath
            ' Example: bounds (0,0,100,50) with forBorder gives a right edge at x=99 and a bottom
            ' edge at y=49.
            Dim offset As Integer = CInt(IIf(forBorder, 1, 0))
            Dim cornerStyle As Integer = corners
            ' Values outside 0 to 7 match no case, so no figure is added.
            Select Case cornerStyle
                ' A plain rectangle: diameter and offset are not used.
                Case 0
                    path.AddRectangle(bounds)
                ' All four corners, clockwise from top-left. GDI+ joins consecutive arcs with
                ' straight segments. Example: diameter 20 on (0,0,100,50) with forBorder puts the
                ' top-right arc box at x=79.
                Case 1
                    path.AddArc(bounds.X, bounds.Y, diameter, diameter, 180, 90)
                    path.AddArc(bounds.Right - diameter - offset, bounds.Y, diameter, diameter, 270, 90)
                    path.AddArc(bounds.Right - diameter - offset, bounds.Bottom - diameter - offset, diameter, diameter, 0, 90)
                    path.AddArc(bounds.X, bounds.Bottom - diameter - offset, diameter, diameter, 90, 90)
                ' Left corners only. Cases 3 to 5 round the right, top and bottom pairs in the
                ' same way.
                Case 2
                    path.AddArc(bounds.X, bounds.Y, diameter, diameter, 180, 90)
                    path.AddLine(bounds.Right - offset, bounds.Y, bounds.Right - offset, bounds.Bottom - offset)
                    path.AddArc(bounds.X, bounds.Bottom - diameter - offset, diameter, diameter, 90, 90)
                Case 3
                    path.AddArc(bounds.Right - diameter - offset, bounds.Y, diameter, diameter, 270, 90)
                    path.AddArc(bounds.Right - diameter - offset, bounds.Bottom - diameter - offset, diameter, diameter, 0, 90)
                    path.AddLine(bounds.X, bounds.Bottom - offset, bounds.X, bounds.Y)
                Case 4
                    path.AddArc(bounds.X, bounds.Y, diameter, diameter, 180, 90)
                    path.AddArc(bounds.Right - diameter - offset, bounds.Y, diameter, diameter, 270, 90)
                    path.AddLine(bounds.Right - offset, bounds.Bottom - offset, bounds.X, bounds.Bottom - offset)
                Case 5
                    path.AddArc(bounds.Right - diameter - offset, bounds.Bottom - diameter - offset, diameter, diameter, 0, 90)
                    path.AddArc(bounds.X, bounds.Bottom - diameter - offset, diameter, diameter, 90, 90)
                    path.AddLine(bounds.X, bounds.Y, bounds.Right - offset, bounds.Y)
                ' Only the bottom-left corner is rounded; case 7 rounds only the bottom-right.
                Case 6
                    path.AddArc(bounds.X, bounds.Bottom - diameter - offset, diameter, diameter, 90, 90)
                    path.AddLine(bounds.X, bounds.Y, bounds.Right - offset, bounds.Y)
                    path.AddLine(bounds.Right - offset, bounds.Y, bounds.Right - offset, bounds.Bottom - offset)
                Case 7
                    path.AddArc(bounds.Right - diameter - offset, bounds.Bottom - diameter - offset, diameter, diameter, 0, 90)
                    path.AddLine(bounds.X, bounds.Bottom - offset, bounds.X, bounds.Y)
                    path.AddLine(bounds.X, bounds.Y, bounds.Right - offset, bounds.Y)
            End Select
            ' Joins the last point back to the first, drawing the remaining straight side.
            path.CloseFigure()
            result = path
            Return result
        End Function
    End Class
End Namespace
