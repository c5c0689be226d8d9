Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The single row of table-map colours and the minutes a reserved table stays in use.
''' </summary>
Public Class TableOptionsInterface

    ''' <summary>The stored options, or Nothing when none are stored yet.</summary>
    Public Shared Function GetTableOptions() As TableOptions
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM TableOptions ORDER BY TableOptionsId LIMIT 1")
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return ToObject(Of TableOptions)(dt.Rows(0))
    End Function

    ''' <summary>Two hours in use; movable tables white, fixed ones light grey, red for in use and warmer colours the sooner a table is needed.</summary>
    Public Shared Function GetDefaults() As TableOptions
        Dim objOptions As New TableOptions
        objOptions.InUseLength = 120
        objOptions.MovableColor = Color.White.ToArgb
        objOptions.FixedColor = Color.LightGray.ToArgb
        objOptions.InUseColor = Color.Red.ToArgb
        objOptions.Within30Color = Color.Orange.ToArgb
        objOptions.Within60Color = Color.Yellow.ToArgb
        objOptions.Within90Color = Color.LightGreen.ToArgb
        objOptions.Within120Color = Color.LightBlue.ToArgb
        Return objOptions
    End Function

    Public Shared Function GetTableOptionsWithDefaults() As TableOptions
        Dim objOptions As TableOptions = GetTableOptions()
        If objOptions Is Nothing Then Return GetDefaults()
        Return objOptions
    End Function

    ''' <summary>Returns the new id, or -1.</summary>
    Public Shared Function Add(ByVal objOptions As TableOptions) As Integer
        objOptions.TableOptionsId = InsertRecord("TableOptions", "TableOptionsId", objOptions)
        Return objOptions.TableOptionsId
    End Function

    Public Shared Function Update(ByVal objOptions As TableOptions) As Boolean
        Return UpdateRecord("TableOptions", "TableOptionsId", objOptions)
    End Function
End Class
