Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>The reservations the trends report sums.</summary>
Public Class TrendsReportInterface

    ''' <summary>Every reservation from datFrom to datTo, cancelled ones included (they count as lost customers).</summary>
    Public Shared Function GetTrendsData(ByVal datFrom As Date, ByVal datTo As Date) As DataTable
        Return dbSQLBase.GetDataTable("SELECT ReservationDate, ReservationTime, GroupSize, Walkin, Status, ArrivalTime, SeatingTime, DepartureTime " &
                                      "FROM Reservations WHERE ReservationDate >= @p0 AND ReservationDate < @p1 ORDER BY ReservationDate, ReservationTime",
                                      datFrom.Date, datTo.Date.AddDays(1))
    End Function

End Class
