Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Storage for the link between a logged call and the customers with the caller's number
''' (table Call_Cust).
''' </summary>
Public Class CallCustomerInterface

    ''' <summary>Inserts the link and returns its new id, or -1.</summary>
    Public Shared Function Add(ByVal objCallCust As Call_Cust) As Integer
        Try
            dbSQLBase.ExecuteNonQuery("INSERT INTO Call_Cust (CallLogId, CustomerId) VALUES (@p0, @p1)",
                                      objCallCust.CallLogId, objCallCust.CustomerId)
            Return dbSQLBase.LastInsertId()
        Catch ex As Exception
            Log.LogWrite("CallCustomerInterface.Add: " & ex.Message)
            Return -1
        End Try
    End Function

End Class
