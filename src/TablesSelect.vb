Imports rmsDefinitions
Imports rmsInterface

''' <summary>
''' Modal floor-map picker. It colors tables by how soon they are needed, and toggles table
''' selection on click. It shows count, max and joined capacity, and on OK returns the chosen
''' TableIds through SelectedTables.
''' </summary>
Public Class TablesSelect

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Attributes"

    Private mdatReservationDate As Date
    Private mintReservationTime As Integer
    Private mintNumberSelected As Integer
    Private mintGroupSize As Integer
    Private mstrFirstName As String
    Private mstrLastName As String
    Private malstTableReservations As ArrayList
    Private mblnCancelFlag As Boolean = True
    Private mintMapId As Integer
    Private mintSelectedTables() As Integer
    Private mintMaxCapacity As Integer
    Private mintJoinCapacity As Integer
    Private mfrmToolTip As New ToolTip
    Private m_Picture As New DrawablePicture(BackColor)
    Private mblnLoading As Boolean
    Private mblnTooltipShowing As Boolean
    Private mintTooltipTableId As Integer
#End Region

#Region "Properties"
    Public Property CancelFlag() As Boolean
        Get
            Return mblnCancelFlag
        End Get
        Set(ByVal Value As Boolean)
            mblnCancelFlag = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled only when OK passes validation.
    ''' </summary>
    Public Property SelectedTables() As Integer()
        Get
            Return mintSelectedTables
        End Get
        Set(ByVal Value As Integer())
            mintSelectedTables = Value
        End Set
    End Property
    Public Property MapId() As Integer
        Get
            Return mintMapId
        End Get
        Set(ByVal Value As Integer)
            mintMapId = Value
        End Set
    End Property
    ''' <summary>
    ''' Sum of MaxCapacity over the selected type 4 and 5 drawables, set by FillCapacityLabels.
    ''' </summary>
    Public Property MaxCapacity() As Integer
        Get
            Return mintMaxCapacity
        End Get
        Set(ByVal Value As Integer)
            mintMaxCapacity = Value
        End Set
    End Property
    ''' <summary>
    ''' Set by FillCapacityLabels from its own count of type 4 and 5 tables.
    ''' </summary>
    Public Property JoinCapacity() As Integer
        Get
            Return mintJoinCapacity
        End Get
        Set(ByVal Value As Integer)
            mintJoinCapacity = Value
        End Set
    End Property
#End Region

#Region "Methods"

    ' 	Show
    Public Overloads Function Show(ByVal valstTableReservations As ArrayList, ByVal datReservationDate As Date, ByVal intReservationTime As Integer, _
                                    ByVal vintGroupSize As Integer, ByVal vstrFirstName As String, ByVal vstrLastName As String) As DialogResult

        ' Dates before today are treated as today, so the map is colored for today.
        If datReservationDate < (Now.Date) Then
            mdatReservationDate = Now.Date
        Else
            mdatReservationDate = datReservationDate
        End If

        mintReservationTime = intReservationTime
        mintGroupSize = vintGroupSize
        mstrFirstName = vstrFirstName
        mstrLastName = vstrLastName
        malstTableReservations = valstTableReservations

        ' Tell OK from Cancel by CancelFlag, not by this result. btnOk closes without setting
        ' DialogResult, and a modal form closed that way reports Cancel.
        Return MyBase.ShowDialog()
    End Function
#End Region

