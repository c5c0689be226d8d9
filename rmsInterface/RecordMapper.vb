Imports System.Globalization
Imports System.Reflection
Imports rmsDataAccess

''' <summary>
''' Moves values between database rows and the data classes of rmsDefinitions by name: a column
''' fills the property of the same name, and a property is written to the column of the same name.
''' Dates are kept as 'yyyy-MM-dd HH:mm:ss' text and Booleans as 0/1.
''' </summary>
Friend Module RecordMapper
    Friend Const DbDateFormat As String = "yyyy-MM-dd HH:mm:ss"

    Friend Function ToObject(Of T As New)(ByVal row As DataRow) As T
        Dim obj As New T
        Dim prop As PropertyInfo
        For Each col As DataColumn In row.Table.Columns
            prop = GetType(T).GetProperty(col.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If prop Is Nothing OrElse Not prop.CanWrite OrElse IsDBNull(row(col)) Then Continue For
            prop.SetValue(obj, FromDb(row(col), prop.PropertyType), Nothing)
        Next
        Return obj
    End Function

    Friend Function ToList(Of T As New)(ByVal dt As DataTable) As ArrayList
        Dim list As New ArrayList
        If dt Is Nothing Then Return list
        For Each row As DataRow In dt.Rows
            list.Add(ToObject(Of T)(row))
        Next
        Return list
    End Function

    Friend Function FromDb(ByVal value As Object, ByVal target As Type) As Object
        If target Is GetType(Date) Then
            If TypeOf value Is Date Then Return value
            Return Date.Parse(CStr(value), CultureInfo.InvariantCulture)
        ElseIf target Is GetType(Boolean) Then
            Return Convert.ToInt64(value) <> 0
        ElseIf target.IsEnum Then
            Return [Enum].ToObject(target, Convert.ToInt32(value))
        End If
        Return Convert.ChangeType(value, target, CultureInfo.InvariantCulture)
    End Function

    Friend Function ToDb(ByVal value As Object) As Object
        If value Is Nothing Then Return DBNull.Value
        If TypeOf value Is Date Then
            If CDate(value) = Date.MinValue Then Return DBNull.Value
            Return CDate(value).ToString(DbDateFormat, CultureInfo.InvariantCulture)
        End If
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If value.GetType.IsEnum Then Return Convert.ToInt32(value)
        Return value
    End Function

    ''' <summary>The day's first moment as stored text, for range queries on a date column.</summary>
    Friend Function DbDate(ByVal value As Date) As String
        Return value.ToString(DbDateFormat, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The names of the columns that both the table and the object's class hold.</summary>
    Private Function SharedColumns(ByVal table As String, ByVal idColumn As String, ByVal obj As Object) As List(Of PropertyInfo)
        Dim props As New List(Of PropertyInfo)
        Dim prop As PropertyInfo
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM " & table & " WHERE 1 = 0")
        For Each col As DataColumn In dt.Columns
            If String.Compare(col.ColumnName, idColumn, True) = 0 Then Continue For
            prop = obj.GetType.GetProperty(col.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If Not prop Is Nothing AndAlso prop.CanRead Then props.Add(prop)
        Next
        Return props
    End Function

    ''' <summary>Inserts the object as a new row and returns its new id, or -1 on failure.</summary>
    Friend Function InsertRecord(ByVal table As String, ByVal idColumn As String, ByVal obj As Object) As Integer
        Try
            Dim props As List(Of PropertyInfo) = SharedColumns(table, idColumn, obj)
            Dim names As New List(Of String)
            Dim marks As New List(Of String)
            Dim args As New List(Of Object)
            For Each prop As PropertyInfo In props
                names.Add(prop.Name)
                marks.Add("@p" & args.Count)
                args.Add(ToDb(prop.GetValue(obj, Nothing)))
            Next
            dbSQLBase.ExecuteNonQuery("INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", marks) & ")", args.ToArray)
            Return dbSQLBase.LastInsertId()
        Catch ex As Exception
            Log.LogWrite(table & " insert failed: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>Writes every column of the row whose id the object carries.</summary>
    Friend Function UpdateRecord(ByVal table As String, ByVal idColumn As String, ByVal obj As Object) As Boolean
        Try
            Dim props As List(Of PropertyInfo) = SharedColumns(table, idColumn, obj)
            Dim sets As New List(Of String)
            Dim args As New List(Of Object)
            For Each prop As PropertyInfo In props
                sets.Add(prop.Name & " = @p" & args.Count)
                args.Add(ToDb(prop.GetValue(obj, Nothing)))
            Next
            args.Add(obj.GetType.GetProperty(idColumn).GetValue(obj, Nothing))
            Return dbSQLBase.ExecuteNonQuery("UPDATE " & table & " SET " & String.Join(", ", sets) & " WHERE " & idColumn & " = @p" & (args.Count - 1), args.ToArray) > 0
        Catch ex As Exception
            Log.LogWrite(table & " update failed: " & ex.Message)
            Return False
        End Try
    End Function
End Module
