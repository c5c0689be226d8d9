' Drives the main reservation screen. On load it checks the program's activation state, then
' builds the grid's context menu, fills the reservation grid and sets up the caller-ID phone line,
' and on close it saves the window bounds and the detail/summary choice. The status option buttons
' write a new status into the selected grid row and pass it to UpdateReservationStatus. They share
' mblnIgnoreEvents so that putting the old button back after a refused change does not run the
' update again. The counter mintLoading is raised around grid reloads so handlers can tell a
' reload from a user action, and it must be lowered again after each reload.
Imports rmsDefinitions
Imports rmsDataAccess
Imports rmsInterface
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports rmsInterface.CommonUtils
Imports rmsControls

Partial Public Class Main
    Inherits baseForm

#Region "  Class Level Variables   "

#End Region

#Region "  Public Properties       "
    ''' <summary>
    ''' Wraps mintPriviledgeLevel with no checks on the value.
    ''' </summary>
    Public Property PriviledgeLevel() As Integer
        Get
            Return mintPriviledgeLevel
        End Get
        Set(ByVal Value As Integer)
            mintPriviledgeLevel = Value
        End Set
    End Property
    ''' <summary>
    ''' Wraps mblnLogout. LoadItAll resets it to False each time the form loads.
    ''' </summary>
    Public Property Logout() As Boolean
        Get
            Return mblnLogout
        End Get
        Set(ByVal Value As Boolean)
            mblnLogout = Value
        End Set
    End Property

#End Region

