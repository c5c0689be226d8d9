''' <summary>Hit tests for the table-map shapes.</summary>
Public Module Geometry
    ''' <summary>How far from an edge a point still counts as on it.</summary>
    Private Const NearDistance As Single = 3

    ''' <summary>True when (x, y) lies inside the polygon or within a few pixels of its outline.</summary>
    Public Function PointNearPolygon(ByVal x As Integer, ByVal y As Integer, ByVal points() As PointF) As Boolean
        Dim blnInside As Boolean
        Dim j As Integer = points.Length - 1
        For i As Integer = 0 To points.Length - 1
            ' Even-odd rule: count the edges a ray to the right of the point crosses.
            If (points(i).Y > y) <> (points(j).Y > y) AndAlso _
                    x < (points(j).X - points(i).X) * (y - points(i).Y) / (points(j).Y - points(i).Y) + points(i).X Then
                blnInside = Not blnInside
            End If
            If DistanceToSegment(x, y, points(j), points(i)) <= NearDistance Then Return True
            j = i
        Next
        Return blnInside
    End Function

    Private Function DistanceToSegment(ByVal x As Single, ByVal y As Single, ByVal a As PointF, ByVal b As PointF) As Single
        Dim dx As Single = b.X - a.X
        Dim dy As Single = b.Y - a.Y
        Dim t As Single = 0
        If dx <> 0 OrElse dy <> 0 Then t = Math.Max(0, Math.Min(1, ((x - a.X) * dx + (y - a.Y) * dy) / (dx * dx + dy * dy)))
        Return CSng(Math.Sqrt((x - a.X - t * dx) ^ 2 + (y - a.Y - t * dy) ^ 2))
    End Function
End Module
