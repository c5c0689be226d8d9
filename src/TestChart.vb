''' <summary>
''' The trends chart: one line per series the options tick, over the report's periods, drawn with
''' GDI+. With a Hi-Lo option a series also shows each period's lowest to highest value as a bar.
''' </summary>
Public Class TestChart

    ''' <summary>
    ''' Each row is one period, in plot order. Each row needs a Period column plus every column that
    ''' Series names.
    ''' </summary>
    Private mdtData As DataTable
    Private mobjOptions As rmsDefinitions.TrendsReport
    ''' <summary>
    ''' Series colours by position, reused from the start after ten through intSeries Mod 10.
    ''' </summary>
    Private ReadOnly mcolColors() As Color = {Color.RoyalBlue, Color.SeaGreen, Color.DarkOrange, Color.Crimson, Color.Purple,
                                             Color.Teal, Color.Brown, Color.Olive, Color.DeepPink, Color.SlateGray}

    ''' <summary>Shows the chart of dtData (a table made by TrendsReportDlg.GenerateDataTable) beside the report.</summary>
    Public Overloads Sub Show(ByVal dtData As DataTable, ByVal objOptions As rmsDefinitions.TrendsReport)
        ' Set before Show so the first Paint has data. Paint exits while mdtData is Nothing.
        mdtData = dtData
        mobjOptions = objOptions
        Me.Text = rmsDefinitions.Messages.GetString(863) & " - " & rmsInterface.ReportCommonUtils.GetSummedBy(objOptions)
        MyBase.Show()
    End Sub

    ''' <summary>The series to draw: column, legend text, and the Min/Max columns for a Hi-Lo bar (or Nothing).</summary>
    Private Function Series() As List(Of String())
        ' The order here sets each series' colour and its legend slot.
        Dim lst As New List(Of String())
        With mobjOptions
            If .ChartIncludeTotalRes Then lst.Add({"TotalReservations", "Total reservations", Nothing, Nothing})
            If .ChartIncludePhoneRes Then lst.Add({"PhoneReservations", "Phone reservations", Nothing, Nothing})
            If .ChartIncludeWalkinRes Then lst.Add({"WalkinReservations", "Walk-in reservations", Nothing, Nothing})
            If .ChartIncludeTotalCust Then lst.Add({"TotalCustomers", "Total customers", Nothing, Nothing})
            If .ChartIncludePhoneCust Then lst.Add({"PhoneCustomers", "Phone customers", Nothing, Nothing})
            If .ChartIncludeWalkinCust Then lst.Add({"WalkinCustomers", "Walk-in customers", Nothing, Nothing})
            ' Min and Max columns are named only when the matching Hi-Lo option is set, so entries
            ' 2 and 3 are both filled or both Nothing.
            If .ChartIncludeGroupSize Then lst.Add({"AvgGroupSize", "Average group size", If(.ChartCandleGroupSize, "MinGroupSize", Nothing), If(.ChartCandleGroupSize, "MaxGroupSize", Nothing)})
            If .ChartIncludeWaitTimes Then lst.Add({"AvgWaitLength", "Average wait (min)", If(.ChartCandleWaitTimes, "MinWaitLength", Nothing), If(.ChartCandleWaitTimes, "MaxWaitLength", Nothing)})
            If .ChartIncludeStayLengths Then lst.Add({"AveStayLength", "Average stay (min)", If(.ChartCandleStayLengths, "MinStayLength", Nothing), If(.ChartCandleStayLengths, "MaxStayLength", Nothing)})
            If .ChartIncludeLostCust Then lst.Add({"LostCustomers", "Lost customers", Nothing, Nothing})
        End With
        Return lst
    End Function

    ''' <summary>
    ''' A missing or DBNull cell counts as 0, so it plots on the axis instead of failing the
    ''' conversion.
    ''' </summary>
    Private Shared Function Number(ByVal objValue As Object) As Double
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return 0
        Return CDbl(objValue)
    End Function

    Private Sub pnlChart_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlChart.Paint
        If mdtData Is Nothing Then Exit Sub
        Dim gr As Graphics = e.Graphics
        Dim lstSeries As List(Of String()) = Series()
        Dim intCount As Integer = mdtData.Rows.Count
        ' The top leaves 18 pixels per legend line of three series. For example, 7 series need
        ' (7+2)\3 = 3 lines, so the plot starts at 40+54 = 94.
        Dim rcPlot As New Rectangle(60, 40 + 18 * ((lstSeries.Count + 2) \ 3), pnlChart.ClientSize.Width - 90, 0)
        ' 70 pixels below the plot are kept for the period labels.
        rcPlot.Height = pnlChart.ClientSize.Height - rcPlot.Top - 70
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr.Clear(Color.White)
        ' A panel that is too small, or a table with no rows, shows only the cleared background.
        If rcPlot.Width < 50 OrElse rcPlot.Height < 50 OrElse intCount = 0 Then Exit Sub

        ' The value axis runs from 0 to a round number above the largest value.
        Dim dblMax As Double = 1
        ' Starting at 1 keeps the scale at least 0..1 when every value is 0, and keeps Log10
        ' defined.
        For Each strSeries() As String In lstSeries
            For Each drRow As DataRow In mdtData.Rows
                dblMax = Math.Max(dblMax, Number(drRow(strSeries(0))))
                If strSeries(3) IsNot Nothing Then dblMax = Math.Max(dblMax, Number(drRow(strSeries(3))))
            Next
        Next
        ' The step starts as the power of ten at or below the maximum and is refined so the axis
        ' gets a handful of grid lines. For a maximum of 37 the step is 10; 3.7 is below 5, so the
        ' step becomes 5 and the axis tops out at 40.
        Dim dblStep As Double = Math.Pow(10, Math.Floor(Math.Log10(dblMax)))
        ' For a maximum of 180 the step starts at 100; 1.8 is below 2, so the step becomes 20 and
        ' the axis ends at 180.
        If dblMax / dblStep < 2 Then dblStep /= 5 Else If dblMax / dblStep < 5 Then dblStep /= 2
        dblMax = Math.Ceiling(dblMax / dblStep) * dblStep

        Using fnt As New Font("Arial", 8), penGrid As New Pen(Color.Gainsboro), penAxis As New Pen(Color.Black)
            ' yOf maps 0 to the bottom edge and dblMax to the top edge. xOf places each period in
            ' the middle of an equal slot, so period 0 of 4 across 400 pixels sits at Left+50.
            Dim yOf = Function(dblAmount As Double) CSng(rcPlot.Bottom - dblAmount / dblMax * rcPlot.Height)
            Dim xOf = Function(intIndex As Integer) CSng(rcPlot.Left + (intIndex + 0.5) * rcPlot.Width / intCount)
            Dim dblValue As Double = 0
            ' Half a step of slack stops rounding in the repeated additions from dropping the top
            ' grid line.
            Do While dblValue <= dblMax + dblStep / 2
                gr.DrawLine(penGrid, rcPlot.Left, yOf(dblValue), rcPlot.Right, yOf(dblValue))
                gr.DrawString(dblValue.ToString("0.##"), fnt, Brushes.Black, rcPlot.Left - 5 - gr.MeasureString(dblValue.ToString("0.##"), fnt).Width, yOf(dblValue) - 7)
                dblValue += dblStep
            Loop
            gr.DrawRectangle(penAxis, rcPlot)
            ' Period labels, thinned out so that they do not overlap.
            Dim intEvery As Integer = Math.Max(1, CInt(Math.Ceiling(intCount * 90.0 / rcPlot.Width)))
            For i As Integer = 0 To intCount - 1 Step intEvery
                Dim strLabel As String = mdtData.Rows(i)("Period").ToString()
                gr.DrawString(strLabel, fnt, Brushes.Black, New RectangleF(xOf(i) - 45 * intEvery, rcPlot.Bottom + 4, 90 * intEvery, 40), New StringFormat With {.Alignment = StringAlignment.Center})
            Next
            For intSeries As Integer = 0 To lstSeries.Count - 1
                Dim strSeries() As String = lstSeries(intSeries)
                Using pen As New Pen(mcolColors(intSeries Mod mcolColors.Length), 2), br As New SolidBrush(mcolColors(intSeries Mod mcolColors.Length))
                    ' One point per row. Lines need at least two points, hence the count check
                    ' after the loop.
                    Dim pts(intCount - 1) As PointF
                    For i As Integer = 0 To intCount - 1
                        pts(i) = New PointF(xOf(i), yOf(Number(mdtData.Rows(i)(strSeries(0)))))
                        ' Each Hi-Lo bar is shifted intSeries pixels to the right, so bars of
                        ' different series at the same period do not lie exactly on top of each
                        ' other.
                        If strSeries(2) IsNot Nothing Then gr.DrawLine(pen, xOf(i) + intSeries, yOf(Number(mdtData.Rows(i)(strSeries(2)))), xOf(i) + intSeries, yOf(Number(mdtData.Rows(i)(strSeries(3)))))
                        gr.FillEllipse(br, pts(i).X - 3, pts(i).Y - 3, 6, 6)
                    Next
                    If intCount > 1 Then gr.DrawLines(pen, pts)
                    ' Legend, three to a line above the plot.
                    Dim sngX As Single = 60 + (intSeries Mod 3) * 220
                    Dim sngY As Single = 10 + (intSeries \ 3) * 18
                    gr.FillRectangle(br, sngX, sngY + 3, 14, 8)
                    gr.DrawString(strSeries(1), fnt, Brushes.Black, sngX + 18, sngY)
                End Using
            Next
        End Using
    End Sub

    Private Sub pnlChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlChart.Resize
        ' Resizing changes the plot rectangle, so the whole panel is repainted.
        pnlChart.Invalidate()
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

End Class
