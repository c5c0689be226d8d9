Imports System.IO
Imports rmsDataAccess

''' <summary>
''' The open database as the forms see it: the .rms file that Config.xml names, its version row,
''' and the second connection that reads an older database while it is upgraded.
''' </summary>
Public Class Database

    Public Shared Function OpenDatabase() As Boolean
        Return dbSQLBase.OpenDatabase()
    End Function

    Public Shared Function OpenDatabase(ByVal vstrPath As String) As Boolean
        Return dbSQLBase.OpenDatabase(vstrPath)
    End Function

    Public Shared Sub CloseDatabase()
        dbSQLBase.CloseDatabase()
    End Sub

    Public Shared Function GetCurrentDatabaseName() As String
        Return dbSQLBase.CurrentDatabasePath
    End Function

    ''' <summary>The version row of the database file, e.g. "1.4.0"; "" when it has none.</summary>
    Public Shared Function GetDbVersionNumber(ByVal vstrPath As String) As String
        Dim dt As DataTable
        Try
            If Not dbSQLBase.OpenUpgradeDatabase(vstrPath) Then Return ""
            dt = dbSQLBase.GetUpgradeDataTable("SELECT Version FROM Version")
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return ""
            Return CStr(dt.Rows(0)(0))
        Catch ex As Exception
            Log.LogWrite("GetDbVersionNumber " & vstrPath & ": " & ex.Message)
            Return ""
        Finally
            dbSQLBase.CloseUpgradeDatabase()
        End Try
    End Function

    ''' <summary>Writes the version row of a database file, opening it for the while if it is not the open one.</summary>
    Public Shared Function SetDbVersionNumber(ByVal vstrPath As String, ByVal vstrVersion As String) As Boolean
        Dim strCurrent As String = GetCurrentDatabaseName()
        Dim blnOther As Boolean = Not dbSQLBase.IsOpen OrElse Path.GetFullPath(dbSQLBase.NormalisePath(vstrPath)) <> Path.GetFullPath(strCurrent)

        Try
            If blnOther AndAlso Not dbSQLBase.OpenDatabase(vstrPath) Then Return False
            dbSQLBase.ExecuteNonQuery("DELETE FROM Version")
            dbSQLBase.ExecuteNonQuery("INSERT INTO Version (Version) VALUES (@p0)", vstrVersion)
            Return True
        Catch ex As Exception
            Log.LogWrite("SetDbVersionNumber " & vstrPath & ": " & ex.Message)
            Return False
        Finally
            If blnOther Then
                dbSQLBase.CloseDatabase()
                If strCurrent <> "" Then dbSQLBase.OpenDatabase(strCurrent)
            End If
        End Try
    End Function

    Public Shared Function OpenUpgradeDatabase(ByVal vstrPath As String) As Boolean
        Return dbSQLBase.OpenUpgradeDatabase(vstrPath)
    End Function

    Public Shared Sub CloseUpgradeDatabase()
        dbSQLBase.CloseUpgradeDatabase()
    End Sub

End Class
