Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The reservation book: reading, saving and validating reservations. Times of day are hhmm
''' integers; ReservationDate holds the day only.
''' </summary>
Public Class ReservationsInterface

    ''' <summary>Pending reservations this many hours past their time become No Show.</summary>
    Private Const NoShowHours As Integer = 4

    Public Shared Function GetReservation(ByVal vintReservationId As Integer) As Reservations
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM Reservations WHERE ReservationId = @p0", vintReservationId)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return ToObject(Of Reservations)(dt.Rows(0))
    End Function

    ''' <summary>All reservations of one day, in time order.</summary>
    Public Shared Function GetAllReservationsByDay(ByVal vdatDate As Date) As ArrayList
        Return ToList(Of Reservations)(dbSQLBase.GetDataTable( _
            "SELECT * FROM Reservations WHERE ReservationDate >= @p0 AND ReservationDate < @p1 ORDER BY ReservationTime, ReservationId", _
            DbDate(vdatDate.Date), DbDate(vdatDate.Date.AddDays(1))))
    End Function

    Public Shared Function GetAllReservationsByCustomer(ByVal vintCustomerId As Integer) As ArrayList
        Return ToList(Of Reservations)(dbSQLBase.GetDataTable( _
            "SELECT * FROM Reservations WHERE CustomerId = @p0 ORDER BY ReservationDate DESC, ReservationTime DESC", vintCustomerId))
    End Function

    ''' <summary>The reservations of every customer in the list (Customers objects).</summary>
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
        objReservation.ReservationDate = objReservation.ReservationDate.Date
        Return InsertRecord("Reservations", "ReservationId", objReservation)
    End Function

    Public Shared Function Update(ByVal objReservation As Reservations) As Boolean
        objReservation.ReservationDate = objReservation.ReservationDate.Date
        Return UpdateRecord("Reservations", "ReservationId", objReservation)
    End Function

    ''' <summary>
    ''' Sets the status and stamps the moment of an arrival, seating, completion or cancellation.
    ''' </summary>
    Public Shared Function UpdateReservationStatus(ByVal vintReservationId As Integer, ByVal vintNewStatus As Integer) As Boolean
        Dim objReservation As Reservations = GetReservation(vintReservationId)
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

    ''' <summary>Pending reservations more than four hours overdue become No Show.</summary>
    Public Shared Function UpdateToNoShowStatus() As Boolean
        Dim datLimit As Date = Now.AddHours(-NoShowHours)
        Try
            For Each objReservation As Reservations In ToList(Of Reservations)(dbSQLBase.GetDataTable( _
                    "SELECT * FROM Reservations WHERE Status = @p0 AND ReservationDate <= @p1", _
                    CInt(constants.eReservationStatus.Pending), DbDate(datLimit.Date)))
                If TimeOfReservation(objReservation) <= datLimit Then
                    dbSQLBase.ExecuteNonQuery("UPDATE Reservations SET Status = @p0 WHERE ReservationId = @p1", _
                        CInt(constants.eReservationStatus.NoShow), objReservation.ReservationId)
                End If
            Next
            Return True
        Catch ex As Exception
            Log.LogWrite("UpdateToNoShowStatus: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>The date and time of day a reservation is for.</summary>
    Public Shared Function TimeOfReservation(ByVal objReservation As Reservations) As Date
        Return objReservation.ReservationDate.Date.AddHours(objReservation.ReservationTime \ 100).AddMinutes(objReservation.ReservationTime Mod 100)
    End Function

    ''' <summary>Start and end (hhmm) of the opening hours on the weekday of a date; Start -1 = closed.</summary>
    Public Shared Sub GetOpeningHours(ByVal vdatDate As Date, ByRef rintStart As Integer, ByRef rintEnd As Integer)
        Dim objOptions As Options = optionsInterface.GetOptions()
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
    ''' Checks a reservation before it is saved. vblnPastReservation is True for a reservation that
    ''' has already happened (it may not lie in the future) and False for a booking (it may not lie
    ''' in the past). Returns False with the message id of the first error in rintError; warnings
    ''' (MessagesBase.Reservation ids) are added to ralstWarnings. Errors: 776 no date; 780 no party
    ''' size; 783 no name; 784 a booking (not a walk-in) with neither a customer nor a phone number; 773 a booking in
    ''' the past; 775 (the date) a past reservation dated in the future; 770 (weekday)
    ''' closed that day; 772 (weekday, opening time, closing time) outside the opening hours.
    ''' Warnings: 778 the covers at that time would pass the maximum occupancy; 790 a past
    ''' reservation still Pending; 782 and 794 an area code or phone number of another length.
    ''' </summary>
    Public Shared Function Validate(ByVal objReservation As Reservations, ByVal vblnPastReservation As Boolean, _
                             ByRef rintError As Integer, ByVal ralstWarnings As ArrayList) As Boolean
        Dim intStart, intEnd As Integer
        Dim objOptions As Options = optionsInterface.GetOptions()
        Dim datWhen As Date

        rintError = 0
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
        If vblnPastReservation Then
            If objReservation.ReservationDate.Date > Now.Date Then rintError = 775
        ElseIf objReservation.ReservationDate.Date < Now.Date OrElse (datWhen < Now.AddMinutes(-30) AndAlso Not objReservation.Walkin) Then
            rintError = 773
        End If
        If rintError <> 0 Then Return False

        GetOpeningHours(objReservation.ReservationDate, intStart, intEnd)
        If intStart < 0 Then
            rintError = 770
        ElseIf Not vblnPastReservation AndAlso Not objReservation.Walkin AndAlso _
                (objReservation.ReservationTime < intStart OrElse objReservation.ReservationTime >= intEnd) Then
            rintError = 772
        End If
        If rintError <> 0 Then Return False

        If Not ralstWarnings Is Nothing Then
            If Not vblnPastReservation AndAlso objOptions.MaximumOccupancy > 0 AndAlso _
                    GetOccupancy(objReservation) + objReservation.GroupSize > objOptions.MaximumOccupancy Then
                ralstWarnings.Add(MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY)
            End If
            If vblnPastReservation AndAlso objReservation.Status = constants.eReservationStatus.Pending Then
                ralstWarnings.Add(MessagesBase.Reservation.PAST_RESERVATION_STATE_ARRIVAL)
            End If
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

    ''' <summary>
    ''' Covers already booked (not cancelled, completed or no-show) whose stay, the average
    ''' reservation length of the options, overlaps the reservation's time, the reservation itself
    ''' left out.
    ''' </summary>
    Public Shared Function GetOccupancy(ByVal objReservation As Reservations) As Integer
        Dim intLength As Integer = optionsInterface.GetOptions().ReservationLength
        Dim datWhen As Date = TimeOfReservation(objReservation)
        Dim intTotal As Integer
        Dim datOther As Date
        For Each objOther As Reservations In GetAllReservationsByDay(objReservation.ReservationDate)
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

    ''' <summary>
    ''' Checks the hour, minute and AM/PM choices of a past reservation (-1000, -1001, -1002 =
    ''' not chosen). The reservation time is needed; each other time is all chosen or all blank, and
    ''' arrival, seating and departure follow in that order. Errors: 814 no reservation time; 786,
    ''' 787, 785 an arrival, seating or departure time only partly chosen; 885 seated without an
    ''' arrival; 875 departed without a seating; 873 seated before arriving; 793 departed before
    ''' being seated.
    ''' </summary>
    Public Shared Function ValidatePastReservationHours(ByVal objTimes As PastReservationTimes, ByRef rintError As Integer, _
                                                 ByVal ralstWarnings As ArrayList) As Boolean
        Dim intArrival, intSeated, intDeparture As Integer
        rintError = 0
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
        Return (vintHour Mod 12 + If(vintAmPm = 2, 12, 0)) * 100 + vintMinute
    End Function

    ''' <summary>The time slot (hhmm) a walk-in arriving now falls in, rounded down to the granularity.</summary>
    Public Shared Function CalculateWalkinTime() As Integer
        Dim intStep As Integer = CommonUtils.GetPeriodMinutes(optionsInterface.GetOptions().Granularity)
        Return Now.Hour * 100 + (Now.Minute \ intStep) * intStep
    End Function

    ''' <summary>
    ''' A walk-in is booked for today while the restaurant is open: 770 when it is closed today,
    ''' 772 outside the opening hours. rintNewWalkinTime gets the time of the slot to book.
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
