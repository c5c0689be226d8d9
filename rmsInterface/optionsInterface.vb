Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The system options (table Options, one row): opening hours of each weekday (hhmm, -1 for a
''' closed day), granularity, reservation length in minutes, maximum occupancy and the phone
''' number defaults.
''' </summary>
Public Class optionsInterface

    ''' <summary>The stored options, or Nothing when none are stored yet.</summary>
    Public Shared Function GetOptions() As Options
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM Options ORDER BY OptionsId LIMIT 1")
        If dt.Rows.Count = 0 Then Return Nothing
        Return RecordMapper.ToObject(Of Options)(dt.Rows(0))
    End Function

    ''' <summary>Inserts the options; the new OptionsId, or -1.</summary>
    Public Shared Function Add(ByVal objOptions As Options) As Integer
        Return RecordMapper.InsertRecord("Options", "OptionsId", objOptions)
    End Function

    Public Shared Function Update(ByVal objOptions As Options) As Boolean
        Return RecordMapper.UpdateRecord("Options", "OptionsId", objOptions)
    End Function

    ''' <summary>Reservation lengths from one period to six hours; SelectedValue is the length in minutes.</summary>
    Public Shared Sub LoadReservationLengthList(ByVal cbo As ComboBox, ByVal intGranularity As Integer)
        Dim dt As New DataTable
        Dim intPeriod As Integer = CommonUtils.GetPeriodMinutes(intGranularity)

        dt.Columns.Add("VALUE", GetType(Integer))
        dt.Columns.Add("TEXT", GetType(String))
        For intMinutes As Integer = intPeriod To 360 Step intPeriod
            dt.Rows.Add(intMinutes, (intMinutes \ 60).ToString & ":" & (intMinutes Mod 60).ToString("00"))
        Next
        cbo.DataSource = Nothing
        cbo.DisplayMember = "TEXT"
        cbo.ValueMember = "VALUE"
        cbo.DataSource = dt
    End Sub

    ''' <summary>Checks the hours of each weekday, Sunday first; on failure intErrorCode says why and strWhichDay names the day.</summary>
    Public Shared Function ValidateSetupWizardHours(ByVal objOptions As Options, ByRef intErrorCode As Integer, ByRef strWhichDay As String) As Boolean
        Dim intHours(,) As Integer = {
            {objOptions.StartSunday, objOptions.EndSunday}, {objOptions.StartMonday, objOptions.EndMonday},
            {objOptions.StartTuesday, objOptions.EndTuesday}, {objOptions.StartWednesday, objOptions.EndWednesday},
            {objOptions.StartThursday, objOptions.EndThursday}, {objOptions.StartFriday, objOptions.EndFriday},
            {objOptions.StartSaturday, objOptions.EndSaturday}}
        Dim intStart, intEnd As Integer

        intErrorCode = 0
        strWhichDay = ""
        For intDay As Integer = 0 To 6
            intStart = intHours(intDay, 0)
            intEnd = intHours(intDay, 1)
            If intStart = -1 AndAlso intEnd = -1 Then Continue For
            If intStart <> -1 AndAlso intEnd = -1 Then
                intErrorCode = 732
            ElseIf intStart = -1 Then
                intErrorCode = 733
            ElseIf intEnd < intStart Then
                intErrorCode = 734
            ElseIf intEnd = intStart Then
                intErrorCode = 868
            ElseIf objOptions.ReservationLength > ToMinutes(intEnd) - ToMinutes(intStart) Then
                intErrorCode = 869
            End If
            If intErrorCode <> 0 Then
                strWhichDay = CType(intDay, DayOfWeek).ToString
                Return False
            End If
        Next
        Return True
    End Function

    Private Shared Function ToMinutes(ByVal intTime As Integer) As Integer
        Return CommonUtils.ReturnHours(intTime) * 60 + CommonUtils.ReturnMinutes(intTime)
    End Function

End Class
