Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Copies the rows of an older database (the upgrade connection) into the new database made
''' from Starter.smr (the open connection), keeping their ids so the links between them hold.
''' Constants.intUpgraderIndexCounter and intUpgraderRecordCount tell the progress of a step.
''' </summary>
Public Class UpgradeInterface

    Public Function UpgradeAccounts() As Boolean
        Return CopyTables("Accounts")
    End Function

    Public Function UpgradeOptions() As Boolean
        Return CopyTables("Options")
    End Function

    Public Function UpgradeCallOptions() As Boolean
        Return CopyTables("CallOptions")
    End Function

    Public Function UpgradeCustomers() As Boolean
        Return CopyTables("Customers")
    End Function

    Public Function UpgradeReservations() As Boolean
        Return CopyTables("Reservations")
    End Function

    Public Function UpgradeTables() As Boolean
        Return CopyTables("TableMapName", "TableMap", "TableReservation", "TableOptions")
    End Function

    ' Replaces the rows of each table with the old database's rows, in one transaction.
    Private Function CopyTables(ByVal ParamArray vstrTables() As String) As Boolean
        Dim dt As DataTable
        Dim strNames, strMarks As New List(Of String)
        Dim objValues As New List(Of Object)

        Try
            dbSQLBase.BeginTransaction()
            For Each strTable As String In vstrTables
                dt = dbSQLBase.GetUpgradeDataTable("SELECT * FROM " & strTable)
                Constants.intUpgraderIndexCounter = 0
                Constants.intUpgraderRecordCount = dt.Rows.Count
                strNames.Clear()
                strMarks.Clear()
                For Each objColumn As DataColumn In dt.Columns
                    strNames.Add(objColumn.ColumnName)
                    strMarks.Add("@p" & strMarks.Count)
                Next
                dbSQLBase.ExecuteNonQuery("DELETE FROM " & strTable)
                For Each objRow As DataRow In dt.Rows
                    objValues.Clear()
                    For Each objValue As Object In objRow.ItemArray
                        objValues.Add(If(TypeOf objValue Is Date, RecordMapper.ToDb(objValue), objValue))
                    Next
                    dbSQLBase.ExecuteNonQuery("INSERT INTO " & strTable & " (" & String.Join(", ", strNames) & ") VALUES (" & String.Join(", ", strMarks) & ")", objValues.ToArray)
                    Constants.intUpgraderIndexCounter += 1
                Next
            Next
            dbSQLBase.CommitTransaction()
            Return True
        Catch ex As Exception
            Log.LogWrite("Upgrade of " & String.Join(", ", vstrTables) & " failed: " & ex.Message)
            dbSQLBase.RollbackTransaction()
            Return False
        End Try
    End Function

End Class
