Imports System.ComponentModel
Imports rmsDefinitions
Imports rmsInterface

''' <summary>
''' Draws a table map: a Rectangle or Star button arms the tool and a drag on the canvas draws the
''' shape; a click selects a shape, a drag moves it and a drag on a corner handle resizes it. The
''' panel on the right edits the selected shape's identifier, type, capacities and fixed flag.
''' Show(0) starts a new map.
''' </summary>
Public Class TableMapDesign

    ''' <summary>
    ''' Id of the map being edited. It is 0 while the map has no stored name, and Save then adds a
    ''' new map name instead of updating one.
    ''' </summary>
    Private mintTableMapId As Integer
    ''' <summary>
    ''' Holds the shapes and the current selection. OpenMap replaces it as a whole.
    ''' </summary>
    Private m_Picture As New DrawablePicture(Color.White)
    ''' <summary>The shape kind the next drag draws ("" when no tool is armed).</summary>
    Private mstrTool As String = ""
    ''' <summary>
    ''' The shape being drawn by the current drag. It is set on MouseDown when a tool is armed and
    ''' cleared on MouseUp.
    ''' </summary>
    Private mobjNew As Drawable
    ''' <summary>
    ''' The corner of the selected shape being dragged, or None when no resize is under way.
    ''' </summary>
    Private mintHandle As MiscGraphics.RectHandle = MiscGraphics.RectHandle.None
    Private mblnMoving As Boolean
    ''' <summary>
    ''' Pointer position at the previous mouse event. Moves apply the difference from it, so a shape
    ''' follows the pointer step by step.
    ''' </summary>
    Private mptLast As Point
    ''' <summary>
    ''' Set while code fills the controls, so their change events neither mark the map dirty nor
    ''' write back to a shape.
    ''' </summary>
    Private mblnLoading As Boolean
    Private mblnDirty As Boolean

    ''' <summary>
    ''' The id is stored before Show so that Load can open it. An id of 0, or one with no map name,
    ''' opens a blank map.
    ''' </summary>
    Public Overloads Sub Show(ByVal vintTableMapId As Integer)
        mintTableMapId = vintTableMapId
        MyBase.Show()
    End Sub

    Private Sub TableMapDesign_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        ' The values are the shape DrawingType numbers. New shapes get 4 or 5 in MouseDown, so
        ' those two must stay in this table.
        dt.Columns.Add("VALUE", GetType(Integer))
        dt.Columns.Add("TEXT", GetType(String))
        dt.Rows.Add(1, "Bar")
        dt.Rows.Add(2, "Wall")
        dt.Rows.Add(3, "Other")
        dt.Rows.Add(4, "Table")
        dt.Rows.Add(5, "Round table")
        cboDrawingType.DisplayMember = "TEXT"
        cboDrawingType.ValueMember = "VALUE"
        cboDrawingType.DataSource = dt
        OpenMap(mintTableMapId)
    End Sub

    Private Sub OpenMap(ByVal vintTableMapId As Integer)
        ' The name lookup decides whether the map exists. With no name found, the id stays 0 and a
        ' blank picture is used, so the next Save adds a new map.
        Dim objName As TableMapName = TableMapNameInterface.GetTableMapName(vintTableMapId)
        Dim objPicture As DrawablePicture = Nothing

        mblnLoading = True
        mintTableMapId = 0
        txtMapName.Text = ""
        If Not objName Is Nothing Then
            mintTableMapId = objName.TableMapId
            txtMapName.Text = objName.TableMapName
            ' A Nothing result from LoadPicture also ends with a blank picture below.
            objPicture = DrawablePicture.LoadPicture(mintTableMapId, 0, 0, False)
        End If
        If objPicture Is Nothing Then objPicture = New DrawablePicture(Color.White)
        objPicture.BackColor = Color.White
        m_Picture = objPicture
        ' A fresh picture normally has no selection, so this clears and disables the panel.
        ShowSelected()
        ' Reset only after the controls are filled, so opening a map always starts clean.
        mblnDirty = False
        mblnLoading = False
        picCanvas.Invalidate()
    End Sub

    Private Sub TableMapDesign_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Closing is cancelled only when SaveIfDirty returns False, which happens when the user
        ' chose Yes and the save failed.
        If Not SaveIfDirty() Then e.Cancel = True
    End Sub

    Private Sub btnRectangle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRectangle.Click
        mstrTool = "Rectangle"
    End Sub

    Private Sub btnStar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStar.Click
        mstrTool = "Star"
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If m_Picture.SelectedDrawable Is Nothing Then Exit Sub
        m_Picture.Drawables.Remove(m_Picture.SelectedDrawable)
        m_Picture.SelectedDrawable = Nothing
        mblnDirty = True
        ShowSelected()
        picCanvas.Invalidate()
    End Sub

    Private Sub btnNewMap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNewMap.Click
        ' If the save fails, the current map stays open.
        If SaveIfDirty() Then OpenMap(0)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtMapName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMapName.TextChanged
        If Not mblnLoading Then mblnDirty = True
    End Sub

#Region "Canvas"
    Private Sub picCanvas_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picCanvas.Paint
        m_Picture.Draw(e.Graphics)
    End Sub

    Private Sub picCanvas_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picCanvas.MouseDown
        If e.Button <> MouseButtons.Left Then Exit Sub
        mptLast = e.Location
        ' An armed tool takes priority over selecting or resizing.
        If mstrTool <> "" Then
            ' Start a new shape: its first corner is here, the drag sets the other.
            If mstrTool = "Star" Then
                ' Both corners start at the click point, so a click with no drag leaves a shape
                ' that MouseUp can find empty and remove.
                mobjNew = New DrawableStar(Color.Black, Color.White, 1, e.X, e.Y, e.X, e.Y)
                mobjNew.DrawingType = 5
            Else
                mobjNew = New DrawableRectangle(Color.Black, Color.White, 1, e.X, e.Y, e.X, e.Y)
                mobjNew.DrawingType = 4
            End If
            mobjNew.TableIdentifier = NextIdentifier()
            ' The shape is added at once so that it paints while the drag grows it.
            m_Picture.Drawables.Add(mobjNew)
            Exit Sub
        End If
        ' A press on a corner handle of the selected shape starts a resize and keeps the
        ' selection. Any other press selects whatever lies under the pointer.
        If Not m_Picture.SelectedDrawable Is Nothing Then
            mintHandle = MiscGraphics.OverWhichHandle(e.X, e.Y, m_Picture.SelectedDrawable, True)
            If mintHandle <> MiscGraphics.RectHandle.None Then Exit Sub
        End If
        m_Picture.SelectObjectAt(e.X, e.Y)
        ' A press on empty canvas clears the selection and starts no move.
        mblnMoving = Not m_Picture.SelectedDrawable Is Nothing
        ShowSelected()
        picCanvas.Invalidate()
    End Sub

    Private Sub picCanvas_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picCanvas.MouseMove
        Dim objShape As Drawable = m_Picture.SelectedDrawable
        ' Only one of drawing, resizing or moving applies, in that order of priority. A plain
        ' hover returns early without repainting.
        If Not mobjNew Is Nothing Then
            mobjNew.NewPoint(e.X, e.Y)
        ElseIf mintHandle <> MiscGraphics.RectHandle.None AndAlso Not objShape Is Nothing Then
            Select Case mintHandle
                ' The dragged corner is set to the pointer position directly, not moved by an
                ' offset.
                Case MiscGraphics.RectHandle.TopLeft : objShape.X1 = e.X : objShape.Y1 = e.Y
                Case MiscGraphics.RectHandle.TopRight : objShape.X2 = e.X : objShape.Y1 = e.Y
                Case MiscGraphics.RectHandle.BottomLeft : objShape.X1 = e.X : objShape.Y2 = e.Y
                Case MiscGraphics.RectHandle.BottomRight : objShape.X2 = e.X : objShape.Y2 = e.Y
            End Select
            mblnDirty = True
        ElseIf mblnMoving AndAlso Not objShape Is Nothing Then
            ' The shape is offset by the distance since the last event. For example, a press at
            ' (100,50) and a move to (104,53) shift it by (4,3), and mptLast becomes (104,53).
            objShape.Offset(e.X - mptLast.X, e.Y - mptLast.Y)
            mblnDirty = True
        Else
            Exit Sub
        End If
        mptLast = e.Location
        picCanvas.Invalidate()
    End Sub

    Private Sub picCanvas_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picCanvas.MouseUp
        If Not mobjNew Is Nothing Then
            mobjNew.NewPoint(e.X, e.Y)
            ' When IsEmpty reports True, the shape is dropped, so a click with a tool armed and no
            ' drag adds nothing.
            If mobjNew.IsEmpty Then
                m_Picture.Drawables.Remove(mobjNew)
            Else
                ' The new shape becomes the selection, and IsSelected is cleared on every other
                ' shape.
                m_Picture.SelectedDrawable = mobjNew
                For Each objShape As Drawable In m_Picture.Drawables
                    objShape.IsSelected = objShape Is mobjNew
                Next
                mblnDirty = True
            End If
            mobjNew = Nothing
            ' The tool disarms after one shape; its button must be pressed again to draw the next.
            mstrTool = ""
            ShowSelected()
        End If
        ' Resizing and moving end on every button release, whichever one was under way.
        mintHandle = MiscGraphics.RectHandle.None
        mblnMoving = False
        picCanvas.Invalidate()
    End Sub

    ''' <summary>"T" and the next number no shape of the map has yet.</summary>
    Private Function NextIdentifier() As String
        ' Numbers count up from 1 until a free one is found. For example, with T1, T2 and T4 in
        ' use the loop stops at 3 and returns T3.
        Dim intNumber As Integer = 1
        Dim names As New List(Of String)
        For Each objShape As Drawable In m_Picture.Drawables
            names.Add(objShape.TableIdentifier)
        Next
        Do While names.Contains("T" & intNumber)
            intNumber += 1
        Loop
        Return "T" & intNumber
    End Function
