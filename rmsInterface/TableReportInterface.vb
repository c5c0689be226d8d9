Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Data and option checks of the table report: the tables taken by the reservations of a date and
''' hour range that were not cancelled.
''' </summary>
Public Class TableReportInterface

    Public Function ValidateOptions(ByVal objOptions As TableReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        rintCode = 0
        rstrMessage = ""
        If objOptions.DatesFrom = Date.MinValue OrElse objOptions.DatesTo = Date.MinValue OrElse objOptions.DatesFrom.Date > objOptions.DatesTo.Date Then
            rintCode = 846
        ElseIf objOptions.StartTime >= objOptions.EndTime Then
            rintCode = 852
        End If
        Return rintCode = 0
    End Function

    ''' <summary>
    ''' One row per table of each reservation: ReservationDate ('yyyy-MM-dd'), ReservationTime
    ''' (hhmm), TableId, TableMapId, TableIdentifier.
    ''' </summary>
    Public Shared Function GetReportTableData(ByVal objOptions As TableReport) As DataSet
        Dim dt As DataTable = dbSQLBase.GetDataTable(
            "SELECT substr(r.ReservationDate, 1, 10) AS ReservationDate, r.ReservationTime, tr.TableId, tr.TableMapId, t.TableIdentifier " &
            "FROM TableReservation tr JOIN Reservations r ON r.ReservationId = tr.ReservationId LEFT JOIN TableMap t ON t.TableId = tr.TableId " &
            "WHERE r.ReservationDate >= @p0 AND r.ReservationDate < @p1 AND r.ReservationTime >= @p2 AND r.ReservationTime <= @p3 AND r.Status <> @p4 " &
            "ORDER BY r.ReservationDate, r.ReservationTime",
            objOptions.DatesFrom.Date, objOptions.DatesTo.Date.AddDays(1), objOptions.StartTime, objOptions.EndTime, CInt(Constants.eReservationStatus.Cancelled))
        If dt Is Nothing Then Return Nothing
        dt.TableName = "TableData"
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

End Class
