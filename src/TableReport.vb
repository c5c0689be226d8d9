Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.C1FlexGridBase
Imports rmsInterface
Imports rmsInterface.CommonUtils
Imports rmsInterface.optionsInterface
Imports rmsDefinitions
Imports rmsInterface.TableMapInterface
Imports rmsInterface.TableOptionsInterface
Imports rmsInterface.TableMapNameInterface

Partial Public Class TableReport

    ' Added variables
    Private mdsData As DataSet
    Private malstTableMaps As New ArrayList
    Private mobjReportOptions As rmsDefinitions.TableReport
    Private mobjReportMargins As ReportMargins
    Private mblnLoading As Boolean  'Flag for the tab selchange event
    Private mintStartTime As Integer
    Private mintEndTime As Integer
    Private mintRowOffset As Integer
    Private mintColOffset As Integer
    Private mdatCurrentDisplayDate As Date  'The date currently displayed
    Private mintDisplayTableMapId As Integer
    ' End Added Variables

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The inputs are stored before ShowDialog because Load reads them.
    ''' </summary>
    Public Function Show(ByVal dsData As DataSet, ByVal objReportOptions As rmsDefinitions.TableReport, _
            ByVal objReportMargins As ReportMargins) As DialogResult
        mdsData = dsData
        mobjReportOptions = objReportOptions
        mobjReportMargins = objReportMargins
        Return ShowDialog()
    End Function
    Private Sub TableReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnLoading = True
        Me.Text = Messages.GetString(918)
        ' Display starts on the first day of the period.
        mdatCurrentDisplayDate = mobjReportOptions.DatesFrom
        'Get the arraylist of table maps
        malstTableMaps = TableMapNameInterface.GetArrayList
        Dim objTableMap As TableMapName
        ' The list must hold at least one map. The first map belongs to the designer's first tab
        ' page, which already holds the grid.
        objTableMap = CType(malstTableMaps.Item(0), TableMapName)
        mintDisplayTableMapId = objTableMap.TableMapId
        SetupForm()
        SetupGrid()
        SetupGridHeaders(mobjReportOptions.DatesFrom, mintDisplayTableMapId)
        FillData()
        mblnLoading = False
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        'Subtract one day
        'Reset the button states
        'Reset the grid  headers and data
        mdatCurrentDisplayDate = DateAdd(DateInterval.Day, -1, mdatCurrentDisplayDate)
        ' The buttons are disabled at either end of the period, so stepping never leaves DatesFrom
        ' to DatesTo. The dates are compared for exact equality, so both bounds must be whole days
        ' apart.
        SetupDateButtons()
        SetupGridHeaders(mdatCurrentDisplayDate, mintDisplayTableMapId)
        FillData()
        ShowDisplayDate()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'Add one day
        mdatCurrentDisplayDate = DateAdd(DateInterval.Day, 1, mdatCurrentDisplayDate)
        'Reset the button states
        SetupDateButtons()
        'Reset the grid headers and data
        SetupGridHeaders(mdatCurrentDisplayDate, mintDisplayTableMapId)
        FillData()

        ShowDisplayDate()
    End Sub

    Private Sub btnPrintSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSelected.Click
        PrintGrid()
    End Sub

    Private Sub btnPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub tabTables_SelectedIndexChanging(ByVal sender As Object, ByVal e As C1.Win.C1Command.SelectedIndexChangingEventArgs) Handles tabTables.SelectedIndexChanging
        'Get the table map id and setup
        'Do the grid setup steps again
        'Call FillData
        Dim objTableMap As TableMapName
        ' Events raised while Load is still building the tabs are ignored, because Load sets up
        ' the headers and data itself once SetupTabs has run.
        If mblnLoading Then Exit Sub
        If malstTableMaps.Count = 0 Then Exit Sub
        ' Tab indexes match list indexes because SetupTabs builds one tab per entry in list order.
        objTableMap = CType(malstTableMaps.Item(e.NewIndex), TableMapName)
        mintDisplayTableMapId = objTableMap.TableMapId
        'put the grid back into the tab
        tabTables.TabPages(e.NewIndex).Controls.Add(flxTableMap)
        SetupGridHeaders(mdatCurrentDisplayDate, mintDisplayTableMapId)
        FillData()
    End Sub

#Region "Screen Procedures"
    Private Sub SetupForm()

        'Setup tabs depending on the available table maps
        'Setup Dates
        SetupTabs()
        'Setup the dates messages
        SetupDateButtons()

        Me.lblDatePeriod.Text = Format(mobjReportOptions.DatesFrom, "MMM dd, yyyy") & _
            "    to    " & Format(mobjReportOptions.DatesTo, "MMM dd, yyyy")
        Me.lblDisplayDate.Text = Format(mdatCurrentDisplayDate, "MMM dd, yyyy")

    End Sub
    Private Sub SetupTabs()
        'Look at how many tabs exist and create corresponding tabs
        Dim objTableMap As TableMapName
        Dim tbPage As C1.Win.C1Command.C1DockingTabPage
        Dim intCnt As Integer

        'Get all the tablemap ids that exist
        malstTableMaps = TableMapNameInterface.GetArrayList

        For intCnt = 0 To malstTableMaps.Count - 1
            objTableMap = CType(malstTableMaps.Item(intCnt), TableMapName)
            ' The designer's page is reused for the first map, so the grid starts on it. Every
            ' other map gets a new, empty page.
            If intCnt = 0 Then
                'Put the Text into the first Tab
                tabTables.TabPages(0).Text = objTableMap.TableMapName
            Else
                tbPage = New C1.Win.C1Command.C1DockingTabPage
                tbPage.Text = objTableMap.TableMapName
                tabTables.TabPages.Add(tbPage)
            End If
        Next intCnt

    End Sub
    Private Sub SetupDateButtons()
        'Determine the state of the date buttons
        If mobjReportOptions.DatesFrom = mobjReportOptions.DatesTo Then
            btnPrevious.Enabled = False
            btnNext.Enabled = False
        Else
            Dim blnPreviousEnabled As Boolean = True
            Dim blnNextEnabled As Boolean = True
            ' At the first day of the period only Next stays enabled, and at the last day only
            ' Previous.
            If mdatCurrentDisplayDate = mobjReportOptions.DatesFrom Then blnPreviousEnabled = False
            If mdatCurrentDisplayDate = mobjReportOptions.DatesTo Then blnNextEnabled = False
            btnPrevious.Enabled = blnPreviousEnabled
            btnNext.Enabled = blnNextEnabled
        End If
    End Sub
    Private Sub ShowDisplayDate()
        'Show the display date
        lblDisplayDate.Text = Format(mdatCurrentDisplayDate, "MMM dd, yyyy")
    End Sub
    Private Sub SetupGrid()
        ' Set grid properties
        flxTableMap.AllowAddNew = False
        flxTableMap.AllowDelete = False
        flxTableMap.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        flxTableMap.AllowDrop = False
        flxTableMap.AllowEditing = False
        flxTableMap.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        flxTableMap.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        flxTableMap.Styles.Normal.Border.Direction = BorderDirEnum.Both
        flxTableMap.Styles.Normal.Border.Color = Color.DarkGray

        'Determine the margins and paper size
        Dim objPS As System.Drawing.Printing.PageSettings
        Dim objPD As System.Drawing.Printing.PrintDocument
        objPD = flxTableMap.PrintParameters.PrintDocument
        objPS = objPD.DefaultPageSettings

        ' PageSettings margins are in hundredths of an inch, so a margin of 0.75 becomes 75.
        objPS.Margins.Left = mobjReportMargins.LeftMargin * 100
        objPS.Margins.Right = mobjReportMargins.RightMargin * 100
        objPS.Margins.Top = mobjReportMargins.TopMargin * 100
        objPS.Margins.Bottom = mobjReportMargins.BottomMargin * 100

        ' This drops only the local reference. The margins stay on the print document's default
        ' page settings.
        objPS = Nothing

        ' Tell the grid to draw.
        flxTableMap.DrawMode = DrawModeEnum.OwnerDraw
    End Sub
    ''' <summary>
    ''' With tables across the top, hidden row 0 holds the TableId, row 1 the label, and time slots
    ''' start at row 2 in column 0. Otherwise the same layout is turned: hidden column 0, labels in
    ''' column 1, times from column 2 in row 0.
    ''' </summary>
    Private Sub SetupGridHeaders(ByVal vdatDate As Date, ByVal vintTableMapId As Integer)
        'Set the grid headers for the selected date from the tables that are available
        Dim objTableMap As TableMap
        Dim objDictEnum As IDictionaryEnumerator
        Dim slstTableMaps As SortedList
        Dim intRowIndex As Integer
        Dim intColIndex As Integer
        Dim intTimeIndex As Integer
        Dim intStartTime As Integer
        Dim objOptions As rmsDefinitions.Options
        Dim objRowColStyle As CellStyle

        objOptions = getOptions()

        'Clear the previous area  
        flxTableMap.Clear(ClearFlags.Content)
        ' The offsets are reset on every call, and the orientation option then decides which one
        ' becomes 1.
        mintRowOffset = 0
        mintColOffset = 0
        ' start at top left corner
        If mobjReportOptions.TablesAcrossTop Then
            mintRowOffset = 1
            flxTableMap.Rows.Fixed = 2
        Else
            mintColOffset = 1
            flxTableMap.Cols.Fixed = 2
        End If

        'Get a SortedList of TableMap objects
        slstTableMaps = TableMapInterface.GetSortedObjectsByMapId(vintTableMapId)
        objDictEnum = slstTableMaps.GetEnumerator

        'If tables across top set grids columns to the number of elements
        'otherwise set the rows
        If mobjReportOptions.TablesAcrossTop Then
            flxTableMap.Cols.Count = slstTableMaps.Count + 1
            ' This leaves room for the time slots in advance. The count is cut back once the slots
            ' are written.
            flxTableMap.Rows.Count = 300
        Else
            flxTableMap.Rows.Count = slstTableMaps.Count + 1
            flxTableMap.Cols.Count = 300
        End If

        intRowIndex = 1
        intColIndex = 1
        intTimeIndex = 1
        'Setup the table names and descriptions across the top.  For
        'the tables in the map the TableId is the column header
        'and the Table Description is the Column 0 data.
        ' Only Get the actual, realasble tabes
        While objDictEnum.MoveNext
            Dim strTemp As String
            objTableMap = (CType(objDictEnum.Value, TableMap))
            ' Only objects of type 4 or 5 get a line. For that reason the final count comes from
            ' the running index and not from the list count.
            If (objTableMap.ObjectType = 5) Or _
                    (objTableMap.ObjectType = 4) Then
                ' With MaxCapacity 6 and join capacities 4 and 8, both options give "T1 (6/4/8)".
                ' Max only gives "T1 (6/)", and join only gives "T1 (/4/8)".
                strTemp = objTableMap.TableIdentifier
                If mobjReportOptions.ShowMaxCapacity Or mobjReportOptions.ShowJoinCapacity Then
                    strTemp += " ("
                End If
                If mobjReportOptions.ShowMaxCapacity Then
                    strTemp = strTemp & objTableMap.MaxCapacity
                End If
                If mobjReportOptions.ShowMaxCapacity Or mobjReportOptions.ShowJoinCapacity Then
                    strTemp = strTemp & "/"
                End If
                If mobjReportOptions.ShowJoinCapacity Then
                    strTemp = strTemp & objTableMap.CapacityJoinOne & "/" & objTableMap.CapacityJoinTwo
                End If
                If mobjReportOptions.ShowMaxCapacity Or mobjReportOptions.ShowJoinCapacity Then
                    strTemp += ")"
                End If
                If mobjReportOptions.TablesAcrossTop Then
                    ' FillData finds a reservation's line by matching this TableId, so the hidden
                    ' cell must hold the plain id.
                    flxTableMap.Item(0, intTimeIndex) = objTableMap.TableId
                    flxTableMap.Item((mintRowOffset), intTimeIndex) = strTemp
                    intColIndex += 1
                Else
                    flxTableMap.Item(intTimeIndex, 0) = objTableMap.TableId
                    flxTableMap.Item(intTimeIndex, (mintColOffset)) = strTemp
                    intRowIndex += 1
                End If
                intTimeIndex += 1
            End If
        End While

        objRowColStyle = flxTableMap.Styles.Add("Test")
        objRowColStyle.TextDirection = TextDirectionEnum.Up

        ' The header row or rows are drawn with text turned upward, which keeps columns narrow
        ' when labels or times run across the top.
        flxTableMap.Rows.Item(0).Style = objRowColStyle
        If mobjReportOptions.TablesAcrossTop Then
            flxTableMap.Rows.Item(1).Style = objRowColStyle
        End If

        'Hide the non-printable columns 
        If mobjReportOptions.TablesAcrossTop = True Then
            flxTableMap.Rows.Item(0).Visible = False
        Else
            flxTableMap.Cols.Item(0).Visible = False
        End If


        'Get the start ,end and granularity for that day
        'Setup the headers column 0 going down for the times that 
        'the on-times are accounted for.  Increment by the granularity value
        'Setup the starting time
        'Get the day element for the selected date
        'Select Case the day part values for the options object  
        'Setup the start and end period values from the options record
        'set the start and end times into the display start and end times
        'if the options start and end times are greater or less than the 
        'display options start and end times
        Dim intDayPart As Integer
        ' DayOfWeek runs from Sunday = 0 to Saturday = 6.
        intDayPart = CType(vdatDate.DayOfWeek, Integer)
        Select Case intDayPart
            Case 0
                mintStartTime = objOptions.StartSunday
                mintEndTime = objOptions.EndSunday
            Case 1
                mintStartTime = objOptions.StartMonday
                mintEndTime = objOptions.EndMonday
            Case 2
                mintStartTime = objOptions.StartTuesday
                mintEndTime = objOptions.EndTuesday
            Case 3
                mintStartTime = objOptions.StartWednesday
                mintEndTime = objOptions.EndWednesday
            Case 4
                mintStartTime = objOptions.StartThursday
                mintEndTime = objOptions.EndThursday
            Case 5
                mintStartTime = objOptions.StartFriday
                mintEndTime = objOptions.EndFriday
            Case 6
                mintStartTime = objOptions.StartSaturday
                mintEndTime = objOptions.EndSaturday
        End Select

        'set the start and end times into the display start and end times
        'If the options start and end times are greater or less than the 
        'display options start and end times
        If mobjReportOptions.StartTime > mintStartTime Then mintStartTime = mobjReportOptions.StartTime
        If mobjReportOptions.EndTime < mintEndTime Then mintEndTime = mobjReportOptions.EndTime

        intStartTime = mintStartTime
        ' Put the first time slot in the grid
        If mobjReportOptions.TablesAcrossTop Then
            flxTableMap.Item((intRowIndex + mintRowOffset), mintColOffset) = FormatReservationTime(intStartTime)
            intRowIndex += 1
        Else
            flxTableMap.Item((mintRowOffset), (intColIndex + mintColOffset)) = FormatReservationTime(intStartTime)
            intColIndex += 1
        End If

        'Setup the time periods
        Do While intStartTime <= mintEndTime

            intStartTime = GetNextTimePeriod(intStartTime, objOptions.Granularity)
            If mobjReportOptions.TablesAcrossTop Then
                flxTableMap.Item((intRowIndex + mintRowOffset), mintColOffset) = FormatReservationTime(intStartTime)
                intRowIndex += 1
            Else
                flxTableMap.Item((mintRowOffset), (intColIndex + mintColOffset)) = FormatReservationTime(intStartTime)
                intColIndex += 1
            End If
        Loop

        'Adjust the grid   
        flxTableMap.AutoSizeRow(0)
        flxTableMap.AutoSizeCol(0)

        If mobjReportOptions.TablesAcrossTop Then
            flxTableMap.AutoSizeRow(1)
        Else
            flxTableMap.AutoSizeCol(1)
        End If

        ' Each count is set to the running index, which drops that last slot past the end. The
        ' grid then shows slots from the start up to the last one not after the end time.
        flxTableMap.Rows.Count = intRowIndex
        flxTableMap.Cols.Count = intColIndex

        If mobjReportOptions.TablesAcrossTop Then
            flxTableMap.AutoSizeCols(1, flxTableMap.Cols.Count - 1, 0)
        Else
            flxTableMap.AutoSizeCols(2, flxTableMap.Cols.Count - 1, 0)
        End If
        SetRowColShading()

    End Sub
    Private Sub SetRowColShading()
        'Setup Shading 
        Dim rcsLightGray As CellStyle
        Dim intIndex As Integer

        rcsLightGray = flxTableMap.Styles.Add("Fifth")
        rcsLightGray.BackColor = Color.LightGray

        ' Every seventh line after the fixed lines is shaded. With two fixed rows, rows 9, 16 and
        ' 23 are shaded.
        For intIndex = flxTableMap.Rows.Fixed + 7 To flxTableMap.Rows.Count - 1 Step 7
            flxTableMap.Rows(intIndex).Style = rcsLightGray
        Next
        For intIndex = flxTableMap.Cols.Fixed + 7 To flxTableMap.Cols.Count - 1 Step 7
            flxTableMap.Cols(intIndex).Style = rcsLightGray
        Next
    End Sub
    Private Sub FillData()
        'For that date fill in the confirmed and on hold reservations with an X
        Dim dvReservations As DataView
        Dim intCnt As Integer
        Dim intColCnt As Integer
        Dim intInUseLen As Integer
        Dim intColIndex As Integer
        Dim intRowIndex As Integer
        Dim objOptions As rmsDefinitions.Options
        Dim objTableOptions As rmsDefinitions.TableOptions
        Dim strFilter As String
        Dim drvReservation As DataRowView


        objOptions = getOptions()
        objTableOptions = TableOptionsInterface.GetTableOptions
        If objTableOptions Is Nothing Then objTableOptions = TableOptionsInterface.GetDefaults

        'Determine the proper number of cells that the table is in use
        'based on the granularity
        Select Case objOptions.Granularity
            Case 1
                intInUseLen = CInt(objTableOptions.InUseLength / 60)
            Case 2
                intInUseLen = CInt(objTableOptions.InUseLength / 30)
            Case 3
                intInUseLen = CInt(objTableOptions.InUseLength / 15)
            Case 4
                intInUseLen = CInt(objTableOptions.InUseLength / 10)
        End Select

        ' A missing dataset leaves the grid without marks.
        If mdsData Is Nothing Then Exit Sub
        dvReservations = New DataView
        With dvReservations
            .Table = mdsData.Tables(0)

            'Apply a filter by the display date
            strFilter = "ReservationDate = '" & Format(mdatCurrentDisplayDate, "yyyy-MM-dd") & "'"
            strFilter += " AND TableMapId = " & mintDisplayTableMapId
            .RowFilter = strFilter
        End With

        flxTableMap.Styles.Add("Fifth")
        For intCnt = 0 To dvReservations.Count - 1

            drvReservation = dvReservations.Item(intCnt)

            'look at the start time , calculate its position relative 
            'to the most early time of the grid
            'Set that cell plus the number of intervales in use - 1 cells to an X
            intRowIndex = GetDiffInPeriods(objOptions.Granularity, mintStartTime, CType(drvReservation.Item("ReservationTime"), Integer))
            'Enter the time into the first empty column cell
            intColIndex = 0
            If mobjReportOptions.TablesAcrossTop Then
                'Get the appropriate column for the first empty cell
                For intColCnt = 0 To flxTableMap.Cols.Count - 1
                    If CInt(flxTableMap.Item(0, intColCnt)) = CInt(drvReservation.Item("TableId")) Then
                        intColIndex = intColCnt
                        Exit For
                    End If
                Next intColCnt
            Else
                'Get the appropriate row in which to enter the first empty cell
                For intColCnt = 0 To flxTableMap.Rows.Count - 1
                    If CInt(flxTableMap.Item(intColCnt, 0)) = CInt(drvReservation.Item("TableId")) Then
                        intColIndex = intColCnt
                        Exit For
                    End If
                Next intColCnt
            End If
            ' A booking on a drawable that has no table column (a bar or a wall) is not marked.
            If intColIndex = 0 Then Continue For

            If mobjReportOptions.TablesAcrossTop Then
                ' The first time sits at row 2. A reservation d slots after the start covers rows
                ' d+2 through d+1+length.
                For intColCnt = 1 To intInUseLen
                    ' Cells past the last time slot are skipped, so a reservation near the end is
                    ' cut off and not wrapped, and so are cells before the first slot, so one that
                    ' starts earlier shows only its time after the start.
                    If intRowIndex + (mintRowOffset) + (intColCnt) <= flxTableMap.Rows.Count And intRowIndex + intColCnt > 0 Then
                        If intRowIndex + mintRowOffset + (intColCnt) < flxTableMap.Rows.Count Then
                            flxTableMap.Item(intRowIndex + mintRowOffset + (intColCnt), intColIndex) = "X"
                        End If
                    End If
                Next intColCnt
            Else
                For intColCnt = 1 To intInUseLen
                    'don't show anything if the column has been exceeded, or is before the first time
                    If intRowIndex + (mintColOffset) + (intColCnt) <= (flxTableMap.Cols.Count - 1) And intRowIndex + intColCnt > 0 Then
                        flxTableMap.Item(intColIndex, (intRowIndex + mintColOffset + intColCnt)) = "X"
                    End If
                Next intColCnt
            End If
        Next intCnt

    End Sub
    Private Sub PrintGrid()
        Dim objPS As System.Drawing.Printing.PageSettings
        Dim objPD As System.Drawing.Printing.PrintDocument
        objPD = flxTableMap.PrintParameters.PrintDocument
        objPS = objPD.DefaultPageSettings
        ' A grid wider than it is tall prints in landscape.
        If flxTableMap.Cols.Count > flxTableMap.Rows.Count Then
            objPS.Landscape = True
        Else
            objPS.Landscape = False
        End If

        ' The margins are set again here in case the page settings changed since SetupGrid.
        objPS.Margins.Left = mobjReportMargins.LeftMargin * 100
        objPS.Margins.Right = mobjReportMargins.RightMargin * 100
        objPS.Margins.Top = mobjReportMargins.TopMargin * 100
        objPS.Margins.Bottom = mobjReportMargins.BottomMargin * 100

        objPS = Nothing
        ' The grid is scaled to fit the page width, and the user sees a preview before printing.
        flxTableMap.PrintGrid("RCMS TABLE REPORT", PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPreviewDialog, _
            "Table map for: " & tabTables.SelectedTab.Text & ", " & Format(mdatCurrentDisplayDate, "MMM dd, yyyy"), _
            "Printed: " & Format(Now(), "MMM dd, yyyy hh:mm:ss"))
    End Sub


#End Region
#Region "Grid Procedures"
    Private Sub flxTableMap_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles flxTableMap.OwnerDrawCell
    End Sub

#End Region

End Class
