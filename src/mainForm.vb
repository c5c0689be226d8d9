' Runs the main reservation book window. It fills a C1FlexGrid with one day's time slots and
' bookings, and switches the viewed day from eleven date options. It also opens the dialogs for
' new, past and walk-in reservations, customers, table maps, reports, database switching and
' missed backups. Shared fields carry state between routines: mdatCurrentReservationDate is the
' day shown, mintSelectedTime is the slot to keep selected across reloads, and mintLoading is a
' nesting counter raised while code itself moves the grid. loadReservations rebuilds every row and
' then calls SetupButtons, and callers follow it with SetGridRow so the selection returns to the
' remembered time. Reservation times are integers of hour times 100 plus minutes, so 1930 is
' 19:30.
Imports rmsDefinitions
Imports rmsInterface
Imports System.IO
Imports rmsDataAccess
Imports rmsControls

Partial Public Class Main
    Inherits baseForm

    ''' <summary>
    ''' Opens the customer dialog for the booking on the selected grid row. The reservation is
    ''' reread by the id held in the grid's id column, so the customer id comes from the stored
    ''' booking rather than from grid text.
    ''' </summary>
    Private Sub EditCustomer()

        Dim objCustomerForm As customer
        Dim intReservationId As Integer
        Dim objReservation As Reservations

        If flxReservations.Row >= 0 Then
            intReservationId = CInt(flxReservations.Item(flxReservations.Row, mintGridReservationIdCol))
            objReservation = ReservationsInterface.GetReservation(intReservationId)

            ' A CustomerId of 0 or -1 means the booking has no linked customer, so there is no
            ' customer record to edit.
            If objReservation.CustomerId <= 0 Then
                Messages.ShowInformation(819)
            Else
                objCustomerForm = New customer
                FormUtils.SetDialogFormProperties(objCustomerForm)
                objCustomerForm.CustomerId = objReservation.CustomerId
                objCustomerForm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On success nothing is reloaded, so the grid's status cell keeps its old value until the next
    ''' loadReservations.
    ''' </summary>
    Private Sub UpdateReservationStatus(ByVal intReservationId As Integer, ByVal intNewStatus As Integer)

        If Not ReservationsInterface.UpdateReservationStatus(intReservationId, intNewStatus) Then
            ' The status was not stored, so the book is reloaded to show what is stored.
            loadReservations()
        End If
    End Sub

    ''' <summary>
    ''' Each option stands for today plus 0 to 10 days. The chain tests which button is checked
    ''' rather than the sender, so the checked one decides the date whichever control raised the
    ''' event. DateAdd adds whole days to Now, so the date keeps the current clock time: Plus3 at
    ''' 14:20 on the 5th gives the 8th at 14:20.
    ''' </summary>
    Private Sub DateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles optTodayPlus10.CheckedChanged, _
            optTodayPlus9.CheckedChanged, _
            optTodayPlus8.CheckedChanged, _
            optTodayPlus7.CheckedChanged, _
            optTodayPlus6.CheckedChanged, _
            optTodayPlus5.CheckedChanged, _
            optTodayPlus4.CheckedChanged, _
            optTodayPlus3.CheckedChanged, _
            optTodayPlus2.CheckedChanged, _
            optTodayPlus1.CheckedChanged, _
            optToday.CheckedChanged

        If optToday.Checked Then
            mdatCurrentReservationDate = Now()
        ElseIf optTodayPlus1.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 1, Now)
        ElseIf optTodayPlus2.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 2, Now)
        ElseIf optTodayPlus3.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 3, Now)
        ElseIf optTodayPlus4.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 4, Now)
        ElseIf optTodayPlus5.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 5, Now)
        ElseIf optTodayPlus6.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 6, Now)
        ElseIf optTodayPlus7.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 7, Now)
        ElseIf optTodayPlus8.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 8, Now)
        ElseIf optTodayPlus9.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 9, Now)
        ElseIf optTodayPlus10.Checked Then
            mdatCurrentReservationDate = DateAdd(DateInterval.Day, 10, Now)
        End If

        ' The counter is raised around the reload so that SetSelectedTime, which acts only when
        ' the counter is zero, leaves mintSelectedTime alone while the grid is refilled. Redraw
        ' stays off until the row is restored, so the grid is not repainted at each step.
        mintLoading = mintLoading + 1
        flxReservations.Redraw = False
        setupDisplayDates()
        loadReservations()
        mintLoading = mintLoading - 1

        mintLoading = mintLoading + 1
        ' The counter is raised again just for the picker assignment, so the picker follows the
        ' chosen option while mintLoading is above zero.
        cdteReservation.Value = mdatCurrentReservationDate
        mintLoading = mintLoading - 1
        ' Runs after the reload so the remembered slot is looked up among the new rows.
        SetGridRow()
        flxReservations.Redraw = True

        SetupWalkinButton()

    End Sub

    ''' <summary>
    ''' Updates mintSelectedTime, but only while mintLoading is zero, so grid changes made by code
    ''' do not overwrite it. When no time is remembered (0), it rounds the current clock down to the
    ''' configured granularity. Otherwise it reads the time from the top row of the grid selection.
    ''' </summary>
    Private Sub SetSelectedTime()

        Dim objRange As C1.Win.C1FlexGrid.CellRange
        Dim intSelectedMinute As Integer
        Dim objOptions As Options

        If mintLoading = 0 Then
            If mintSelectedTime = 0 Then
                intSelectedMinute = Now.Minute
                objOptions = optionsInterface.GetOptions()
                ' Granularity 1 rounds to the hour, 2 to the half hour, 3 to the quarter hour and
                ' 4 to ten minutes; any other value keeps the exact minute. At 14:37 with
                ' granularity 3, the minute 37 becomes 30 and mintSelectedTime becomes 1430.
                Select Case objOptions.Granularity
                    Case 1
                        intSelectedMinute = 0

                    Case 2
                        If intSelectedMinute >= 30 Then
                            intSelectedMinute = 30
                        Else
                            intSelectedMinute = 0
                        End If

                    Case 3
                        If intSelectedMinute >= 45 Then
                            intSelectedMinute = 45
                        ElseIf intSelectedMinute >= 30 Then
                            intSelectedMinute = 30
                        ElseIf intSelectedMinute >= 15 Then
                            intSelectedMinute = 15
                        Else
                            intSelectedMinute = 0
                        End If

                    Case 4
                        If intSelectedMinute >= 50 Then
                            intSelectedMinute = 50
                        ElseIf intSelectedMinute >= 40 Then
                            intSelectedMinute = 40

                        ElseIf intSelectedMinute >= 30 Then
                            intSelectedMinute = 30
                        ElseIf intSelectedMinute >= 20 Then
                            intSelectedMinute = 20
                        ElseIf intSelectedMinute >= 10 Then
                            intSelectedMinute = 10
                        Else
                            intSelectedMinute = 0
                        End If
                End Select

                mintSelectedTime = Now.Hour * 100 + intSelectedMinute
            Else
                ' r1 is the first row of the selection, so with a multi-row selection the top
                ' row's time is kept.
                objRange = flxReservations.Selection
                mintSelectedTime = CInt(flxReservations.Item(objRange.r1, mintGridTimeCol))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the current row to the first row whose time equals mintSelectedTime. When no row
    ''' matches, it clamps: a time before the first row selects the first row, and a time after the
    ''' last row selects the last, each over columns 0 to 5. A time that falls between rows without
    ''' matching leaves the selection as it was, and an empty grid is not touched.
    ''' </summary>
    Private Sub SetGridRow()

        Dim intLoop As Integer
        Dim blnFound As Boolean

        ' Raised so SetSelectedTime ignores the row changes made here. Every increment is paired
        ' with a decrement, which keeps the count balanced when this runs inside DateChanged's own
        ' raised section.
        mintLoading = mintLoading + 1
        For intLoop = 0 To flxReservations.Rows.Count - 1
            If CInt(flxReservations.Item(intLoop, mintGridTimeCol)) = mintSelectedTime Then
                flxReservations.Row = intLoop
                blnFound = True
                Exit For
            End If
        Next

        If blnFound = False And flxReservations.Rows.Count > 0 Then
            If mintSelectedTime < CInt(flxReservations.Item(0, mintGridTimeCol)) Then
                flxReservations.Select(0, 0, 0, 5)
            End If
            If mintSelectedTime > CInt(flxReservations.Item(flxReservations.Rows.Count - 1, mintGridTimeCol)) Then
                flxReservations.Select(flxReservations.Rows.Count - 1, 0, flxReservations.Rows.Count - 1, 5)
            End If
        End If
        mintLoading = mintLoading - 1


    End Sub

    Private Sub setupDisplayDates()

        'get current date
        lblToday.Text = Format(Now(), "ddd MMM dd, yyyy")
        ' mdatCurrentDate keeps only the date part of Now, while mdatCurrentReservationDate, shown
        ' in the second label, still carries a clock time.
        mdatCurrentDate = Now().Date

        'show the current date being viewed
        lblReservationDate.Text = Format(mdatCurrentReservationDate, "dddd MMMM dd, yyyy")

    End Sub

    ''' <summary>
    ''' Builds the grid's eight columns, then starts the window in Summary mode on today with the
    ''' options labelled by date, and sets the window title from a stored message and the
    ''' registration name.
    ''' </summary>
    Private Sub setupForm()

        Dim objActivation As New Activation(True)

        'setup the reservations flex grid
        flxReservations.Clear(C1.Win.C1FlexGrid.ClearFlags.All)
        ' The eight columns added below are later filled by position 0 to 7 in loadReservations,
        ' so their order must match the row arrays built there.
        controlUtils.FormatC1ReservationFlexGrid(flxReservations, 8)

        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridFormatTimeCol, "Formatted Time", 50, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridTimeCol, "Time", 50, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridReservationIdCol, "ReservationId", 75, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridStatusCol, "Status", 100, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridStaticDataCol, "Static", 100, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridDetailsCol, "Details", 170, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridDetailsStatusCol, "Display Status", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        controlUtils.FormatC1FlexGridAddColumn(flxReservations, mintGridTableCol, "Table", 50, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)

        ' Free merging, with only the formatted time column allowed to merge, lets neighbouring
        ' rows with the same time share one time cell. This happens in Detail mode when several
        ' bookings fall in one slot.
        flxReservations.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        flxReservations.Cols(mintGridFormatTimeCol).AllowMerging = True


        optSummary.Checked = True
        ' When this changes the option's state, its CheckedChanged event runs DateChanged, which
        ' loads the grid for today.
        optToday.Checked = True
        mdatCurrentReservationDate = Now()
        setupDisplayDates()
        SetupDateOptionButtons()

        mdatCurrentReservationDate = Now()


        Me.Text = Messages.GetString(805) & " - " & objActivation.GetRegistrationName()

    End Sub

    ''' <summary>
    ''' Labels each future option with its date, counted from Now at the moment this runs, matching
    ''' the offsets DateChanged applies.
    ''' </summary>
    Private Sub SetupDateOptionButtons()

        'set controls by putting in the date
        optTodayPlus1.Text = Format(DateAdd(DateInterval.Day, 1, Now), "ddd MMM dd, yyyy")
        optTodayPlus2.Text = Format(DateAdd(DateInterval.Day, 2, Now), "ddd MMM dd, yyyy")
        optTodayPlus3.Text = Format(DateAdd(DateInterval.Day, 3, Now), "ddd MMM dd, yyyy")
        optTodayPlus4.Text = Format(DateAdd(DateInterval.Day, 4, Now), "ddd MMM dd, yyyy")
        optTodayPlus5.Text = Format(DateAdd(DateInterval.Day, 5, Now), "ddd MMM dd, yyyy")
        optTodayPlus6.Text = Format(DateAdd(DateInterval.Day, 6, Now), "ddd MMM dd, yyyy")
        optTodayPlus7.Text = Format(DateAdd(DateInterval.Day, 7, Now), "ddd MMM dd, yyyy")
        optTodayPlus8.Text = Format(DateAdd(DateInterval.Day, 8, Now), "ddd MMM dd, yyyy")
        optTodayPlus9.Text = Format(DateAdd(DateInterval.Day, 9, Now), "ddd MMM dd, yyyy")
        optTodayPlus10.Text = Format(DateAdd(DateInterval.Day, 10, Now), "ddd MMM dd, yyyy")

    End Sub

    ''' <summary>
    ''' Enables the status options and Edit only in Detail mode on a row whose reservation id is not
    ''' 0, and checks the option matching the row's stored status. In Summary mode all of them are
    ''' disabled; summary and empty-slot rows carry id 0.
    ''' </summary>
    Private Sub SetupButtons()

        If optSummary.Checked Then
            optPending.Enabled = False
            optArrived.Enabled = False
            optSeated.Enabled = False
            optCancelled.Enabled = False
            optCompleted.Enabled = False
            btnEdit.Enabled = False
        ElseIf flxReservations.RowSel >= 0 Then
            If CInt(flxReservations.Item(flxReservations.Row, mintGridReservationIdCol)) <> 0 Then
                optPending.Enabled = True
                optArrived.Enabled = True
                optSeated.Enabled = True
                optCancelled.Enabled = True
                optCompleted.Enabled = True
                btnEdit.Enabled = True

                ' mblnIgnoreEvents is true only while the options are set from the grid, marking
                ' these changes as made by code rather than by the user.
                mblnIgnoreEvents = True
                Select Case CInt(flxReservations.Item(flxReservations.Row, mintGridStatusCol))
                    Case Is = Constants.eReservationStatus.Pending
                        optPending.Checked = True
                    Case Is = Constants.eReservationStatus.Arrived
                        optArrived.Checked = True
                    Case Is = Constants.eReservationStatus.Seated
                        optSeated.Checked = True
                    Case Is = Constants.eReservationStatus.Completed
                        optCompleted.Checked = True
                    Case Is = Constants.eReservationStatus.Cancelled
                        optCancelled.Checked = True
                    ' A status outside the five known values clears every option, so none appears
                    ' selected.
                    Case Else
                        optPending.Checked = False
                        optArrived.Checked = False
                        optSeated.Checked = False
                        optCompleted.Checked = False
                        optCancelled.Checked = False
                End Select
                mblnIgnoreEvents = False
            Else
                optPending.Enabled = False
                optArrived.Enabled = False
                optSeated.Enabled = False
                optCancelled.Enabled = False
                optCompleted.Enabled = False
                btnEdit.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables Walk-in from the opening start time configured for today's weekday, whatever day is
    ''' being viewed. A start of -1 disables it: with StartMonday at -1, the button is off on every
    ''' Monday.
    ''' </summary>
    Private Sub SetupWalkinButton()

        Dim intTime As Integer
        Dim objOptions As Options

        objOptions = optionsInterface.GetOptions()
        Select Case Now.DayOfWeek
            Case Is = DayOfWeek.Sunday
                intTime = objOptions.StartSunday
            Case Is = DayOfWeek.Monday
                intTime = objOptions.StartMonday
            Case Is = DayOfWeek.Tuesday
                intTime = objOptions.StartTuesday
            Case Is = DayOfWeek.Wednesday
                intTime = objOptions.StartWednesday
            Case Is = DayOfWeek.Thursday
                intTime = objOptions.StartThursday
            Case Is = DayOfWeek.Friday
                intTime = objOptions.StartFriday
            Case Is = DayOfWeek.Saturday
                intTime = objOptions.StartSaturday
        End Select

        If intTime = -1 Then
            btnWalkin.Enabled = False
        Else
            btnWalkin.Enabled = True
        End If

    End Sub

    Private Sub SetupMenu()

        ' Only privilege level 1 keeps the Tools and Table Management menu items; any other level
        ' hides both.
        If mintPriviledgeLevel <> 1 Then
            'not an administrator, then remove these menu options
            mnuMain.Tools("mnuTools").SharedProps.Visible = False
            mnuMain.Tools("mnuTableManagement").SharedProps.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Switches the program to another database file: it checks the file's version, offers an
    ''' upgrade, rewrites the stored directory and name, reopens the database and reloads the
    ''' window. A missing file only shows a message. A cancelled upgrade returns before the current
    ''' database is closed, so the stored settings stay as they were.
    ''' </summary>
    Private Sub OpenExistingDb()

        Dim frmDb As New Upgrade
        Dim strDbName As String
        Dim strDbVersion As String

        strDbName = CommonUtils.FindExistingDb("")

        If File.Exists(strDbName) Then
            strDbVersion = Database.GetDbVersionNumber(strDbName)

            ' Any version string other than the one tested here sends the file through the Upgrade
            ' dialog first.
            If strDbVersion <> "1.4.0" Then
                FormUtils.SetDialogFormProperties(frmDb)
                frmDb.ShowDialog(strDbName)
                If frmDb.CancelFlag Then
                    Exit Sub
                End If
            End If

            dbSQLBase.CloseDatabase()
            ' The stored directory always ends in a backslash. For C:\Data\rest.db, the directory
            ' C:\Data gets one added. A file at a drive root already yields C:\ and is stored as
            ' is. The name is stored without its extension, so rest.db becomes rest.
            If Path.GetDirectoryName(strDbName).EndsWith("\") Then
                ConfigInfo.SetText("DBCONFIG", "DataDirectory", Path.GetDirectoryName(strDbName))
            Else
                ConfigInfo.SetText("DBCONFIG", "DataDirectory", Path.GetDirectoryName(strDbName) & "\")
            End If
            ConfigInfo.SetText("DBCONFIG", "DatabaseName", Path.GetFileNameWithoutExtension(strDbName))
            dbSQLBase.OpenDatabase()
            'setup defaults
            mintSelectedTime = 0

            LoadItAll()
            optSummary.Checked = True
            ' The window starts again in Summary mode with the Display Status column hidden.
            flxReservations.Cols(mintGridDetailsStatusCol).Visible = False
        Else
            Messages.ShowInformation(826)
        End If


    End Sub

    Private Sub btnWalkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWalkin.Click
        Dim objNewForm As New WalkinReservation

        'set the properties of the form.
        FormUtils.SetDialogFormProperties(objNewForm)

        objNewForm.ShowDialog()

        ' Refresh the grid in case the new reservation was for the 
        ' day being shown.
        If mdatCurrentReservationDate.Date = Now().Date Then
            loadReservations()
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditReservation()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        DoNewReservation()
    End Sub

    ''' <summary>
    ''' Opens the new reservation dialog at the selected row's time on the viewed day. The grid is
    ''' reloaded only if the saved booking falls on that day, and the remembered row is then
    ''' restored. With an empty grid, the dialog instead opens on the day after the viewed date at
    ''' 1200.
    ''' </summary>
    Private Sub DoNewReservation()

        Dim objReservation As New reservation
        Dim intSelectedTime As Integer

        If flxReservations.Rows.Count <= 0 Then
            'no record seleted.
            'sets up the default reservation window
            FormUtils.SetDialogFormProperties(objReservation)
            objReservation.ShowDialog(DateAdd(DateInterval.Day, 1, mdatCurrentReservationDate), 1200)
        End If

        If flxReservations.Row >= 0 Then
            ' Find selected hour on grid 
            intSelectedTime = CInt(flxReservations.Item(flxReservations.Row, mintGridTimeCol))

            FormUtils.SetDialogFormProperties(objReservation)
            objReservation.ShowDialog(mdatCurrentReservationDate, intSelectedTime)

            If objReservation.ReservationDate.Date = mdatCurrentReservationDate.Date Then
                loadReservations()
            End If
        End If
        SetGridRow()
    End Sub

    ''' <summary>
    ''' Follows the same flow as DoNewReservation with the PastReservations dialog. For an empty
    ''' grid, it opens on the viewed day itself at 1200 rather than on the next day.
    ''' </summary>
    Private Sub DoPastReservation()

        Dim objReservation As New PastReservations
        Dim intSelectedTime As Integer

        If flxReservations.Rows.Count <= 0 Then
            FormUtils.SetDialogFormProperties(objReservation)
            objReservation.ShowDialog(mdatCurrentReservationDate, 1200)
        End If

        If flxReservations.Row >= 0 Then
            ' Find selected hour on grid 
            intSelectedTime = CInt(flxReservations.Item(flxReservations.Row, mintGridTimeCol))

            FormUtils.SetDialogFormProperties(objReservation)
            objReservation.ShowDialog(mdatCurrentReservationDate, intSelectedTime)

            If objReservation.ReservationDate.Date = mdatCurrentReservationDate.Date Then
                loadReservations()
            End If
        End If
        SetGridRow()
    End Sub


    ''' <summary>
    ''' Picks which table map to open. No maps gives map id 0, and exactly one map is opened without
    ''' asking. Two or more maps go through SelectMap, whose cancel flag stops the open. The design
    ''' window is shown modeless, so this returns at once.
    ''' </summary>
    Private Sub DoTableMap()

        Dim objNameArray As ArrayList
        Dim blnCancel As Boolean
        Dim objTableMapName As TableMapName
        Dim objSelectMap As New SelectMap
        Dim intMapToDisplay As Integer
        Dim objTableMap As New TableMapDesign

        objNameArray = TableMapNameInterface.GetArrayList

        blnCancel = False

        Select Case objNameArray.Count
            Case 0
                intMapToDisplay = 0
            Case 1
                objTableMapName = CType(objNameArray(0), TableMapName)
                intMapToDisplay = objTableMapName.TableMapId
            Case Else
                FormUtils.SetDialogFormProperties(objSelectMap)
                objSelectMap.ShowDialog()
                blnCancel = objSelectMap.CancelFlag
                intMapToDisplay = objSelectMap.TableMapId
        End Select

        If Not blnCancel Then
            FormUtils.SetFormProperties(objTableMap)
            objTableMap.Show(intMapToDisplay)
        End If
    End Sub

    ''' <summary>
    ''' Shows a message when no table maps exist; otherwise opens the report window modeless.
    ''' </summary>
    Private Sub DoTableReport()

        Dim objMapArray As ArrayList
        Dim objTableMapReport As TablesReportDlg

        objMapArray = TableMapNameInterface.GetArrayList

        'check to see if there are any maps to report
        If objMapArray.Count = 0 Then
            Messages.ShowInformation(917)
        Else
            objTableMapReport = New TablesReportDlg

            FormUtils.SetFormProperties(objTableMapReport)
            objTableMapReport.Show()
        End If

    End Sub

    ''' <summary>
    ''' Handles a scheduled backup whose next time has already passed. The user either runs it now
    ''' against the current database or skips it, and in both cases the schedule is read again into
    ''' mobjScheduleBackup. Nothing happens when the backup settings or the schedule are absent, or
    ''' when scheduling is off.
    ''' </summary>
    Private Sub IsScheduleMissed()

        Dim objBackups As Backups
        Dim blnResult As Boolean

        objBackups = BackupsInterface.GetBackups()

        If objBackups Is Nothing Then
            'backups not defined. This will be taken care of when the system backup information is retrieved
            Exit Sub
        End If

        If mobjScheduleBackup Is Nothing Then
            'schedule not setup, this will be taken care of in the backup schedule form
            Exit Sub
        End If

        If mobjScheduleBackup.UseSchedule Then
            If Now() > objBackups.NextBackupTime Then
                ' Missed backup.
                If Messages.ShowQuestion(943) = vbYes Then
                    ' User wants to continue. 
                    Cursor.Current = Cursors.WaitCursor

                    ' Perform backup.
                    blnResult = BackupsInterface.PerformScheduledBackup(Database.GetCurrentDatabaseName)
                    ' The normal cursor is restored before any result message is shown.
                    Cursor.Current = Cursors.Default

                    If Not blnResult Then
                        Messages.ShowErrorMessage(942)
                    Else
                        ' Backup successful.
                        If objBackups.ShowSuccessMessage Then
                            ' The time shown is taken after the backup has finished, not the
                            ' scheduled time.
                            Messages.ShowInformation(938, Format(Now, "MMM dd, yyyy hh:mm:ss"))
                        End If
                    End If
                    'now get the backup schedule

                    mobjScheduleBackup = BackupsInterface.GetBackupSchedule

                Else
                    'calculate the next scheduled backup time
                    objBackups.NextBackupTime = BackupsInterface.CalculateNextBackupTime(objBackups)


                    ' Skipping moves NextBackupTime forward and saves it, so the same missed time
                    ' is not raised again on the next check.
                    If Not BackupsInterface.Update(objBackups) Then
                    End If

                    mobjScheduleBackup = BackupsInterface.GetBackupSchedule

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid with the viewed day: a row for every time slot of the opening hours (and
    ''' for any other time that has a booking). Summary gives one row a slot with the bookings
    ''' and covers in it; Detail one row a reservation, with its status and tables.
    ''' </summary>
    Private Sub loadReservations()
        Dim objOptions As rmsDefinitions.Options = optionsInterface.GetOptions()
        Dim slstSlots As New SortedList(Of Integer, List(Of rmsDefinitions.Reservations))
        Dim lstRows As New List(Of Object())
        Dim intStart, intEnd, intTime, intCount, intCovers As Integer
        Dim strText As String

        ' A start below zero adds no empty slots, so only the times that have bookings appear.
        ReservationsInterface.GetOpeningHours(mdatCurrentReservationDate, intStart, intEnd)
        If intStart >= 0 Then
            intTime = intStart
            ' The end time is not itself a slot. With hours of 1700 to 2200 and half-hour steps,
            ' the last slot is 2130.
            Do While intTime < intEnd
                slstSlots(intTime) = New List(Of rmsDefinitions.Reservations)
                intTime = CommonUtils.GetNextTimePeriod(intTime, objOptions.Granularity)
            Loop
        End If
        For Each objReservation As rmsDefinitions.Reservations In ReservationsInterface.GetAllReservationsByDay(mdatCurrentReservationDate)
            ' A booking at a time off the slot steps, or outside opening hours, gets its own key.
            ' The SortedList keeps keys in ascending time order, so that row lands in its place
            ' among the slots.
            If Not slstSlots.ContainsKey(objReservation.ReservationTime) Then
                slstSlots(objReservation.ReservationTime) = New List(Of rmsDefinitions.Reservations)
            End If
            slstSlots(objReservation.ReservationTime).Add(objReservation)
        Next

        For Each kvSlot As KeyValuePair(Of Integer, List(Of rmsDefinitions.Reservations)) In slstSlots
            Dim strTime As String = CommonUtils.FormatReservationTime(kvSlot.Key)
            If optSummary.Checked Then
                intCount = 0
                intCovers = 0
                For Each objReservation As rmsDefinitions.Reservations In kvSlot.Value
                    ' Only bookings with an active status are counted. Active parties of 2 and 4
                    ' give "2 reservations, 6 people", and a slot with none leaves the text blank.
                    If ReservationsInterface.IsActiveStatus(objReservation.Status) Then
                        intCount += 1
                        intCovers += objReservation.GroupSize
                    End If
                Next
                strText = ""
                If intCount > 0 Then strText = intCount & If(intCount = 1, " reservation, ", " reservations, ") & intCovers & " people"
                ' Summary and empty-slot rows carry id 0 and status 0, which SetupButtons treats
                ' as a row with no reservation.
                lstRows.Add(New Object() {strTime, kvSlot.Key, 0, 0, strText, strText, "", ""})
            ElseIf kvSlot.Value.Count = 0 Then
                lstRows.Add(New Object() {strTime, kvSlot.Key, 0, 0, "", "", "", ""})
            Else
                For Each objReservation As rmsDefinitions.Reservations In kvSlot.Value
                    ' Builds text such as "LastName, FirstName (walk-in) - 4 people - notes". A
                    ' blank first name drops the comma, and blank notes drop the last part.
                    strText = Trim(objReservation.LastName & If(objReservation.FirstName.Trim = "", "", ", " & objReservation.FirstName))
                    If objReservation.Walkin Then strText = Trim(strText & " (walk-in)")
                    strText &= " - " & objReservation.GroupSize & " people"
                    If objReservation.Notes.Trim <> "" Then strText &= " - " & objReservation.Notes.Trim
                    ' The display text fills both the static and details columns. The status
                    ' column holds the raw status code, and the display status column holds the
                    ' text looked up for that code.
                    lstRows.Add(New Object() {strTime, kvSlot.Key, objReservation.ReservationId, objReservation.Status, strText, strText, _
                        staticInfo.GetText("RESERVATIONSTATUS", objReservation.Status), _
                        TableReservationInterface.GetTableIdentifiers(objReservation.ReservationId)})
                Next
            End If
        Next

        ' Rows are sized once and then filled by position, so columns 0 to 7 must line up with the
        ' eight fields of each row array.
        flxReservations.Rows.Count = lstRows.Count
        For intRow As Integer = 0 To lstRows.Count - 1
            For intCol As Integer = 0 To 7
                flxReservations.Item(intRow, intCol) = lstRows(intRow)(intCol)
            Next
        Next
        ' Button state is refreshed from the new rows; callers that need the selection back follow
        ' this with SetGridRow.
        SetupButtons()
    End Sub

    ''' <summary>True when the reservation's time has passed: it is then corrected through PastReservations.</summary>
    Private Function IsReservationInPast(ByVal intReservationId As Integer) As Boolean
        Dim objReservation As rmsDefinitions.Reservations = ReservationsInterface.GetReservation(intReservationId)
        ' A reservation that cannot be found counts as not in the past.
        If objReservation Is Nothing Then Return False
        Return ReservationsInterface.TimeOfReservation(objReservation) < Now
    End Function

End Class
