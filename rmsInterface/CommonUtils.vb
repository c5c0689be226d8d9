Imports System.IO
Imports rmsDataAccess

''' <summary>
''' Helpers the forms share: the database check at start, the file dialog for a database, and
''' the time lists and arithmetic. Times of day are Integers hhmm (1930 is 7:30 PM, 2400 is
''' midnight at the end of the day); granularity 1 is an hour, 2 a half hour, 3 a quarter hour
''' and 4 ten minutes.
''' </summary>
Public Module CommonUtils

    Private Const mintBlankHour As Integer = -1000
    Private Const mintBlankMinutes As Integer = -1001
    Private Const mintBlankAmPm As Integer = -1002
    Private Const mintClosed As Integer = -1

    Public Function ValidateDatabaseExists() As Boolean
        Dim strPath As String = dbSQLBase.CurrentDatabasePath
        If strPath = "" OrElse Not File.Exists(strPath) Then
            Log.LogWrite("Database not found: " & strPath)
            Return False
        End If
        Return True
    End Function

    ''' <summary>Asks for a .rms file; "" when the dialog is cancelled.</summary>
    Public Function FindExistingDb(ByVal strInitialDir As String) As String
        Dim objOpen As New OpenFileDialog

        objOpen.Title = "Find Database"
        If strInitialDir.Length <> 0 Then
            objOpen.InitialDirectory = Path.GetFullPath(strInitialDir)
        Else
            objOpen.InitialDirectory = Directory.GetCurrentDirectory
        End If
        objOpen.Filter = "(*.rms) | *.rms"
        objOpen.Multiselect = False
        objOpen.FileName = ""
        objOpen.CheckFileExists = False
        If objOpen.ShowDialog() = DialogResult.OK Then
            Return objOpen.FileName
        End If
        Return ""
    End Function

    Public Function GetPeriodMinutes(ByVal intGranularity As Integer) As Integer
        Select Case intGranularity
            Case 2
                Return 30
            Case 3
                Return 15
            Case 4
                Return 10
            Case Else
                Return 60
        End Select
    End Function

    Public Function ReturnHours(ByVal intTime As Integer) As Integer
        Return intTime \ 100
    End Function

    Public Function ReturnMinutes(ByVal intTime As Integer) As Integer
        Return intTime Mod 100
    End Function

    ''' <summary>1930 gives "7:30 PM"; 0 and 2400 give "12:00 AM".</summary>
    Public Function FormatReservationTime(ByVal intTime As Integer) As String
        Dim datTime As New DateTime(2000, 1, 1, ReturnHours(intTime) Mod 24, ReturnMinutes(intTime), 0)
        Return datTime.ToString("h:mm tt", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The time one period later, e.g. 1930 and half hours give 2000.</summary>
    Public Function GetNextTimePeriod(ByVal intTime As Integer, ByVal intGranularity As Integer) As Integer
        Dim intMinutes As Integer = ReturnHours(intTime) * 60 + ReturnMinutes(intTime) + GetPeriodMinutes(intGranularity)
        Return (intMinutes \ 60) * 100 + intMinutes Mod 60
    End Function

    ''' <summary>Whole periods from intStartTime to intTime, e.g. 1800 to 1930 in half hours is 3.</summary>
    Public Function GetDiffInPeriods(ByVal intGranularity As Integer, ByVal intStartTime As Integer, ByVal intTime As Integer) As Integer
        Dim intMinutes As Integer = (ReturnHours(intTime) * 60 + ReturnMinutes(intTime)) - (ReturnHours(intStartTime) * 60 + ReturnMinutes(intStartTime))
        Return intMinutes \ GetPeriodMinutes(intGranularity)
    End Function

    ''' <summary>
    ''' Every time of the day from 12:00 AM to midnight (2400) at the granularity; SelectedValue is
    ''' the hhmm Integer. "Closed" (-1) comes first when asked for, for a day without hours.
    ''' </summary>
    Public Sub FillHoursCombo(ByVal cbo As ComboBox, ByVal intGranularity As Integer, ByVal blnAddBlank As Boolean, ByVal blnAddClosed As Boolean)
        Dim dt As DataTable = NewList(GetType(Integer))
        Dim intTime As Integer

        If blnAddBlank Then dt.Rows.Add(mintBlankHour, "")
        If blnAddClosed Then dt.Rows.Add(mintClosed, "Closed")
        intTime = 0
        Do While intTime <= 2400
            dt.Rows.Add(intTime, FormatReservationTime(intTime))
            intTime = GetNextTimePeriod(intTime, intGranularity)
        Loop
        Bind(cbo, dt)
    End Sub

    ''' <summary>The hours 1 to 12, to go with an AM/PM list.</summary>
    Public Sub FillJustHoursCombo(ByVal cbo As ComboBox, ByVal blnAddBlank As Boolean)
        Dim dt As DataTable = NewList(GetType(Integer))
        If blnAddBlank Then dt.Rows.Add(mintBlankHour, "")
        For i As Integer = 1 To 12
            dt.Rows.Add(i, i.ToString)
        Next
        Bind(cbo, dt)
    End Sub

    ''' <summary>The minutes of the hour at which a period of the granularity starts.</summary>
    Public Sub FillJustMinutesGranularityCombo(ByVal cbo As ComboBox, ByVal intGranularity As Integer, ByVal blnAddBlank As Boolean)
        FillMinutes(cbo, GetPeriodMinutes(intGranularity), blnAddBlank)
    End Sub

    Public Sub FillAllMinutesCombo(ByVal cbo As ComboBox, ByVal blnAddBlank As Boolean)
        FillMinutes(cbo, 1, blnAddBlank)
    End Sub

    ''' <summary>AM is 1 and PM is 2.</summary>
    Public Sub FillAmPmCombo(ByVal cbo As ComboBox, ByVal blnAddBlank As Boolean)
        Dim dt As DataTable = NewList(GetType(Integer))
        If blnAddBlank Then dt.Rows.Add(mintBlankAmPm, "")
        dt.Rows.Add(1, "AM")
        dt.Rows.Add(2, "PM")
        Bind(cbo, dt)
    End Sub

    ''' <summary>The reservation statuses; SelectedValue is the status number as a String.</summary>
    Public Sub FillStatusCombo(ByVal cbo As ComboBox, ByVal blnAddBlank As Boolean)
        Dim dt As DataTable = NewList(GetType(String))
        If blnAddBlank Then dt.Rows.Add("", "")
        For Each row As DataRow In staticInfo.GetList("RESERVATIONSTATUS").Rows
            dt.Rows.Add(CStr(row("VALUE")), CStr(row("TEXT")))
        Next
        Bind(cbo, dt)
    End Sub

    Private Sub FillMinutes(ByVal cbo As ComboBox, ByVal intStep As Integer, ByVal blnAddBlank As Boolean)
        Dim dt As DataTable = NewList(GetType(Integer))
        If blnAddBlank Then dt.Rows.Add(mintBlankMinutes, "")
        For i As Integer = 0 To 59 Step intStep
            dt.Rows.Add(i, i.ToString("00"))
        Next
        Bind(cbo, dt)
    End Sub

    Private Function NewList(ByVal objValueType As Type) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("VALUE", objValueType)
        dt.Columns.Add("TEXT", GetType(String))
        Return dt
    End Function

    Private Sub Bind(ByVal cbo As ComboBox, ByVal dt As DataTable)
        cbo.DataSource = Nothing
        cbo.Items.Clear()
        cbo.DisplayMember = "TEXT"
        cbo.ValueMember = "VALUE"
        cbo.DataSource = dt
    End Sub

End Module
