Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The named table maps (TableMapName rows). The default map is the one marked IsDefault: the map
''' last saved in the designer.
''' </summary>
Public Class TableMapNameInterface

    ''' <summary>All maps, by name when vblnSorted, else in the order they were made.</summary>
    Public Shared Function GetArrayList(Optional ByVal vblnSorted As Boolean = False) As ArrayList
        Return ToList(Of TableMapName)(dbSQLBase.GetDataTable( _
            "SELECT * FROM TableMapName ORDER BY " & If(vblnSorted, "TableMapName, TableMapId", "TableMapId")))
    End Function

    Public Shared Function GetTableMapName(ByVal vintTableMapId As Integer) As TableMapName
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM TableMapName WHERE TableMapId = @p0", vintTableMapId)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return ToObject(Of TableMapName)(dt.Rows(0))
    End Function

    ''' <summary>The default map's id, or -1 when there is none.</summary>
    Public Shared Function GetDefaultMapId() As Integer
        Dim objId As Object = dbSQLBase.ExecuteScalar("SELECT TableMapId FROM TableMapName WHERE IsDefault = 1 LIMIT 1")
        If objId Is Nothing OrElse IsDBNull(objId) Then Return -1
        Return CInt(objId)
    End Function

    Public Shared Function SetDefaultMapId(ByVal vintTableMapId As Integer) As Boolean
        Try
            dbSQLBase.ExecuteNonQuery("UPDATE TableMapName SET IsDefault = CASE WHEN TableMapId = @p0 THEN 1 ELSE 0 END", vintTableMapId)
            Return True
        Catch ex As Exception
            Log.LogWrite("SetDefaultMapId: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Returns the new TableMapId, or -1.</summary>
    Public Shared Function Add(ByVal objMapName As TableMapName) As Integer
        objMapName.TableMapId = InsertRecord("TableMapName", "TableMapId", objMapName)
        Return objMapName.TableMapId
    End Function

    Public Shared Function Update(ByVal objMapName As TableMapName) As Boolean
        Return UpdateRecord("TableMapName", "TableMapId", objMapName)
    End Function

    ''' <summary>Lists the maps in a combo box: the text is the name, SelectedValue the TableMapId.</summary>
    Public Shared Sub FillComboBox(ByVal cbo As ComboBox, ByVal vblnSorted As Boolean)
        cbo.DisplayMember = "TableMapName"
        cbo.ValueMember = "TableMapId"
        cbo.DataSource = GetArrayList(vblnSorted)
    End Sub

    Public Shared Sub FillListBox(ByVal lst As ListBox, ByVal vblnSorted As Boolean)
        lst.DisplayMember = "TableMapName"
        lst.ValueMember = "TableMapId"
        lst.DataSource = GetArrayList(vblnSorted)
    End Sub
End Class
