' Draws a table shape as a filled rectangle, with a separate look for run time and design time,
' and answers the editor's questions about the shape: its bounds, hit testing, growth while it is
' being dragged out, and emptiness. All geometry comes from the two stored corners (X1, Y1) and
' (X2, Y2), which may lie in any order. GetBounds and IsAt first sort the corners into minimum and
' maximum, so a rectangle dragged up or left behaves the same as one dragged down and right. Draw
' takes its rectangle from GetBounds, so the fill, the outline and the hit area always cover the
' same pixels.
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> Public Class DrawableRectangle
    Inherits Drawable

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' X2 and Y2 default to 1, so a rectangle built without corners spans (0,0) to (1,1) and
    ''' IsEmpty reports False for it.
    ''' </summary>
    Public Sub New(ByVal fore_color As System.Drawing.Color, ByVal fill_color As System.Drawing.Color, Optional ByVal line_width As Integer = 0, Optional ByVal new_x1 As Integer = 0, Optional ByVal new_y1 As Integer = 0, Optional ByVal new_x2 As Integer = 1, Optional ByVal new_y2 As Integer = 1)
        MyBase.New(fore_color, fill_color, line_width)

        X1 = new_x1
        Y1 = new_y1
        X2 = new_x2
        Y2 = new_y2
    End Sub

    ' Draw the rectangle.
    Public Overrides Sub Draw(ByVal gr As System.Drawing.Graphics)
        ' Fill the rectangle.
        Dim rect As Rectangle = GetBounds()
        Dim brush As Brush = New SolidBrush(Me.FillColor)
        gr.FillRectangle(brush, rect)
        brush.Dispose()

        ' At run time the rectangle gets a second fill over the same area. A shape selected at run
        ' time is hatched only when DrawingType is 4. Otherwise DrawingType 2 uses the control
        ' colour and every other case uses NonSelectFillColor.
        If IsRunTime Then
            If SelectedRuntime And Me.DrawingType = 4 Then
                brush = New HatchBrush(HatchStyle.DiagonalCross, Me.FillColor, Color.DarkSalmon)
            ElseIf Me.DrawingType = 2 Then
                brush = New SolidBrush(System.Drawing.SystemColors.Control)
            Else
                brush = New SolidBrush(Me.NonSelectFillColor)
            End If
            gr.FillRectangle(brush, rect)
            brush.Dispose()

            Dim pen As New Pen(Me.ForeColor, Me.LineWidth)
            gr.DrawRectangle(pen, rect)
            Dim brushfont As SolidBrush = New SolidBrush(Color.Black)
            Dim fontfamilyobj As FontFamily = New FontFamily("Times New Roman")
            Dim fontobj As Font = New Font(fontfamilyobj, 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim strformatobj As StringFormat = New StringFormat()
            strformatobj.Alignment = StringAlignment.Center
            strformatobj.LineAlignment = StringAlignment.Center
            ' The label is centred horizontally on the rectangle and sits 7 pixels past Y2. For
            ' example, X1=10, X2=51 and Y2=100 give 10 + CInt(20.5) = 10 + 20 = 30, because CInt
            ' rounds half to even, so the label is centred at (30, 107).
            gr.DrawString(Me.TableIdentifier, fontobj, brushfont, Me.X1 + CInt((Me.X2 - Me.X1) / 2), Me.Y2 + 7, strformatobj)
            pen.Dispose()
            brushfont.Dispose()
            fontobj.Dispose()
            fontfamilyobj.Dispose()
            strformatobj.Dispose()
        Else
            Dim pen As New Pen(Me.ForeColor, Me.LineWidth)
            ' At design time, DrawingType 4 gets a gray and white hatch and other types get the
            ' plain control colour, drawn first so the outline and grab handles stay on top.
            If Me.DrawingType = 4 Then
                brush = New HatchBrush(HatchStyle.BackwardDiagonal, Color.Gray, Color.White)
            Else
                brush = New SolidBrush(System.Drawing.SystemColors.Control)
            End If
            gr.FillRectangle(brush, rect)
            brush.Dispose()

            If IsSelected Then
                Dim select_pen As New Pen(Color.Yellow, Me.LineWidth)
                gr.DrawRectangle(select_pen, rect)
                select_pen.Dispose()

                ' Handles go on the four stored corners, which are the same points
                ' MiscGraphics.OverWhichHandle tests.
                MiscGraphics.DrawGrabHandle(gr, Me.X1, Me.Y1)
                MiscGraphics.DrawGrabHandle(gr, Me.X1, Me.Y2)
                MiscGraphics.DrawGrabHandle(gr, Me.X2, Me.Y2)
                MiscGraphics.DrawGrabHandle(gr, Me.X2, Me.Y1)
            Else
                gr.DrawRectangle(pen, rect)
            End If

            Dim brushfont As SolidBrush = New SolidBrush(Color.Black)
            Dim fontfamilyobj As FontFamily = New FontFamily("Times New Roman")
            Dim fontobj As Font = New Font(fontfamilyobj, 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim strformatobj As StringFormat = New StringFormat()
            strformatobj.Alignment = StringAlignment.Center
            strformatobj.LineAlignment = StringAlignment.Center
            gr.DrawString(Me.TableIdentifier, fontobj, brushfont, Me.X1 + CInt((Me.X2 - Me.X1) / 2), Me.Y2 + 7, strformatobj)
            pen.Dispose()
            brushfont.Dispose()
            fontobj.Dispose()
            fontfamilyobj.Dispose()
            strformatobj.Dispose()
        End If
    End Sub

    ' Return the bounding rectangle.
    Public Overrides Function GetBounds() As System.Drawing.Rectangle
        ' The corners are normalized here, so X1=50, X2=10 gives left 10 and width 40.
        Return New Rectangle( _
            Math.Min(X1, X2), _
            Math.Min(Y1, Y2), _
            Math.Abs(X2 - X1), _
            Math.Abs(Y2 - Y1))
    End Function

    ' See if the object is at the indicated location.
    Public Overrides Function IsAt(ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim xmin As Integer = Math.Min(X1, X2)
        Dim xmax As Integer = Math.Max(X1, X2)
        Dim ymin As Integer = Math.Min(Y1, Y2)
        Dim ymax As Integer = Math.Max(Y1, Y2)
        ' Edges count as inside, so a click exactly on the border hits the shape.
        If x < xmin OrElse x > xmax OrElse y < ymin OrElse y > ymax Then Return False
        Return True
    End Function

    ' A new point is being defined. Save it.
    Public Overrides Sub NewPoint(ByVal x As Integer, ByVal y As Integer)
        ' Only the second corner moves; (X1, Y1) stays as the anchor where the drag began.
        X2 = x
        Y2 = y
    End Sub

    ' Return True if the rectangle is empty.
    Public Overrides Function IsEmpty() As Boolean
        ' The shape counts as empty only when both coordinates match, so a zero-width rectangle
        ' that still has height is not empty.
        Return (X1 = X2) AndAlso (Y1 = Y2)
    End Function
End Class