#Region "  Private Routines        "
#Region "Event Handlers"
    ''' <summary>
    ''' The order of steps matters. If activation fails, the form closes before any data is read.
    ''' The backup schedule goes into mobjScheduleBackup before IsScheduleMissed runs. The popup
    ''' menu is defined before LoadItAll fills the grid it is attached to.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Dim blnStartLoading As Boolean
        Dim strValue As String

        blnStartLoading = Me.IsOkToRun
        If Not blnStartLoading Then
            Me.Close()
            Exit Sub
        End If
        ' The schedule is kept in a form-level field, so it outlives this handler.
        mobjScheduleBackup = BackupsInterface.GetBackupSchedule
        Me.IsScheduleMissed()
        Me.DefinePopupMenu()
        Me.LoadItAll()
        Me.SetupCallDisplay()

        FormUtils.GetPosition(Me)
        ' Any stored value other than "0", including one that was never saved, selects Summary.
        ' Checking a button here raises its CheckedChanged handler, which reloads the grid and
        ' shows or hides the detail columns.
        strValue = FormUtils.GetOption("MainDetSum")
        If strValue = "0" Then
            Me.optDetail.Checked = True
        Else
            Me.optSummary.Checked = True
        End If
    End Sub
    Private Sub Main_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Saves the window state, position and size under the form's name, and the detail/summary mode
    ''' under "MainDetSum", so that Main_Load can restore them next time.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim lCurrentSizeLocation As New ScreenLocationSize

        ' The enum is stored as an integer so the ScreenLocationSize record can hold it.
        lCurrentSizeLocation.WindowState = CInt(Me.WindowState)
        lCurrentSizeLocation.X = Me.Location.X
        lCurrentSizeLocation.Y = Me.Location.Y
        lCurrentSizeLocation.Width = Me.Size.Width
        lCurrentSizeLocation.Height = Me.Size.Height
        FormUtils.SetPosition(Me.Name, lCurrentSizeLocation)
        ' Remember Detail vs. Summary mode
        If Me.optDetail.Checked Then
            FormUtils.SetOption("MainDetSum", "0")
        Else
            FormUtils.SetOption("MainDetSum", "1")
        End If
    End Sub
    ''' <summary>
    ''' Marks the event as handled, so the help request does not travel on to parent controls after
    ''' FormUtils.ShowHelp has run.
    ''' </summary>
    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        FormUtils.ShowHelp(Me)
        hlpevent.Handled = True

    End Sub
    ''' <summary>
    ''' Only a caller-ID event with error 0 opens the CallLogger dialog. It gets the caller's number
    ''' and name and shows modally, so the main form waits until it closes.
    ''' </summary>
    Private Sub AxKDPhone1_OnCallerID(ByVal sender As Object, ByVal e As AxKDTele.IKDPhoneEvents_OnCallerIDEvent) Handles AxKDPhone1.OnCallerID
        If e.error = 0 Then
            Dim frmCaller As New CallLogger
            FormUtils.SetDialogFormProperties(frmCaller)
            ' Overrides the start position that SetDialogFormProperties may have set, so the call
            ' dialog appears where Windows places new windows.
            frmCaller.StartPosition = FormStartPosition.WindowsDefaultLocation
            frmCaller.ShowDialog(e.number.ToString, e.name)
        End If
    End Sub
    Private Sub AxKDPhone1_OnHookState(ByVal sender As Object, ByVal e As AxKDTele.IKDPhoneEvents_OnHookStateEvent) Handles AxKDPhone1.OnHookState
        'NOTE: if onhook set to false then the phone has just been taken off hook so take it off-hook!
        If e.onHook = False Then

        End If
    End Sub

#End Region

#Region "Setup Processes"
    Private Sub SetupCallDisplay()
        Dim strLine As String
        Dim intError As Integer
        Dim lobjCallOptions As CallOptions
        ' Seven slots, indexes 0 to 6, hold the pieces of the error message, which are joined in
        ' order when shown.
        Dim strText(6) As String

        lobjCallOptions = CallOptionsInterface.GetOptions

        If lobjCallOptions.UseCallDisplay Then
            ' A return of 0 means success. Any other value is an error code that is passed to
            ' GetErrorMsg for the message text.
            intError = AxKDPhone1.LineActive(0, True)
            If intError = 0 Then
                mblnPhoneLineInitialized = True
            Else
                ' The line name is read into strLine so the message can name the line that failed.
                AxKDPhone1.GetLineName(0, strLine)
                strText(0) = Messages.GetString(930) & vbCrLf & vbCrLf & Messages.GetString(926)
                strText(1) = vbCrLf & vbCrLf
                strText(2) = Messages.GetString(927)
                strText(3) = strLine
                strText(4) = vbCrLf
                strText(5) = Messages.GetString(928)
                strText(6) = AxKDPhone1.GetErrorMsg(intError)
                MessageBox.Show(strText(0) + strText(1) + strText(2) + strText(3) + strText(4) + strText(5) + strText(6) & vbCrLf + vbCrLf + Messages.GetString(929))

                mblnPhoneLineInitialized = False
                ' Saving the option as off keeps the stored settings in step with the line that
                ' could not be opened.
                lobjCallOptions.UseCallDisplay = False
                CallOptionsInterface.Update(lobjCallOptions)
            End If
        Else
            intError = AxKDPhone1.LineActive(0, False)
            If intError = 0 Then
                mblnPhoneLineInitialized = False
            Else
                AxKDPhone1.GetLineName(0, strLine)
                strText(0) = Messages.GetString(926)
                strText(1) = vbCrLf & vbCrLf
                strText(2) = Messages.GetString(927)
                strText(3) = strLine
                strText(4) = vbCrLf
                strText(5) = Messages.GetString(928)
                strText(6) = AxKDPhone1.GetErrorMsg(intError)
                MessageBox.Show(strText(0) + strText(1) + strText(2) + strText(3) + strText(4) + strText(5) + strText(6) & vbCrLf + vbCrLf + Messages.GetString(929))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs the first full load of the form. mintLoading is set to 0 and then raised to 1, so
    ''' handlers fired during setup see a load in progress. It is lowered before the selected time
    ''' and grid row are set. The new-day timer is enabled only after everything else is ready.
    ''' </summary>
    Private Sub LoadItAll()
        mintLoading = 0
        mintLoading += 1
        setupForm()
        loadReservations()
        SetupButtons()
        SetupWalkinButton()
        SetupMenu()
        mintLoading -= 1
        SetSelectedTime()
        SetGridRow()
        mblnLogout = False
        tmrNewDay.Enabled = True
    End Sub