#Region "Events"
    ' 	Form Const: Load
    Private Sub SelectTables_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tblReservation As New TableReservation

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Stops cboMapNames_SelectedIndexChanged from opening the map while the combo is filled
        ' and set. The map is then opened once, after mintMapId is final.
        mblnLoading = True

        'Load the table map combobox
        TableMapNameInterface.FillComboBox(cboMapNames, False)

        'If only one reservation is passed in then check that reservation for a default selections
        If malstTableReservations.Count > 0 Then
            tblReservation = CType(Me.malstTableReservations(0), TableReservation)
            mintMapId = tblReservation.TableMapId
            cboMapNames.SelectedValue = mintMapId
        Else
            'Get the last map opened and select it by default, if no defaults then 
            'select the first map.
            mintMapId = TableMapNameInterface.GetDefaultMapId()
            ' -1 means there is no default map.
            If mintMapId = -1 Then
                'No default exists, so select the first map in the cbo
                cboMapNames.SelectedIndex = 0
                mintMapId = cboMapNames.SelectedValue
            Else
                'Use the default map
                cboMapNames.SelectedValue = mintMapId
            End If
        End If

        mblnLoading = False

        ' OpenMap replaces m_Picture, so it has to run before MarkTables and before the
        ' reservations are marked selected below. Otherwise the colors and selections would land
        ' on the discarded picture.
        OpenMap(mintMapId)
        MarkTables(mintMapId)

        ' set info on bottom of form 
        lblReservationTime.Text = (CommonUtils.FormatReservationTime(mintReservationTime))
        lblReservationGroupSize.Text = (mintGroupSize.ToString())
        lblReservationName.Text = (mstrLastName & ", " & mstrFirstName)

        'Breeze through the arraylist and set selected to true on the drawables for tables that already have a reservation
        If Not malstTableReservations Is Nothing Then
            For intIndex2 As Integer = 0 To malstTableReservations.Count - 1
                tblReservation = CType(Me.malstTableReservations(intIndex2), TableReservation)
                Dim drawTableToSelect As Drawable
                For intIndex As Integer = 0 To m_Picture.Drawables.Count - 1
                    drawTableToSelect = CType(m_Picture.Drawables(intIndex), Drawable)
                    If drawTableToSelect.TableId = tblReservation.TableId Then
                        drawTableToSelect.SelectedRuntime = True
                    End If
                Next
            Next
        End If

        FillCapacityLabels()

        ' The picture from OpenMap is not the one created with the field, so the form's back color
        ' is applied again here.
        m_Picture.BackColor = Me.BackColor
        'Set the form caption to what it should be
        Me.Text = Messages.GetString(Messages.IDs.SelectTablesTitle)

        'Show the new map/menu
        picCanvas.Invalidate()
        FillKey()
    End Sub

    ' TablesSelect_Closing
    Private Sub TablesSelect_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The tip is disposed here because it is its own window and not part of components.
        If Not mfrmToolTip Is Nothing Then
            mfrmToolTip.Dispose()
            mfrmToolTip = Nothing
        End If
    End Sub

    ' 	btn Click: Cancel
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mblnCancelFlag = True
        Me.Close()
    End Sub

    ' 	btn Click: Ok
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim blnValidateOk As Boolean

        blnValidateOk = ValidateSelectedTables()

        If Not blnValidateOk Then
            Return
        End If

        ' 9/28/2004
        GetSelectedTables()

        mblnCancelFlag = False
        Me.Close()
    End Sub

    ' InitForm: 	cbo SelectedIndexChanged: MapNames
    Private Sub cboMapNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMapNames.SelectedIndexChanged
        If mblnLoading Then
            Return
        End If
        'Get mapid from the selected key of the cbo
        mintMapId = Me.cboMapNames.SelectedValue

        ' Loading the map gives fresh drawables, so tables selected on the previous map are
        ' dropped. If LoadPicture returns Nothing, the old picture stays.
        OpenMap(mintMapId)
        MarkTables(mintMapId)
        FillCapacityLabels()
    End Sub

    Private Sub picCanvas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCanvas.Paint
        m_Picture.Draw(e.Graphics)
    End Sub

    ' 	cbo MouseDown: Tables
    Private Sub picCanvas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCanvas.MouseDown

        m_Picture.SelectObjectAt(e.X, e.Y)

        Dim drawClick As Drawable = Me.m_Picture.SelectedDrawable
        If Not drawClick Is Nothing Then

            Dim blnSetting As Boolean
            ' Read the new state from the clicked drawable before the loop, because the loop also
            ' changes that drawable.
            If Me.m_Picture.SelectedDrawable.SelectedRuntime Then
                blnSetting = False
            Else
                blnSetting = True
            End If

            Dim intIndex As Integer
            Dim drawableToSelect As Drawable
            ' A table can be drawn as several drawables with the same TableId. They are all
            ' flipped together, so its parts never disagree on whether it is selected.
            For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                drawableToSelect = DirectCast(Me.m_Picture.Drawables(intIndex), Drawable)

                'YOU CANNOT IF STATEMENT THIS - REAL INTERESTING!
                If drawableToSelect.TableId = m_Picture.SelectedDrawable.TableId Then
                    '9/28/2004 spin drawables until all of them have seleted runtime property
                    'set to true.
                    drawableToSelect.SelectedRuntime = blnSetting
                End If
            Next

        End If
        FillCapacityLabels()

        picCanvas.Invalidate()
    End Sub

    'Show the tool tip info if mouse is hovering over a table
    Private Sub picCanvas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCanvas.MouseMove
        Dim drawMouseOver As Drawable
        Dim intX As Integer
        Dim intY As Integer

        drawMouseOver = m_Picture.OverWhichObject(e.X, e.Y)
        If drawMouseOver Is Nothing Then
            mfrmToolTip.Hide()
            mblnTooltipShowing = False
            lblCapacity.Text = ""
            lblCapacityOnce.Text = ""
            lblCapacityTwice.Text = ""
            lblCapacityThrice.Text = ""
            Exit Sub
        End If

        ' A table with no booking in the frame has no tip, only its capacities below.
        If drawMouseOver.ResGroupSize = 0 Then
            mfrmToolTip.Hide()
            mblnTooltipShowing = False
            lblCapacity.Text = ""
            lblCapacityOnce.Text = ""
            lblCapacityTwice.Text = ""
            lblCapacityThrice.Text = ""

            ' we are only allowing 1 tooltip to be displayed at a time.  
            ' otherwise the code is running all over the place, and 
            ' inefficiently
        ElseIf Not mblnTooltipShowing Or drawMouseOver.TableId <> mintTooltipTableId Then
            mblnTooltipShowing = True
            mintTooltipTableId = drawMouseOver.TableId

            ' 9/8/2004
            ' we will begin creating the tooltip text for each 
            ' table group.
            Dim strMsg As String = ""
            strMsg = strMsg & "TABLE INFORMATION:" & vbCrLf

            '====================================================================== Table Time
            strMsg = strMsg & "Reservation Time: " & CommonUtils.FormatReservationTime(drawMouseOver.ResTime) & vbCrLf
            '====================================================================== Group Size
            strMsg = strMsg & "Group Size: " & drawMouseOver.ResGroupSize.ToString() & vbCrLf
            '====================================================================== Reservation Name
            strMsg = strMsg & "Name: " & vbCrLf
            strMsg = strMsg & "     " & drawMouseOver.ResLastName & ", " & drawMouseOver.ResFirstName & vbCrLf

            'SHOW THE TOOL TIP
            Dim rectWorkingArea As Rectangle = Screen.PrimaryScreen.WorkingArea


            ' Converts to screen coordinates so the separate tip window lines up with the table's
            ' right edge.
            intX = drawMouseOver.X2 + Me.Left
            intY = e.Y + pnlTop.Height + Me.Top

            'Make sure the menu totally fits on the screen
            If (intX + mfrmToolTip.Width > rectWorkingArea.Width) Then
                intX -= mfrmToolTip.Width
            End If
            If (intY + mfrmToolTip.Height > rectWorkingArea.Height) Then
                intY -= mfrmToolTip.Height
            End If
            If (intY - mfrmToolTip.Height < 0) Then
                intY += mfrmToolTip.Height
            End If

            mfrmToolTip.Left = intX
            mfrmToolTip.Top = intY
            mfrmToolTip.SetText(strMsg)
            ' mfrmToolTip is a seperate top level window and is not a child of the mdi form. So handling the
            ' scroll bar repositioning, and position needs to be done manualy.  9/26/2005
            ' Yes, this means that if the user clicks on the scroll bars then the tip will stay even though
            ' the mouse is resting on some other table.
            mfrmToolTip.Show()
            mfrmToolTip.Left = intX
            mfrmToolTip.Top = intY
            ' Lets the tip window paint before the next mouse event.
            Application.DoEvents()
        End If
        '========================================================== Max Capacity
        If drawMouseOver.DrawingType = 1 Or drawMouseOver.DrawingType = 3 Or drawMouseOver.DrawingType = 2 Then
            'bars or wall
            lblCapacity.Text = ""
            lblCapacityOnce.Text = ""
            lblCapacityTwice.Text = ""
            lblCapacityThrice.Text = ""
        Else
            lblCapacity.Text = drawMouseOver.MaxCapacity.ToString
            lblCapacityOnce.Text = drawMouseOver.CapacityJoinOne.ToString
            lblCapacityTwice.Text = drawMouseOver.CapacityJoinTwo.ToString
            lblCapacityThrice.Text = drawMouseOver.CapacityJoinThree.ToString
        End If
    End Sub

