Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>The caller-ID options (table CallOptions, one row).</summary>
Public Class CallOptionsInterface

    ''' <summary>The stored call options, or Nothing when none are stored yet.</summary>
    Public Shared Function GetOptions() As CallOptions
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM CallOptions ORDER BY CallOptionsId LIMIT 1")
        If dt.Rows.Count = 0 Then Return Nothing
        Return RecordMapper.ToObject(Of CallOptions)(dt.Rows(0))
    End Function

    ''' <summary>Inserts the call options; the new CallOptionsId, or -1.</summary>
    Public Shared Function Add(ByVal objCallOptions As CallOptions) As Integer
        Return RecordMapper.InsertRecord("CallOptions", "CallOptionsId", objCallOptions)
    End Function

    Public Shared Function Update(ByVal objCallOptions As CallOptions) As Boolean
        Return RecordMapper.UpdateRecord("CallOptions", "CallOptionsId", objCallOptions)
    End Function

End Class
