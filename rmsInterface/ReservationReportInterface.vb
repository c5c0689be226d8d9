Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Data and option checks of the reservations report: the reservations of a date and hour range,
''' and the tables assigned to them.
''' </summary>
Public Class ReservationReportInterface

    Private Const mstrWhere As String = " WHERE r.ReservationDate >= @p0 AND r.ReservationDate < @p1 AND r.ReservationTime >= @p2 AND r.ReservationTime <= @p3 "

    ''' <summary>
    ''' Checks run in order and only the first failure's code is kept: no column chosen gives 851, a
    ''' missing or reversed date range gives 846, and a start time not before the end time gives
    ''' 852. rstrMessage is cleared but never filled here.
    ''' </summary>
    Public Function ValidateOptions(ByVal objOptions As ReservationsReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        rintCode = 0
        rstrMessage = ""
        With objOptions
            If Not (.ShowFirstName OrElse .ShowLastName OrElse .ShowGroupSize OrElse .ShowTable OrElse .ShowPhoneNumber OrElse
                    .ShowStatus OrElse .ShowArrivalTime OrElse .ShowSeatedTime OrElse .ShowDepartureTime) Then
                rintCode = 851
            ' Only the day parts are compared, so From and To on the same day pass.
            ElseIf .DatesFrom = Date.MinValue OrElse .DatesTo = Date.MinValue OrElse .DatesFrom.Date > .DatesTo.Date Then
                rintCode = 846
            ElseIf .StartTime >= .EndTime Then
                rintCode = 852
            End If
        End With
        Return rintCode = 0
    End Function

    Public Shared Function GetReportReservationData(ByVal objOptions As ReservationsReport) As DataSet
        Return Query("SELECT r.* FROM Reservations r" & mstrWhere & "ORDER BY r.ReservationDate, r.ReservationTime, r.LastName", objOptions, "Reservations")
    End Function

    ''' <summary>The tables assigned to the reservations of the range: ReservationId, TableId, TableIdentifier.</summary>
    Public Shared Function GetReportTableData(ByVal objOptions As ReservationsReport) As DataSet
        ' The joins are inner joins, so a reservation with no linked table yields no row here.
        Return Query("SELECT tr.ReservationId, tr.TableId, t.TableIdentifier FROM TableReservation tr " &
                     "JOIN Reservations r ON r.ReservationId = tr.ReservationId JOIN TableMap t ON t.TableId = tr.TableId" &
                     mstrWhere & "ORDER BY tr.ReservationId, t.TableIdentifier", objOptions, "Tables")
    End Function

    Private Shared Function Query(ByVal strSQL As String, ByVal objOptions As ReservationsReport, ByVal strName As String) As DataSet
        ' Parameters bind in order to @p0..@p3. For example, DatesTo on day D becomes midnight
        ' starting day D+1.
        Dim dt As DataTable = dbSQLBase.GetDataTable(strSQL, objOptions.DatesFrom.Date, objOptions.DatesTo.Date.AddDays(1), objOptions.StartTime, objOptions.EndTime)
        ' A failed read reaches the caller as Nothing, not as an empty DataSet.
        If dt Is Nothing Then Return Nothing
        dt.TableName = strName
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

End Class
