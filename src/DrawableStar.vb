Imports System.Drawing
Imports System.Drawing.Drawing2D
''' <summary>
''' Five-pointed star inscribed in the rectangle spanned by the two corner points.
''' </summary>
<Serializable()> Public Class DrawableStar
    Inherits Drawable

    Public Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByVal fore_color As System.Drawing.Color, ByVal fill_color As System.Drawing.Color, Optional ByVal line_width As Integer = 0, Optional ByVal new_x1 As Integer = 0, Optional ByVal new_y1 As Integer = 0, Optional ByVal new_x2 As Integer = 1, Optional ByVal new_y2 As Integer = 1)
        MyBase.New(fore_color, fill_color, line_width)

        X1 = new_x1
        Y1 = new_y1
        X2 = new_x2
        Y2 = new_y2
    End Sub

    ' Draw the shape.
    Public Overrides Sub Draw(ByVal gr As System.Drawing.Graphics)
        ' Fill the star.
        Dim corners As PointF() = GetStarPoints()
        ' At run time the star shows the table's state colour, a hatch when chosen, and its
        ' identifier, as a rectangle table does.
        If IsRunTime Then
            gr.FillPolygon(New SolidBrush(Me.NonSelectFillColor), corners)
            If SelectedRuntime Then gr.FillPolygon(New HatchBrush(HatchStyle.DiagonalCross, Me.FillColor, Color.DarkSalmon), corners)
            gr.DrawPolygon(New Pen(Me.ForeColor, Me.LineWidth), corners)
            Dim strformat As New StringFormat()
            strformat.Alignment = StringAlignment.Center
            strformat.LineAlignment = StringAlignment.Center
            gr.DrawString(Me.TableIdentifier, New Font(New FontFamily("Times New Roman"), 12, FontStyle.Regular, GraphicsUnit.Pixel), _
                          Brushes.Black, Me.X1 + CInt((Me.X2 - Me.X1) / 2), Me.Y2 + 7, strformat)
            Return
        End If
        Dim brush As New SolidBrush(Me.FillColor)
        ' Fill first so the outline drawn next stays on top.
        gr.FillPolygon(brush, corners)
        brush.Dispose()

        ' Draw the outline.
        If IsSelected Then
            Dim select_pen As New Pen(Color.Yellow, Me.LineWidth)
            gr.DrawPolygon(select_pen, corners)
            select_pen.Dispose()

            ' Handles sit on the bounding corners, not on the star tips.
            MiscGraphics.DrawGrabHandle(gr, Me.X1, Me.Y1)
            MiscGraphics.DrawGrabHandle(gr, Me.X1, Me.Y2)
            MiscGraphics.DrawGrabHandle(gr, Me.X2, Me.Y2)
            MiscGraphics.DrawGrabHandle(gr, Me.X2, Me.Y1)
        Else
            Dim pen As New Pen(Me.ForeColor, Me.LineWidth)
            gr.DrawPolygon(pen, corners)
            pen.Dispose()
        End If
    End Sub

    ' Return points outlining a five-pointed star
    ' enclosed in the shape's bounding rectangle.
    Private Function GetStarPoints() As PointF()
        ' Unit star with the inner radius at half the outer. Scaling stretches it to the
        ' rectangle, so a non-square rectangle gives a non-regular star.
        Dim outer_radius As Double = 1
        Dim inner_radius As Double = 0.5

        ' The angle between points.
        Dim dtheta As Double = Math.PI * 2 / 10

        ' Pick the initial angle.
        Dim theta As Double = -Math.PI / 2

        ' Make the points.
        Dim pts(0 To 9) As PointF
        Dim i As Integer
        ' Ten vertices alternate outer and inner, 36 degrees apart. The start at -90 degrees puts
        ' the first tip at the top, because screen Y grows downward.
        For i = 0 To 9 Step 2
            pts(i).X = outer_radius * Math.Cos(theta)
            pts(i).Y = outer_radius * Math.Sin(theta)
            theta += dtheta

            pts(i + 1).X = inner_radius * Math.Cos(theta)
            pts(i + 1).Y = inner_radius * Math.Sin(theta)
            theta += dtheta
        Next i

        ' Translate and scale the star's points so they fit
        ' in the bounding rectangle.
        Dim xradius As Double = (Math.Abs(X2 - X1) / 2)
        ' For Y1=0 and Y2=100, yradius=50 and cy=50, so the top tip lands at y=0.
        Dim yradius As Double = (Math.Abs(Y2 - Y1) / 2)
        Dim cx As Double = (X2 + X1) / 2
        Dim cy As Double = (Y2 + Y1) / 2
        For i = 0 To 9
            pts(i).X = pts(i).X * xradius + cx
            pts(i).Y = pts(i).Y * yradius + cy
        Next i

        Return pts
    End Function

    ' Return the bounding box.
    Public Overrides Function GetBounds() As System.Drawing.Rectangle
        Return New Rectangle( _
            Math.Min(X1, X2), _
            Math.Min(Y1, Y2), _
            Math.Abs(X2 - X1), _
            Math.Abs(Y2 - Y1))
    End Function

    ' Return True if the point is over the object.
    Public Overrides Function IsAt(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' Hit testing uses the star's own points, recomputed from the current corners on each
        ' call.
        Return Geometry.PointNearPolygon(x, y, GetStarPoints())
    End Function

    ' A new point is being defined. Save it.
    Public Overrides Sub NewPoint(ByVal x As Integer, ByVal y As Integer)
        X2 = x
        Y2 = y
    End Sub

    ' Return True if the star is empty.
    Public Overrides Function IsEmpty() As Boolean
        ' Same rule as the rectangle: a flat star with distinct Y values is not empty.
        Return (X1 = X2) AndAlso (Y1 = Y2)
    End Function
End Class