#End Region

#Region "Selected shape"
    ''' <summary>Shows the selected shape's data in the right panel (disabled when none is selected).</summary>
    Private Sub ShowSelected()
        Dim objShape As Drawable = m_Picture.SelectedDrawable
        ' The previous flag is restored rather than cleared, so a call from OpenMap stays inside
        ' its loading state.
        Dim blnWasLoading As Boolean = mblnLoading
        mblnLoading = True
        pnlRight.Enabled = Not objShape Is Nothing
        If Not objShape Is Nothing Then
            txtIdentifier.Text = objShape.TableIdentifier
            cboDrawingType.SelectedValue = objShape.DrawingType
            ' Stored values outside 0..99 are clamped for display. A stored 120 shows as 99, and
            ' it becomes 99 in the shape only if a later edit writes the panel back.
            nudMaxCapacity.Value = Math.Min(99, Math.Max(0, objShape.MaxCapacity))
            nudJoinOne.Value = Math.Min(99, Math.Max(0, objShape.CapacityJoinOne))
            nudJoinTwo.Value = Math.Min(99, Math.Max(0, objShape.CapacityJoinTwo))
            nudJoinThree.Value = Math.Min(99, Math.Max(0, objShape.CapacityJoinThree))
            chkFixed.Checked = objShape.Fixed = 1
        End If
        mblnLoading = blnWasLoading
    End Sub

    Private Sub Selected_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _
            txtIdentifier.TextChanged, cboDrawingType.SelectedIndexChanged, nudMaxCapacity.ValueChanged, _
            nudJoinOne.ValueChanged, nudJoinTwo.ValueChanged, nudJoinThree.ValueChanged, chkFixed.CheckedChanged
        Dim objShape As Drawable = m_Picture.SelectedDrawable
        ' This skips while ShowSelected fills the panel; otherwise each field set there would
        ' write a half-filled panel back to the shape.
        If mblnLoading OrElse objShape Is Nothing Then Exit Sub
        ' Every field is written back on any change, not only the one that was edited.
        objShape.TableIdentifier = txtIdentifier.Text.Trim
        ' When SelectedValue is Nothing, the shape's type is left as it was.
        If Not cboDrawingType.SelectedValue Is Nothing Then objShape.DrawingType = CInt(cboDrawingType.SelectedValue)
        objShape.MaxCapacity = CInt(nudMaxCapacity.Value)
        objShape.CapacityJoinOne = CInt(nudJoinOne.Value)
        objShape.CapacityJoinTwo = CInt(nudJoinTwo.Value)
        objShape.CapacityJoinThree = CInt(nudJoinThree.Value)
        objShape.Fixed = If(chkFixed.Checked, 1, 0)
        mblnDirty = True
        picCanvas.Invalidate()
    End Sub

    ' Under Mono a typed number becomes the box's Value only once the box is validated.
    Private Sub Capacity_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
            nudMaxCapacity.TextChanged, nudJoinOne.TextChanged, nudJoinTwo.TextChanged, nudJoinThree.TextChanged
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' The typed number is clamped to the box's own range before being assigned. Non-numeric
        ' text is ignored until it becomes a number.
        If Not mblnLoading AndAlso IsNumeric(nud.Text) Then nud.Value = Math.Min(nud.Maximum, Math.Max(nud.Minimum, CDec(nud.Text)))
    End Sub
#End Region

#Region "Saving"
    ''' <summary>Saves the map's name and shapes; the saved map becomes the default map.</summary>
    Private Function Save() As Boolean
        Dim objName As New TableMapName

        ' A blank name is replaced by a default and shown in the box before saving.
        If txtMapName.Text.Trim = "" Then txtMapName.Text = "Table Map"
        objName.TableMapId = mintTableMapId
        objName.TableMapName = txtMapName.Text.Trim
        ' While the id is 0, the name is added and the returned id is kept. A result of -1 puts
        ' the id back to 0, so the next Save tries the add again.
        If mintTableMapId = 0 Then
            mintTableMapId = TableMapNameInterface.Add(objName)
            If mintTableMapId = -1 Then
                mintTableMapId = 0
                Return False
            End If
        ElseIf Not TableMapNameInterface.Update(objName) Then
            Return False
        End If
        ' The shapes are saved only once the name has an id. If this fails, the name stays stored
        ' and the map stays dirty.
        If Not m_Picture.SavePicture(mintTableMapId) Then Return False
        TableMapNameInterface.SetDefaultMapId(mintTableMapId)
        mblnDirty = False
        Return True
    End Function

    ''' <summary>Asks 807 before unsaved changes are lost; only Yes saves.</summary>
    Private Function SaveIfDirty() As Boolean
        If Not mblnDirty Then Return True
        If Messages.ShowQuestion(807) = MsgBoxResult.Yes Then Return Save()
        ' Any answer other than Yes also returns True, so closing or starting a new map goes ahead
        ' without saving.
        Return True
    End Function
#End Region

End Class
