Imports System.Reflection
Imports rmsDataAccess
Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

''' <summary>
''' Exercises the reservation screens and their data layer end to end. Each test rebuilds the
''' database with TestDb.Create and seeds options, reservations and table maps through the shared
''' helpers. It then drives forms by setting controls and clicking buttons, and checks grid text,
''' message-box texts and stored rows. Message boxes are answered through Dialogs.Answer, whose
''' result is compared as the list of texts shown. Modal forms are worked inside OnModal, whose
''' timer reaches the form while the opening call blocks. Dates are relative to Now, and Tomorrow is
''' fixed once when the type is first used.
''' </summary>
Public Class ReservationTests
    ''' <summary>
    ''' Taken from the clock once, at type initialization, and shared by every test; it is
    ''' tomorrow's date at midnight, so it compares equal to a date control's Value.Date.
    ''' </summary>
    Private Shared ReadOnly Tomorrow As Date = Now.Date.AddDays(1)

    ''' <summary>The options rows the setup wizard writes: every day open from start to end (hhmm), area code 555.</summary>
    Private Shared Function AddOptions(ByVal start As Integer, ByVal finish As Integer, Optional ByVal granularity As Integer = 2,
                                       Optional ByVal closed As DayOfWeek = CType(-1, DayOfWeek)) As rmsDefinitions.Options
        ' With the default granularity of 2, a 1700 to 2200 day gives the 10 grid rows the first
        ' test expects, starting at 5:00 PM, that is, half-hour rows. Granularity 3 is used where
        ' the tests expect times rounded to 15 minutes.
        Dim o As New rmsDefinitions.Options With {.DefaultAreaCode = "555", .Granularity = granularity, .ReservationLength = 120, .MaximumOccupancy = 10}
        ' Property names are built from the day name, for example "StartMonday" and "EndMonday".
        ' The closed day gets -1 for both. The default CType(-1, DayOfWeek) matches no day, so
        ' every day is open.
        For Each d As DayOfWeek In [Enum].GetValues(GetType(DayOfWeek))
            CallByName(o, "Start" & d.ToString, CallType.Let, If(d = closed, -1, start))
            CallByName(o, "End" & d.ToString, CallType.Let, If(d = closed, -1, finish))
        Next
        ' Both option stores get a row; the CallOptions row keeps its defaults.
        optionsInterface.Add(o)
        CallOptionsInterface.Add(New CallOptions)
        Return o
    End Function

    ''' <summary>
    ''' The default status 1 is what the grid shows as Pending. Add's return value is used as the
    ''' ReservationId by GetReservation and the table-reservation calls.
    ''' </summary>
    Private Shared Function AddReservation(ByVal last As String, ByVal day As Date, ByVal time As Integer, ByVal size As Integer,
                                           Optional ByVal status As Integer = 1, Optional ByVal customerId As Integer = -1) As Integer
        Return ReservationsInterface.Add(New Reservations With {.LastName = last, .ReservationDate = day, .ReservationTime = time,
                                                                .GroupSize = size, .Status = status, .CustomerId = customerId})
    End Function

    ''' <summary>A map of rectangles 50 x 40 in a row, each seating 4 (3 when joined); returns the TableIds.</summary>
    Private Shared Function AddMap(ByVal name As String, ByVal ParamArray identifiers() As String) As Integer()
        ' Table i spans X from 10 + 100 * i to 60 + 100 * i and Y from 10 to 50. T1 covers 10 to
        ' 60 and T2 covers 110 to 160, which is why clicks at x 40 and x 140 in the picker land on
        ' them.
        Dim mapId = TableMapNameInterface.Add(New TableMapName With {.TableMapName = name})
        Dim tables As New ArrayList
        For i = 0 To identifiers.Length - 1
            tables.Add(New TableMap With {.TableIdentifier = identifiers(i), .ObjectType = 4, .MaxCapacity = 4, .CapacityJoinOne = 3,
                                          .X1 = 10 + 100 * i, .Y1 = 10, .X2 = 60 + 100 * i, .Y2 = 50})
        Next
        Assert.True(TableMapInterface.SaveMap(mapId, tables))
        ' The ids are read from the same objects after SaveMap, so the result is whatever TableId
        ' SaveMap left on each, in identifier order.
        Return tables.Cast(Of TableMap).Select(Function(t) t.TableId).ToArray()
    End Function

    Private Shared Function ShowMain() As Main
        Dim frm As New Main With {.PriviledgeLevel = 1}
        ' Showing Main must raise exactly one message box, whose text starts with message 823 and
        ' a colon. It is answered OK, and Single fails the test on zero or several.
        Assert.StartsWith(Messages.GetString(823) & ":", Dialogs.Answer(Sub() frm.Show(), DialogResult.OK).Single())
        Return frm
    End Function

    ''' <summary>The grid rows with a text: time, details and (in detail) status.</summary>
    Private Shared Function GridText(ByVal frm As Main) As String()
        ' Rows whose column 5 is empty are skipped. Each entry joins column 1 (the hhmm time),
        ' column 5 and column 6, then trims, so a summary row without a status reads "1800 2
        ' reservations, 6 people".
        Dim g = frm.flxReservations
        Return Enumerable.Range(0, g.Rows.Count).Where(Function(r) CStr(g(r, 5)) <> "").Select(
            Function(r) Trim(g(r, 1) & " " & g(r, 5) & " " & g(r, 6))).ToArray()
    End Function

    Private Shared Sub SelectRow(ByVal frm As Main, ByVal text As String)
        Dim g = frm.flxReservations
        ' Matches the same joined text as GridText, and First throws if no row carries it.
        Dim target = Enumerable.Range(0, g.Rows.Count).First(Function(r) Trim(g(r, 1) & " " & g(r, 5) & " " & g(r, 6)) = text)
        ' Steps off the target first so that the final assignment is a change of row. With a
        ' single row, (0 + 1) Mod 1 is 0, so the row cannot move and the assignment repeats.
        If g.Row = target Then g.Row = (target + 1) Mod g.Rows.Count
        g.Row = target
    End Sub

    ''' <summary>
    ''' Runs an action that opens a modal form of type T and works that form with handle while it is
    ''' open; a failure in handle cancels every modal window and is thrown afterwards.
    ''' </summary>
    Private Shared Sub OnModal(Of T As Form)(ByVal action As Action, ByVal handle As Action(Of T))
        ' Both locals are captured by the Tick handler and read after action returns. The timer
        ' ticks through the message loop that the modal form keeps running while action blocks.
        Dim failure As Exception = Nothing
        Dim handled As Boolean
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Once handle has thrown, every later tick cancels every open
                                   ' modal form, so action unblocks instead of hanging the test.
                                   If failure IsNot Nothing Then
                                       For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                           Dialogs.Answer(Sub() f.DialogResult = DialogResult.Cancel)
                                       Next
                                   End If
                                   ' Only the first modal T that appears is handled; later ticks
                                   ' return here and only run the cancel sweep above.
                                   Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal)
                                   If handled OrElse frm Is Nothing Then Return
                                   ' Set before handle runs, so a tick that arrives while handle
                                   ' is still working returns at once instead of handling the form
                                   ' a second time.
                                   handled = True
                                   Try
                                       handle(frm)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                               End Sub
        ' The timer starts before action because action only returns after the modal form has
        ' closed.
        timer.Start()
        Try
            action()
        Finally
            ' Disposing in Finally stops the ticks even when action throws.
            timer.Dispose()
        End Try
        ' Rethrows with the original stack trace rather than one pointing here.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        ' Fails when no modal T was seen before action returned.
        Assert.True(handled, GetType(T).Name & " was not shown")
    End Sub

    ''' <summary>A press at (x1, y1), a move to (x2, y2) and the release there, as the mouse gives them (a click when they are the same).</summary>
    Private Shared Sub Drag(ByVal c As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        ' The move is dropped when both points are equal, so a click is just a down and an up at
        ' one point.
        For Each e In {("OnMouseDown", x1, y1), ("OnMouseMove", x2, y2), ("OnMouseUp", x2, y2)}.Where(Function(m) m.Item1 <> "OnMouseMove" OrElse x1 <> x2 OrElse y1 <> y2)
            ' The On* methods are protected, hence the reflection. Each event uses the left
            ' button, one click and zero wheel delta.
            GetType(Control).GetMethod(e.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, e.Item2, e.Item3, 0)})
        Next
    End Sub

    ''' <summary>
    ''' Message 805, ": " and the formatted message, matching what Dialogs.Answer reports for a
    ''' question box.
    ''' </summary>
    Private Shared Function Question(ByVal id As Integer, ByVal ParamArray args() As Object) As String
        Return Messages.GetString(805) & ": " & Messages.GetString(id, args)
    End Function

    <Fact> Public Sub DayShowsInSummaryAndDetailAndDayButtonsMoveTheDate()
        TestDb.Create()
        ' Today is closed, so Main opens on an empty grid with walk-ins disabled.
        AddOptions(1700, 2200, closed:=Now.DayOfWeek)
        AddReservation("Smith", Tomorrow, 1800, 4)
        AddReservation("Jones", Tomorrow, 1800, 2)
        AddReservation("Brown", Tomorrow, 1930, 6, Constants.eReservationStatus.Cancelled)
        AddReservation("Early", Tomorrow.AddDays(1), 1700, 3)
        Dim frm = ShowMain()
        Assert.Equal(0, frm.flxReservations.Rows.Count)
        Assert.False(frm.btnWalkin.Enabled)
        frm.optTodayPlus1.Checked = True
        Assert.Equal(Format(Tomorrow, "dddd MMMM dd, yyyy"), frm.lblReservationDate.Text)
        Assert.Equal(10, frm.flxReservations.Rows.Count)
        Assert.Equal("5:00 PM", frm.flxReservations(0, 0))
        ' The summary row adds up the two pending 1800 bookings, 4 + 2 = 6 people; the cancelled
        ' 1930 booking has no summary row.
        Assert.Equal({"1800 2 reservations, 6 people"}, GridText(frm))
        frm.optDetail.Checked = True
        ' Detail view lists one row per reservation, cancelled ones included, in the order they
        ' were added.
        Assert.Equal({"1800 Smith - 4 people Pending", "1800 Jones - 2 people Pending", "1930 Brown - 6 people Cancelled"}, GridText(frm))
        frm.optTodayPlus2.Checked = True
        Assert.Equal({"1700 Early - 3 people Pending"}, GridText(frm))
        ' Setting the date control back to tomorrow re-checks the matching day button.
        frm.cdteReservation.Value = Tomorrow
        Assert.True(frm.optTodayPlus1.Checked)
        Assert.Equal(3, GridText(frm).Length)
        frm.Close()
        ' After the form closes in detail view, the stored MainDetSum option reads "0".
        Assert.Equal("0", rmsControls.FormUtils.GetOption("MainDetSum"))
    End Sub

    <Fact> Public Sub BookingFromTheGridLinksTheCustomerByPhoneAndShowsInTheDay()
        TestDb.Create()
        AddOptions(1700, 2200)
        Dim frm = ShowMain()
        frm.optTodayPlus1.Checked = True
        ' With half-hour rows from 5:00 PM, row 2 is 6:00 PM. That is why the Anne booking opens
        ' at hour 6, minute index 0 and AmPm value 2.
        frm.flxReservations.Row = 2
        Dim shown As New List(Of String)
        Dim book = Sub(first As String, hour As Integer, size As String)
                       OnModal(Of reservation)(Sub() frm.btnNew.PerformClick(),
                           Sub(r)
                               Assert.Equal(Tomorrow, CDate(r.cdteReservation.Value).Date)
                               If first = "Anne" Then Assert.Equal({6, 0, 2}, {r.cboReservationHour.SelectedValue, r.cboReservationMinutes.SelectedValue, r.cboReservationAmPm.SelectedValue})
                               r.ctxtPhoneNumber.Text = "1234567"
                               r.ctxtFirstName.Text = first
                               r.ctxtLastName.Text = "Smith"
                               r.ctxtGroupSize.Text = size
                               ' Hour 10 falls outside the 1700 to 2200 day, so the first save
                               ' shows out-of-hours message 772 and is answered OK. The hour is
                               ' then corrected and saved again, with message 781 answered Yes.
                               r.cboReservationHour.SelectedValue = 10
                               shown.AddRange(Dialogs.Answer(Sub() r.btnSave.PerformClick(), DialogResult.OK))
                               r.cboReservationHour.SelectedValue = hour
                               shown.AddRange(Dialogs.Answer(Sub() r.btnSave.PerformClick(), DialogResult.Yes))
                           End Sub)
                   End Sub
        book("Anne", 6, "4")
        Assert.Equal({Question(772, Tomorrow.DayOfWeek.ToString, "5:00 PM", "10:00 PM"), Question(781)}, shown)
        Assert.Equal({"1800 1 reservation, 4 people"}, GridText(frm))
        shown.Clear()
        ' The second booking uses the same phone and shows only one message, as Assert.Single
        ' below checks.
        book("A", 7, "2")
        Assert.Single(shown)
        Assert.Equal({"1800 1 reservation, 4 people", "1900 1 reservation, 2 people"}, GridText(frm))
        ' Both bookings share one customer row, and both reservations carry its CustomerId.
        Dim customers = dbSQLBase.GetDataTable("SELECT CustomerId, LastName, PhoneNumber FROM Customers")
        Assert.Equal({"Smith", "1234567"}, customers.Rows.Cast(Of DataRow).Single().ItemArray.Skip(1))
        Assert.Equal({customers.Rows(0)(0), customers.Rows(0)(0)}, dbSQLBase.GetDataTable("SELECT CustomerId FROM Reservations").Rows.Cast(Of DataRow).Select(Function(d) d(0)))
        frm.Close()
    End Sub

    <Fact> Public Sub ChangedReservationMovesInTheDay()
        TestDb.Create()
        AddOptions(1700, 2200)
        ' The reservation is linked to an existing customer, which is why the last name is
        ' disabled on edit.
        Dim id = AddReservation("Smith", Tomorrow, 1800, 4, customerId:=CustomersInterface.Add(New Customers With {.LastName = "Smith", .AreaCode = "555", .PhoneNumber = "1234567"}))
        Dim frm = ShowMain()
        frm.optTodayPlus1.Checked = True
        frm.optDetail.Checked = True
        SelectRow(frm, "1800 Smith - 4 people Pending")
        OnModal(Of reservation)(Sub() frm.btnEdit.PerformClick(),
            Sub(r)
                Assert.Equal("4", r.ctxtGroupSize.Text)
                Assert.False(r.ctxtLastName.Enabled)
                ' The AM/PM box is left as loaded, so 7 and 30 save as 1930, with no messages.
                r.cboReservationHour.SelectedValue = 7
                r.cboReservationMinutes.SelectedValue = 30
                r.ctxtGroupSize.Text = "5"
                Assert.Empty(Dialogs.Answer(Sub() r.btnSave.PerformClick()))
            End Sub)
        Assert.Equal({"1930 Smith - 5 people Pending"}, GridText(frm))
        Assert.Equal(1930, ReservationsInterface.GetReservation(id).ReservationTime)
        frm.Close()
    End Sub

    <Fact> Public Sub WalkinIsBookedNowAsArrivedAndTheBookSelectsTheCurrentSlot()
        TestDb.Create()
        ' Hours 0 to 0 with granularity 3. The book is expected to open on Now rounded down to 15
        ' minutes: at 14:37, 1400 + (37 \ 15) * 15 = 1430.
        AddOptions(0, 0, 3)
        Dim frm = ShowMain()
        Dim slot = Now.Hour * 100 + (Now.Minute \ 15) * 15
        Assert.Equal(slot, frm.flxReservations(frm.flxReservations.Row, 1))
        frm.optDetail.Checked = True
        OnModal(Of WalkinReservation)(Sub() frm.btnWalkin.PerformClick(),
            Sub(r)
                Assert.False(r.cboReservationHour.Enabled)
                r.ctxtLastName.Text = "Walker"
                r.ctxtGroupSize.Text = "2"
                Assert.Empty(Dialogs.Answer(Sub() r.btnSave.PerformClick()))
            End Sub)
        ' Single fails unless exactly one reservation exists for today.
        Dim saved = ReservationsInterface.GetAllReservationsByDay(Now).Cast(Of Reservations).Single()
        Assert.True(saved.Walkin)
        Assert.Equal({slot, Constants.eReservationStatus.Arrived}, {saved.ReservationTime, saved.Status})
        Assert.Equal({slot & " Walker (walk-in) - 2 people Arrived"}, GridText(frm))
        frm.Close()
    End Sub

    <Fact> Public Sub StatusButtonsMoveForwardAskBeforeGoingBackAndCancellingFreesTables()
        TestDb.Create()
        AddOptions(1700, 2200)
        Dim id = AddReservation("Smith", Tomorrow, 1800, 4)
        Dim tables = AddMap("Main room", "T1")
        ' Links the reservation to the one table on map 1; column 7 of its grid row then shows
        ' "T1".
        TableReservationInterface.SaveTablesForReservation(id, 1, tables)
        Dim frm = ShowMain()
        frm.optTodayPlus1.Checked = True
        frm.optDetail.Checked = True
        SelectRow(frm, "1800 Smith - 4 people Pending")
        Assert.Equal("T1", frm.flxReservations(frm.flxReservations.Row, 7))
        ' Arrived then Seated leaves status 3 and stamps today's ArrivalDate.
        frm.optArrived.Checked = True
        frm.optSeated.Checked = True
        Assert.Equal(3, ReservationsInterface.GetReservation(id).Status)
        Assert.Equal(Now.Date, ReservationsInterface.GetReservation(id).ArrivalDate)
        ' Stepping back to Pending asks question 795. The answer No keeps status 3 and leaves
        ' Seated checked.
        Assert.Equal({Question(795, "Pending")}, Dialogs.Answer(Sub() frm.optPending.Checked = True, DialogResult.No))
        Assert.True(frm.optSeated.Checked)
        Assert.Equal(3, ReservationsInterface.GetReservation(id).Status)
        ' Cancelling asks 906. The answer Yes stores status 5 and removes the reservation's table
        ' links.
        Assert.Equal({Question(906)}, Dialogs.Answer(Sub() frm.optCancelled.Checked = True, DialogResult.Yes))
        Assert.Equal(5, ReservationsInterface.GetReservation(id).Status)
        Assert.Empty(TableReservationInterface.GetTablesByReservation(id))
        Assert.Equal({"1800 Smith - 4 people Cancelled"}, GridText(frm))
        ' With every reservation deleted behind the form, choosing Completed on the stale row
        ' leaves the grid empty.
        dbSQLBase.ExecuteNonQuery("DELETE FROM Reservations")
        Dialogs.Answer(Sub() frm.optCompleted.Checked = True, DialogResult.Yes)
        Assert.Empty(GridText(frm))
        frm.Close()
    End Sub

    <Fact> Public Sub PastReservationIsEnteredWithItsTimesAndCorrectedFromTheBook()
        TestDb.Create()
        AddOptions(1700, 2200)
        Dim yesterday = Now.Date.AddDays(-1)
        Dim past As New PastReservations
        past.Show()
        past.cdteReservation.Value = yesterday
        past.ctxtLastName.Text = "Late"
        past.ctxtGroupSize.Text = "4"
        ' The hour, minute and AmPm values 7, 0 and 2 are stored as 1900 in the assertion below.
        past.cboStatus.SelectedValue = "4"
        past.cboReservationHour.SelectedValue = 7 : past.cboReservationMinutes.SelectedValue = 0 : past.cboReservationAmPm.SelectedValue = 2
        past.cboSeatingHour.SelectedValue = 7 : past.cboSeatingMinutes.SelectedValue = 10 : past.cboSeatingAmPm.SelectedValue = 2
        ' Saving without an arrival time shows 885; the OK answer leaves the form open for the
        ' correction.
        Assert.Equal({Question(885)}, Dialogs.Answer(Sub() past.btnSave.PerformClick(), DialogResult.OK))
        past.cboArrivalHour.SelectedValue = 7 : past.cboArrivalMinutes.SelectedValue = 5 : past.cboArrivalAmPm.SelectedValue = 2
        past.ctxtPhoneNumber.Text = "1234567"
        Assert.Equal({Question(781)}, Dialogs.Answer(Sub() past.btnSave.PerformClick(), DialogResult.Yes))
        Dim saved = ReservationsInterface.GetAllReservationsByDay(yesterday).Cast(Of Reservations).Single()
        ' Arrival 7:05 and seating 7:10 are stored as 1905 and 1910, and the new customer gets id
        ' 1.
        Assert.Equal({1900, 1905, 1910, 4, 4, 1}, {saved.ReservationTime, saved.ArrivalTime, saved.SeatingTime, saved.Status, saved.GroupSize, saved.CustomerId})
        ' Changes the stored phone, so the later edit works against a customer whose phone no
        ' longer matches the form's.
        dbSQLBase.ExecuteNonQuery("UPDATE Customers SET PhoneNumber = '7654321'")
        Dim frm = ShowMain()
        frm.optDetail.Checked = True
        frm.cdteReservation.Value = yesterday
        SelectRow(frm, "1900 Late - 4 people Completed")
        ' DoPastReservation is not public, so it is invoked through reflection. The form opens on
        ' the selected row's date and its 7:00 PM time.
        OnModal(Of PastReservations)(Sub() GetType(Main).GetMethod("DoPastReservation", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing),
            Sub(p)
                Assert.Equal({yesterday, 7, 0, 2}, {p.cdteReservation.Value, p.cboReservationHour.SelectedValue, p.cboReservationMinutes.SelectedValue, p.cboReservationAmPm.SelectedValue})
                p.Close()
            End Sub)
        OnModal(Of PastReservations)(Sub() frm.btnEdit.PerformClick(),
            Sub(p)
                Assert.Equal("Late", p.ctxtLastName.Text)
                p.ctxtGroupSize.Text = "5"
                ' Status 1 on a past date makes the save ask 790. The answer No keeps the form
                ' open and nothing is saved.
                p.cboStatus.SelectedValue = "1"
                Assert.Equal({Question(790)}, Dialogs.Answer(Sub() p.btnSave.PerformClick(), DialogResult.No))
                p.cboStatus.SelectedValue = "4"
                ' New with unsaved changes asks 807. After the Yes answer, Late's change to 5
                ' people is kept, as the grid shows afterwards.
                Assert.Equal({Question(807)}, Dialogs.Answer(Sub() p.btnNew.PerformClick(), DialogResult.Yes))
                p.ctxtLastName.Text = "Next"
                p.ctxtGroupSize.Text = "2"
                p.cboStatus.SelectedValue = "4"
                Assert.Empty(Dialogs.Answer(Sub() p.btnSave.PerformClick()))
            End Sub)
        Assert.Equal({"1900 Late - 5 people Completed", "1900 Next - 2 people Completed"}, GridText(frm))
        ' The edit leaves the reservation on customer 1.
        Assert.Equal(1, ReservationsInterface.GetReservation(saved.ReservationId).CustomerId)
        frm.Close()
    End Sub

    <Fact> Public Sub NoShowsMarksOverduePendingReservations()
        TestDb.Create()
        Dim overdue = AddReservation("Gone", Now.Date.AddDays(-2), 1900, 2)
        Dim arrived = AddReservation("Came", Now.Date.AddDays(-2), 1900, 2, Constants.eReservationStatus.Arrived)
        Dim coming = AddReservation("Soon", Tomorrow, 1900, 2)
        Dim frm As New NoShows
        frm.Show()
        Assert.Equal(Messages.GetString(857), frm.lblMessage.Text)
        Assert.Equal({Question(856)}, Dialogs.Answer(Sub() frm.btnContinue.PerformClick(), DialogResult.OK))
        Assert.Equal({CInt(Constants.eReservationStatus.NoShow), Constants.eReservationStatus.Arrived, Constants.eReservationStatus.Pending},
                     {overdue, arrived, coming}.Select(Function(i) ReservationsInterface.GetReservation(i).Status))
        Assert.False(frm.Visible)
    End Sub

    <Fact> Public Sub TableMapIsDrawnSavedAndReopened()
        TestDb.Create()
        Dim frm As New TableMapDesign
        frm.Show(0)
        frm.txtMapName.Text = "Main room"
        frm.btnRectangle.PerformClick()
        ' Draws T1 from (10, 10) to (60, 50) with the rectangle tool; the capacity, join and fixed
        ' settings below apply to it while it is selected.
        Drag(frm.picCanvas, 10, 10, 60, 50)
        frm.nudMaxCapacity.Value = 4
        frm.nudJoinOne.Value = 6
        frm.chkFixed.Checked = True
        frm.btnStar.PerformClick()
        Drag(frm.picCanvas, 100, 10, 150, 60)
        frm.nudMaxCapacity.Value = 2
        frm.btnRectangle.PerformClick()
        Drag(frm.picCanvas, 200, 10, 240, 40)
        ' The third shape takes the next free identifier.
        Assert.Equal("T3", frm.txtIdentifier.Text)
        ' Delete removes the selected T3. Both drags below then work on T1.
        frm.btnDelete.PerformClick()
        Drag(frm.picCanvas, 30, 30, 40, 35)
        ' The stored T1 of (20, 15) to (80, 65) fits a move by (10, 5), to (20, 15) and (70, 55),
        ' followed by a drag of the bottom-right corner from (70, 55) to (80, 65).
        Drag(frm.picCanvas, 70, 55, 80, 65)
        frm.btnSave.PerformClick()
        ' Closing right after a save raises no question.
        Assert.Empty(Dialogs.Answer(Sub() frm.Close()))
        Dim mapId = TableMapNameInterface.GetDefaultMapId()
        Assert.Equal("Main room", TableMapNameInterface.GetTableMapName(mapId).TableMapName)
        ' Object type 4 is the rectangle and 5 the star. Fixed is stored as 1, and T2 keeps
        ' JoinOne 0.
        Assert.Equal({"T1 4 4 6 1 20 15 80 65", "T2 5 2 0 0 100 10 150 60"},
                     TableMapInterface.GetArrayListByMapId(mapId).Cast(Of TableMap).Select(Function(t) String.Join(" ", t.TableIdentifier,
                         t.ObjectType, t.MaxCapacity, t.CapacityJoinOne, t.Fixed, t.X1, t.Y1, t.X2, t.Y2)))
        frm = New TableMapDesign
        frm.Show(mapId)
        Assert.Equal("Main room", frm.txtMapName.Text)
        ' A click at (50, 40) lies inside T1 and selects it.
        Drag(frm.picCanvas, 50, 40, 50, 40)
        ' The selected shape's yellow outline is drawn over its fill.
        Dim shot As New Bitmap(100, 80)
        ' m_Picture is private, so it is read by reflection and drawn into a 100 x 80 bitmap.
        CType(GetType(TableMapDesign).GetField("m_Picture", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), DrawablePicture).Draw(Graphics.FromImage(shot))
        ' Pixel (20, 40) lies on T1's left edge at x 20.
        Assert.Equal(Color.Yellow.ToArgb, shot.GetPixel(20, 40).ToArgb)
        Assert.Equal({"T1", "4", "True"}, {frm.txtIdentifier.Text, frm.nudMaxCapacity.Value.ToString, frm.chkFixed.Checked.ToString})
        frm.txtIdentifier.Text = "A1"
        ' Closing with the renamed identifier unsaved asks 807, and the Yes answer saves "A1".
        Assert.Equal({Question(807)}, Dialogs.Answer(Sub() frm.Close(), DialogResult.Yes))
        Assert.Equal("A1", TableMapInterface.GetArrayListByMapId(mapId).Cast(Of TableMap).First().TableIdentifier)
    End Sub

    <Fact> Public Sub TableOptionsAreSavedAndResetToDefaults()
        TestDb.Create()
        AddOptions(1700, 2200)
        Dim frm As New TableOptions
        frm.Show()
        Assert.Equal(120, frm.cboReservationLength.SelectedValue)
        frm.dlgBackColor.Color = Color.Purple
        ' The colour set on the dialog beforehand becomes the within-30 colour. The button shows
        ' one box, answered OK.
        Assert.Single(Dialogs.Answer(Sub() frm.btnWithin30.PerformClick(), DialogResult.OK))
        frm.cboReservationLength.SelectedValue = 90
        frm.btnOk.PerformClick()
        Dim saved = TableOptionsInterface.GetTableOptions()
        Assert.Equal({Color.Purple.ToArgb, 90}, {saved.Within30Color, saved.InUseLength})
        frm = New TableOptions
        frm.Show()
        Assert.Equal(Color.Purple.ToArgb, frm.lblWithin30.BackColor.ToArgb)
        frm.btnReset.PerformClick()
        frm.btnOk.PerformClick()
        saved = TableOptionsInterface.GetTableOptions()
        ' Reset brings back orange and a length of 120, the ReservationLength written by
        ' AddOptions.
        Assert.Equal({Color.Orange.ToArgb, 120}, {saved.Within30Color, saved.InUseLength})
        ' Saving twice still leaves one TableOptions row.
        Assert.Equal(1, dbSQLBase.ExecuteScalar("SELECT COUNT(*) FROM TableOptions"))
    End Sub

    <Fact> Public Sub TablesChosenOnTheMapAreColouredCheckedAndReturned()
        TestDb.Create()
        AddOptions(1700, 2200)
        ' Only the movable and within-60 colours and the in-use length are set here.
        TableOptionsInterface.Add(New rmsDefinitions.TableOptions With {.InUseLength = 120, .MovableColor = Color.White.ToArgb, .Within60Color = Color.Purple.ToArgb})
        Dim tables = AddMap("Main room", "T1", "T2")
        ' T2 is held by a booking at 1945, 45 minutes after the 1900 being picked for. T2 shows
        ' the within-60 colour and T1, being free, the movable colour.
        TableReservationInterface.SaveTablesForReservation(AddReservation("Other", Tomorrow, 1945, 2), 1, {tables(1)})
        Dim shown As New List(Of String)
        Dim picker As New TablesSelect
        OnModal(Of TablesSelect)(Sub() picker.Show(New ArrayList, Tomorrow, 1900, 6, "", "Smith"),
            Sub(t)
                Dim picture = CType(GetType(TablesSelect).GetField("m_Picture", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t), DrawablePicture)
                Assert.Equal({Color.White.ToArgb, Color.Purple.ToArgb}, picture.Drawables.Cast(Of Drawable).Select(Function(d) d.NonSelectFillColor.ToArgb))
                Assert.Equal(Color.Purple.ToArgb, t.lblWithin60ColorKey.BackColor.ToArgb)
                ' T1 alone seats 4 of the 6. OK then asks 883, and the answer No keeps the picker
                ' open.
                Drag(t.picCanvas, 40, 50, 40, 50)
                shown.AddRange(Dialogs.Answer(Sub() t.btnOk.PerformClick(), DialogResult.No))
                Drag(t.picCanvas, 140, 50, 140, 50)
                ' T1 and T2 give 4 + 4 = 8 seats, or 3 + 3 = 6 when joined.
                Assert.Equal({"2", "8", "6"}, {t.lblNumSelected.Text, t.lblSelectedCapacity.Text, t.lblSelectedJoinCapacity.Text})
                ' Choosing the booked T2 raises 908 naming it, and the answer Yes accepts both
                ' tables.
                shown.AddRange(Dialogs.Answer(Sub() t.btnOk.PerformClick(), DialogResult.Yes))
            End Sub)
        Assert.Equal({Question(883), Question(908, "T2")}, shown)
        Assert.False(picker.CancelFlag)
        Assert.Equal(tables, picker.SelectedTables)
        ' Closing the window is a cancel too.
        Dim closed As New TablesSelect
        OnModal(Of TablesSelect)(Sub() closed.Show(New ArrayList, Tomorrow, 1900, 6, "", "Smith"), Sub(t) t.Close())
        Assert.True(closed.CancelFlag)
    End Sub

    <Fact> Public Sub ViewCustomerWorksOnTheFirstRowAndPastOnAClosedDay()
        TestDb.Create()
        AddOptions(1700, 2200, closed:=Now.DayOfWeek)
        AddReservation("Early", Tomorrow, 1700, 3)
        Dim frm = ShowMain()
        Dim run = Function(name As String) Dialogs.Answer(Sub() GetType(Main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing))
        ' Today is closed, so the grid is empty. DoPastReservation then only shows one box titled
        ' "Past Reservation:".
        Assert.Equal(0, frm.flxReservations.Rows.Count)
        Assert.StartsWith("Past Reservation:", run("DoPastReservation").Single())
        frm.optTodayPlus1.Checked = True
        frm.optDetail.Checked = True
        ' Row 0 is 5:00 PM, where Early sits without a customer, and EditCustomer answers with
        ' 819.
        frm.flxReservations.Row = 0
        Assert.Equal({Question(819)}, run("EditCustomer"))
        frm.Close()
    End Sub

    <Fact> Public Sub ValidationGivesTheFirstErrorAndTheWarnings()
        TestDb.Create()
        Dim dayAfter = Tomorrow.AddDays(1)
        AddOptions(1700, 2200, closed:=Tomorrow.DayOfWeek)
        AddReservation("Crowd", dayAfter, 1830, 8)
        ' Starts from a booking that passes: 2 people at 2100 on the open day after tomorrow. One
        ' change is applied, and the result is either the first error id or "ok" followed by any
        ' warning ids.
        Dim check = Function(change As Action(Of Reservations), past As Boolean)
                        Dim r As New Reservations With {.LastName = "Smith", .AreaCode = "555", .PhoneNumber = "1234567", .GroupSize = 2,
                                                        .ReservationDate = dayAfter, .ReservationTime = 2100}
                        change(r)
                        Dim id As Integer
                        Dim warnings As New ArrayList
                        Return If(ReservationsInterface.Validate(r, past, id, warnings), "ok " & String.Join(" ", warnings.ToArray()), id.ToString)
                    End Function
        Assert.Equal("ok ", check(Sub(r) r.ReservationTime = 2130, False))
        Assert.Equal("776", check(Sub(r) r.ReservationDate = Date.MinValue, False))
        Assert.Equal("780", check(Sub(r) r.GroupSize = 0, False))
        Assert.Equal("783", check(Sub(r) r.LastName = " ", False))
        Assert.Equal("784", check(Sub(r) r.PhoneNumber = "", False))
        ' A linked CustomerId lets the phone be empty.
        Assert.Equal("ok ", check(Sub(r)
                                      r.PhoneNumber = ""
                                      r.CustomerId = 3
                                  End Sub, False))
        Assert.Equal("773", check(Sub(r) r.ReservationDate = Now.Date.AddDays(-1), False))
        ' Status 4 on a future date fails when validated as a past reservation.
        Assert.Equal("775", check(Sub(r) r.Status = 4, True))
        Assert.Equal("770", check(Sub(r) r.ReservationDate = Tomorrow, False))
        Assert.Equal("772", check(Sub(r) r.ReservationTime = 1630, False))
        ' 2200 fails while 2130 passes, so the closing time itself is outside the day.
        Assert.Equal("772", check(Sub(r) r.ReservationTime = 2200, False))
        ' 3 people at 1900, half an hour after Crowd's 8 at 1830, still validate but add warning
        ' 778.
        Assert.Equal("ok 778", check(Sub(r)
                                         r.ReservationTime = 1900
                                         r.GroupSize = 3
                                     End Sub, False))
        Assert.Equal("ok 782 794", check(Sub(r)
                                             r.AreaCode = "55"
                                             r.PhoneNumber = "123456"
                                         End Sub, False))
        ' Yesterday fails with 773 for a new booking but passes with warning 790 when validated as
        ' past.
        Assert.Equal("ok 790", check(Sub(r) r.ReservationDate = Now.Date.AddDays(-1), True))
    End Sub

    <Fact> Public Sub WalkinTimeMustFallInTodaysHoursAndIsRoundedToTheSlot()
        TestDb.Create()
        AddOptions(1700, 2200, 3, closed:=Tomorrow.DayOfWeek)
        Dim check = Function(day As Date, time As Integer)
                        Dim newTime, id As Integer
                        ' On success, check returns the adjusted time; otherwise it returns the
                        ' message id.
                        Return If(ReservationsInterface.ValidateWalkinTime(day, time, newTime, id), newTime, id)
                    End Function
        Dim open = Tomorrow.AddDays(1)
        ' The day after tomorrow is open. 1700 and 2159 are kept as given, 1659 and 2200 fail with
        ' 772, and the closed tomorrow gives 770.
        Assert.Equal({772, 1700, 2159, 772, 770}, {check(open, 1659), check(open, 1700), check(open, 2159), check(open, 2200), check(Tomorrow, 1900)})
        Dim before = Now
        Dim walkin = ReservationsInterface.CalculateWalkinTime()
        ' Reading the clock before and after the call lets the check pass even if a 15-minute
        ' boundary is crossed during it.
        Assert.Contains(walkin, {before, Now}.Select(Function(t) t.Hour * 100 + (t.Minute \ 15) * 15))
    End Sub

    <Fact> Public Sub TablesAreInUseOrNeededInsideTheFrameOfTheirStay()
        TestDb.Create()
        TableOptionsInterface.Add(New rmsDefinitions.TableOptions With {.InUseLength = 90})
        Dim day = Tomorrow
        Dim t = AddMap("Main room", "T1", "T2", "T3")
        Dim stopTicks, atTicks, startTicks As Long
        ' With InUseLength 90, a 1900 stay sets the frame from 17:30 to 20:30 around 19:00.
        TableReservationInterface.CalculateFrameTicks(day, 1900, stopTicks, atTicks, startTicks)
        Assert.Equal({day.AddHours(19), day.AddHours(17.5), day.AddHours(20.5)}, {New Date(atTicks), New Date(startTicks), New Date(stopTicks)})
        Dim own = AddReservation("Own", day, 1900, 2)
        ' The tuples are name, time, table and status. Seated ends at 1800 + 90 = 1930 and frees
        ' T1 in 30 minutes. Next at 1945 needs T2 in 45. Late at 2030 starts at the frame's end,
        ' and Early ends at 1900 exactly. Gone carries status 5, and Own is the reservation asked
        ' about; none of these four are listed.
        For Each booking In {("Seated", 1800, t(0), 3), ("Next", 1945, t(1), 1), ("Late", 2030, t(2), 1), ("Early", 1730, t(2), 1),
                             ("Gone", 1900, t(2), 5), ("Same", 1900, t(2), 1), ("Own", 1900, t(0), 1)}
            Dim id = If(booking.Item1 = "Own", own, AddReservation(booking.Item1, day, booking.Item2, 2, booking.Item4))
            ' Writes the links directly with TableMapId 1, the id the status query below is asked
            ' for.
            dbSQLBase.ExecuteNonQuery("INSERT INTO TableReservation (TableMapId, TableId, ReservationId) VALUES (1, @p0, @p1)", booking.Item3, id)
        Next
        Dim status = TableReservationInterface.GetTableStatus(1, own, atTicks, stopTicks, startTicks).Cast(Of NonDbTableReservations)
        ' A table booked at the very same time is in use for the whole stay.
        Assert.Equal({$"{t(0)} Seated 30 0", $"{t(2)} Same 90 0", $"{t(1)} Next 0 45"},
                     status.Select(Function(s) $"{s.TableId} {s.LastName} {s.MinutesUntilFree} {s.MinutesUntilNeeded}"))
    End Sub
End Class
