' Holds the shared grab-handle helpers used by the drawable shapes. DrawGrabHandle paints a small
' square centred on a corner point. OverWhichHandle maps a mouse point to whichever of an object's
' four stored corners it falls near. The handle size used for drawing also sets the default hit
' tolerance, so the drawn handles and their hit areas match.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Module MiscGraphics
    ' Grab handle drawing parameters.
    Public GrabHandleWidth As Integer = 6
    ''' <summary>
    ''' This is computed once, when the module initializes, so a later change to GrabHandleWidth
    ''' does not update it.
    ''' </summary>
    Public GrabHandleHalfWidth As Integer = GrabHandleWidth \ 2

    ' Draw a grab handle at the indicated location.
    Public Sub DrawGrabHandle(ByVal gr As System.Drawing.Graphics, ByVal x As Integer, ByVal y As Integer)
        ' With width 6 and half-width 3, the square runs from x-3 to x+3 and is centred on the
        ' corner.
        gr.FillRectangle(Brushes.White, x - GrabHandleHalfWidth, y - GrabHandleHalfWidth, _
            GrabHandleWidth, GrabHandleWidth)
        gr.DrawRectangle(Pens.Black, x - GrabHandleHalfWidth, y - GrabHandleHalfWidth, _
            GrabHandleWidth, GrabHandleWidth)
    End Sub

    ' See whether the point (intXPoint, intYPoint) lies over a grab 
    ' handle for object vobjObject.
    Public Function OverWhichHandle(ByVal intXPoint As Integer, ByVal intYPoint As Integer, ByVal vobjObject As Drawable, ByVal vblnResizeFlag As Boolean) As RectHandle
        Dim intHalfWidth As Integer
        ' When the resize flag is set, the tolerance widens to 7, giving a 15-pixel-wide target
        ' instead of 7 pixels.
        If vblnResizeFlag Then
            intHalfWidth = 7
        Else
            intHalfWidth = GrabHandleHalfWidth
        End If

        ' See if we are over a resize handle.
        If intXPoint >= vobjObject.X1 - intHalfWidth And intXPoint <= vobjObject.X1 + intHalfWidth And intYPoint >= vobjObject.Y1 - intHalfWidth And intYPoint <= vobjObject.Y1 + intHalfWidth Then
            Return MiscGraphics.RectHandle.TopLeft
        ElseIf intXPoint >= vobjObject.X2 - intHalfWidth And intXPoint <= vobjObject.X2 + intHalfWidth And intYPoint >= vobjObject.Y1 - intHalfWidth And intYPoint <= vobjObject.Y1 + intHalfWidth Then
            Return MiscGraphics.RectHandle.TopRight
        ElseIf intXPoint >= vobjObject.X1 - intHalfWidth And intXPoint <= vobjObject.X1 + intHalfWidth And intYPoint >= vobjObject.Y2 - intHalfWidth And intYPoint <= vobjObject.Y2 + intHalfWidth Then
            Return MiscGraphics.RectHandle.BottomLeft
        ElseIf intXPoint >= vobjObject.X2 - intHalfWidth And intXPoint <= vobjObject.X2 + intHalfWidth And intYPoint >= vobjObject.Y2 - intHalfWidth And intYPoint <= vobjObject.Y2 + intHalfWidth Then
            Return MiscGraphics.RectHandle.BottomRight
        Else
            Return MiscGraphics.RectHandle.None
        End If
    End Function

    Public Enum RectHandle
        TopLeft
        TopRight
        BottomLeft
        BottomRight
        None
    End Enum
End Module
