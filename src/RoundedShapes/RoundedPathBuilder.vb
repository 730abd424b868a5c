' Builds a closed GraphicsPath outlining a rectangle, with the corners to round chosen by a
' numeric style code. The shared function starts an empty path and adds arcs for rounded corners
' and lines for square sides in clockwise order. It relies on GraphicsPath joining consecutive
' segments of one figure, then closes the figure so the last point links back to the first.
Option Strict On

Namespace RoundedShapes
Class RoundedPathBuilder
    
    ''' <summary>
    ''' Radius sets the width and height of each arc's bounding box, so the visible curve's radius
    ''' is half of it. When rtol is True, the right and bottom edges move in by one pixel: for rect
    ''' X=0, Width=100 and radius=20, the top-right arc box starts at x=79 and ends at x=99.
    ''' </summary>
    Public Shared Function CreateRoundedRectanglePath(ByVal rect As Rectangle, ByVal radius As Integer, ByVal style As Integer, ByVal rtol As Boolean) As System.Drawing.Drawing2D.GraphicsPath
        Dim graphicPath As System.Drawing.Drawing2D.GraphicsPath
        Dim temp As Integer

        graphicPath = New System.Drawing.Drawing2D.GraphicsPath
        temp = CInt(IIf(rtol, 1, 0))

        ' Style 0 is plain, 1 rounds all corners, 2 the left ones, 3 the right, 4 the top, 5 the
        ' bottom, 6 only bottom-left and 7 only bottom-right. Any other value leaves the path
        ' empty before CloseFigure.
        Select Case style
            Case 0
                graphicPath.AddRectangle(rect)

            Case 1
                graphicPath.AddArc(rect.X, rect.Y, radius, radius, 180.0!, 90.0!)
                graphicPath.AddArc((rect.Right - radius) - temp, rect.Y, radius, radius, 270.0!, 90.0!)
                graphicPath.AddArc((rect.Right - radius) - temp, (rect.Bottom - radius) - temp, radius, radius, 0.0!, 90.0!)
                graphicPath.AddArc(rect.X, (rect.Bottom - radius) - temp, radius, radius, 90.0!, 90.0!)

            Case 2
                graphicPath.AddArc(rect.X, rect.Y, radius, radius, 180.0!, 90.0!)
                graphicPath.AddLine(rect.Right - temp, rect.Y, rect.Right - temp, rect.Bottom - temp)
                graphicPath.AddArc(rect.X, (rect.Bottom - radius) - temp, radius, radius, 90.0!, 90.0!)

            Case 3
                graphicPath.AddArc((rect.Right - radius) - temp, rect.Y, radius, radius, 270.0!, 90.0!)
                graphicPath.AddArc((rect.Right - radius) - temp, (rect.Bottom - radius) - temp, radius, radius, 0.0!, 90.0!)
                graphicPath.AddLine(rect.X, rect.Bottom - temp, rect.X, rect.Y)

            Case 4
                graphicPath.AddArc(rect.X, rect.Y, radius, radius, 180.0!, 90.0!)
                graphicPath.AddArc((rect.Right - radius) - temp, rect.Y, radius, radius, 270.0!, 90.0!)
                graphicPath.AddLine(rect.Right - temp, rect.Bottom - temp, rect.X, rect.Bottom - temp)

            Case 5
                graphicPath.AddArc((rect.Right - radius) - temp, (rect.Bottom - radius) - temp, radius, radius, 0.0!, 90.0!)
                graphicPath.AddArc(rect.X, (rect.Bottom - radius) - temp, radius, radius, 90.0!, 90.0!)
                graphicPath.AddLine(rect.X, rect.Y, rect.Right - temp, rect.Y)

            Case 6
                graphicPath.AddArc(rect.X, (rect.Bottom - radius) - temp, radius, radius, 90.0!, 90.0!)
                graphicPath.AddLine(rect.X, rect.Y, rect.Right - temp, rect.Y)
                graphicPath.AddLine(rect.Right - temp, rect.Y, rect.Right - temp, rect.Bottom - temp)

            Case 7
                graphicPath.AddArc((rect.Right - radius) - temp, (rect.Bottom - radius) - temp, radius, radius, 0.0!, 90.0!)
                graphicPath.AddLine(rect.X, rect.Bottom - temp, rect.X, rect.Y)
                graphicPath.AddLine(rect.X, rect.Y, rect.Right - temp, rect.Y)

        End Select

        graphicPath.CloseFigure()
        Return graphicPath
    End Function

End Class
End Namespace
