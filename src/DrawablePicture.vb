Imports rmsDefinitions
Imports rmsInterface

''' <summary>
''' The shapes of one table map, drawn in order (the last on top), and read from and written to
''' the TableMap rows of the map.
''' </summary>
<Serializable()> Public Class DrawablePicture
    Public Property BackColor As Color
    Public Property Drawables As New ArrayList
    ''' <summary>The shape picked by the last SelectObjectAt, or Nothing.</summary>
    Public Property SelectedDrawable As Drawable

    Public Sub New(ByVal back_color As Color)
        BackColor = back_color
    End Sub

    ''' <summary>
    ''' The map's shapes, or Nothing when it has none. At run time (the table picker) each table
    ''' starts in the Table Options colour of a fixed or a movable table. xOffset and yOffset move
    ''' every shape by that much.
    ''' </summary>
    Public Shared Function LoadPicture(ByVal vintTableMapId As Integer, ByVal vintXOffset As Integer, ByVal vintYOffset As Integer, _
                                       ByVal vblnRunTime As Boolean) As DrawablePicture
        Dim alstTables As ArrayList = TableMapInterface.GetArrayListByMapId(vintTableMapId)
        Dim objPicture As New DrawablePicture(SystemColors.Control)
        Dim objOptions As rmsDefinitions.TableOptions = TableOptionsInterface.GetTableOptionsWithDefaults()
        Dim objShape As Drawable

        If alstTables.Count = 0 Then Return Nothing
        For Each objTable As TableMap In alstTables
            If objTable.ObjectType = 5 Then
                objShape = New DrawableStar(Color.FromArgb(objTable.ForeColor), Color.FromArgb(objTable.FillColor), objTable.LineWidth)
            Else
                objShape = New DrawableRectangle(Color.FromArgb(objTable.ForeColor), Color.FromArgb(objTable.FillColor), objTable.LineWidth)
            End If
            With objShape
                .X1 = objTable.X1 + vintXOffset : .Y1 = objTable.Y1 + vintYOffset
                .X2 = objTable.X2 + vintXOffset : .Y2 = objTable.Y2 + vintYOffset
                .TableId = objTable.TableId
                .TableIdentifier = objTable.TableIdentifier
                .DrawingType = objTable.ObjectType
                .Fixed = objTable.Fixed
                .MaxCapacity = objTable.MaxCapacity
                .CapacityJoinOne = objTable.CapacityJoinOne
                .CapacityJoinTwo = objTable.CapacityJoinTwo
                .CapacityJoinThree = objTable.CapacityJoinThree
                .IsRunTime = vblnRunTime
                If .DrawingType >= 4 Then
                    .NonSelectFillColor = Color.FromArgb(If(.Fixed = 1, objOptions.FixedColor, objOptions.MovableColor))
                Else
                    .NonSelectFillColor = .FillColor
                End If
            End With
            objPicture.Drawables.Add(objShape)
        Next
        Return objPicture
    End Function

    ''' <summary>Writes the shapes as the TableMap rows of the map; new shapes get their TableId.</summary>
    Public Function SavePicture(ByVal vintTableMapId As Integer) As Boolean
        Dim alstTables As New ArrayList
        Dim objTable As TableMap
        For Each objShape As Drawable In Drawables
            objTable = New TableMap
            With objShape
                objTable.TableId = .TableId
                objTable.TableMapId = vintTableMapId
                objTable.TableIdentifier = .TableIdentifier
                objTable.ObjectType = .DrawingType
                objTable.Fixed = .Fixed
                objTable.MaxCapacity = .MaxCapacity
                objTable.CapacityJoinOne = .CapacityJoinOne
                objTable.CapacityJoinTwo = .CapacityJoinTwo
                objTable.CapacityJoinThree = .CapacityJoinThree
                objTable.X1 = .X1 : objTable.Y1 = .Y1 : objTable.X2 = .X2 : objTable.Y2 = .Y2
                objTable.ForeColor = .ForeColor.ToArgb
                objTable.FillColor = .FillColor.ToArgb
                objTable.LineWidth = .LineWidth
            End With
            alstTables.Add(objTable)
        Next
        If Not TableMapInterface.SaveMap(vintTableMapId, alstTables) Then Return False
        For i As Integer = 0 To Drawables.Count - 1
            CType(Drawables(i), Drawable).TableId = CType(alstTables(i), TableMap).TableId
        Next
        Return True
    End Function

    Public Sub Draw(ByVal gr As Graphics)
        gr.Clear(BackColor)
        For Each objShape As Drawable In Drawables
            objShape.Draw(gr)
        Next
    End Sub

    ''' <summary>The topmost shape at the point, or Nothing.</summary>
    Public Function OverWhichObject(ByVal x As Integer, ByVal y As Integer) As Drawable
        For i As Integer = Drawables.Count - 1 To 0 Step -1
            If CType(Drawables(i), Drawable).IsAt(x, y) Then Return CType(Drawables(i), Drawable)
        Next
        Return Nothing
    End Function

    ''' <summary>Selects the topmost shape at the point (or none) and marks it alone as selected.</summary>
    Public Sub SelectObjectAt(ByVal x As Integer, ByVal y As Integer)
        SelectedDrawable = OverWhichObject(x, y)
        For Each objShape As Drawable In Drawables
            objShape.IsSelected = objShape Is SelectedDrawable
        Next
    End Sub
End Class
