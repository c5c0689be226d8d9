''' <summary>
''' One shape of a table map. The designer sets its corners, colours and table data; at run time
''' (IsRunTime) the table picker adds the selection state and the reservation that holds the table.
''' </summary>
<Serializable()> Public MustInherit Class Drawable
    Public Property X1 As Integer
    Public Property Y1 As Integer
    Public Property X2 As Integer
    Public Property Y2 As Integer
    Public Property ForeColor As Color = Color.Black
    Public Property FillColor As Color = Color.White
    Public Property LineWidth As Integer

    ''' <summary>Selected in the designer (grab handles shown).</summary>
    Public Property IsSelected As Boolean
    ''' <summary>Drawn for the table picker rather than the designer.</summary>
    Public Property IsRunTime As Boolean
    ''' <summary>Chosen for the reservation in the table picker.</summary>
    Public Property SelectedRuntime As Boolean
    ''' <summary>The fill at run time when not chosen: the table's state colour.</summary>
    Public Property NonSelectFillColor As Color = Color.White

    ''' <summary>The TableMap row of the shape (0 until saved).</summary>
    Public Property TableId As Integer
    Public Property TableIdentifier As String = ""
    ''' <summary>1 bar, 2 wall, 3 other shape; 4 table, 5 round table (drawn as a star).</summary>
    Public Property DrawingType As Integer = 4
    ''' <summary>1 = a fixed table, which cannot be moved to join others.</summary>
    Public Property Fixed As Integer
    Public Property MaxCapacity As Integer
    Public Property CapacityJoinOne As Integer
    Public Property CapacityJoinTwo As Integer
    Public Property CapacityJoinThree As Integer

    ' The reservation next to hold the table, filled by the table picker.
    Public Property ResGroupSize As Integer
    Public Property ResTime As Integer
    Public Property ResFirstName As String = ""
    Public Property ResLastName As String = ""
    Public Property MinutesUntilNeeded As Integer
    Public Property MinutesUntilFree As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal fore_color As Color, ByVal fill_color As Color, Optional ByVal line_width As Integer = 0)
        ForeColor = fore_color
        FillColor = fill_color
        LineWidth = line_width
    End Sub

    Public MustOverride Sub Draw(ByVal gr As Graphics)
    Public MustOverride Function GetBounds() As Rectangle
    Public MustOverride Function IsAt(ByVal x As Integer, ByVal y As Integer) As Boolean
    Public MustOverride Sub NewPoint(ByVal x As Integer, ByVal y As Integer)
    Public MustOverride Function IsEmpty() As Boolean

    Public Sub Offset(ByVal dx As Integer, ByVal dy As Integer)
        X1 += dx : X2 += dx
        Y1 += dy : Y2 += dy
    End Sub
End Class