#End Region

#Region "Header Event Processes"
    ''' <summary>
    ''' Reloads the grid when Summary becomes selected and hides the detail status and table
    ''' columns. The matching uncheck of optDetail is ignored because its handler only acts on
    ''' Checked = True.
    ''' </summary>
    Private Sub optSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSummary.CheckedChanged
        If optSummary.Checked Then
            mintLoading += 1
            loadReservations()
            Me.SetGridRow()
            flxReservations.Cols(mintGridDetailsStatusCol).Visible = False
            flxReservations.Cols(mintGridTableCol).Visible = False
            mintLoading -= 1
        End If
    End Sub

    ''' <summary>
    ''' Mirror of optSummary_CheckedChanged. It reloads the grid and shows the detail status and
    ''' table columns again.
    ''' </summary>
    Private Sub optDetail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDetail.CheckedChanged
        If optDetail.Checked Then
            mintLoading += 1
            loadReservations()
            Me.SetGridRow()
            flxReservations.Cols(mintGridDetailsStatusCol).Visible = True
            flxReservations.Cols(mintGridTableCol).Visible = True
            mintLoading -= 1
        End If
    End Sub

#Region " Status Change Processes "
    ''' <summary>
    ''' Setting Pending asks for confirmation first if the row is currently Arrived, Seated,
    ''' Completed or Cancelled, which is every other status. If the user agrees, or no prompt is
    ''' needed, the details cell is refilled from the static-data cell, the status and its text are
    ''' written to the row, and UpdateReservationStatus is called with the row's reservation id.
    ''' </summary>
    Private Sub optPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPending.CheckedChanged
        Dim intReservationNumber As Integer
        Dim strNewText, strOldText As String
        Dim blnShowPrompt As Boolean
        Dim vStatus As Object

        If optPending.Checked Then
            ' Skips the handler while another handler is putting a button back, so that restoring
            ' the old status does not save a change.
            If mblnIgnoreEvents Then
                Exit Sub
            End If
            ' The status cell still holds the value from before the click, because the row is only
            ' written further down.
            vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
            If vStatus = constants.eReservationStatus.Arrived Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Seated Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Completed Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                blnShowPrompt = True
            End If
            If blnShowPrompt Then
                strNewText = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Pending)
                ' On No the row is untouched, so column 3 still holds the old status, and its
                ' button is checked again under the ignore flag.
                If Messages.ShowQuestion(795, strNewText) = MsgBoxResult.No Then
                    mblnIgnoreEvents = True
                    vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
                    If vStatus = constants.eReservationStatus.Pending Then
                        optPending.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Arrived Then
                        optArrived.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Seated Then
                        optSeated.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Completed Then
                        optCompleted.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                        optCancelled.Checked = True
                    End If
                    mblnIgnoreEvents = False
                    Exit Sub
                End If
            End If
            strOldText = flxReservations(flxReservations.Row, mintGridStaticDataCol).ToString
            flxReservations(flxReservations.Row, mintGridDetailsCol) = strOldText
            flxReservations(flxReservations.Row, mintGridStatusCol) = constants.eReservationStatus.Pending
            flxReservations(flxReservations.Row, mintGridDetailsStatusCol) = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Pending)
            intReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
            UpdateReservationStatus(intReservationNumber, constants.eReservationStatus.Pending)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as optPending_CheckedChanged, with statuses in the order Pending, Arrived,
    ''' Seated, Completed, Cancelled. A prompt is shown only when the row's current status comes
    ''' after Arrived. For example, a Seated row asks before becoming Arrived, but a Pending row
    ''' changes at once.
    ''' </summary>
    Private Sub optArrived_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrived.CheckedChanged
        Dim intReservationNumber As Integer
        Dim strNewText, strOldText As String
        Dim blnShowPrompt As Boolean
        Dim vStatus As Object

        If optArrived.Checked Then
            If mblnIgnoreEvents Then
                Exit Sub
            End If
            vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
            If vStatus = constants.eReservationStatus.Seated Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Completed Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                blnShowPrompt = True
            End If
            If blnShowPrompt Then
                strNewText = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Arrived)
                If Messages.ShowQuestion(795, strNewText) = MsgBoxResult.No Then
                    ' The buttons put back here are exactly the statuses that can trigger the
                    ' prompt above, so one of them always matches when No is chosen.
                    mblnIgnoreEvents = True
                    vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
                    If vStatus = constants.eReservationStatus.Seated Then
                        optSeated.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Completed Then
                        optCompleted.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                        optCancelled.Checked = True
                    End If
                    mblnIgnoreEvents = False
                    Exit Sub
                End If
            End If
            strOldText = flxReservations(flxReservations.Row, mintGridStaticDataCol).ToString
            flxReservations(flxReservations.Row, mintGridDetailsCol) = strOldText
            flxReservations(flxReservations.Row, mintGridStatusCol) = constants.eReservationStatus.Arrived
            flxReservations(flxReservations.Row, mintGridDetailsStatusCol) = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Arrived)
            intReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
            UpdateReservationStatus(intReservationNumber, constants.eReservationStatus.Arrived)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other status handlers. Only a row that is Completed or Cancelled asks
    ''' before it becomes Seated, and choosing No puts the matching button back.
    ''' </summary>
    Private Sub optSeated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSeated.CheckedChanged
        Dim intReservationNumber As Integer
        Dim strNewText, strOldText As String
        Dim blnShowPrompt As Boolean
        Dim vStatus As Object

        If optSeated.Checked Then
            If mblnIgnoreEvents Then
                Exit Sub
            End If
            vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
            If vStatus = constants.eReservationStatus.Completed Then
                blnShowPrompt = True
            ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                blnShowPrompt = True
            End If
            If blnShowPrompt Then
                strNewText = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Seated)
                If Messages.ShowQuestion(795, strNewText) = MsgBoxResult.No Then
                    mblnIgnoreEvents = True
                    vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
                    If vStatus = constants.eReservationStatus.Completed Then
                        optCompleted.Checked = True
                    ElseIf vStatus = constants.eReservationStatus.Cancelled Then
                        optCancelled.Checked = True
                    End If
                    mblnIgnoreEvents = False
                    Exit Sub
                End If
            End If
            strOldText = flxReservations(flxReservations.Row, mintGridStaticDataCol).ToString
            flxReservations(flxReservations.Row, mintGridDetailsCol) = strOldText
            flxReservations(flxReservations.Row, mintGridStatusCol) = constants.eReservationStatus.Seated
            flxReservations(flxReservations.Row, mintGridDetailsStatusCol) = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Seated)
            intReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
            UpdateReservationStatus(intReservationNumber, constants.eReservationStatus.Seated)
        End If
    End Sub

    ''' <summary>
    ''' Only a Cancelled row asks before it becomes Completed. Every other status is overwritten
    ''' without a prompt.
    ''' </summary>
    Private Sub optCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCompleted.CheckedChanged
        Dim intReservationNumber As Integer
        Dim strNewText, strOldText As String
        Dim blnShowPrompt As Boolean
        Dim vStatus As Object

        If optCompleted.Checked Then
            If mblnIgnoreEvents Then
                Exit Sub
            End If
            vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
            If vStatus = constants.eReservationStatus.Cancelled Then
                blnShowPrompt = True
            End If
            If blnShowPrompt Then
                strNewText = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Completed)
                If Messages.ShowQuestion(795, strNewText) = MsgBoxResult.No Then
                    mblnIgnoreEvents = True
                    vStatus = flxReservations(flxReservations.Row, mintGridStatusCol)
                    If vStatus = constants.eReservationStatus.Cancelled Then
                        optCancelled.Checked = True
                    End If
                    mblnIgnoreEvents = False
                    Exit Sub
                End If
            End If
            strOldText = flxReservations(flxReservations.Row, mintGridStaticDataCol).ToString
            flxReservations(flxReservations.Row, mintGridDetailsCol) = strOldText
            flxReservations(flxReservations.Row, mintGridStatusCol) = constants.eReservationStatus.Completed
            flxReservations(flxReservations.Row, mintGridDetailsStatusCol) = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Completed)

            intReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
            UpdateReservationStatus(intReservationNumber, constants.eReservationStatus.Completed)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling asks question 906 only when the row's table cell is not blank. If the user
    ''' answers No, the button for the row's current status is checked and focused again, and
    ''' nothing is saved. Otherwise the status is written and saved, the table held by the
    ''' reservation is released, and the grid is reloaded to show that.
    ''' </summary>
    Private Sub optCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCancelled.CheckedChanged
        Dim strOldText As String
        Dim blnUpdateReservation As Boolean
        Dim intReservationNumber, intResponse As Integer

        If optCancelled.Checked Then
            If mblnIgnoreEvents Then
                Exit Sub
            End If
            blnUpdateReservation = True
            ' A table cell holding only spaces counts as blank after Trim, so no question is
            ' asked.
            strOldText = flxReservations(flxReservations.Row, mintGridTableCol).ToString
            If strOldText.Trim.Length > 0 Then
                intResponse = Messages.ShowQuestion(906)
                If intResponse = MsgBoxResult.No Then
                    mblnIgnoreEvents = True
                    ' No Case exists for Cancelled, because this handler is only reached when the
                    ' row's status is not already Cancelled.
                    Select Case flxReservations(flxReservations.Row, mintGridStatusCol)
                        Case constants.eReservationStatus.Pending
                            optPending.Checked = True
                            optPending.Focus()
                        Case constants.eReservationStatus.Arrived
                            optArrived.Checked = True
                            optArrived.Focus()
                        Case constants.eReservationStatus.Seated
                            optSeated.Checked = True
                            optSeated.Focus()
                        Case constants.eReservationStatus.Completed
                            optCompleted.Checked = True
                            optCompleted.Focus()
                    End Select
                    mblnIgnoreEvents = False
                    blnUpdateReservation = False
                End If
            End If

            If blnUpdateReservation Then
                'save current status
                strOldText = flxReservations(flxReservations.Row, mintGridStaticDataCol).ToString
                flxReservations(flxReservations.Row, mintGridDetailsCol) = strOldText

                'update the current status
                flxReservations(flxReservations.Row, mintGridStatusCol) = constants.eReservationStatus.Cancelled
                flxReservations(flxReservations.Row, mintGridDetailsStatusCol) = staticInfo.GetText("RESERVATIONSTATUS", constants.eReservationStatus.Cancelled)
                intReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
                UpdateReservationStatus(intReservationNumber, constants.eReservationStatus.Cancelled)
                'release the table that was reserved
                TableReservationInterface.ReleaseTableByReservation(intReservationNumber)

                'does not matter is release but need to update display
                loadReservations()
            End If
        End If
    End Sub
#End Region

#End Region

#Region "Toolbar Event Processes"
    ''' <summary>
    ''' Loads the chosen date into the grid and then syncs the quick-date buttons. Redraw is off
    ''' while the grid reloads so it is not repainted row by row, and it is turned back on at the
    ''' end. The buttons are only changed when mintLoading is back to 0, meaning no outer reload is
    ''' in progress.
    ''' </summary>
    Private Sub cdteReservation_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdteReservation.ValueChanged
        Dim lintDayDifference As Integer

        ' mdatCurrentReservationDate is the date that EditReservation compares against when
        ' deciding whether to reload.
        mdatCurrentReservationDate = CType(cdteReservation.Value, Date)

        mintLoading += 1
        flxReservations.Redraw = False
        setupDisplayDates()
        loadReservations()
        mintLoading -= 1
        SetGridRow()

        ' All eleven buttons are cleared first, so at most one is checked afterwards.
        If mintLoading = 0 Then
            optToday.Checked = False
            optTodayPlus1.Checked = False
            optTodayPlus2.Checked = False
            optTodayPlus3.Checked = False
            optTodayPlus4.Checked = False
            optTodayPlus5.Checked = False
            optTodayPlus6.Checked = False
            optTodayPlus7.Checked = False
            optTodayPlus8.Checked = False
            optTodayPlus9.Checked = False
            optTodayPlus10.Checked = False

            If CType(cdteReservation.Value, Date).Date = Now.Date Then
                optToday.Checked = True
            Else
                ' DateDiff by day counts calendar-day boundaries, so the time part of the picked
                ' value does not matter. For example, a date three days after today gives 3 and
                ' checks optTodayPlus3.
                lintDayDifference = CInt(DateDiff(DateInterval.Day, Now.Date, CType(cdteReservation.Value, Date)))
                ' Past dates give a negative difference and pass this test, but no Case matches
                ' them, so no button is checked. Dates more than ten days ahead also leave all
                ' buttons clear.
                If lintDayDifference <= 10 Then
                    Select Case lintDayDifference
                        Case 1
                            optTodayPlus1.Checked = True
                        Case 2
                            optTodayPlus2.Checked = True
                        Case 3
                            optTodayPlus3.Checked = True
                        Case 4
                            optTodayPlus4.Checked = True
                        Case 5
                            optTodayPlus5.Checked = True
                        Case 6
                            optTodayPlus6.Checked = True
                        Case 7
                            optTodayPlus7.Checked = True
                        Case 8
                            optTodayPlus8.Checked = True
                        Case 9
                            optTodayPlus9.Checked = True
                        Case 10
                            optTodayPlus10.Checked = True
                    End Select
                End If
            End If
        End If
        flxReservations.Redraw = True
        SetupWalkinButton()

    End Sub
#End Region

#Region "Grid Events"
    ''' <summary>
    ''' Each move to a new cell refreshes the buttons and the selected time for the new row.
    ''' </summary>
    Private Sub flxReservations_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxReservations.RowColChange
        SetupButtons()
        SetSelectedTime()
    End Sub
