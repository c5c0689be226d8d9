Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Storage for the calls that the caller-ID device reports (table CallLog).
''' </summary>
Public Class CallLogInterface

    ''' <summary>Inserts the call and returns its new CallLogId, or -1.</summary>
    Public Shared Function Add(ByVal objCallLog As CallLog) As Integer
        Try
            dbSQLBase.ExecuteNonQuery("INSERT INTO CallLog (AreaCode, PhoneNumber, TelCoName, CallDate, CallTime, CallStatus) " &
                                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                                      objCallLog.AreaCode, objCallLog.PhoneNumber, objCallLog.TelCoName,
                                      objCallLog.CallDate.ToString("yyyy-MM-dd HH:mm:ss"), objCallLog.CallTime, objCallLog.CallStatus)
            Return dbSQLBase.LastInsertId()
        Catch ex As Exception
            Log.LogWrite("CallLogInterface.Add: " & ex.Message)
            Return -1
        End Try
    End Function

End Class
