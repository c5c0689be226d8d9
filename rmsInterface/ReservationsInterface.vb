Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The reservation book: reading, saving and validating reservations. Times of day are hhmm
''' integers; ReservationDate holds the day only.
''' </summary>
Public Class ReservationsInterface

    ''' <summary>
    ''' Hours past the reservation moment after which a Pending reservation is marked NoShow by
    ''' UpdateToNoShowStatus.
    ''' </summary>
    Private Const NoShowHours As Integer = 4

    Public Shared Function GetReservation(ByVal vintReservationId As Integer) As Reservations
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM Reservations WHERE ReservationId = @p0", vintReservationId)
        ' An unknown id and a failed read both give Nothing.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return ToObject(Of Reservations)(dt.Rows(0))
    End Function

    Public Shared Function GetAllReservationsByDay(ByVal vdatDate As Date) As ArrayList
        ' The day is bounded half-open, from its midnight up to the next midnight.
        Return ToList(Of Reservations)(dbSQLBase.GetDataTable( _
            "SELECT * FROM Reservations WHERE ReservationDate >= @p0 AND ReservationDate < @p1 ORDER BY ReservationTime, ReservationId", _
            DbDate(vdatDate.Date), DbDate(vdatDate.Date.AddDays(1))))
    End Function

    Public Shared Function GetAllReservationsByCustomer(ByVal vintCustomerId As Integer) As ArrayList
        Return ToList(Of Reservations)(dbSQLBase.GetDataTable( _
            "SELECT * FROM Reservations WHERE CustomerId = @p0 ORDER BY ReservationDate DESC, ReservationTime DESC", vintCustomerId))
    End Function

    ''' <summary>
    ''' Results are concatenated in the input order, and each customer's block stays newest first.
    ''' Nothing or an empty list gives an empty list. Each element must be a Customers, or the For
    ''' Each cast throws.
    ''' </summary>
    Public Shared Function GetAllReservationsByCustomer(ByVal valstCustomers As ArrayList) As ArrayList
        Dim list As New ArrayList
        If valstCustomers Is Nothing Then Return list
        For Each objCustomer As Customers In valstCustomers
            list.AddRange(GetAllReservationsByCustomer(objCustomer.CustomerId))
        Next
        Return list
    End Function

    ''' <summary>Returns the new ReservationId, or -1.</summary>
    Public Shared Function Add(ByVal objReservation As Reservations) As Integer
        ' Add and Update truncate the date so that it matches the day-range queries, and so that
        ' TimeOfReservation can add the separate hhmm time to a clean midnight.
        objReservation.ReservationDate = objReservation.ReservationDate.Date
        Return InsertRecord("Reservations", "ReservationId", objReservation)
    End Function

    Public Shared Function Update(ByVal objReservation As Reservations) As Boolean
        objReservation.ReservationDate = objReservation.ReservationDate.Date
        Return UpdateRecord("Reservations", "ReservationId", objReservation)
    End Function

    ''' <summary>
    ''' Only Arrived, Seated, Completed and Cancelled get a date and time stamp. Any other status
    ''' only changes Status. An unknown id returns False before anything is written.
    ''' </summary>
    Public Shared Function UpdateReservationStatus(ByVal vintReservationId As Integer, ByVal vintNewStatus As Integer) As Boolean
        Dim objReservation As Reservations = GetReservation(vintReservationId)
        ' The time is stored as hhmm: 14:05 becomes 1405.
        Dim intNow As Integer = Now.Hour * 100 + Now.Minute
        If objReservation Is Nothing Then Return False
        objReservation.Status = vintNewStatus
        Select Case vintNewStatus
            Case constants.eReservationStatus.Arrived
                objReservation.ArrivalDate = Now.Date
                objReservation.ArrivalTime = intNow
            Case constants.eReservationStatus.Seated
                objReservation.SeatingDate = Now.Date
                objReservation.SeatingTime = intNow
            Case constants.eReservationStatus.Completed
                objReservation.DepartureDate = Now.Date
                objReservation.DepartureTime = intNow
            Case constants.eReservationStatus.Cancelled
                objReservation.CancelledDate = Now.Date
                objReservation.CancelledTime = intNow
        End Select
        Return Update(objReservation)
    End Function

    Public Shared Function UpdateToNoShowStatus() As Boolean
        ' Example: at 10:00 the limit is 06:00, so a Pending reservation today at 0545 is marked,
        ' one at 0630 is not, and one yesterday at 2300 is marked.
        Dim datLimit As Date = Now.AddHours(-NoShowHours)
        Try
            ' The SQL filters on the day only. The exact cutoff is the check inside the loop,
            ' because the time of day lives in the separate hhmm column.
            For Each objReservation As Reservations In ToList(Of Reservations)(dbSQLBase.GetDataTable( _
                    "SELECT * FROM Reservations WHERE Status = @p0 AND ReservationDate <= @p1", _
                    CInt(constants.eReservationStatus.Pending), DbDate(datLimit.Date)))
                If TimeOfReservation(objReservation) <= datLimit Then
                    dbSQLBase.ExecuteNonQuery("UPDATE Reservations SET Status = @p0 WHERE ReservationId = @p1", _
                        CInt(constants.eReservationStatus.NoShow), objReservation.ReservationId)
                End If
            Next
            ' The updates are not in a transaction, so an exception part way leaves the rows
            ' already marked as NoShow and returns False.
            Return True
        Catch ex As Exception
            Log.LogWrite("UpdateToNoShowStatus: " & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function TimeOfReservation(ByVal objReservation As Reservations) As Date
        ' The hhmm value is split into hours and minutes, so 1945 adds 19 hours and 45 minutes.
        Return objReservation.ReservationDate.Date.AddHours(objReservation.ReservationTime \ 100).AddMinutes(objReservation.ReservationTime Mod 100)
    End Function

    ''' <summary>Start and end (hhmm) of the opening hours on the weekday of a date; Start -1 = closed.</summary>
    Public Shared Sub GetOpeningHours(ByVal vdatDate As Date, ByRef rintStart As Integer, ByRef rintEnd As Integer)
        Dim objOptions As Options = optionsInterface.GetOptions()
        ' Saturday is reached through Case Else.
        Select Case vdatDate.DayOfWeek
            Case DayOfWeek.Sunday : rintStart = objOptions.StartSunday : rintEnd = objOptions.EndSunday
            Case DayOfWeek.Monday : rintStart = objOptions.StartMonday : rintEnd = objOptions.EndMonday
            Case DayOfWeek.Tuesday : rintStart = objOptions.StartTuesday : rintEnd = objOptions.EndTuesday
            Case DayOfWeek.Wednesday : rintStart = objOptions.StartWednesday : rintEnd = objOptions.EndWednesday
            Case DayOfWeek.Thursday : rintStart = objOptions.StartThursday : rintEnd = objOptions.EndThursday
            Case DayOfWeek.Friday : rintStart = objOptions.StartFriday : rintEnd = objOptions.EndFriday
            Case Else : rintStart = objOptions.StartSaturday : rintEnd = objOptions.EndSaturday
        End Select
        ' An end at or before the start means the day runs to midnight.
        If rintStart >= 0 AndAlso rintEnd <= rintStart Then rintEnd = 2400
    End Sub

    ''' <summary>
    ''' vblnPastReservation is True for a reservation that has already happened. Returns False with
    ''' the message id of the first error in rintError; warnings are added to ralstWarnings.
    ''' </summary>
    Public Shared Function Validate(ByVal objReservation As Reservations, ByVal vblnPastReservation As Boolean, _
                             ByRef rintError As Integer, ByVal ralstWarnings As ArrayList) As Boolean
        Dim intStart, intEnd As Integer
        Dim objOptions As Options = optionsInterface.GetOptions()
        Dim datWhen As Date

        rintError = 0
        ' Required fields: no date gives 776, a group size of 0 or less gives 780, and both names
        ' blank gives 783. A future, non-walk-in reservation with neither a customer id nor a
        ' phone gives 784. The & "" turns Nothing into "" before Trim.
        If objReservation.ReservationDate = Date.MinValue Then
            rintError = 776
        ElseIf objReservation.GroupSize <= 0 Then
            rintError = 780
        ElseIf Trim(objReservation.LastName & "") = "" AndAlso Trim(objReservation.FirstName & "") = "" Then
            rintError = 783
        ElseIf Not vblnPastReservation AndAlso Not objReservation.Walkin AndAlso objReservation.CustomerId <= 0 AndAlso _
                Trim(objReservation.PhoneNumber & "") = "" Then
            rintError = 784
        End If
        If rintError <> 0 Then Return False

        datWhen = TimeOfReservation(objReservation)
        ' A past reservation dated after today gives 775. Otherwise, a day before today, or a
        ' non-walk-in time more than 30 minutes ago, gives 773. At 12:00, 1129 today is rejected
        ' and 1130 is accepted.
        If vblnPastReservation Then
            If objReservation.ReservationDate.Date > Now.Date Then rintError = 775
        ElseIf objReservation.ReservationDate.Date < Now.Date OrElse (datWhen < Now.AddMinutes(-30) AndAlso Not objReservation.Walkin) Then
            rintError = 773
        End If
        If rintError <> 0 Then Return False

        ' A closed day gives 770 even for past reservations and walk-ins. The hours window Start
        ' <= time < End is checked only for future non-walk-ins, with End already raised to 2400
        ' for days that run to midnight.
        GetOpeningHours(objReservation.ReservationDate, intStart, intEnd)
        If intStart < 0 Then
            rintError = 770
        ElseIf Not vblnPastReservation AndAlso Not objReservation.Walkin AndAlso _
                (objReservation.ReservationTime < intStart OrElse objReservation.ReservationTime >= intEnd) Then
            rintError = 772
        End If
        If rintError <> 0 Then Return False

        ' Warnings never make the result False, and they are skipped entirely when no list is
        ' given.
        If Not ralstWarnings Is Nothing Then
            ' Example: with a maximum of 60, 50 nearby covers and a group of 12, the total of 62
            ' is over 60 and adds the warning. A maximum of 0 turns the check off.
            If Not vblnPastReservation AndAlso objOptions.MaximumOccupancy > 0 AndAlso _
                    GetOccupancy(objReservation) + objReservation.GroupSize > objOptions.MaximumOccupancy Then
                ralstWarnings.Add(MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY)
            End If
            If vblnPastReservation AndAlso objReservation.Status = constants.eReservationStatus.Pending Then
                ralstWarnings.Add(MessagesBase.Reservation.PAST_RESERVATION_STATE_ARRIVAL)
            End If
            ' Length checks skip blank values and options set to 0.
            If Trim(objReservation.AreaCode & "") <> "" AndAlso objOptions.DefaultAreaCodeLength > 0 AndAlso _
                    Trim(objReservation.AreaCode).Length <> objOptions.DefaultAreaCodeLength Then
                ralstWarnings.Add(MessagesBase.Reservation.INVALID_AREA_CODE_LENGTH)
            End If
            If Trim(objReservation.PhoneNumber & "") <> "" AndAlso objOptions.DefaultTelephoneLength > 0 AndAlso _
                    Trim(objReservation.PhoneNumber).Length <> objOptions.DefaultTelephoneLength Then
                ralstWarnings.Add(MessagesBase.Reservation.INVALID_PHONE_NUMBER_LENGTH)
            End If
        End If
        Return True
    End Function

    ''' <summary>Covers of the other active reservations within one reservation length of its time.</summary>
    Public Shared Function GetOccupancy(ByVal objReservation As Reservations) As Integer
        ' Only the same day is scanned, so overlaps across midnight are not counted. The window is
        ' strict: with a length of 90, a reservation at 1900 and another at 2030 are 90 minutes
        ' apart and are excluded, while one at 2029 is counted.
        Dim intLength As Integer = optionsInterface.GetOptions().ReservationLength
        Dim datWhen As Date = TimeOfReservation(objReservation)
        Dim intTotal As Integer
        Dim datOther As Date
        For Each objOther As Reservations In GetAllReservationsByDay(objReservation.ReservationDate)
            ' Skipping its own id keeps an edited reservation from counting its own covers.
            If objOther.ReservationId = objReservation.ReservationId Then Continue For
            If Not IsActiveStatus(objOther.Status) Then Continue For
            datOther = TimeOfReservation(objOther)
            If Math.Abs((datOther - datWhen).TotalMinutes) < intLength Then intTotal += objOther.GroupSize
        Next
        Return intTotal
    End Function

    ''' <summary>Pending, Arrived and Seated reservations hold their tables and covers.</summary>
    Public Shared Function IsActiveStatus(ByVal vintStatus As Integer) As Boolean
        Return vintStatus = constants.eReservationStatus.Pending OrElse vintStatus = constants.eReservationStatus.Arrived _
            OrElse vintStatus = constants.eReservationStatus.Seated
    End Function

    ''' <summary>The hour, minute and AM/PM choices of a past reservation (-1000, -1001, -1002 = not chosen).</summary>
    Public Shared Function ValidatePastReservationHours(ByVal objTimes As PastReservationTimes, ByRef rintError As Integer, _
                                                 ByVal ralstWarnings As ArrayList) As Boolean
        Dim intArrival, intSeated, intDeparture As Integer
        rintError = 0
        ' The reservation time must be fully chosen. Arrival, seated and departure must each be
        ' either fully chosen or fully blank, otherwise the result is 786, 787 or 785.
        If Not IsTimeComplete(objTimes.ReservationHour, objTimes.ReservationMinute, objTimes.ReservationAmPm) Then
            rintError = 814
        ElseIf IsTimeBroken(objTimes.ArrivalHour, objTimes.ArrivalMinute, objTimes.ArrivalAmPm) Then
            rintError = 786
        ElseIf IsTimeBroken(objTimes.SeatedHour, objTimes.SeatedMinute, objTimes.SeatedAmPm) Then
            rintError = 787
        ElseIf IsTimeBroken(objTimes.DepartureHour, objTimes.DepartureMinute, objTimes.DepartureAmPm) Then
            rintError = 785
        End If
        If rintError <> 0 Then Return False

        intArrival = HoursToTime(objTimes.ArrivalHour, objTimes.ArrivalMinute, objTimes.ArrivalAmPm)
        intSeated = HoursToTime(objTimes.SeatedHour, objTimes.SeatedMinute, objTimes.SeatedAmPm)
        intDeparture = HoursToTime(objTimes.DepartureHour, objTimes.DepartureMinute, objTimes.DepartureAmPm)
        ' Blank times are now -1. Seated needs an arrival (885), departure needs a seated time
        ' (875), seated before arrival gives 873, and departure before seated gives 793. Because
        ' departure requires seated, it is checked against arrival only through seated.
        If intSeated >= 0 AndAlso intArrival < 0 Then
            rintError = 885
        ElseIf intDeparture >= 0 AndAlso intSeated < 0 Then
            rintError = 875
        ElseIf intSeated >= 0 AndAlso intSeated < intArrival Then
            rintError = 873
        ElseIf intDeparture >= 0 AndAlso intDeparture < intSeated Then
            rintError = 793
        End If
        Return rintError = 0
    End Function

    Private Shared Function IsTimeComplete(ByVal vintHour As Integer, ByVal vintMinute As Integer, ByVal vintAmPm As Integer) As Boolean
        Return vintHour <> -1000 AndAlso vintMinute <> -1001 AndAlso vintAmPm <> -1002
    End Function

    Private Shared Function IsTimeBroken(ByVal vintHour As Integer, ByVal vintMinute As Integer, ByVal vintAmPm As Integer) As Boolean
        Dim blnAllBlank As Boolean = vintHour = -1000 AndAlso vintMinute = -1001 AndAlso vintAmPm = -1002
        Return Not blnAllBlank AndAlso Not IsTimeComplete(vintHour, vintMinute, vintAmPm)
    End Function

    ''' <summary>hhmm on the 24-hour clock from a 12-hour choice (AM/PM 1/2), or -1 when blank.</summary>
    Private Shared Function HoursToTime(ByVal vintHour As Integer, ByVal vintMinute As Integer, ByVal vintAmPm As Integer) As Integer
        If Not IsTimeComplete(vintHour, vintMinute, vintAmPm) Then Return -1
        ' Hour 12 wraps to 0, so 12:10 AM gives 0010, 12:10 PM gives 1210, and 7:30 PM gives 1930.
        ' Any AM/PM value other than 2 counts as AM.
        Return (vintHour Mod 12 + If(vintAmPm = 2, 12, 0)) * 100 + vintMinute
    End Function

    Public Shared Function CalculateWalkinTime() As Integer
        Dim intStep As Integer = CommonUtils.GetPeriodMinutes(optionsInterface.GetOptions().Granularity)
        ' The minute is rounded down to the granularity step: with 15, 14:38 gives 1430.
        Return Now.Hour * 100 + (Now.Minute \ intStep) * intStep
    End Function

    ''' <summary>
    ''' Applies the opening-hours rules of Validate to a walk-in time: closed gives 770, and outside
    ''' Start &lt;= time &lt; End gives 772. rintNewWalkinTime is only ever set to the input time.
    ''' </summary>
    Public Shared Function ValidateWalkinTime(ByVal vdatReservationDate As Date, ByVal vintWalkinTime As Integer, _
                                       ByRef rintNewWalkinTime As Integer, ByRef intError As Integer) As Boolean
        Dim intStart, intEnd As Integer
        intError = 0
        rintNewWalkinTime = vintWalkinTime
        GetOpeningHours(vdatReservationDate, intStart, intEnd)
        If intStart < 0 Then
            intError = 770
        ElseIf vintWalkinTime < intStart OrElse vintWalkinTime >= intEnd Then
            intError = 772
        End If
        Return intError = 0
    End Function
End Class
