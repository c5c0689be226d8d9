Option Strict Off
Option Explicit On

Imports rmsDefinitions
Imports rmsInterface
Imports rmsControls

Imports C1.C1PrintPreview
Imports System.Globalization
Imports System.Drawing.Printing

Public Class TrendsReportDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the step length in minutes that CalculateNextStartTime uses when results are not
    ''' summed.
    ''' </summary>
    Private mintGranularityMinutes As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub TrendsReportDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SysOPts As New Options
        Cursor.Current = Cursors.WaitCursor

        SysOPts = optionsInterface.GetOptions

        ' Granularity values 1 to 4 map to 60, 30, 15 and 10 minutes. Any other value leaves
        ' mintGranularityMinutes at 0.
        Select Case SysOPts.Granularity
            Case 1
                mintGranularityMinutes = 60
            Case 2
                mintGranularityMinutes = 30
            Case 3
                mintGranularityMinutes = 15
            Case 4
                mintGranularityMinutes = 10
        End Select

        SetDefaults()

        Me.Text = GetString(863)
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Call ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub chkGenerateReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGenerateReport.CheckedChanged
        If chkGenerateReport.Checked = False Then
            chkTotalReservations.Enabled = False
            chkPhoneReservations.Enabled = False
            chkWalkReservations.Enabled = False
            chkTotalCustomers.Enabled = False
            chkPhoneCustomers.Enabled = False
            chkWalkCustomers.Enabled = False
            chkGroupSize.Enabled = False
            chkWaitTimes.Enabled = False
            chkStayLengths.Enabled = False
            chkLostCustomers.Enabled = False
        Else
            ' The phone and walk-in sub-options depend on their total box being checked as well as
            ' on this box.
            chkTotalReservations.Enabled = True
            If chkTotalReservations.Checked = True Then
                chkPhoneReservations.Enabled = True
                chkWalkReservations.Enabled = True
            End If
            chkTotalCustomers.Enabled = True
            If chkTotalCustomers.Checked = True Then
                chkPhoneCustomers.Enabled = True
                chkWalkCustomers.Enabled = True
            End If
            chkGroupSize.Enabled = True
            chkWaitTimes.Enabled = True
            chkStayLengths.Enabled = True
            chkLostCustomers.Enabled = True
        End If
    End Sub

    Private Sub chkTotalReservations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalReservations.CheckedChanged
        If chkTotalReservations.Checked = True Then
            chkPhoneReservations.Enabled = True
            chkWalkReservations.Enabled = True
        Else
            chkPhoneReservations.Enabled = False
            chkWalkReservations.Enabled = False
        End If
    End Sub

    Private Sub chkTotalCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalCustomers.CheckedChanged
        If chkTotalCustomers.Checked = True Then
            chkPhoneCustomers.Enabled = True
            chkWalkCustomers.Enabled = True
        Else
            chkPhoneCustomers.Enabled = False
            chkWalkCustomers.Enabled = False
        End If
    End Sub

    Private Sub chkGenerateChart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGenerateChart.CheckedChanged
        If chkGenerateChart.Checked = False Then
            chkChartTotalReservations.Enabled = False
            chkChartPhoneReservations.Enabled = False
            chkChartWalkReservations.Enabled = False
            chkChartTotalCustomers.Enabled = False
            chkChartPhoneCustomers.Enabled = False
            chkChartWalkCustomers.Enabled = False
            chkChartGroupSize.Enabled = False
            chkChartGroupSizeHiLo.Enabled = False
            chkChartWaitTimes.Enabled = False
            chkChartWaitTimesHiLo.Enabled = False
            chkChartStayLengths.Enabled = False
            chkChartStayLengthsHiLo.Enabled = False
            chkChartLostCustomers.Enabled = False
        Else
            ' Re-enabling follows the same rule as the report tab: the phone and walk-in boxes are
            ' enabled only while their total box is checked.
            chkChartTotalReservations.Enabled = True
            If chkChartTotalReservations.Checked = True Then
                chkChartPhoneReservations.Enabled = True
                chkChartWalkReservations.Enabled = True
            End If
            chkChartTotalCustomers.Enabled = True
            If chkChartTotalCustomers.Checked = True Then
                chkChartPhoneCustomers.Enabled = True
                chkChartWalkCustomers.Enabled = True
            End If
            chkChartGroupSize.Enabled = True
            chkChartGroupSizeHiLo.Enabled = True
            chkChartWaitTimes.Enabled = True
            chkChartWaitTimesHiLo.Enabled = True
            chkChartStayLengths.Enabled = True
            chkChartStayLengthsHiLo.Enabled = True
            chkChartLostCustomers.Enabled = True
        End If
    End Sub


    Private Sub chkChartTotalReservations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartTotalReservations.CheckedChanged
        If chkChartTotalReservations.Checked = True Then
            chkChartPhoneReservations.Enabled = True
            chkChartWalkReservations.Enabled = True
        Else
            chkChartPhoneReservations.Enabled = False
            chkChartWalkReservations.Enabled = False
        End If
        ' The totals count toward the Hi-Lo rule, so the candle options are recalculated here.
        SetCandleCheckboxes()
    End Sub

    Private Sub chkChartTotalCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartTotalCustomers.CheckedChanged
        If chkChartTotalCustomers.Checked = True Then
            chkChartPhoneCustomers.Enabled = True
            chkChartWalkCustomers.Enabled = True
        Else
            chkChartPhoneCustomers.Enabled = False
            chkChartWalkCustomers.Enabled = False
        End If
        SetCandleCheckboxes()
    End Sub

    ''' <summary>
    ''' This one handler serves all seven weekday boxes and keeps All Days checked exactly when
    ''' every day is checked.
    ''' </summary>
    Private Sub chkSunday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSunday.CheckedChanged, chkMonday.CheckedChanged, chkTuesday.CheckedChanged, chkWednesday.CheckedChanged, chkThursday.CheckedChanged, chkFriday.CheckedChanged, chkSaturday.CheckedChanged
        Dim blnAllChecked As Boolean = True

        If chkSunday.Checked = False Then blnAllChecked = False
        If chkMonday.Checked = False Then blnAllChecked = False
        If chkTuesday.Checked = False Then blnAllChecked = False
        If chkWednesday.Checked = False Then blnAllChecked = False
        If chkThursday.Checked = False Then blnAllChecked = False
        If chkFriday.Checked = False Then blnAllChecked = False
        If chkSaturday.Checked = False Then blnAllChecked = False

        If blnAllChecked = False Then
            chkAllDays.Checked = False
        Else
            chkAllDays.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' When all hours are used, the hour combos are ignored by FormToObject, so they are disabled
    ''' to match.
    ''' </summary>
    Private Sub chkAllHours_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllHours.CheckedChanged
        If chkAllHours.Checked = True Then
            cboFromHours.Enabled = False
            cboToHours.Enabled = False
        Else
            cboFromHours.Enabled = True
            cboToHours.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Summing is a choice between "Do not sum" and a cboSum value. FormToObject ignores cboSum
    ''' while this box is checked.
    ''' </summary>
    Private Sub chkDoNotGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotSum.CheckedChanged
        If chkDoNotSum.Checked = True Then
            cboSum.Enabled = False
        Else
            cboSum.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Only checking "All Days" acts here. Unchecking it leaves the individual days as they are.
    ''' </summary>
    Private Sub chkAllDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllDays.CheckedChanged
        If chkAllDays.Checked = True Then
            ' Each day change fires the weekday handler, which unchecks All Days until Saturday is
            ' set. The last change checks All Days again, and because its value has not changed
            ' from the start, nothing loops.
            chkSunday.Checked = True
            chkMonday.Checked = True
            chkTuesday.Checked = True
            chkWednesday.Checked = True
            chkThursday.Checked = True
            chkFriday.Checked = True
            chkSaturday.Checked = True
        End If
    End Sub


    Private Sub chkChartLostCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartLostCustomers.CheckedChanged
        SetCandleCheckboxes()
    End Sub

    Private Sub chkChartGroupSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartGroupSize.CheckedChanged
        SetCandleCheckboxes()
    End Sub

    Private Sub chkChartWaitTimes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartWaitTimes.CheckedChanged
        SetCandleCheckboxes()
    End Sub

    Private Sub chkChartStayLengths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartStayLengths.CheckedChanged
        SetCandleCheckboxes()
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim blnRetVal As Boolean
        Dim reportOptions As New rmsDefinitions.TrendsReport
        Dim fromHour, ToHour As Integer

        fromHour = cboFromHours.SelectedValue
        ToHour = cboToHours.SelectedValue

        Cursor.Current = Cursors.WaitCursor

        ' The options object is filled first because validation and grouping both read from it,
        ' not from the controls.
        FormToObject(reportOptions)

        blnRetVal = ValidateReportOptions(reportOptions)

        If blnRetVal = False Then
            Exit Sub
        End If

        ' Function grouping uses its own data build. All other groupings share GenerateReport.
        Select Case reportOptions.GroupBy
            Case EnumGroupBy.GroupByDate, EnumGroupBy.GroupByHour, EnumGroupBy.GroupByNone
                GenerateReport(reportOptions)
            Case EnumGroupBy.GroupByFunction
                GenerateReportByFunction(reportOptions)
        End Select

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The default range is the six months up to today.
    ''' </summary>
    Private Sub SetDefaults()

        dteFromDate.Value = DateAdd(DateInterval.Month, -6, Now.Date)
        dteToDate.Value = Now.Date
        ' The combo boxes must be filled before cboSum.SelectedValue is set. Otherwise there is no
        ' value list to select from.
        FillHoursComboBox()
        FillSumComboBox()

        chkAllHours.Checked = True
        ' Setting this fires chkAllDays_CheckedChanged, which checks every weekday.
        chkAllDays.Checked = True
        cboSum.SelectedValue = 1D

        ' This handler enables the phone and walk-in boxes only if their total box is already
        ' checked. The total boxes are checked afterwards, and their own handlers then enable the
        ' sub-options.
        chkGenerateReport.Checked = True
        chkGenerateChart.Checked = True
        chkTotalReservations.Checked = True
        chkPhoneReservations.Checked = True
        chkWalkReservations.Checked = True
        chkTotalCustomers.Checked = True
        chkPhoneCustomers.Checked = True
        chkWalkCustomers.Checked = True
        chkChartTotalReservations.Checked = True
        chkChartTotalCustomers.Checked = True
    End Sub

    Private Sub FillHoursComboBox()
        Dim SysOptions As Options
        SysOptions = optionsInterface.GetOptions
        FillHoursCombo(cboFromHours, SysOptions.Granularity, False, False)
        FillHoursCombo(cboToHours, SysOptions.Granularity, False, False)
    End Sub

    ''' <summary>
    ''' TimeNumber is Decimal so that values like 0.06 stay exact and match the Decimal Case labels
    ''' in CalculateNextStartTime. Values below 1 are hours divided by 100. The values 1, 7 and 30
    ''' mean day, week and month.
    ''' </summary>
    Private Sub FillSumComboBox()
        Dim Table As DataTable = New DataTable
        Dim Row As DataRow

        Table.Columns.Add(New DataColumn("TimeNumber", GetType(System.Decimal)))
        Table.Columns.Add(New DataColumn("TimeString", GetType(System.String)))
        Row = Table.NewRow()
        Row("TimeNumber") = 0.01
        Row("TimeString") = "Every Hour"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.02
        Row("TimeString") = "Every Two Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.03
        Row("TimeString") = "Every Three Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.04
        Row("TimeString") = "Every Four Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.06
        Row("TimeString") = "Every Six Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.08
        Row("TimeString") = "Every Eight Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.1
        Row("TimeString") = "Every Ten Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 0.12
        Row("TimeString") = "Every Twelve Hours"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 1
        Row("TimeString") = "Every Day"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 7
        Row("TimeString") = "Every Week"
        Table.Rows.Add(Row)
        Row = Table.NewRow()
        Row("TimeNumber") = 30
        Row("TimeString") = "Every Month"
        Table.Rows.Add(Row)

        cboSum.DisplayMember = "TimeString"
        cboSum.ValueMember = "TimeNumber"
        cboSum.DataSource = Table

    End Sub

    ''' <summary>
    ''' The Hi-Lo options are enabled only for charted series, and only while no more than one of
    ''' group size, wait times and stay lengths is charted.
    ''' </summary>
    Private Sub SetCandleCheckboxes()
        Dim intNonStayLengthCount, intStayLengthCount As Integer

        If chkChartLostCustomers.Checked = True Then
            intNonStayLengthCount = intNonStayLengthCount + 1
        End If
        If chkChartGroupSize.Checked = True Then
            intStayLengthCount = intStayLengthCount + 1
        End If
        If chkChartWaitTimes.Checked = True Then
            intStayLengthCount = intStayLengthCount + 1
        End If
        If chkChartStayLengths.Checked = True Then
            intStayLengthCount = intStayLengthCount + 1
        End If

        ' If more than one of these series is checked, all Hi-Lo options are disabled, even ones
        ' that are already checked. FormToObject reads their Checked state regardless.
        If intNonStayLengthCount > 1 Or intStayLengthCount > 1 Then
            chkChartGroupSizeHiLo.Enabled = False
            chkChartWaitTimesHiLo.Enabled = False
            chkChartStayLengthsHiLo.Enabled = False
        Else
            If chkChartGroupSize.Checked = True Then
                chkChartGroupSizeHiLo.Enabled = True
            Else
                chkChartGroupSizeHiLo.Enabled = False
            End If

            If chkChartWaitTimes.Checked = True Then
                chkChartWaitTimesHiLo.Enabled = True
            Else
                chkChartWaitTimesHiLo.Enabled = False
            End If

            If chkChartStayLengths.Checked = True Then
                chkChartStayLengthsHiLo.Enabled = True
            Else
                chkChartStayLengthsHiLo.Enabled = False
            End If

        End If
    End Sub

    Private Sub FormToObject(ByVal objReportOptions As rmsDefinitions.TrendsReport)

        objReportOptions.DatesFrom = dteFromDate.Value
        objReportOptions.DatesTo = dteToDate.Value

        If chkAllHours.Checked = False Then
            objReportOptions.StartTime = cboFromHours.SelectedValue
            objReportOptions.EndTime = cboToHours.SelectedValue
        Else
            ' "All hours" is sent as the full HHMM day, from 0 to 2400.
            objReportOptions.StartTime = 0
            objReportOptions.EndTime = 2400
        End If

        If chkDoNotSum.Checked = False Then
            objReportOptions.SumBy = cboSum.SelectedValue
        Else
            ' SumBy 0 means no summing. CalculateNextStartTime then steps by the granularity in
            ' minutes.
            objReportOptions.SumBy = 0
        End If

        objReportOptions.IncludeSunday = chkSunday.Checked
        objReportOptions.IncludeMonday = chkMonday.Checked
        objReportOptions.IncludeTuesday = chkTuesday.Checked
        objReportOptions.IncludeWednesday = chkWednesday.Checked
        objReportOptions.IncludeThursday = chkThursday.Checked
        objReportOptions.IncludeFriday = chkFriday.Checked
        objReportOptions.IncludeSaturday = chkSaturday.Checked

        objReportOptions.ShowReport = chkGenerateReport.Checked
        objReportOptions.IncludeTotalRes = chkTotalReservations.Checked
        objReportOptions.IncludePhoneRes = chkPhoneReservations.Checked
        objReportOptions.IncludeWalkinRes = chkWalkReservations.Checked

        objReportOptions.IncludeTotalCust = chkTotalCustomers.Checked
        objReportOptions.IncludePhoneCust = chkPhoneCustomers.Checked
        objReportOptions.IncludeWalkinCust = chkWalkCustomers.Checked

        objReportOptions.IncludeLostCust = chkLostCustomers.Checked
        objReportOptions.IncludeGroupSize = chkGroupSize.Checked
        objReportOptions.IncludeWaitTimes = chkWaitTimes.Checked
        objReportOptions.IncludeStayLengths = chkStayLengths.Checked

        objReportOptions.ShowChart = chkGenerateChart.Checked
        objReportOptions.ChartIncludeTotalRes = chkChartTotalReservations.Checked
        objReportOptions.ChartIncludePhoneRes = chkChartPhoneReservations.Checked
        objReportOptions.ChartIncludeWalkinRes = chkChartWalkReservations.Checked

        objReportOptions.ChartIncludeTotalCust = chkChartTotalCustomers.Checked
        objReportOptions.ChartIncludePhoneCust = chkChartPhoneCustomers.Checked
        objReportOptions.ChartIncludeWalkinCust = chkChartWalkCustomers.Checked

        objReportOptions.ChartIncludeLostCust = chkChartLostCustomers.Checked
        objReportOptions.ChartIncludeGroupSize = chkChartGroupSize.Checked
        objReportOptions.ChartCandleGroupSize = chkChartGroupSizeHiLo.Checked
        objReportOptions.ChartIncludeWaitTimes = chkChartWaitTimes.Checked
        objReportOptions.ChartCandleWaitTimes = chkChartWaitTimesHiLo.Checked
        objReportOptions.ChartIncludeStayLengths = chkChartStayLengths.Checked
        objReportOptions.ChartCandleStayLengths = chkChartStayLengthsHiLo.Checked

        ' The three option checks are independent, but the radio buttons allow only one to be
        ' checked. With Group By Date, sums under a day (or no sum, SumBy 0) map to GroupByHour,
        ' whose layout shows each period's time; daily, weekly and monthly sums map to
        ' GroupByDate, whose layout shows each period's dates.
        If optGroupDate.Checked = True Then
            If objReportOptions.SumBy < 1 Then
                objReportOptions.GroupBy = EnumGroupBy.GroupByHour
            Else
                objReportOptions.GroupBy = EnumGroupBy.GroupByDate
            End If
        End If
        If optGroupTime.Checked = True Then
            objReportOptions.GroupBy = EnumGroupBy.GroupByNone
        End If
        If optGroupFunction.Checked = True Then
            objReportOptions.GroupBy = EnumGroupBy.GroupByFunction
        End If
    End Sub

    Private Function ValidateReportOptions(ByVal objReportOptions As rmsDefinitions.TrendsReport) As Boolean
        Dim blnRetVal As Boolean
        Dim intRetCode As Integer
        Dim strMessage As String

        blnRetVal = ValidateOptions(objReportOptions, intRetCode, strMessage)

        If blnRetVal = False Then

            ' Return codes not listed here still return False, but no message is shown.
            Select Case intRetCode
                Case 887
                    ShowErrorMessage(887)
                    Return False
                Case 763
                    ShowErrorMessage(763)
                    Return False
                Case 862
                    ShowErrorMessage(862, strMessage)
                    Return False
                Case 888
                    ShowErrorMessage(888, strMessage)
                    Return False
                Case 749
                    ShowErrorMessage(749, strMessage)
                    Return False
                Case 824
                    ShowErrorMessage(824)
                    Return False
            End Select
        End If

        Return blnRetVal

    End Function

    Private Sub GenerateReport(ByVal objReportOptions As rmsDefinitions.TrendsReport)
        Dim blnRetVal As Boolean
        Dim objChartDataset As New DataSet
        Dim dtChartData As DataTable
        Dim dtTable As New DataTable

        blnRetVal = GenerateDataTable(dtTable, objReportOptions)

        If blnRetVal = False Then
            Exit Sub
        End If

        ' An empty result shows message 750 and opens neither the chart nor the report.
        If dtTable.Rows.Count = 0 Then
            ShowErrorMessage(750)
            Exit Sub
        End If

        ' The chart gets its own copy of the data. A DataTable can belong to only one DataSet, and
        ' this table is added to the report's DataSet next.
        dtChartData = dtTable.Copy

        objChartDataset.Tables.Add(dtTable)

        If dtTable.Rows.Count > 0 Then
            If chkGenerateChart.Checked = True Then
                Dim frmChart As New TestChart
                frmChart.Show(dtChartData, objReportOptions)
            End If

            If chkGenerateReport.Checked = True Then
                Dim frmReport As New TrendsReport
                frmReport.Show(objChartDataset, objReportOptions)
            End If
        End If
    End Sub

    Private Sub GenerateReportByFunction(ByVal objReportOptions As rmsDefinitions.TrendsReport)
        Dim blnRetVal As Boolean
        Dim objReportDataset As New DataSet
        Dim dtTable As DataTable
        Dim dtChartData As DataTable
        Dim frmReport As New TrendsReport
        Dim frmChart As New TestChart

        ' The chart is built from the same table as the other groupings. Only the report uses the
        ' by-function table.
        If chkGenerateChart.Checked = True Then
            dtChartData = New DataTable()
            blnRetVal = GenerateDataTable(dtChartData, objReportOptions)
            ' An empty chart or report table is skipped without any message.
            If dtChartData.Rows.Count > 0 Then
                frmChart.Show(dtChartData, objReportOptions)
            End If
        End If

        If chkGenerateReport.Checked = True Then
            dtTable = New DataTable()

            blnRetVal = GenerateDataTableByFunction(dtTable, objReportOptions)

            If dtTable.Rows.Count > 0 Then
                objReportDataset.Tables.Add(dtTable)
                frmReport.Show(objReportDataset, objReportOptions)
            End If
        End If
    End Sub

    Private Function CalculateNextStartTime(ByVal datPeriodStartDate As Date, ByRef datPeriodEndDate As Date, ByVal intPeriodStartTime As Integer, ByRef intPeriodEndTime As Integer, ByVal decSumBy As Decimal, ByVal vintAbsoluteStartTime As Integer, ByVal vintAbsoluteEndTime As Integer, ByRef vdatAbsoluteEndDate As Date, ByRef datNextStartDate As Date, ByRef intNextStartTime As Integer) As Boolean
        Dim blnLastPeriod As Boolean = False
        Dim intHours, intMinutes, intDaysInMonth As Integer
        Dim objCalendar As GregorianCalendar

        ' Times are HHMM integers (1130 is 11:30, 2400 is midnight at the end of the day). The
        ' function returns True only for the final period, and it writes the current period's end
        ' and the next period's start back through the ByRef arguments.
        Select Case decSumBy
            Case 0
                ' Without summing, each period is one granularity step long. Minutes are added as
                ' plain numbers and then carried into the hour. For example, 1145 + 15 gives 1160,
                ' which becomes 1200.
                intPeriodEndTime = intPeriodStartTime + mintGranularityMinutes
                intMinutes = intPeriodEndTime Mod 100
                intHours = CInt(Int(intPeriodEndTime / 100))
                ' Any minute value of 60 or more is reset to zero of the next hour, not carried as
                ' the remainder.
                If intMinutes >= 60 Then
                    intMinutes = 0
                    intHours = intHours + 1
                End If
                intPeriodEndTime = intHours * 100 + intMinutes
                ' A period that reaches or passes the day's end time is cut off there, and the
                ' next period starts at the day's start time on the following date.
                If intPeriodEndTime >= vintAbsoluteEndTime Then
                    intPeriodEndTime = vintAbsoluteEndTime
                    intNextStartTime = vintAbsoluteStartTime
                    datPeriodEndDate = datPeriodStartDate
                    datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                    If datNextStartDate > vdatAbsoluteEndDate Then
                        blnLastPeriod = True
                    End If
                Else
                    datPeriodEndDate = datPeriodStartDate
                    intNextStartTime = intPeriodEndTime
                    datNextStartDate = datPeriodStartDate
                End If
            ' These SumBy values are hour counts divided by 100, so multiplying by 10000 gives an
            ' HHMM offset. For example, 0.03 * 10000 = 300, and 1100 + 300 = 1400. The values must
            ' stay identical to the rows in FillSumComboBox.
            Case 0.01D, 0.02D, 0.03D, 0.04D, 0.06D, 0.08D, 0.1D, 0.12D
                intPeriodEndTime = intPeriodStartTime + CInt(decSumBy * 10000)
                If intPeriodEndTime >= vintAbsoluteEndTime Then
                    intPeriodEndTime = vintAbsoluteEndTime
                    intNextStartTime = vintAbsoluteStartTime
                    datPeriodEndDate = datPeriodStartDate
                    datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                    If datNextStartDate > vdatAbsoluteEndDate Then
                        blnLastPeriod = True
                    End If
                Else
                    datPeriodEndDate = datPeriodStartDate
                    intNextStartTime = intPeriodEndTime
                    datNextStartDate = datPeriodStartDate
                End If
            ' Daily summing makes each period cover the whole start-to-end window of a single
            ' date.
            Case 1
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                datPeriodEndDate = datPeriodStartDate
                If datNextStartDate > vdatAbsoluteEndDate Then
                    blnLastPeriod = True
                End If
            ' A week runs from the start date through the sixth day after it. The last week is cut
            ' short at the absolute end date.
            Case 7
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, 7, datPeriodStartDate)
                datPeriodEndDate = DateAdd(DateInterval.Day, 6, datPeriodStartDate)
                If datNextStartDate > vdatAbsoluteEndDate Then
                    blnLastPeriod = True
                    datPeriodEndDate = vdatAbsoluteEndDate
                End If
            ' A "month" is the number of days in the start date's month, counted from the start
            ' date. For example, starting on 15 Jan adds 31 days, so the next start is 15 Feb and
            ' this period ends on 14 Feb. The last period is cut short at the absolute end date.
            Case 30
                objCalendar = New GregorianCalendar
                intDaysInMonth = objCalendar.GetDaysInMonth(datPeriodStartDate.Year, datPeriodStartDate.Month)
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, intDaysInMonth, datPeriodStartDate)
                datPeriodEndDate = DateAdd(DateInterval.Day, intDaysInMonth - 1, datPeriodStartDate)
                If datNextStartDate > vdatAbsoluteEndDate Then
                    blnLastPeriod = True
                    datPeriodEndDate = vdatAbsoluteEndDate
                End If
        End Select

        ' A SumBy value not listed above leaves every ByRef output unchanged and returns False.
        If blnLastPeriod = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' dtHours must already have FromTime and ToTime columns. The loop always adds at least one
    ''' row, and it adds the final row after CalculateNextStartTime reports the last period.
    ''' </summary>
    Private Sub BuildTimeTable(ByVal vintStartTime As Integer, ByVal vintEndTime As Integer, ByVal vdecSumBy As Decimal, ByVal vdatStartDate As Date, ByRef dtHours As DataTable)
        Dim blnLastPeriod As Boolean
        Dim datPeriodEndDate, datNextEndDate, datNextStartDate, datPeriodStartDate As Date
        Dim drRow As DataRow
        Dim intPeriodEndTime, intEndTime, intNextStartTime As Integer
        Dim intPeriodStartTime As Integer = vintStartTime

        intPeriodEndTime = vintEndTime
        datPeriodStartDate = vdatStartDate
        datPeriodEndDate = DateAdd(DateInterval.Day, 1, vdatStartDate)

        Do While blnLastPeriod = False
            ' The period end date is passed in both as the period end and as the absolute end
            ' date, so both names refer to the same ByRef variable.
            blnLastPeriod = CalculateNextStartTime(datPeriodStartDate, datPeriodEndDate, intPeriodStartTime, intPeriodEndTime, vdecSumBy, vintStartTime, vintEndTime, datPeriodEndDate, datNextStartDate, intNextStartTime)
            drRow = dtHours.NewRow()
            ' Times are stored as strings of the HHMM integer, without leading zeros. For example,
            ' 900 is stored as "900".
            drRow("FromTime") = intPeriodStartTime.ToString
            If intEndTime > vintEndTime Then
                intEndTime = vintEndTime
            End If
            drRow("ToTime") = intPeriodEndTime.ToString
            dtHours.Rows.Add(drRow)
            intPeriodStartTime = intNextStartTime
            datPeriodStartDate = datNextStartDate
            datPeriodEndDate = datNextEndDate
        Loop
    End Sub

    ''' <summary>
    ''' Checks the options: a report or a chart (code 824), From not after To (763), a weekday
    ''' (887), something to show in the report or the chart (862 with its name), and an hour range
    ''' that the summing period fits (749 with the range).
    ''' </summary>
    Private Function ValidateOptions(ByVal objOptions As rmsDefinitions.TrendsReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        rintCode = 0
        rstrMessage = ""
        With objOptions
            If Not .ShowReport AndAlso Not .ShowChart Then
                rintCode = 824
            ElseIf .DatesFrom.Date > .DatesTo.Date Then
                rintCode = 763
            ElseIf Not ReportCommonUtils.IncludedDays(objOptions).Contains(True) Then
                rintCode = 887
            ElseIf .ShowReport AndAlso Not (.IncludeTotalRes OrElse .IncludePhoneRes OrElse .IncludeWalkinRes OrElse .IncludeTotalCust OrElse .IncludePhoneCust OrElse
                                            .IncludeWalkinCust OrElse .IncludeGroupSize OrElse .IncludeWaitTimes OrElse .IncludeStayLengths OrElse .IncludeLostCust) Then
                rintCode = 862
                rstrMessage = "report"
            ElseIf .ShowChart AndAlso Not (.ChartIncludeTotalRes OrElse .ChartIncludePhoneRes OrElse .ChartIncludeWalkinRes OrElse .ChartIncludeTotalCust OrElse .ChartIncludePhoneCust OrElse
                                           .ChartIncludeWalkinCust OrElse .ChartIncludeGroupSize OrElse .ChartIncludeWaitTimes OrElse .ChartIncludeStayLengths OrElse .ChartIncludeLostCust) Then
                rintCode = 862
                rstrMessage = "chart"
            ElseIf .StartTime >= .EndTime OrElse (CDec(.SumBy) > 0 AndAlso CDec(.SumBy) < 1 AndAlso ToMinutes(.StartTime) + CDec(.SumBy) * 6000 > ToMinutes(.EndTime)) Then
                rintCode = 749
                rstrMessage = FormatTime(.StartTime) & " - " & FormatTime(.EndTime)
            End If
        End With
        Return rintCode = 0
    End Function

    Private Shared Function ToMinutes(ByVal intTime As Integer) As Integer
        Return (intTime \ 100) * 60 + intTime Mod 100
    End Function

    ''' <summary>An hhmm time as "HH:mm" (2400 gives "24:00").</summary>
    Private Shared Function FormatTime(ByVal intTime As Integer) As String
        Return (intTime \ 100).ToString("00") & ":" & (intTime Mod 100).ToString("00")
    End Function

    ''' <summary>
    ''' The periods of the report with their figures, in the table "data": FromDate, ToDate,
    ''' FromTime, ToTime, Period (the label the chart shows) and one column per measure. Group by
    ''' time (GroupByNone) gives the time slots of one day, each summed over every date of the
    ''' range; the other groupings give the periods from DatesFrom to DatesTo, a day's slots, days,
    ''' weeks or months as SumBy says. Only the ticked weekdays count.
    ''' </summary>
    Private Function GenerateDataTable(ByVal dtData As DataTable, ByVal objOptions As rmsDefinitions.TrendsReport) As Boolean
        Dim dtReservations As DataTable = TrendsReportInterface.GetTrendsData(objOptions.DatesFrom, objOptions.DatesTo)
        Dim decSumBy As Decimal = CDec(objOptions.SumBy)
        Dim blnDays() As Boolean = ReportCommonUtils.IncludedDays(objOptions)

        dtData.TableName = "data"
        dtData.Columns.Add("FromDate", GetType(Date))
        dtData.Columns.Add("ToDate", GetType(Date))
        dtData.Columns.Add("FromTime", GetType(String))
        dtData.Columns.Add("ToTime", GetType(String))
        dtData.Columns.Add("Period", GetType(String))
        AddMeasureColumns(dtData)

        If dtReservations Is Nothing Then Return False
        For Each objPeriod In GetPeriods(objOptions, objOptions.GroupBy = EnumGroupBy.GroupByNone)
            Dim datFrom As Date = objPeriod.Item1
            Dim datTo As Date = objPeriod.Item2
            Dim intFrom As Integer = objPeriod.Item3
            Dim intTo As Integer = objPeriod.Item4
            ' A period of one day on an unticked weekday is left out.
            If datFrom = datTo AndAlso objOptions.GroupBy <> EnumGroupBy.GroupByNone AndAlso Not blnDays(datFrom.DayOfWeek) Then Continue For
            Dim drRow As DataRow = dtData.NewRow()
            drRow("FromDate") = datFrom
            drRow("ToDate") = datTo
            If objOptions.GroupBy = EnumGroupBy.GroupByNone Then
                drRow("FromTime") = FormatTime(intFrom)
                drRow("ToTime") = FormatTime(intTo)
                drRow("Period") = FormatTime(intFrom) & " - " & FormatTime(intTo)
                datFrom = objOptions.DatesFrom.Date
                datTo = objOptions.DatesTo.Date
            ElseIf decSumBy < 1 Then
                drRow("FromTime") = datFrom.ToString("dd/MM ") & FormatTime(intFrom)
                drRow("ToTime") = datTo.ToString("dd/MM ") & FormatTime(intTo)
                drRow("Period") = datFrom.ToString("dd MMM ") & FormatTime(intFrom)
            Else
                drRow("FromTime") = datFrom.ToString("dd MMM yyyy")
                drRow("ToTime") = datTo.ToString("dd MMM yyyy")
                drRow("Period") = If(datFrom = datTo, datFrom.ToString("ddd dd MMM"), datFrom.ToString("dd MMM") & " - " & datTo.ToString("dd MMM"))
            End If
            SumPeriod(SelectReservations(dtReservations, blnDays, datFrom, datTo, intFrom, intTo, objOptions.EndTime), drRow)
            dtData.Rows.Add(drRow)
        Next
        Return True
    End Function

    ''' <summary>
    ''' The report by function, in the table "data": per measure the report includes (TypeDesc)
    ''' and per ticked day of the range (Date, Weekend, DayOfWeek), the measure in each time slot
    ''' of the day (Column1, Column2, ... captioned with the slot's start).
    ''' </summary>
    Private Function GenerateDataTableByFunction(ByVal dtData As DataTable, ByVal objOptions As rmsDefinitions.TrendsReport) As Boolean
        Dim dtReservations As DataTable = TrendsReportInterface.GetTrendsData(objOptions.DatesFrom, objOptions.DatesTo)
        Dim blnDays() As Boolean = ReportCommonUtils.IncludedDays(objOptions)
        Dim lstSlots = GetPeriods(objOptions, True)
        Dim lstMeasures As New List(Of String())

        If dtReservations Is Nothing Then Return False
        With objOptions
            If .IncludeTotalRes Then lstMeasures.Add({"TotalReservations", "Total Reservations"})
            If .IncludePhoneRes Then lstMeasures.Add({"PhoneReservations", "Phone Reservations"})
            If .IncludeWalkinRes Then lstMeasures.Add({"WalkinReservations", "Walk-in Reservations"})
            If .IncludeTotalCust Then lstMeasures.Add({"TotalCustomers", "Total Customers"})
            If .IncludePhoneCust Then lstMeasures.Add({"PhoneCustomers", "Phone Customers"})
            If .IncludeWalkinCust Then lstMeasures.Add({"WalkinCustomers", "Walk-in Customers"})
            If .IncludeGroupSize Then lstMeasures.Add({"AvgGroupSize", "Average Group Size"})
            If .IncludeWaitTimes Then lstMeasures.Add({"AvgWaitLength", "Average Wait (minutes)"})
            If .IncludeStayLengths Then lstMeasures.Add({"AveStayLength", "Average Stay (minutes)"})
            If .IncludeLostCust Then lstMeasures.Add({"LostCustomers", "Lost Customers"})
        End With

        dtData.TableName = "data"
        dtData.Columns.Add("TypeDesc", GetType(String))
        dtData.Columns.Add("Date", GetType(String))
        dtData.Columns.Add("Weekend", GetType(String)).Caption = "Sat/Sun"
        dtData.Columns.Add("DayOfWeek", GetType(String)).Caption = "Day"
        For k As Integer = 0 To lstSlots.Count - 1
            dtData.Columns.Add("Column" & (k + 1), GetType(Double)).Caption = FormatTime(lstSlots(k).Item3)
        Next

        Dim drTemplate As New DataTable
        AddMeasureColumns(drTemplate)
        For Each strMeasure() As String In lstMeasures
            Dim datDay As Date = objOptions.DatesFrom.Date
            Do While datDay <= objOptions.DatesTo.Date
                If blnDays(datDay.DayOfWeek) Then
                    Dim drRow As DataRow = dtData.NewRow()
                    drRow("TypeDesc") = strMeasure(1)
                    drRow("Date") = datDay.ToString("dd MMM")
                    drRow("Weekend") = If(datDay.DayOfWeek = DayOfWeek.Saturday OrElse datDay.DayOfWeek = DayOfWeek.Sunday, "Yes", "")
                    drRow("DayOfWeek") = datDay.ToString("ddd")
                    For k As Integer = 0 To lstSlots.Count - 1
                        Dim drSum As DataRow = drTemplate.NewRow()
                        SumPeriod(SelectReservations(dtReservations, blnDays, datDay, datDay, lstSlots(k).Item3, lstSlots(k).Item4, objOptions.EndTime), drSum)
                        drRow("Column" & (k + 1)) = drSum(strMeasure(0))
                    Next
                    dtData.Rows.Add(drRow)
                End If
                datDay = datDay.AddDays(1)
            Loop
        Next
        Return True
    End Function

    ''' <summary>The columns of the measures, named as the trends layouts bind them.</summary>
    Private Shared Sub AddMeasureColumns(ByVal dtData As DataTable)
        For Each strColumn As String In {"TotalReservations", "PhoneReservations", "WalkinReservations", "TotalCustomers", "PhoneCustomers", "WalkinCustomers",
                                         "MaxGroupSize", "MinGroupSize", "AvgGroupSize", "MaxWaitLength", "MinWaitLength", "AvgWaitLength",
                                         "MaxStayLength", "MinStayLength", "AveStayLength", "LostCustomers"}
            dtData.Columns.Add(strColumn, If(strColumn.StartsWith("Av"), GetType(Double), GetType(Integer)))
        Next
    End Sub

    ''' <summary>
    ''' The periods (from date, to date, from time, to time) that CalculateNextStartTime steps
    ''' through from DatesFrom and StartTime; with blnOneDay only those of the first day, which are
    ''' the time slots of any day.
    ''' </summary>
    Private Function GetPeriods(ByVal objOptions As rmsDefinitions.TrendsReport, ByVal blnOneDay As Boolean) As List(Of Tuple(Of Date, Date, Integer, Integer))
        Dim lstPeriods As New List(Of Tuple(Of Date, Date, Integer, Integer))
        Dim datStart As Date = objOptions.DatesFrom.Date
        Dim datLast As Date = If(blnOneDay, datStart, objOptions.DatesTo.Date)
        Dim intStart As Integer = objOptions.StartTime
        Dim datEnd, datNext As Date
        Dim intEnd, intNext As Integer
        Dim blnLast As Boolean = False

        Do While Not blnLast
            blnLast = CalculateNextStartTime(datStart, datEnd, intStart, intEnd, CDec(objOptions.SumBy), objOptions.StartTime, objOptions.EndTime, datLast, datNext, intNext)
            If blnOneDay AndAlso CDec(objOptions.SumBy) >= 1 Then datEnd = datStart
            lstPeriods.Add(Tuple.Create(datStart, datEnd, intStart, intEnd))
            ' A step that goes nowhere (an unknown SumBy) ends the list.
            If datNext = datStart AndAlso intNext = intStart Then Exit Do
            datStart = datNext
            intStart = intNext
        Loop
        Return lstPeriods
    End Function

    ''' <summary>
    ''' The reservations from datFrom to datTo on the ticked weekdays whose time is from intFrom up
    ''' to intTo (up to and including it when intTo is the day's end time).
    ''' </summary>
    Private Shared Function SelectReservations(ByVal dtReservations As DataTable, ByVal blnDays() As Boolean, ByVal datFrom As Date, ByVal datTo As Date,
                                               ByVal intFrom As Integer, ByVal intTo As Integer, ByVal intEndTime As Integer) As List(Of DataRow)
        Dim lstRows As New List(Of DataRow)
        For Each drRes As DataRow In dtReservations.Rows
            Dim datRes As Date = CDate(drRes("ReservationDate")).Date
            Dim intTime As Integer = CInt(drRes("ReservationTime"))
            If datRes >= datFrom AndAlso datRes <= datTo AndAlso blnDays(datRes.DayOfWeek) AndAlso intTime >= intFrom AndAlso
               (intTime < intTo OrElse (intTo = intEndTime AndAlso intTime = intTo)) Then lstRows.Add(drRes)
        Next
        Return lstRows
    End Function

    ''' <summary>
    ''' Sums a period's reservations into drRow: counts and customers (group sizes) by phone and
    ''' walk-in, group sizes, wait (arrival to seating) and stay (seating to departure) in minutes,
    ''' and the customers of cancelled reservations as lost customers.
    ''' </summary>
    Private Shared Sub SumPeriod(ByVal lstRows As List(Of DataRow), ByVal drRow As DataRow)
        Dim lstSizes As New List(Of Integer)
        Dim lstWaits As New List(Of Integer)
        Dim lstStays As New List(Of Integer)
        Dim intPhone, intWalkin, intPhoneCust, intWalkinCust, intLost As Integer
        Dim minutesOf = Function(objTime As Object) If(IsDBNull(objTime), 0, ToMinutes(CInt(objTime)))

        For Each drRes As DataRow In lstRows
            Dim intSize As Integer = If(IsDBNull(drRes("GroupSize")), 0, CInt(drRes("GroupSize")))
            If Not IsDBNull(drRes("Status")) AndAlso CInt(drRes("Status")) = Constants.eReservationStatus.Cancelled Then
                intLost += intSize
                Continue For
            End If
            lstSizes.Add(intSize)
            If Not IsDBNull(drRes("Walkin")) AndAlso CBool(drRes("Walkin")) Then
                intWalkin += 1
                intWalkinCust += intSize
            Else
                intPhone += 1
                intPhoneCust += intSize
            End If
            Dim intArrival As Integer = minutesOf(drRes("ArrivalTime"))
            Dim intSeating As Integer = minutesOf(drRes("SeatingTime"))
            Dim intDeparture As Integer = minutesOf(drRes("DepartureTime"))
            If intArrival > 0 AndAlso intSeating >= intArrival Then lstWaits.Add(intSeating - intArrival)
            If intSeating > 0 AndAlso intDeparture >= intSeating Then lstStays.Add(intDeparture - intSeating)
        Next
        drRow("TotalReservations") = intPhone + intWalkin
        drRow("PhoneReservations") = intPhone
        drRow("WalkinReservations") = intWalkin
        drRow("TotalCustomers") = intPhoneCust + intWalkinCust
        drRow("PhoneCustomers") = intPhoneCust
        drRow("WalkinCustomers") = intWalkinCust
        drRow("LostCustomers") = intLost
        For Each objSet In {Tuple.Create(lstSizes, "MaxGroupSize", "MinGroupSize", "AvgGroupSize"),
                            Tuple.Create(lstWaits, "MaxWaitLength", "MinWaitLength", "AvgWaitLength"),
                            Tuple.Create(lstStays, "MaxStayLength", "MinStayLength", "AveStayLength")}
            If objSet.Item1.Count > 0 Then
                drRow(objSet.Item2) = objSet.Item1.Max()
                drRow(objSet.Item3) = objSet.Item1.Min()
                drRow(objSet.Item4) = Math.Round(objSet.Item1.Average(), 1)
            End If
        Next
    End Sub


End Class
