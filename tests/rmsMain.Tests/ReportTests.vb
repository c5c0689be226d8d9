Imports System.IO
Imports System.Reflection
Imports rmsDataAccess
Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

Public Class ReportTests
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>A report preview's step: Export once per file (each answered by a SaveAs step), then close.</summary>
    Private Shared Function ExportAndClose(ByVal exports As Integer) As Action(Of Form)
        Return Sub(f As Form)
                   Dim bar = Controls(f).OfType(Of ToolBar).Single()
                   Dim export = bar.Buttons.Cast(Of ToolBarButton).Single(Function(b) b.Text = "Export")
                   For i As Integer = 1 To exports
                       GetType(ToolBar).GetMethod("OnButtonClick", Hidden).Invoke(bar, {New ToolBarButtonClickEventArgs(export)})
                   Next
                   f.Close()
               End Sub
    End Function

    ''' <summary>The save-file dialog's step: types the file name and presses Save.</summary>
    Private Shared Function SaveAs(ByVal file As String) As Action(Of Form)
        Return Sub(f As Form)
                   Controls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   Controls(f).OfType(Of Button).Single(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(ch) {ch}.Concat(Controls(ch)))
    End Function

    ''' <summary>A new database, in a working folder that holds the report layouts as the program's folder does.</summary>
    Private Shared Function Create() As String
        Dim dir = TestDb.Create()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "trends.xml"), Path.Combine(dir, "trends.xml"))
        ' Mono's save dialog opens in the desktop folder when the folder it remembers is gone, and refuses to save while that is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Return dir
    End Function

    ''' <summary>An error message as its box shows it.</summary>
    Private Shared Function Message(ByVal id As Integer, ByVal ParamArray args() As Object) As String
        Return Messages.GetString(805) & ": " & Messages.GetString(id, args)
    End Function

    Private Shared Sub Sql(ByVal text As String, ByVal ParamArray args() As Object)
        dbSQLBase.ExecuteNonQuery(text, args)
    End Sub

    Private Shared Function AddCustomer(ByVal first As String, ByVal last As String, ByVal phone As String) As Integer
        Return CustomersInterface.Add(New Customers With {.FirstName = first, .LastName = last, .AreaCode = "555", .PhoneNumber = phone})
    End Function

    Private Shared Function AddReservation(ByVal customer As Integer, ByVal day As Date, ByVal time As Integer, ByVal size As Integer,
                                           Optional ByVal status As Integer = Constants.eReservationStatus.Pending, Optional ByVal walkin As Boolean = False,
                                           Optional ByVal arrival As Integer = 0, Optional ByVal seating As Integer = 0, Optional ByVal departure As Integer = 0) As Integer
        Dim c As Customers = If(customer > 0, CustomersInterface.GetCustomer(customer), New Customers)
        Return ReservationsInterface.Add(New Reservations With {.CustomerId = customer, .FirstName = c.FirstName, .LastName = c.LastName, .AreaCode = c.AreaCode,
                                         .PhoneNumber = c.PhoneNumber, .ReservationDate = day, .ReservationTime = time, .GroupSize = size, .Status = status,
                                         .Walkin = walkin, .ArrivalTime = arrival, .SeatingTime = seating, .DepartureTime = departure})
    End Function

    ''' <summary>Half-hour slots, as the setup wizard writes the options.</summary>
    Private Shared Sub AddOptions()
        optionsInterface.Add(New rmsDefinitions.Options With {.DefaultAreaCode = "555", .Granularity = 2})
    End Sub

    <Fact> Public Sub CustomerListingShowsEveryCustomerWithVisits()
        Dim dir = Create()
        Dim anne = AddCustomer("Anne", "Smith", "1111111")
        Dim bob = AddCustomer("Bob", "Jones", "2222222")
        AddCustomer("Carl", "Brown", "3333333")
        AddReservation(anne, #3/1/2024#, 1900, 4)
        AddReservation(anne, #3/8/2024#, 1900, 2)
        AddReservation(bob, #3/2/2024#, 1900, 2)
        AddReservation(bob, #3/3/2024#, 1900, 2, Constants.eReservationStatus.Cancelled)
        Dim dlg As New CustomerReportDlg
        dlg.Show()
        dlg.chkAddress.Checked = False
        dlg.chkNumberOfVisits.Checked = True
        dlg.optSortVisits.Checked = True
        Dim csv = Path.Combine(dir, "list.csv")
        Dim shown = Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(), ExportAndClose(1), SaveAs(csv))
        Assert.Equal(2, shown.Count)
        Assert.Equal({"First Name,Last Name,Area Code,Phone,# of Visits", "Carl,Brown,555,3333333,0", "Bob,Jones,555,2222222,1", "Anne,Smith,555,1111111,2"},
                     File.ReadAllLines(csv))
        dlg.Close()
    End Sub

    <Fact> Public Sub ReportPreviewExportsTextPdfAndCsv()
        Dim dir = Create()
        AddCustomer("Anne", "Smith", "1111111")
        AddCustomer("Bob", "Jones", "2222222")
        Dim dlg As New CustomerReportDlg
        dlg.Show()
        Dim files = {"list.txt", "list.pdf", "list.csv"}.Select(Function(n) Path.Combine(dir, n)).ToArray()
        Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(), ExportAndClose(3), SaveAs(files(0)), SaveAs(files(1)), SaveAs(files(2)))
        Dim text = File.ReadAllText(files(0))
        Assert.Contains("Customer", text)
        Assert.True(text.IndexOf("Jones") < text.IndexOf("Smith") AndAlso text.IndexOf("Jones") > text.IndexOf("Last Name"))
        Assert.Equal("%PDF", File.ReadAllText(files(1)).Substring(0, 4))
        Assert.Equal(3, File.ReadAllLines(files(2)).Length)
        dlg.Close()
    End Sub

    <Fact> Public Sub NewCustomersFirstCameOnOrAfterTheDateAndLostOnesNotSince()
        Dim dir = Create()
        Dim anne = AddCustomer("Anne", "Smith", "1111111")
        Dim bob = AddCustomer("Bob", "Jones", "2222222")
        Dim carl = AddCustomer("Carl", "Brown", "3333333")
        AddCustomer("Dan", "Lee", "4444444")
        AddReservation(anne, #3/1/2024#, 1900, 2)
        AddReservation(bob, #2/10/2024#, 1900, 2, Constants.eReservationStatus.Cancelled)
        AddReservation(bob, #3/5/2024#, 1900, 2)
        AddReservation(carl, #2/29/2024#, 1900, 2)
        AddReservation(carl, #3/2/2024#, 1900, 2, Constants.eReservationStatus.Cancelled)
        For Each reportType In {1, 0}
            Dim dlg As New NewCustomerReportDlg
            Dim csv = Path.Combine(dir, reportType & ".csv")
            Dialogs.Drive(Sub() dlg.Show(reportType),
                  Sub(f As Form)
                      dlg.cdteDatesFrom.Value = #3/1/2024#
                      dlg.chkAddress.Checked = False
                      dlg.btnGenerate.PerformClick()
                      dlg.Close()
                  End Sub, ExportAndClose(1), SaveAs(csv))
            Assert.Equal(If(reportType = 1, {"Bob,Jones,555,2222222", "Anne,Smith,555,1111111"}, {"Carl,Brown,555,3333333"}), File.ReadAllLines(csv).Skip(1))
        Next
    End Sub

    <Fact> Public Sub ReservationsReportShowsTheChosenColumnsOfTheRange()
        Dim dir = Create()
        AddOptions()
        Sql("INSERT INTO TableMap (TableMapId, TableIdentifier, ObjectType) VALUES (1, 'T1', 4), (1, 'T2', 4)")
        Dim anne = AddReservation(AddCustomer("Anne", "Smith", "1111111"), #3/4/2024#, 1900, 4, Constants.eReservationStatus.Seated, arrival:=1855, seating:=1905)
        Sql("INSERT INTO TableReservation (TableMapId, TableId, ReservationId) VALUES (1, 1, @p0), (1, 2, @p0)", anne)
        AddReservation(AddCustomer("Bob", "Jones", "2222222"), #3/5/2024#, 1830, 2)
        AddReservation(AddCustomer("Carl", "Brown", "3333333"), #3/6/2024#, 1900, 2)
        Dim dlg As New ResByDayReportDlg
        dlg.Show()
        dlg.cdteDatesFrom.Value = #3/4/2024#
        dlg.cdteDatesTo.Value = #3/5/2024#
        dlg.chkFirstName.Checked = False
        dlg.chkPhoneNumber.Checked = True
        dlg.chkStatus.Checked = True
        dlg.chkArrivalTime.Checked = True
        Dim csv = Path.Combine(dir, "res.csv")
        Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(), ExportAndClose(1), SaveAs(csv))
        Assert.Equal({"Date,Time,Last Name,Group Size,Table,Phone,Status,Arrival",
                      "Mon 04 Mar 2024,7:00 PM,Smith,4,""T1, T2"",(555) 1111111,Seated,6:55 PM",
                      "Tue 05 Mar 2024,6:30 PM,Jones,2,,(555) 2222222,Pending,"}, File.ReadAllLines(csv))
        dlg.Close()
    End Sub

    <Fact> Public Sub CallLogReportShowsEachCallOrTheCallsPerDay()
        Dim dir = Create()
        AddOptions()
        Dim anne = AddCustomer("Anne", "Smith", "1111111")
        For Each c In {Tuple.Create(#3/4/2024#, 1815, "1111111"), Tuple.Create(#3/4/2024#, 1900, "9999999"), Tuple.Create(#3/4/2024#, 1930, "9999999"), Tuple.Create(#3/5/2024#, 1200, "1111111"), Tuple.Create(#3/9/2024#, 1200, "1111111")}
            Dim id = CallLogInterface.Add(New CallLog With {.AreaCode = "555", .PhoneNumber = c.Item3, .TelCoName = "CALLER", .CallDate = c.Item1, .CallTime = c.Item2})
            If c.Item3 = "1111111" Then Sql("INSERT INTO Call_Cust (CallLogId, CustomerId) VALUES (@p0, @p1)", id, anne)
        Next
        For Each detail In {True, False}
            Dim dlg As New CallsByDayReportDlg
            dlg.Show()
            dlg.cdteDatesFrom.Value = #3/4/2024#
            dlg.cdteDatesTo.Value = #3/5/2024#
            dlg.optDetail.Checked = detail
            dlg.optSummary.Checked = Not detail
            Dim csv = Path.Combine(dir, detail & ".csv")
            Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(), ExportAndClose(1), SaveAs(csv))
            If detail Then
                Assert.Equal(5, File.ReadAllLines(csv).Length)
                Assert.Equal("Date,Time,Phone,Caller ID Name,Customer,Status", File.ReadAllLines(csv)(0))
                Assert.StartsWith("04 Mar 2024,6:15 PM,(555) 1111111,CALLER,Anne Smith,", File.ReadAllLines(csv)(1))
            Else
                Assert.Equal({"Date,Calls,Numbers,Known Customers", "04 Mar 2024,3,2,1", "05 Mar 2024,1,1,1"}, File.ReadAllLines(csv))
            End If
            dlg.Close()
        Next
    End Sub

    ''' <summary>Reservations over two weeks: phone and walk-in, a cancelled one, with wait and stay times.</summary>
    Private Shared Sub AddTrendsReservations()
        AddOptions()
        AddReservation(0, #3/4/2024#, 1900, 4, arrival:=1850, seating:=1900, departure:=2030)
        AddReservation(0, #3/4/2024#, 2000, 2, walkin:=True, arrival:=2000, seating:=2010, departure:=2100)
        AddReservation(0, #3/5/2024#, 1900, 6, Constants.eReservationStatus.Cancelled)
        AddReservation(0, #3/11/2024#, 1200, 3)
        AddReservation(0, #3/11/2024#, 2200, 5)
    End Sub

    <Fact> Public Sub TrendsReportAndChartSumTheReservationsPerDay()
        Dim dir = Create()
        AddTrendsReservations()
        Dim dlg As New TrendsReportDlg
        dlg.Show()
        dlg.dteFromDate.Value = #3/4/2024#
        dlg.dteToDate.Value = #3/11/2024#
        dlg.optGroupDate.Checked = True
        dlg.chkLostCustomers.Checked = True
        Dim csv = Path.Combine(dir, "trends.csv")
        Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(), ExportAndClose(1), SaveAs(csv))
        Dim lines = File.ReadAllLines(csv)
        Assert.Equal("Period,Total Reservations,Phone Reservations,Walk-in Reservations,Total Customers,Phone Customers,Walk-in Customers,Lost Customers", lines(0))
        Assert.Equal({"Mon 04 Mar,2,1,1,6,4,2,0", "Tue 05 Mar,0,0,0,0,0,0,6"}, lines.Skip(1).Take(2))
        Assert.Equal("Mon 11 Mar,2,2,0,8,8,0,0", lines.Last())
        Assert.Equal(9, lines.Length)
        Dim chart = Application.OpenForms.OfType(Of TestChart).Single()
        Dim data = CType(GetType(TestChart).GetField("mdtData", Hidden).GetValue(chart), DataTable)
        Assert.Equal({2, 0, 0, 0, 0, 0, 0, 2}, data.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("TotalReservations"))))
        chart.Close()
        dlg.Close()
    End Sub

    <Fact> Public Sub TrendsSumByPeriodWeekdayAndFunction()
        TestDb.Create()
        AddTrendsReservations()
        Dim dlg As New TrendsReportDlg
        dlg.Show()
        Dim generate = Function(name As String, o As rmsDefinitions.TrendsReport)
                           Dim dt As New DataTable
                           Assert.True(CBool(GetType(TrendsReportDlg).GetMethod(name, Hidden).Invoke(dlg, {dt, o})))
                           Return dt
                       End Function
        Dim options = Function(sumBy As Decimal, groupBy As Integer, startTime As Integer, endTime As Integer)
                          Return New rmsDefinitions.TrendsReport With {.DatesFrom = #3/4/2024#, .DatesTo = #3/17/2024#, .StartTime = startTime, .EndTime = endTime,
                              .SumBy = sumBy, .GroupBy = groupBy, .IncludeMonday = True, .IncludeTuesday = True, .IncludeTotalRes = True, .IncludeWaitTimes = True}
                      End Function
        ' Weeks: the cancelled booking counts only as lost customers; waits and stays in minutes.
        Dim weeks = generate("GenerateDataTable", options(7, EnumGroupBy.GroupByDate, 0, 2400))
        Assert.Equal({2, 2}, weeks.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("TotalReservations"))))
        Assert.Equal({6, 0}, weeks.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("LostCustomers"))))
        Assert.Equal({10, 10, 10.0, 90, 50, 70.0}, {weeks.Rows(0)("MaxWaitLength"), weeks.Rows(0)("MinWaitLength"), weeks.Rows(0)("AvgWaitLength"),
                                                    weeks.Rows(0)("MaxStayLength"), weeks.Rows(0)("MinStayLength"), weeks.Rows(0)("AveStayLength")}.Select(Function(v) CDbl(v)))
        ' Two-hour slots of the ticked days only; a booking at the end time falls in the last slot.
        Dim opts = options(0.02D, EnumGroupBy.GroupByHour, 1800, 2200)
        opts.IncludeTuesday = False
        Dim slots = generate("GenerateDataTable", opts)
        Assert.Equal({"04 Mar 18:00", "04 Mar 20:00", "11 Mar 18:00", "11 Mar 20:00"}, slots.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Period"))))
        Assert.Equal({1, 1, 0, 1}, slots.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("TotalReservations"))))
        ' Grouped by time: each slot summed over every day of the range.
        Dim times = generate("GenerateDataTable", options(0.12D, EnumGroupBy.GroupByNone, 0, 2400))
        Assert.Equal({"00:00 - 12:00", "12:00 - 24:00"}, times.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Period"))))
        Assert.Equal({0, 4}, times.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("TotalReservations"))))
        ' By function: a row per measure and ticked day, a column per slot.
        Dim byFunction = generate("GenerateDataTableByFunction", options(0.12D, EnumGroupBy.GroupByFunction, 0, 2400))
        Assert.Equal(8, byFunction.Rows.Count)
        Assert.Equal({"Total Reservations", "04 Mar", "", "Mon", "0", "2"}, byFunction.Rows(0).ItemArray.Select(Function(v) v.ToString()))
        Assert.Equal({"Average Wait (minutes)", "04 Mar", "", "Mon", "", "10"}, byFunction.Rows(4).ItemArray.Select(Function(v) v.ToString()))
        dlg.Close()
    End Sub

    <Fact> Public Sub TableReportMarksTablesInUseDayByDayAndPrints()
        TestDb.Create()
        optionsInterface.Add(New rmsDefinitions.Options With {.Granularity = 2, .StartMonday = 1800, .EndMonday = 2130, .StartTuesday = 1800, .EndTuesday = 2130})
        ' No table options stored: the report takes the defaults (two hours in use).
        Sql("INSERT INTO TableMapName (TableMapName, IsDefault) VALUES ('Main', 1)")
        Sql("INSERT INTO TableMap (TableMapId, TableIdentifier, ObjectType) VALUES (1, 'T1', 4), (1, 'T2', 4), (1, 'T3', 5), (1, 'T4', 4)")
        For Each t In {Tuple.Create(1900, 1), Tuple.Create(2000, 3)}
            Sql("INSERT INTO TableReservation (TableMapId, TableId, ReservationId) VALUES (1, @p0, @p1)", t.Item2, AddReservation(0, #3/4/2024#, t.Item1, 2))
        Next
        Dim dlg As New TablesReportDlg
        dlg.Show()
        dlg.cdteDatesFrom.Value = #3/4/2024#
        dlg.cdteDatesTo.Value = #3/5/2024#
        Dim marks As New List(Of String)
        Dim shown = Dialogs.Drive(Sub() dlg.btnGenerate.PerformClick(),
                          Sub(f As Form)
                              Dim rpt = CType(f, TableReport)
                              Dim grid = rpt.flxTableMap
                              Dim read = Sub() marks.Add(String.Join(" ", Enumerable.Range(1, 4).Select(Function(c) grid(1, c).ToString() & "=" &
                                                  String.Join(",", Enumerable.Range(2, grid.Rows.Count - 2).Where(Function(r) CStr(grid(r, c)) = "X").Select(Function(r) CStr(grid(r, 0)))))))
                              read()
                              rpt.btnNext.PerformClick()
                              read()
                              rpt.btnPrintSelected.PerformClick()
                              rpt.Close()
                          End Sub)
        Assert.Equal({"T1=7:00 PM,7:30 PM,8:00 PM,8:30 PM T2= T3=8:00 PM,8:30 PM,9:00 PM,9:30 PM T4=", "T1= T2= T3= T4="}, marks)
        Assert.Equal(2, shown.Count)
        dlg.Close()
    End Sub

    <Fact> Public Sub ReportOptionsAreCheckedWithTheirMessages()
        TestDb.Create()
        AddOptions()
        Dim customers As New CustomerReportDlg
        customers.Show()
        For Each chk In {customers.chkFirstName, customers.chkLastName, customers.chkAddress, customers.chkPhoneNumber}
            chk.Checked = False
        Next
        Assert.Equal({Message(747)}, Dialogs.Answer(Sub() customers.btnGenerate.PerformClick()))
        customers.chkPhoneNumber.Checked = True
        Assert.Equal({Message(890)}, Dialogs.Answer(Sub() customers.btnGenerate.PerformClick()))
        customers.Close()

        Dim reservations As New ResByDayReportDlg
        reservations.Show()
        Dim check = Sub(id As Integer) Assert.Equal({Message(id)}, Dialogs.Answer(Sub() reservations.btnGenerate.PerformClick()))
        For Each chk In {reservations.chkFirstName, reservations.chkLastName, reservations.chkGroupSize, reservations.chkTable}
            chk.Checked = False
        Next
        check(747)
        reservations.chkSeatingTime.Checked = True
        reservations.cdteDatesFrom.Value = Now.AddDays(1)
        check(846)
        reservations.cdteDatesFrom.Value = Now
        reservations.cboFromHours.SelectedValue = 2400
        check(852)
        reservations.cboFromHours.SelectedValue = 0
        check(890)
        reservations.Close()

        Dim calls As New CallsByDayReportDlg
        calls.Show()
        calls.cdteDatesTo.Value = Now.AddDays(-1)
        Assert.Equal({Message(846)}, Dialogs.Answer(Sub() calls.btnGenerate.PerformClick()))
        calls.Close()

        Dim tables As New TablesReportDlg
        tables.Show()
        tables.cboFromHours.SelectedValue = 2400
        Assert.Equal({Message(852)}, Dialogs.Answer(Sub() tables.btnGenerate.PerformClick()))
        tables.cdteDatesTo.Value = Now.AddDays(-1)
        Assert.Equal({Message(846)}, Dialogs.Answer(Sub() tables.btnGenerate.PerformClick()))
        tables.Close()
    End Sub

    <Fact> Public Sub TrendsOptionsAreCheckedWithTheirMessages()
        TestDb.Create()
        AddOptions()
        Dim dlg As New TrendsReportDlg
        dlg.Show()
        Dim check = Sub(id As Integer, arg As String) Assert.Equal({Message(id, arg)}, Dialogs.Answer(Sub() dlg.btnGenerate.PerformClick()))
        dlg.chkAllHours.Checked = False
        dlg.cboFromHours.SelectedValue = 2000
        dlg.cboToHours.SelectedValue = 2100
        dlg.cboSum.SelectedValue = 0.02D
        check(749, "20:00 - 21:00")
        dlg.cboSum.SelectedValue = 0.01D
        dlg.chkChartTotalReservations.Checked = False
        dlg.chkChartTotalCustomers.Checked = False
        check(862, "chart")
        For Each chk In {dlg.chkTotalReservations, dlg.chkTotalCustomers, dlg.chkPhoneReservations, dlg.chkWalkReservations, dlg.chkPhoneCustomers, dlg.chkWalkCustomers}
            chk.Checked = False
        Next
        check(862, "report")
        For Each chk In {dlg.chkSunday, dlg.chkMonday, dlg.chkTuesday, dlg.chkWednesday, dlg.chkThursday, dlg.chkFriday, dlg.chkSaturday}
            chk.Checked = False
        Next
        check(887, Nothing)
        dlg.dteFromDate.Value = Now.AddDays(1)
        check(763, Nothing)
        dlg.chkGenerateReport.Checked = False
        dlg.chkGenerateChart.Checked = False
        check(824, Nothing)
        dlg.Close()
    End Sub

    Private Shared Sub ClickMenu(ByVal main As Main, ByVal key As String)
        GetType(Main).GetMethod("mnuMain_ToolClick", Hidden).Invoke(main, {main.mnuMain, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(main.mnuMain.Tools(key))})
    End Sub

    <Fact> Public Sub F1AndHelpTopicsShowTheirTopics()
        TestDb.Create()
        AddOptions()
        Dim dlg As New TrendsReportDlg
        dlg.Show()
        Dim f1 = System.Windows.Forms.Message.Create(dlg.btnGenerate.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)
        Dim filter As New rmsControls.HelpKeyFilter
        Assert.StartsWith("Trends: ", Dialogs.Answer(Sub() filter.PreFilterMessage(f1)).Single())
        dlg.Close()
        Dim main As New Main
        Assert.StartsWith("Help Topics: The reservation manager", Dialogs.Answer(Sub() ClickMenu(main, "mnuHelpTopics")).Single())
        main.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the web service stand-in, whose newest version is the one given, on the port that
    ''' the tests' App.config names for the program's setting rcmsInterface.Url.
    ''' </summary>
    Private Shared Function StartService(ByVal dir As String, ByVal latest As String) As Process
        Dim folder = Directory.CreateDirectory(Path.Combine(dir, "service" & latest)).FullName
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/WebService/bin/Debug/rcmsWebService.exe")
        File.Copy(exe, Path.Combine(folder, "rcmsWebService.exe"))
        File.WriteAllText(Path.Combine(folder, "rcmsWebService.exe.config"), File.ReadAllText(exe & ".config").Replace("""LatestVersion"" value=""1.4.0""", """LatestVersion"" value=""" & latest & """"))
        Dim service = Process.Start(New ProcessStartInfo("mono", "rcmsWebService.exe") With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True})
        service.StandardOutput.ReadLine()
        ' Mono's System.Web puts in its own configuration system when the first proxy is made; in
        ' the test host that one reads the host's config file, so the client one, which reads the
        ' tests' App.config as rmsMain.exe reads its own, is put back.
        Dim proxy As New rmsMain.rcmsInterface.rcmsInterface
        GetType(Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing,
            Activator.CreateInstance(GetType(Configuration.ConfigurationManager).Assembly.GetType("System.Configuration.ClientConfigurationSystem"), True))
        Return service
    End Function

    Private Shared Sub StopService(ByVal service As Process)
        If Not service.HasExited Then service.Kill()
        service.WaitForExit()
    End Sub

    <Fact> Public Sub CheckForUpdatesSaysWhetherANewerVersionExists()
        Dim dir = TestDb.Create()
        Dim main As New Main
        For Each latest In {"1.4.0", "1.5.0"}
            Dim service = StartService(dir, latest)
            Try
                ClickMenu(main, "mnuHelpCheckUpdates")
                Dim frm = Application.OpenForms.OfType(Of CheckUpdates).Single()
                Dim waited = Stopwatch.StartNew()
                Do While frm.lblStatus.Text.StartsWith("Checking") OrElse frm.lblStatus.Text = ""
                    Application.DoEvents()
                    If waited.Elapsed.TotalSeconds > 20 Then Exit Do
                Loop
                If latest = "1.4.0" Then
                    Assert.Equal("No update is available: version 1.4.0 is the latest.", frm.lblStatus.Text)
                    Assert.False(frm.lnkUpdatePage.Visible)
                Else
                    Assert.Equal("A newer version than 1.4.0 is available. Its page is:", frm.lblStatus.Text)
                    Assert.Equal("http://127.0.0.1:8731/updates.html", frm.lnkUpdatePage.Text)
                End If
                frm.Close()
            Finally
                StopService(service)
            End Try
        Next
        main.Dispose()
    End Sub

    Private Shared Sub ShowCrash(ByVal text As String)
        Dim frm As New FatalError
        frm.ShowDialog(text)
    End Sub

    <Fact> Public Sub CrashReportIsSavedOrSent()
        Dim dir = TestDb.Create()
        Dim service = StartService(dir, "1.4.0")
        Try
            Dialogs.Drive(Sub() ShowCrash("Boom: database locked"), Sub(f As Form) CType(f, FatalError).btnClose.PerformClick())
            Assert.Equal("Boom: database locked", File.ReadAllText(Directory.GetFiles(dir, "Err*.txt").Single()).Trim())
            Dim send = Sub(f As Form)
                           Dim fe = CType(f, FatalError)
                           fe.txtEmail.Text = "anne@example.com"
                           fe.txtComment.Text = "while saving"
                           fe.btnSend.PerformClick()
                           If fe.Visible Then fe.Close()
                       End Sub
            Dim shown = Dialogs.Drive(Sub() ShowCrash("Boom: disk full"), send)
            Assert.EndsWith(Messages.GetString(920), shown(1))
            Dim report = File.ReadAllText(Directory.GetFiles(Path.Combine(dir, "service1.4.0", "reports")).Single())
            Assert.Contains("Email: anne@example.com", report)
            Assert.Contains("Comment: while saving", report)
            Assert.Contains("Boom: disk full", report)
            service.Kill()
            service.WaitForExit()
            shown = Dialogs.Drive(Sub() ShowCrash("Boom: disk full"), send)
            Assert.EndsWith(Messages.GetString(923), shown(1))
        Finally
            StopService(service)
        End Try
    End Sub
End Class
