Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The shapes of the table maps, one TableMap row each: a table (ObjectType 4 or 5) or another
''' shape (1-3), with its corners, colours, identifier and capacities.
''' </summary>
Public Class TableMapInterface

    Public Shared Function GetArrayList() As ArrayList
        Return ToList(Of TableMap)(dbSQLBase.GetDataTable("SELECT * FROM TableMap ORDER BY TableMapId, TableId"))
    End Function

    ''' <summary>The shapes of one map in the order they were drawn.</summary>
    Public Shared Function GetArrayListByMapId(ByVal vintTableMapId As Integer) As ArrayList
        Return ToList(Of TableMap)(dbSQLBase.GetDataTable("SELECT * FROM TableMap WHERE TableMapId = @p0 ORDER BY TableId", vintTableMapId))
    End Function

    ''' <summary>The shapes of one map keyed and sorted by identifier (then TableId, so keys stay unique).</summary>
    Public Shared Function GetSortedObjectsByMapId(ByVal vintTableMapId As Integer) As SortedList
        Dim slst As New SortedList
        For Each objTable As TableMap In GetArrayListByMapId(vintTableMapId)
            slst.Add(objTable.TableIdentifier & ChrW(1) & objTable.TableId.ToString("D10"), objTable)
        Next
        Return slst
    End Function

    ''' <summary>
    ''' Stores the shapes of a map: rows with a TableId are updated, new ones (TableId 0) added and
    ''' get their id, and rows of the map that are no longer in the list are deleted with their
    ''' reservations' table links.
    ''' </summary>
    Public Shared Function SaveMap(ByVal vintTableMapId As Integer, ByVal valstTables As ArrayList) As Boolean
        Dim keep As New List(Of String)
        Try
            dbSQLBase.BeginTransaction()
            For Each objTable As TableMap In valstTables
                objTable.TableMapId = vintTableMapId
                If objTable.TableId > 0 Then
                    UpdateRecord("TableMap", "TableId", objTable)
                Else
                    objTable.TableId = InsertRecord("TableMap", "TableId", objTable)
                    If objTable.TableId = -1 Then Throw New ApplicationException("TableMap insert failed")
                End If
                keep.Add(objTable.TableId.ToString)
            Next
            Dim strKeep As String = If(keep.Count = 0, "0", String.Join(",", keep))
            dbSQLBase.ExecuteNonQuery("DELETE FROM TableReservation WHERE TableMapId = @p0 AND TableId NOT IN (" & strKeep & ")", vintTableMapId)
            dbSQLBase.ExecuteNonQuery("DELETE FROM TableMap WHERE TableMapId = @p0 AND TableId NOT IN (" & strKeep & ")", vintTableMapId)
            dbSQLBase.CommitTransaction()
            Return True
        Catch ex As Exception
            dbSQLBase.RollbackTransaction()
            Log.LogWrite("SaveMap: " & ex.Message)
            Return False
        End Try
    End Function
End Class
