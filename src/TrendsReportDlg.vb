' Collects the options of a trends report in a dialog, checks them, and builds the tables that the
' TrendsReport and TestChart forms show. A click on Generate runs FormToObject, then
' ValidateOptions through ValidateReportOptions, then GenerateReport or GenerateReportByFunction,
' depending on GroupBy. Both paths cut the chosen dates and hours into periods with GetPeriods,
' which steps through CalculateNextStartTime. They then pick each period's rows out of the trends
' data with SelectReservations and total them with SumPeriod. Times travel as hhmm integers (1330
' is 1:30 pm, 2400 the end of the day), and the sum period as the Decimal values that
' FillSumComboBox puts in cboSum. The checkbox handlers keep dependent boxes enabled only while
' the box they depend on is ticked.
Option Strict Off
Option Explicit On

Imports rmsDefinitions
Imports rmsInterface
Imports rmsControls

Imports System.Globalization
Imports System.Drawing.Printing

Public Class TrendsReportDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Minutes per slot when nothing is summed (SumBy 0), set from the Granularity option on Load:
    ''' 1 gives 60, 2 gives 30, 3 gives 15 and 4 gives 10. Any other value leaves the field at 0.
    ''' </summary>
    Private mintGranularityMinutes As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub TrendsReportDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SysOptions As Options
        Cursor.Current = Cursors.WaitCursor

        SysOptions = optionsInterface.GetOptions

        Select Case SysOptions.Granularity
            Case 1
                mintGranularityMinutes = 60
            Case 2
                mintGranularityMinutes = 30
            Case 3
                mintGranularityMinutes = 15
            Case 4
                mintGranularityMinutes = 10
        End Select

        ' Setting Checked values here fires the CheckedChanged handlers wherever a value changes,
        ' and those handlers set the enabled states of the dependent boxes.
        SetDefaults()

        Me.Text = GetString(863)
    End Sub

    ''' <summary>
    ''' Handled = True marks the F1 request as dealt with, so it is not passed on to a parent
    ''' control after ShowHelp has run.
    ''' </summary>
    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Call ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Unticking disables every report measure box. Ticking re-enables them, but enables the phone
    ''' and walk-in boxes only when their total box is ticked, the same rule the two total handlers
    ''' below keep. Checked states are left as they are either way.
    ''' </summary>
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

    ''' <summary>
    ''' Phone and walk-in reservations are offered only as parts of the total. A disabled box keeps
    ''' its Checked state, and FormToObject still reads it.
    ''' </summary>
    Private Sub chkTotalReservations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalReservations.CheckedChanged
        If chkTotalReservations.Checked = True Then
            chkPhoneReservations.Enabled = True
            chkWalkReservations.Enabled = True
        Else
            chkPhoneReservations.Enabled = False
            chkWalkReservations.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as for reservations, applied to the customer counts.
    ''' </summary>
    Private Sub chkTotalCustomers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTotalCustomers.CheckedChanged
        If chkTotalCustomers.Checked = True Then
            chkPhoneCustomers.Enabled = True
            chkWalkCustomers.Enabled = True
        Else
            chkPhoneCustomers.Enabled = False
            chkWalkCustomers.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as chkGenerateReport_CheckedChanged, applied to the chart boxes, including the
    ''' three Hi-Lo boxes.
    ''' </summary>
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
            ' The Hi-Lo boxes then follow the candle rule of the checked series.
            SetCandleCheckboxes()
        End If
    End Sub


    ''' <summary>
    ''' Besides the phone and walk-in rule, this re-runs SetCandleCheckboxes, as every chart series
    ''' handler does.
    ''' </summary>
    Private Sub chkChartTotalReservations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChartTotalReservations.CheckedChanged
        If chkChartTotalReservations.Checked = True Then
            chkChartPhoneReservations.Enabled = True
            chkChartWalkReservations.Enabled = True
        Else
            chkChartPhoneReservations.Enabled = False
            chkChartWalkReservations.Enabled = False
        End If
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
    ''' Shared by all seven weekday boxes: All Days ends up ticked exactly when every weekday is.
    ''' While chkAllDays_CheckedChanged ticks the days one at a time, this handler clears All Days
    ''' in between and sets it again once Saturday, the last day, is ticked. Clearing it does
    ''' nothing, since that handler acts only on a tick.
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
    ''' With All Hours ticked the combos are ignored, and FormToObject sends 0 to 2400 instead.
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
    ''' Ticking the box sends SumBy 0, which sums by granularity slot instead of by a cboSum value.
    ''' </summary>
    Private Sub chkDoNotGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotSum.CheckedChanged
        If chkDoNotSum.Checked = True Then
            cboSum.Enabled = False
        Else
            cboSum.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Only a tick acts. Unticking All Days leaves the weekday boxes as they are.
    ''' </summary>
    Private Sub chkAllDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllDays.CheckedChanged
        If chkAllDays.Checked = True Then
            chkSunday.Checked = True
            chkMonday.Checked = True
            chkTuesday.Checked = True
            chkWednesday.Checked = True
            chkThursday.Checked = True
            chkFriday.Checked = True
            chkSaturday.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Every chart series that has a Hi-Lo box, and Lost Customers as well, recomputes the Hi-Lo
    ''' states.
    ''' </summary>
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

    ''' <summary>
    ''' Reads the form into a new options object and stops on the first failing check, where a
    ''' message has already been shown. It then picks the builder: by-function grouping has its own
    ''' report layout, and every other grouping shares GenerateReport.
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim blnRetVal As Boolean
        Dim reportOptions As New rmsDefinitions.TrendsReport

        Cursor.Current = Cursors.WaitCursor

        FormToObject(reportOptions)

        blnRetVal = ValidateReportOptions(reportOptions)

        If blnRetVal = False Then
            Exit Sub
        End If

        ' A GroupBy outside these four values does nothing.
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

    Private Sub SetDefaults()

        ' DateAdd by months keeps the day of the month where that day exists. Going six months
        ' back from 31 August gives the last day of February.
        dteFromDate.Value = DateAdd(DateInterval.Month, -6, Now.Date)
        dteToDate.Value = Now.Date
        FillHoursComboBox()
        FillSumComboBox()

        chkAllHours.Checked = True
        chkAllDays.Checked = True
        ' 1D is a Decimal, like the TimeNumber column, so it matches the Every Day row.
        cboSum.SelectedValue = 1D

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

    ''' <summary>
    ''' Both combos get the same list, built by FillHoursCombo from the Granularity option.
    ''' </summary>
    Private Sub FillHoursComboBox()
        Dim SysOptions As Options
        SysOptions = optionsInterface.GetOptions
        FillHoursCombo(cboFromHours, SysOptions.Granularity, False, False)
        FillHoursCombo(cboToHours, SysOptions.Granularity, False, False)
    End Sub

    ''' <summary>
    ''' Values under 1 are hours coded as hours / 100 (0.06 is six hours). CalculateNextStartTime
    ''' adds value × 10000 in hhmm form (0.06 gives 600), and ValidateOptions checks value × 6000
    ''' minutes (0.06 gives 360). The values 1, 7 and 30 are a day, a week and a month, each handled
    ''' as a whole period. The value 30 steps by calendar months, not by 30 days.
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
    ''' The Hi-Lo (candle) boxes are enabled only when at most one of Group Size, Wait Times and
    ''' Stay Lengths is charted, and then only the box of that series. With Group Size and Wait
    ''' Times ticked, the count is 2 and all three boxes are disabled. With only Wait Times ticked,
    ''' only its Hi-Lo box is enabled. Disabling a box leaves its Checked value unchanged.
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

    ''' <summary>
    ''' Copies every control into the options object whether or not the control is enabled. Only the
    ''' hour and sum choices are replaced by fixed values, when All Hours or Do Not Sum is ticked.
    ''' </summary>
    Private Sub FormToObject(ByVal objReportOptions As rmsDefinitions.TrendsReport)

        objReportOptions.DatesFrom = dteFromDate.Value
        objReportOptions.DatesTo = dteToDate.Value

        If chkAllHours.Checked = False Then
            objReportOptions.StartTime = cboFromHours.SelectedValue
            objReportOptions.EndTime = cboToHours.SelectedValue
        Else
            ' 0 to 2400 is the whole day in hhmm form.
            objReportOptions.StartTime = 0
            objReportOptions.EndTime = 2400
        End If

        If chkDoNotSum.Checked = False Then
            objReportOptions.SumBy = cboSum.SelectedValue
        Else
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

    ''' <summary>
    ''' Turns a failing check into its message; 862, 888 and 749 pass the detail text along. A
    ''' failing code with no case here still returns False, just without a message.
    ''' </summary>
    Private Function ValidateReportOptions(ByVal objReportOptions As rmsDefinitions.TrendsReport) As Boolean
        Dim blnRetVal As Boolean
        Dim intRetCode As Integer
        Dim strMessage As String

        blnRetVal = ValidateOptions(objReportOptions, intRetCode, strMessage)

        If blnRetVal = False Then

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

    ''' <summary>
    ''' Builds one table of periods for both outputs. A False from GenerateDataTable, which means
    ''' there is no trends data, ends silently. An empty table shows message 750.
    ''' </summary>
    Private Sub GenerateReport(ByVal objReportOptions As rmsDefinitions.TrendsReport)
        Dim blnRetVal As Boolean
        Dim objReportDataset As New DataSet
        Dim dtChartData As DataTable
        Dim dtTable As New DataTable

        blnRetVal = GenerateDataTable(dtTable, objReportOptions)

        If blnRetVal = False Then
            Exit Sub
        End If

        If dtTable.Rows.Count = 0 Then
            ShowErrorMessage(750)
            Exit Sub
        End If

        ' The chart gets its own copy, so it does not share rows with the table held by the
        ' report's DataSet.
        dtChartData = dtTable.Copy

        ' A DataTable can belong to only one DataSet, and the report reads its table through this
        ' DataSet.
        objReportDataset.Tables.Add(dtTable)

        If dtTable.Rows.Count > 0 Then
            If chkGenerateChart.Checked = True Then
                Dim frmChart As New TestChart
                frmChart.Show(dtChartData, objReportOptions)
            End If

            If chkGenerateReport.Checked = True Then
                Dim frmReport As New TrendsReport
                frmReport.Show(objReportDataset, objReportOptions)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chart keeps the period layout of GenerateDataTable, which with GroupByFunction gives the
    ''' periods from DatesFrom to DatesTo. The report uses the measure-by-day grid instead. Each
    ''' part is shown only if its table has rows; when both tables are empty nothing appears and no
    ''' message is shown.
    ''' </summary>
    Private Sub GenerateReportByFunction(ByVal objReportOptions As rmsDefinitions.TrendsReport)
        Dim objReportDataset As New DataSet
        Dim dtTable As DataTable
        Dim dtChartData As DataTable
        Dim frmReport As New TrendsReport
        Dim frmChart As New TestChart

        If chkGenerateChart.Checked = True Then
            dtChartData = New DataTable()
            GenerateDataTable(dtChartData, objReportOptions)
            If dtChartData.Rows.Count > 0 Then
                frmChart.Show(dtChartData, objReportOptions)
            End If
        End If

        If chkGenerateReport.Checked = True Then
            dtTable = New DataTable()

            GenerateDataTableByFunction(dtTable, objReportOptions)

            If dtTable.Rows.Count > 0 Then
                objReportDataset.Tables.Add(dtTable)
                frmReport.Show(objReportDataset, objReportOptions)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps one period forward. From the period's start date and hhmm time, it sets by reference
    ''' the period's end date and time and the next period's start. It returns True when that next
    ''' start lies past rdatAbsoluteEndDate, which makes this the last period. On each day, times
    ''' stay within vintAbsoluteStartTime to vintAbsoluteEndTime. A decSumBy that matches no case
    ''' sets nothing and returns False.
    ''' </summary>
    Private Function CalculateNextStartTime(ByVal datPeriodStartDate As Date, ByRef datPeriodEndDate As Date, ByVal intPeriodStartTime As Integer, ByRef intPeriodEndTime As Integer, ByVal decSumBy As Decimal, ByVal vintAbsoluteStartTime As Integer, ByVal vintAbsoluteEndTime As Integer, ByRef rdatAbsoluteEndDate As Date, ByRef datNextStartDate As Date, ByRef intNextStartTime As Integer) As Boolean
        Dim blnLastPeriod As Boolean = False
        Dim intHours, intMinutes, intDaysInMonth As Integer
        Dim objCalendar As GregorianCalendar

        Select Case decSumBy
            Case 0
                ' SumBy 0 steps by one granularity slot. Adding minutes to an hhmm time can give
                ' an invalid minute, which is rolled into the hour: 1145 + 15 = 1160, minute 60,
                ' becomes 1200.
                intPeriodEndTime = intPeriodStartTime + mintGranularityMinutes
                intMinutes = intPeriodEndTime Mod 100
                intHours = CInt(Int(intPeriodEndTime / 100))
                If intMinutes >= 60 Then
                    intMinutes = 0
                    intHours = intHours + 1
                End If
                intPeriodEndTime = intHours * 100 + intMinutes
                ' A slot that reaches the day's end is cut there, and the next slot starts on the
                ' following day at the start time. For example, 2345 + 15 gives 2400, which is the
                ' end time when all hours are chosen.
                If intPeriodEndTime >= vintAbsoluteEndTime Then
                    intPeriodEndTime = vintAbsoluteEndTime
                    intNextStartTime = vintAbsoluteStartTime
                    datPeriodEndDate = datPeriodStartDate
                    datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                    If datNextStartDate > rdatAbsoluteEndDate Then
                        blnLastPeriod = True
                    End If
                Else
                    datPeriodEndDate = datPeriodStartDate
                    intNextStartTime = intPeriodEndTime
                    datNextStartDate = datPeriodStartDate
                End If
            ' For sums shorter than a day, value × 10000 is whole hours in hhmm form: 0.04 gives
            ' 400, so a period from 0800 runs to 1200. A day from 0000 to 2400 with 0.06 gives
            ' 0000–0600, 0600–1200, 1200–1800 and 1800–2400.
            Case 0.01D, 0.02D, 0.03D, 0.04D, 0.06D, 0.08D, 0.1D, 0.12D
                intPeriodEndTime = intPeriodStartTime + CInt(decSumBy * 10000)
                If intPeriodEndTime >= vintAbsoluteEndTime Then
                    intPeriodEndTime = vintAbsoluteEndTime
                    intNextStartTime = vintAbsoluteStartTime
                    datPeriodEndDate = datPeriodStartDate
                    datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                    If datNextStartDate > rdatAbsoluteEndDate Then
                        blnLastPeriod = True
                    End If
                Else
                    datPeriodEndDate = datPeriodStartDate
                    intNextStartTime = intPeriodEndTime
                    datNextStartDate = datPeriodStartDate
                End If
            ' A day: the period is the start date with the full hour range.
            Case 1
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, 1, datPeriodStartDate)
                datPeriodEndDate = datPeriodStartDate
                If datNextStartDate > rdatAbsoluteEndDate Then
                    blnLastPeriod = True
                End If
            ' A week is seven days, and the last week is cut at the range's last date. A range
            ' ending on a Wednesday, with weeks starting on Monday, ends with a
            ' Monday-to-Wednesday period.
            Case 7
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, 7, datPeriodStartDate)
                datPeriodEndDate = DateAdd(DateInterval.Day, 6, datPeriodStartDate)
                If datNextStartDate > rdatAbsoluteEndDate Then
                    blnLastPeriod = True
                    datPeriodEndDate = rdatAbsoluteEndDate
                End If
            ' A month is the number of days in the start date's month, so months follow the start
            ' day. From 15 January, 31 days give 15 February, and the period ends on 14 February;
            ' the next step then uses February's length.
            Case 30
                objCalendar = New GregorianCalendar
                intDaysInMonth = objCalendar.GetDaysInMonth(datPeriodStartDate.Year, datPeriodStartDate.Month)
                intNextStartTime = vintAbsoluteStartTime
                intPeriodEndTime = vintAbsoluteEndTime
                datNextStartDate = DateAdd(DateInterval.Day, intDaysInMonth, datPeriodStartDate)
                datPeriodEndDate = DateAdd(DateInterval.Day, intDaysInMonth - 1, datPeriodStartDate)
                If datNextStartDate > rdatAbsoluteEndDate Then
                    blnLastPeriod = True
                    datPeriodEndDate = rdatAbsoluteEndDate
                End If
        End Select

        If blnLastPeriod = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Appends one row per period to dtHours, with FromTime and ToTime as hhmm strings; dtHours
    ''' must already have those two columns. It loops on CalculateNextStartTime until that call
    ''' reports the last period.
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
            blnLastPeriod = CalculateNextStartTime(datPeriodStartDate, datPeriodEndDate, intPeriodStartTime, intPeriodEndTime, vdecSumBy, vintStartTime, vintEndTime, datPeriodEndDate, datNextStartDate, intNextStartTime)
            drRow = dtHours.NewRow()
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
            ' The checks run in order and the first failing one sets the code, so only one message
            ' is shown.
            If Not .ShowReport And Not .ShowChart Then
                rintCode = 824
            ElseIf .DatesFrom.Date > .DatesTo.Date Then
                rintCode = 763
            ElseIf Array.IndexOf(ReportCommonUtils.IncludedDays(objOptions), True) < 0 Then
                rintCode = 887
            ' The report check uses GetReportMeasures, so it counts the same ten measures that the
            ' report by function lists.
            ElseIf .ShowReport And GetReportMeasures(objOptions).Rows.Count = 0 Then
                rintCode = 862
                rstrMessage = "report"
            ' The Hi-Lo boxes do not count here: a chart needs at least one series ticked.
            ElseIf .ShowChart And Not (.ChartIncludeTotalRes Or .ChartIncludePhoneRes Or .ChartIncludeWalkinRes Or .ChartIncludeTotalCust Or .ChartIncludePhoneCust Or _
                                       .ChartIncludeWalkinCust Or .ChartIncludeGroupSize Or .ChartIncludeWaitTimes Or .ChartIncludeStayLengths Or .ChartIncludeLostCust) Then
                rintCode = 862
                rstrMessage = "chart"
            ' A sum shorter than a day must fit in the hour range, and value × 6000 is its length
            ' in minutes. From 1000 to 1200 with 0.04 (four hours), 600 + 240 = 840 > 720, so the
            ' code is 749 with "10:00 - 12:00". Day, week and month sums skip this test.
            ElseIf .StartTime >= .EndTime Or (.SumBy > 0 And .SumBy < 1 And ToMinutes(.StartTime) + .SumBy * 6000 > ToMinutes(.EndTime)) Then
                rintCode = 749
                rstrMessage = FormatTime(.StartTime) & " - " & FormatTime(.EndTime)
            End If
        End With
        Return rintCode = 0
    End Function

    ''' <summary>
    ''' Converts hhmm to minutes since midnight: 1345 gives 13 × 60 + 45 = 825. Integer division
    ''' drops the minutes before the hours are scaled.
    ''' </summary>
    Private Function ToMinutes(ByVal intTime As Integer) As Integer
        Return (intTime \ 100) * 60 + intTime Mod 100
    End Function

    ''' <summary>An hhmm time as "HH:mm" (2400 gives "24:00").</summary>
    Private Function FormatTime(ByVal intTime As Integer) As String
        ' For example, 930 gives "09:30".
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
        ' The trends data is fetched once for the whole date range and then scanned once for each
        ' period.
        Dim dtReservations As DataTable = TrendsReportInterface.GetTrendsData(objOptions.DatesFrom, objOptions.DatesTo)
        Dim drRow As DataRow
        Dim blnDays() As Boolean = ReportCommonUtils.IncludedDays(objOptions)
        Dim datFrom, datTo As Date
        Dim intFrom, intTo As Integer

        ' The columns are added before the Nothing check, so the caller's table has its schema
        ' even when False is returned.
        dtData.TableName = "data"
        dtData.Columns.Add("FromDate", GetType(Date))
        dtData.Columns.Add("ToDate", GetType(Date))
        dtData.Columns.Add("FromTime", GetType(String))
        dtData.Columns.Add("ToTime", GetType(String))
        dtData.Columns.Add("Period", GetType(String))
        AddMeasureColumns(dtData)

        If dtReservations Is Nothing Then Return False
        ' Group by time takes only the first day's slots; every other grouping walks the whole
        ' range.
        For Each drPeriod As DataRow In GetPeriods(objOptions, objOptions.GroupBy = EnumGroupBy.GroupByNone).Rows
            datFrom = CDate(drPeriod("FromDate"))
            datTo = CDate(drPeriod("ToDate"))
            intFrom = CInt(drPeriod("FromTime"))
            intTo = CInt(drPeriod("ToTime"))
            ' A period of one day on an unticked weekday is left out.
            If datFrom <> datTo Or objOptions.GroupBy = EnumGroupBy.GroupByNone Or blnDays(datFrom.DayOfWeek) Then
                drRow = dtData.NewRow()
                drRow("FromDate") = datFrom
                drRow("ToDate") = datTo
                If objOptions.GroupBy = EnumGroupBy.GroupByNone Then
                    drRow("FromTime") = FormatTime(intFrom)
                    drRow("ToTime") = FormatTime(intTo)
                    drRow("Period") = FormatTime(intFrom) & " - " & FormatTime(intTo)
                    ' With group by time, the slot's dates are widened to the whole range after
                    ' the labels are set. Each slot then sums that time of day over every date.
                    datFrom = objOptions.DatesFrom.Date
                    datTo = objOptions.DatesTo.Date
                ElseIf objOptions.SumBy < 1 Then
                    drRow("FromTime") = datFrom.ToString("dd/MM ") & FormatTime(intFrom)
                    drRow("ToTime") = datTo.ToString("dd/MM ") & FormatTime(intTo)
                    drRow("Period") = datFrom.ToString("dd MMM ") & FormatTime(intFrom)
                Else
                    drRow("FromTime") = datFrom.ToString("dd MMM yyyy")
                    drRow("ToTime") = datTo.ToString("dd MMM yyyy")
                    If datFrom = datTo Then
                        drRow("Period") = datFrom.ToString("ddd dd MMM")
                    Else
                        drRow("Period") = datFrom.ToString("dd MMM") & " - " & datTo.ToString("dd MMM")
                    End If
                End If
                ' Passing EndTime lets the day's last slot also take reservations timed exactly at
                ' the end, which is 2400 when all hours are chosen.
                SumPeriod(SelectReservations(dtReservations, blnDays, datFrom, datTo, intFrom, intTo, objOptions.EndTime), drRow)
                dtData.Rows.Add(drRow)
            End If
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
        ' The slots of one day are the same for every date. With a day, week or month sum there is
        ' a single slot covering the whole hour range, since GetPeriods sets its end date to its
        ' start date.
        Dim dtSlots As DataTable = GetPeriods(objOptions, True)
        Dim dtSums As New DataTable
        Dim drRow, drSum, drSlot As DataRow
        Dim blnDays() As Boolean = ReportCommonUtils.IncludedDays(objOptions)
        Dim datDay As Date
        Dim intSlot As Integer

        If dtReservations Is Nothing Then Return False

        dtData.TableName = "data"
        dtData.Columns.Add("TypeDesc", GetType(String))
        dtData.Columns.Add("Date", GetType(String))
        dtData.Columns.Add("Weekend", GetType(String)).Caption = "Sat/Sun"
        dtData.Columns.Add("DayOfWeek", GetType(String)).Caption = "Day"
        For intSlot = 0 To dtSlots.Rows.Count - 1
            ' Slot columns are numbered from 1, and each caption is the slot's start as HH:mm. For
            ' example, 0.02 from 0800 gives 08:00, 10:00 and so on.
            dtData.Columns.Add("Column" & (intSlot + 1), GetType(Double)).Caption = FormatTime(CInt(dtSlots.Rows(intSlot)("FromTime")))
        Next

        ' dtSums only supplies scratch rows with the measure columns that SumPeriod writes; its
        ' rows are never added.
        AddMeasureColumns(dtSums)
        ' Rows come out grouped by measure, then by date, giving measures × ticked days rows. For
        ' example, 3 measures over 2 weeks with all days ticked give 42 rows.
        For Each drMeasure As DataRow In GetReportMeasures(objOptions).Rows
            datDay = objOptions.DatesFrom.Date
            Do While datDay <= objOptions.DatesTo.Date
                If blnDays(datDay.DayOfWeek) Then
                    drRow = dtData.NewRow()
                    drRow("TypeDesc") = drMeasure("Caption")
                    drRow("Date") = datDay.ToString("dd MMM")
                    drRow("Weekend") = ""
                    ' Saturday and Sunday are marked Yes; other days get an empty string, not
                    ' DBNull.
                    If datDay.DayOfWeek = DayOfWeek.Saturday Or datDay.DayOfWeek = DayOfWeek.Sunday Then drRow("Weekend") = "Yes"
                    drRow("DayOfWeek") = datDay.ToString("ddd")
                    For intSlot = 0 To dtSlots.Rows.Count - 1
                        drSlot = dtSlots.Rows(intSlot)
                        drSum = dtSums.NewRow()
                        ' Each slot is summed afresh for every measure and the one needed column
                        ' is taken. An average with no values stays DBNull in the grid.
                        SumPeriod(SelectReservations(dtReservations, blnDays, datDay, datDay, CInt(drSlot("FromTime")), CInt(drSlot("ToTime")), objOptions.EndTime), drSum)
                        drRow("Column" & (intSlot + 1)) = drSum(drMeasure("Measure"))
                    Next
                    dtData.Rows.Add(drRow)
                End If
                datDay = datDay.AddDays(1)
            Loop
        Next
        Return True
    End Function

    ''' <summary>The measures of the report by function: column and caption.</summary>
    Private Function GetReportMeasures(ByVal objOptions As rmsDefinitions.TrendsReport) As DataTable
        ' The order and spelling are fixed, and Measure must match the column names in
        ' AddMeasureColumns, including AveStayLength. An empty table means nothing was ticked for
        ' the report.
        Dim dtMeasures As New DataTable

        dtMeasures.Columns.Add("Measure", GetType(String))
        dtMeasures.Columns.Add("Caption", GetType(String))
        With objOptions
            If .IncludeTotalRes Then dtMeasures.Rows.Add("TotalReservations", "Total Reservations")
            If .IncludePhoneRes Then dtMeasures.Rows.Add("PhoneReservations", "Phone Reservations")
            If .IncludeWalkinRes Then dtMeasures.Rows.Add("WalkinReservations", "Walk-in Reservations")
            If .IncludeTotalCust Then dtMeasures.Rows.Add("TotalCustomers", "Total Customers")
            If .IncludePhoneCust Then dtMeasures.Rows.Add("PhoneCustomers", "Phone Customers")
            If .IncludeWalkinCust Then dtMeasures.Rows.Add("WalkinCustomers", "Walk-in Customers")
            If .IncludeGroupSize Then dtMeasures.Rows.Add("AvgGroupSize", "Average Group Size")
            If .IncludeWaitTimes Then dtMeasures.Rows.Add("AvgWaitLength", "Average Wait (minutes)")
            If .IncludeStayLengths Then dtMeasures.Rows.Add("AveStayLength", "Average Stay (minutes)")
            If .IncludeLostCust Then dtMeasures.Rows.Add("LostCustomers", "Lost Customers")
        End With
        Return dtMeasures
    End Function

    ''' <summary>The columns of the measures, named as the trends layouts bind them; the averages are Double.</summary>
    Private Sub AddMeasureColumns(ByVal dtData As DataTable)
        ' These names must match what SumPeriod writes and what GetReportMeasures names; writing
        ' to an unknown column of a DataRow throws.
        Dim strColumns() As String = Split("TotalReservations,PhoneReservations,WalkinReservations,TotalCustomers,PhoneCustomers,WalkinCustomers," & _
                                           "MaxGroupSize,MinGroupSize,AvgGroupSize,MaxWaitLength,MinWaitLength,AvgWaitLength," & _
                                           "MaxStayLength,MinStayLength,AveStayLength,LostCustomers", ",")

        For Each strColumn As String In strColumns
            ' The "Av" prefix catches AvgGroupSize, AvgWaitLength and AveStayLength, the three
            ' averages.
            If strColumn.StartsWith("Av") Then
                dtData.Columns.Add(strColumn, GetType(Double))
            Else
                dtData.Columns.Add(strColumn, GetType(Integer))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The periods (FromDate, ToDate, FromTime, ToTime) that CalculateNextStartTime steps through
    ''' from DatesFrom and StartTime; with blnOneDay only those of the first day, which are the
    ''' time slots of any day.
    ''' </summary>
    Private Function GetPeriods(ByVal objOptions As rmsDefinitions.TrendsReport, ByVal blnOneDay As Boolean) As DataTable
        Dim dtPeriods As New DataTable
        Dim decSumBy As Decimal = objOptions.SumBy
        Dim datStart As Date = objOptions.DatesFrom.Date
        Dim datLast As Date = objOptions.DatesTo.Date
        Dim datEnd, datNext As Date
        Dim intStart As Integer = objOptions.StartTime
        Dim intEnd, intNext As Integer
        Dim blnLast As Boolean

        dtPeriods.Columns.Add("FromDate", GetType(Date))
        dtPeriods.Columns.Add("ToDate", GetType(Date))
        dtPeriods.Columns.Add("FromTime", GetType(Integer))
        dtPeriods.Columns.Add("ToTime", GetType(Integer))
        ' With blnOneDay the last date is the first date, so stepping stops after the first day's
        ' slots.
        If blnOneDay Then datLast = datStart

        Do While Not blnLast
            ' CalculateNextStartTime fills datEnd, intEnd, datNext and intNext by reference.
            blnLast = CalculateNextStartTime(datStart, datEnd, intStart, intEnd, decSumBy, objOptions.StartTime, objOptions.EndTime, datLast, datNext, intNext)
            ' A day, week or month step would run past the first day, so its end is pulled back to
            ' the start and the single slot covers one date.
            If blnOneDay And decSumBy >= 1 Then datEnd = datStart
            ' The row is added before the exit test, so even a step that goes nowhere leaves one
            ' period.
            dtPeriods.Rows.Add(datStart, datEnd, intStart, intEnd)
            ' A step that goes nowhere (an unknown SumBy) ends the list.
            If datNext = datStart And intNext = intStart Then Exit Do
            datStart = datNext
            intStart = intNext
        Loop
        Return dtPeriods
    End Function

    ''' <summary>
    ''' The reservations from datFrom to datTo on the ticked weekdays whose time is from intFrom up
    ''' to intTo (up to and including it when intTo is the day's end time).
    ''' </summary>
    Private Function SelectReservations(ByVal dtReservations As DataTable, ByVal blnDays() As Boolean, ByVal datFrom As Date, ByVal datTo As Date, _
                                        ByVal intFrom As Integer, ByVal intTo As Integer, ByVal intEndTime As Integer) As ArrayList
        ' Each call scans every trends row, so a build costs periods × reservations row checks.
        Dim lstRows As New ArrayList
        Dim datRes As Date
        Dim intTime As Integer

        For Each drRes As DataRow In dtReservations.Rows
            ' .Date drops any time part, so the date bounds compare whole days.
            datRes = CDate(drRes("ReservationDate")).Date
            intTime = CInt(drRes("ReservationTime"))
            ' The time bound is half-open, from intFrom up to but not including intTo, so a row on
            ' a slot boundary goes to the later slot. With slots 1800–1900 and 1900–2000, a row at
            ' 1900 counts once, in the second slot. At the day's end time the bound is closed, so
            ' with EndTime 2400 a row at 2400 still counts.
            If datRes >= datFrom And datRes <= datTo And blnDays(datRes.DayOfWeek) And intTime >= intFrom And _
               (intTime < intTo Or (intTo = intEndTime And intTime = intTo)) Then lstRows.Add(drRes)
        Next
        Return lstRows
    End Function

    ''' <summary>
    ''' Sums a period's reservations into drRow: counts and customers (group sizes) by phone and
    ''' walk-in, group sizes, wait (arrival to seating) and stay (seating to departure) in minutes,
    ''' and the customers of cancelled reservations as lost customers.
    ''' </summary>
    Private Sub SumPeriod(ByVal lstRows As ArrayList, ByVal drRow As DataRow)
        ' Cancelled reservations count only as lost customers. Everything else counts toward the
        ' totals and the size, wait and stay statistics.
        Dim lstSizes As New ArrayList
        Dim lstWaits As New ArrayList
        Dim lstStays As New ArrayList
        Dim intPhone, intWalkin, intPhoneCust, intWalkinCust, intLost As Integer
        Dim intSize, intArrival, intSeating, intDeparture As Integer

        For Each drRes As DataRow In lstRows
            intSize = IntegerOf(drRes("GroupSize"))
            ' IntegerOf turns DBNull into 0, so a missing status, size or walk-in flag reads as 0.
            If IntegerOf(drRes("Status")) = Constants.eReservationStatus.Cancelled Then
                intLost += intSize
            Else
                lstSizes.Add(intSize)
                ' Any non-zero Walkin value is a walk-in; 0 or DBNull counts as phone.
                If IntegerOf(drRes("Walkin")) <> 0 Then
                    intWalkin += 1
                    intWalkinCust += intSize
                Else
                    intPhone += 1
                    intPhoneCust += intSize
                End If
                ' Times are hhmm and are turned into minutes first, so 1955 to 2010 is 15 minutes,
                ' not 55.
                intArrival = ToMinutes(IntegerOf(drRes("ArrivalTime")))
                intSeating = ToMinutes(IntegerOf(drRes("SeatingTime")))
                intDeparture = ToMinutes(IntegerOf(drRes("DepartureTime")))
                ' A time of 0, which DBNull also gives, counts as not recorded. A seating before
                ' arrival, or a departure before seating, is left out too. Such rows still count
                ' in the totals but not in the wait or stay figures.
                If intArrival > 0 And intSeating >= intArrival Then lstWaits.Add(intSeating - intArrival)
                If intSeating > 0 And intDeparture >= intSeating Then lstStays.Add(intDeparture - intSeating)
            End If
        Next

        ' The totals exclude cancellations: a phone group of 4 plus a cancelled group of 2 give 1
        ' reservation, 4 customers and 2 lost.
        drRow("TotalReservations") = intPhone + intWalkin
        drRow("PhoneReservations") = intPhone
        drRow("WalkinReservations") = intWalkin
        drRow("TotalCustomers") = intPhoneCust + intWalkinCust
        drRow("PhoneCustomers") = intPhoneCust
        drRow("WalkinCustomers") = intWalkinCust
        drRow("LostCustomers") = intLost
        SetMaxMinAverage(drRow, lstSizes, "MaxGroupSize", "MinGroupSize", "AvgGroupSize")
        SetMaxMinAverage(drRow, lstWaits, "MaxWaitLength", "MinWaitLength", "AvgWaitLength")
        SetMaxMinAverage(drRow, lstStays, "MaxStayLength", "MinStayLength", "AveStayLength")
    End Sub

    ''' <summary>
    ''' DBNull becomes 0; any other value goes through CInt.
    ''' </summary>
    Private Function IntegerOf(ByVal objValue As Object) As Integer
        If IsDBNull(objValue) Then Return 0
        Return CInt(objValue)
    End Function

    ''' <summary>
    ''' Writes the maximum, minimum and mean of lstValues to the three named columns. An empty list
    ''' writes nothing, so those columns keep DBNull.
    ''' </summary>
    Private Sub SetMaxMinAverage(ByVal drRow As DataRow, ByVal lstValues As ArrayList, ByVal strMaxColumn As String, ByVal strMinColumn As String, ByVal strAvgColumn As String)
        Dim intMax, intMin, intTotal As Integer

        If lstValues.Count = 0 Then Exit Sub
        intMax = CInt(lstValues(0))
        intMin = intMax
        For Each intValue As Integer In lstValues
            If intValue > intMax Then intMax = intValue
            If intValue < intMin Then intMin = intValue
            intTotal += intValue
        Next
        drRow(strMaxColumn) = intMax
        drRow(strMinColumn) = intMin
        ' The / operator gives a Double, and Math.Round to one decimal rounds exact halves to
        ' even. For example, 3, 4, 4 gives 11 / 3 = 3.67, shown as 3.7.
        drRow(strAvgColumn) = Math.Round(intTotal / lstValues.Count, 1)
    End Sub

End Class