#End Region

#Region " IMPLEMENTATION"
    Private Sub OpenMap(ByVal vintTableMapId As Integer)
        Dim objNewPic As DrawablePicture

        objNewPic = DrawablePicture.LoadPicture(vintTableMapId, 7, _
                    26, True)
        If Not objNewPic Is Nothing Then
            Me.m_Picture = objNewPic
            Me.picCanvas.Invalidate()
        End If
    End Sub

    Private Sub MarkTables(ByVal vintTableMapId As Integer)
        Dim i As Integer
        Dim intReservationId As Integer
        Dim lngFrameStartTicks As Long
        Dim lngReservationTicks As Long
        Dim lngFrameStopTicks As Long

        Dim alstStatus As New ArrayList
        Dim objItem As New NonDbTableReservations
        Dim trItem As New TableReservation
        Dim objColorOptions As rmsDefinitions.TableOptions = New rmsDefinitions.TableOptions

        'Calculate the current time slot
        TableReservationInterface.CalculateFrameTicks(mdatReservationDate, mintReservationTime, lngFrameStopTicks, lngReservationTicks, lngFrameStartTicks)

        ' if only one table is passed in with an id then that reservation will be bypassed in the global
        ' table select.  Therefore, when the same reservation time is reselected then the same tables 
        ' that were selected for, that reservation, should be shown as being still selected. 9/12/2005
        If malstTableReservations.Count > 0 Then
            trItem = DirectCast(Me.malstTableReservations(0), TableReservation)
            intReservationId = trItem.ReservationId
        End If

        ' get status for all tables in map
        alstStatus = TableReservationInterface.GetTableStatus(vintTableMapId, intReservationId, _
                                                                lngReservationTicks, _
                                                                lngFrameStopTicks, lngFrameStartTicks)

        'Get the table options data
        objColorOptions = TableOptionsInterface.GetTableOptionsWithDefaults()

        ' for each item in the list, find the corresponding table color
        ' button, and color it appropriately

        For intIndex As Integer = 0 To Me.m_Picture.Drawables.Count - 1
            Dim drawTable As Drawable = DirectCast(Me.m_Picture.Drawables(intIndex), Drawable)

            For i = 0 To alstStatus.Count - 1
                objItem = CType(alstStatus.Item(i), NonDbTableReservations)
                ' 6/17/2005
                ' Because the alstStatus array list now only contains those tables
                '   that have overlapping reservation times with those passed in, then we will
                '   stop coloring tables the user has clicked on.
                If drawTable.TableId = objItem.TableId Then

                    ' 9/12/2005
                    ' if table is in use, then color it that way.  Do not
                    '    matter when the next reservation is booked for.
                    drawTable.ResGroupSize = objItem.GroupSize
                    drawTable.ResFirstName = objItem.FirstName
                    drawTable.ResLastName = objItem.LastName
                    drawTable.ResTime = objItem.ReservationTime
                    drawTable.MinutesUntilNeeded = objItem.MinutesUntilNeeded
                    drawTable.MinutesUntilFree = objItem.MinutesUntilFree

                    'Is the table currently in use?
                    If objItem.MinutesUntilFree > 0 Then
                        drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.InUseColor)

                    Else
                        ' Bands are 0 in use, up to 30, 31 to 60, 61 to 90, 91 to 120, and above
                        ' that white. A table needed in 45 minutes gets Within60Color. Negative
                        ' values fall into the 30 band.
                        Select Case objItem.MinutesUntilNeeded
                            Case Is = 0
                                'The table is in use right now
                                drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.InUseColor)
                            Case Is <= 30
                                'under 30 minutes until needed
                                drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.Within30Color)
                            Case 31 To 60
                                'under 60 minutes until needed
                                drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.Within60Color)
                            Case 61 To 90
                                'under 90 minutes until needed
                                drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.Within90Color)
                            Case 91 To 120
                                'under 120 minutes until needed
                                drawTable.NonSelectFillColor = Color.FromArgb(objColorOptions.Within120Color)
                            Case Else
                                'The table is not needed anytime soon so white it out
                                drawTable.NonSelectFillColor = System.Drawing.Color.White
                        End Select
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub GetSelectedTables()
        Dim intIndex As Integer
        Dim intTableCount As Integer
        Dim drawableToSelect As Drawable

        intTableCount = 0

        For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
            drawableToSelect = DirectCast(Me.m_Picture.Drawables(intIndex), Drawable)
            If drawableToSelect.SelectedRuntime Then
                ' The array grows by one for each selected drawable, so a table drawn as two
                ' drawables gives its id twice. If nothing is selected the array is left as it
                ' was, which is Nothing on a fresh form.
                ReDim Preserve Me.mintSelectedTables(intTableCount)
                mintSelectedTables(intTableCount) = drawableToSelect.TableId
                intTableCount += 1
            End If
        Next
    End Sub
    Private Sub SelectTable(ByVal vintTableId As Integer)
        Dim intIndex As Integer
        Dim drawableToSelect As Drawable

        For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
            drawableToSelect = CType(Me.m_Picture.Drawables(intIndex), Drawable)

            If drawableToSelect.TableId = vintTableId Then
                drawableToSelect.SelectedRuntime = True
            End If
        Next
    End Sub
    Private Function ValidateSelectedTables() As Boolean
        Dim intFixedCount As Integer
        Dim intChoice As Integer
        Dim strMsg As String
        ' bug 1077
        ' display warning message if we're moving 
        ' into a reservation that's already overlapping 
        ' 9/26/2005
        Dim blnMatch As Boolean

        For intIndex As Integer = 0 To Me.m_Picture.Drawables.Count - 1
            Dim drawTableToSelect As Drawable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

            If drawTableToSelect.SelectedRuntime And drawTableToSelect.Fixed = 1 Then
                intFixedCount += 1
            End If
        Next

        'has the user selected more than one fixed table
        If intFixedCount > 1 Then
            intChoice = Messages.ShowQuestion(Messages.IDs.JoinFixedTables)
            If intChoice = MsgBoxResult.No Then
                Return False
            End If
        End If

        ' A group size of 0 skips both capacity warnings.
        If mintGroupSize > 0 Then
            ' if reservation size is larger than the maximum capacity 
            ' of the selected tables then ask the user if they want 
            ' to proceed.

            If Me.mintMaxCapacity < mintGroupSize Then
                intChoice = Messages.ShowQuestion(Messages.IDs.OverMaxCapacity)
                If intChoice = vbNo Then
                    Return False
                End If
            End If

            ' if reservation size is larger than the joined capacity 
            ' of the selected tables then ask the user if they want 
            ' to proceed.
            If Me.CalculateJoinCapacity < mintGroupSize Then
                intChoice = Messages.ShowQuestion(Messages.IDs.OverJoinCapacity)
                If intChoice = vbNo Then
                    Return False
                End If
            End If
        End If

        ' bug 1077
        ' display warning message if we're moving 
        ' into a reservation that's already overlapping 
        ' 9/26/2005

        blnMatch = False

        For intIndex As Integer = 0 To Me.m_Picture.Drawables.Count - 1
            Dim drawTableToSelect As Drawable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

            ' MinutesUntilFree and MinutesUntilNeeded are set only by MarkTables. A selected table
            ' warns here if it is in use now or booked later in the frame.
            If (drawTableToSelect.MinutesUntilFree > 0 Or drawTableToSelect.MinutesUntilNeeded > 0) _
                    And drawTableToSelect.SelectedRuntime Then
                strMsg = strMsg & drawTableToSelect.TableIdentifier & ", "
                blnMatch = True
            End If
        Next

        If blnMatch Then
            ' Drops the trailing ", ", so "T1, T2, " becomes "T1, T2". This runs only when at
            ' least one match was appended.
            strMsg = strMsg.Substring(0, strMsg.Length - 2)
            intChoice = Messages.ShowQuestion(Messages.IDs.TablesInUse, strMsg)
            If intChoice = vbNo Then
                Return False
            End If
        End If

        Return True
    End Function
    Private Sub FillCapacityLabels()
        Dim intMaxCapacity As Integer
        Dim intCapacity As Integer
        Dim intTableClickCount As Integer
        Dim intCounter As Integer
        Dim intIndex As Integer
        Dim drawOneTable As Drawable
        Dim drawTwoTables As Drawable
        Dim drawAdditionalTables As Drawable
        Dim drawTable As Drawable
        '       need to count how many of tables are flex for capacity calculations


        For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
            drawTable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

            ' Only DrawingType 4 or 5 counts toward the number selected and the max capacity. Max
            ' capacity is the plain sum, so tables of 4 and 6 give 10.
            If drawTable.SelectedRuntime = True AndAlso (drawTable.DrawingType = 5 _
                            Or drawTable.DrawingType = 4) Then

                intTableClickCount = intTableClickCount + 1
                intMaxCapacity = intMaxCapacity + drawTable.MaxCapacity
            End If
        Next

        ' need to count how many flex table there are
        intCapacity = 0

        ' intTableClickCount counts only types 4 and 5, but each branch below sums over every
        ' selected drawable. The displayed join figure comes from CalculateJoinCapacity, while
        ' mintJoinCapacity keeps the figure from this Select.
        Select Case intTableClickCount

            Case 1
                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawOneTable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawOneTable.SelectedRuntime Then
                        intCapacity = drawOneTable.MaxCapacity
                    End If
                Next

            Case 2
                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawTwoTables = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawTwoTables.SelectedRuntime Then
                        intCapacity += drawTwoTables.CapacityJoinOne
                    End If
                Next

            Case Else
                intCounter = 0
                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawAdditionalTables = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawAdditionalTables.SelectedRuntime Then
                        If intCounter < 2 Then
                            intCapacity += drawAdditionalTables.CapacityJoinOne
                            intCounter += 1
                        Else
                            intCapacity += drawAdditionalTables.CapacityJoinTwo
                        End If
                    End If
                Next
        End Select

        mintNumberSelected = intTableClickCount
        mintMaxCapacity = intMaxCapacity
        mintJoinCapacity = intCapacity

        'On the LEFT set label captions
        lblNumSelected.Text = mintNumberSelected.ToString
        lblSelectedCapacity.Text = mintMaxCapacity.ToString
        lblSelectedJoinCapacity.Text = CalculateJoinCapacity.ToString

    End Sub
    Private Sub FillKey()
        Dim objColorOptions As New rmsDefinitions.TableOptions

        'Get the table options data
        objColorOptions = TableOptionsInterface.GetTableOptionsWithDefaults()

        'Set the Default colors for the key sample positions at the left of each message
        lblInUseColorKey.BackColor = Color.FromArgb(objColorOptions.InUseColor)
        lblWithin30ColorKey.BackColor = Color.FromArgb(objColorOptions.Within30Color)
        lblWithin60ColorKey.BackColor = Color.FromArgb(objColorOptions.Within60Color)
        lblWithin90ColorKey.BackColor = Color.FromArgb(objColorOptions.Within90Color)
        lblWithin120ColorKey.BackColor = Color.FromArgb(objColorOptions.Within120Color)
        lblFixedColorKey.BackColor = Color.FromArgb(objColorOptions.FixedColor)
        lblMovableColorKey.BackColor = Color.FromArgb(objColorOptions.MovableColor)
    End Sub
    ''' <summary>
    ''' Join capacity of the current selection, counting every selected drawable whatever its
    ''' DrawingType. One table gives its MaxCapacity. Two give the sum of their CapacityJoinOne.
    ''' Three or more give CapacityJoinOne for the first two in drawable order and CapacityJoinTwo
    ''' for the rest. With JoinOne 6, 6, 6 and JoinTwo 4, 4, 4 that is 6 + 6 + 4 = 16. With nothing
    ''' selected, Case Else adds nothing and returns 0.
    ''' </summary>
    Private Function CalculateJoinCapacity() As Integer
        Dim intCapacity As Integer
        Dim intTableClickCount As Integer
        Dim intCounter As Integer
        Dim intIndex As Integer
        Dim drawOneTable As Drawable
        Dim drawTwoTables As Drawable
        Dim drawAdditionalTables As Drawable

        For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
            drawOneTable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

            If drawOneTable.SelectedRuntime Then
                intTableClickCount += 1
            End If
        Next

        intCapacity = 0
        Select Case intTableClickCount
            Case 1
                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawOneTable = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawOneTable.SelectedRuntime Then
                        intCapacity = drawOneTable.MaxCapacity
                    End If
                Next
            Case 2
                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawTwoTables = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawTwoTables.SelectedRuntime Then
                        intCapacity = intCapacity + drawTwoTables.CapacityJoinOne
                    End If
                Next

            Case Else
                intCounter = 0

                For intIndex = 0 To Me.m_Picture.Drawables.Count - 1
                    drawAdditionalTables = CType(Me.m_Picture.Drawables(intIndex), Drawable)

                    If drawAdditionalTables.SelectedRuntime Then
                        If intCounter < 2 Then
                            intCapacity = intCapacity + drawAdditionalTables.CapacityJoinOne
                            intCounter = intCounter + 1
                        Else
                            intCapacity = intCapacity + drawAdditionalTables.CapacityJoinTwo
                        End If
                    End If
                Next
        End Select

        Return intCapacity
    End Function
#End Region

End Class
