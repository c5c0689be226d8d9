Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Data and option checks of the call log report: each call in a date range (detail), or the
''' calls counted per day (summary).
''' </summary>
Public Class CallLogReportInterface

    Public Function ValidateOptions(ByVal objOptions As CallLogReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        rintCode = 0
        rstrMessage = ""
        If objOptions.DatesFrom = Date.MinValue OrElse objOptions.DatesTo = Date.MinValue OrElse objOptions.DatesFrom.Date > objOptions.DatesTo.Date Then
            rintCode = 846
            Return False
        End If
        Return True
    End Function

    ''' <summary>The calls of the range with the customer each was matched to, oldest first.</summary>
    Public Shared Function GetCallLogReportDetailData(ByVal objOptions As CallLogReport) As DataSet
        Return Query("SELECT l.CallLogId, l.CallDate, l.CallTime, l.AreaCode, l.PhoneNumber, l.TelCoName, l.CallStatus, " &
                     "(SELECT GROUP_CONCAT(TRIM(c.FirstName || ' ' || c.LastName), '; ') FROM Call_Cust cc JOIN Customers c ON c.CustomerId = cc.CustomerId WHERE cc.CallLogId = l.CallLogId) AS CustomerName " &
                     "FROM CallLog l WHERE l.CallDate >= @p0 AND l.CallDate < @p1 ORDER BY l.CallDate, l.CallTime", objOptions)
    End Function

    ''' <summary>Per day of the range: the calls, the different numbers, and the calls matched to a customer.</summary>
    Public Shared Function GetCallLogReportSummaryData(ByVal objOptions As CallLogReport) As DataSet
        Return Query("SELECT substr(l.CallDate, 1, 10) AS CallDay, COUNT(*) AS Calls, " &
                     "COUNT(DISTINCT IFNULL(l.AreaCode, '') || IFNULL(l.PhoneNumber, '')) AS Numbers, " &
                     "SUM(CASE WHEN EXISTS (SELECT 1 FROM Call_Cust cc WHERE cc.CallLogId = l.CallLogId) THEN 1 ELSE 0 END) AS KnownCalls " &
                     "FROM CallLog l WHERE l.CallDate >= @p0 AND l.CallDate < @p1 GROUP BY substr(l.CallDate, 1, 10) ORDER BY CallDay", objOptions)
    End Function

    Private Shared Function Query(ByVal strSQL As String, ByVal objOptions As CallLogReport) As DataSet
        Dim dt As DataTable = dbSQLBase.GetDataTable(strSQL, objOptions.DatesFrom.Date, objOptions.DatesTo.Date.AddDays(1))
        If dt Is Nothing Then Return Nothing
        dt.TableName = "CallLog"
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

End Class