#End Region

#Region "Do Processes"
    ''' <summary>
    ''' Maps the activation check result to whether the form may open. Code 2 opens at once. Codes 3
    ''' and 5 show an error and refuse. Codes 1, 4 and 6 show the reminder dialog first. Code 6
    ''' passes the expired flag and code 1 passes the timed-trial flag. Any code not listed leaves
    ''' the function at its default of False.
    ''' </summary>
    Private Function IsOkToRun() As Boolean
        Dim lobjActivation As New rmsInterface.Activation(True)
        Dim lintOk As Integer
        Dim lfrmRemind As Remind
        Dim lfrmRegister As Register
        Dim lblnHasExpired, lblnIsTimedTrial As Boolean

        lintOk = lobjActivation.IsProgramActive(rmsDefinitions.Activation.ProgramType.ReservationManagementSystem)

        Select Case lintOk
            Case 2 'OK
                IsOkToRun = True

            Case 4, 6, 1 'EXPIRED, EXPIRED, WILL EXPIRE
                'OK to run program but must remind
                lblnHasExpired = False
                lblnIsTimedTrial = False
                If lintOk = 6 Then
                    lblnHasExpired = True
                End If

                lfrmRemind = New Remind
                If lintOk = 1 Then
                    lblnIsTimedTrial = True
                End If

                FormUtils.SetDialogFormProperties(CType(lfrmRemind, Form))
                lfrmRemind.ShowDialog(lblnHasExpired, lblnIsTimedTrial)
                ' Yes opens the registration dialog. If registration succeeds, the program runs.
                ' If the user backs out, only a timed trial (code 1) is refused.
                Select Case lfrmRemind.DialogResult
                    Case System.Windows.Forms.DialogResult.Yes
                        lfrmRegister = New Register
                        FormUtils.SetDialogFormProperties(CType(lfrmRegister, Form))
                        lfrmRegister.ShowDialog()
                        If lfrmRegister.DialogResult = System.Windows.Forms.DialogResult.OK Then
                            IsOkToRun = True
                        Else
                            If lintOk = 1 Then
                                IsOkToRun = False
                            Else
                                IsOkToRun = True
                            End If
                        End If
                    Case System.Windows.Forms.DialogResult.Cancel
                        If lintOk = 1 Then
                            IsOkToRun = False
                        End If
                    Case System.Windows.Forms.DialogResult.OK
                        IsOkToRun = True
                End Select
            Case 3 'NOT LICENSED FOR THIS PROGRAM
                Messages.ShowErrorMessage(798)
                IsOkToRun = False
            Case 5 'NOT LICENSED TO RUN
                Messages.ShowErrorMessage(797)
                IsOkToRun = False
        End Select
        lobjActivation = Nothing

    End Function
    ''' <summary>
    ''' Builds the grid's right-click menu. In the toolbars manager, each tool must first be added
    ''' to the manager's own Tools collection, and only then can it be placed in the popup menu's
    ''' Tools. The menu is bound to the grid by its key "mnuPopGrid", so the key strings here must
    ''' match the ones used when menu clicks are handled.
    ''' </summary>
    Private Sub DefinePopupMenu()
        Dim lobjToolCollection As ToolsCollectionBase
        Dim lobjPopupMenu As PopupMenuTool
        Dim lobjViewReservation As ButtonTool
        Dim lobjViewCustomer As ButtonTool
        Dim lobjAddReservation As ButtonTool

        lobjPopupMenu = New PopupMenuTool("mnuPopGrid")
        lobjViewReservation = New ButtonTool("mnuPopViewReservation")
        lobjViewCustomer = New ButtonTool("mnuPopViewCustomer")
        lobjAddReservation = New ButtonTool("mnuPopAddReservation")

        UltraToolbarsManager1.Tools.Add(lobjPopupMenu)
        UltraToolbarsManager1.Tools.Add(lobjViewReservation)
        UltraToolbarsManager1.Tools.Add(lobjViewCustomer)
        UltraToolbarsManager1.Tools.Add(lobjAddReservation)

        lobjToolCollection = lobjPopupMenu.Tools
        lobjToolCollection.Add(lobjViewReservation)
        lobjToolCollection.Add(lobjViewCustomer)
        lobjToolCollection.Add(lobjAddReservation)

        ' Captions are set through SharedProps so that every instance of each tool shows the same
        ' text.
        lobjAddReservation.SharedProps.Caption = "Add New Reservation"
        lobjViewReservation.SharedProps.Caption = "View Reservation"
        lobjViewCustomer.SharedProps.Caption = "View Customer"
        UltraToolbarsManager1.SetContextMenuUltra(flxReservations, "mnuPopGrid")
    End Sub
    ''' <summary>
    ''' Opens the selected reservation in one of two dialogs. Past reservations use the
    ''' PastReservations dialog and all others use the reservation dialog. Both show modally.
    ''' Afterwards the grid is reloaded only if the dialog's ReservationDate matches the date being
    ''' shown.
    ''' </summary>
    Private Sub EditReservation()
        Dim lintReservationNumber As Integer
        Dim lfrmReservation As reservation
        Dim lfrmPastReservation As PastReservations
        Dim lblnInPast As Boolean

        ' A row below 0 means no row is selected, so there is no reservation id to read.
        If flxReservations.Row < 0 Then Exit Sub
        lintReservationNumber = CType(flxReservations(flxReservations.Row, mintGridReservationIdCol), Integer)
        lblnInPast = IsReservationInPast(lintReservationNumber)
        If lblnInPast Then
            lfrmPastReservation = New PastReservations
            FormUtils.SetDialogFormProperties(lfrmPastReservation)
            lfrmPastReservation.ShowDialog(lintReservationNumber)
            ' For example, a reservation saved for a day other than mdatCurrentReservationDate
            ' does not trigger a reload of the current day's grid.
            If lfrmPastReservation.ReservationDate.Date = mdatCurrentReservationDate.Date Then
                loadReservations()
            End If
        Else
            lfrmReservation = New reservation
            FormUtils.SetDialogFormProperties(lfrmReservation)
            lfrmReservation.ShowDialog(lintReservationNumber)
            If lfrmReservation.ReservationDate.Date = mdatCurrentReservationDate.Date Then
                loadReservations()
            End If
        End If

    End Sub


#End Region
#End Region
End Class
