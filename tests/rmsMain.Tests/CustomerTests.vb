Imports System.IO
Imports rmsDataAccess
Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

''' <summary>
''' Drives the customer forms (edit, search, import, occasions and the caller-ID window) and the
''' CustomersInterface calls behind them, checking both what the forms show and which rows reach the
''' tables. Every test starts from TestDb.Create. Most tests then add the options row through
''' AddOptions, because the customer form's default area code and Validate's length rules come from
''' that row. Seed rows go in through the interface classes, and Rows reads tables back with plain
''' SQL. Dialogs.Answer runs an action and returns the texts of the message boxes it raised, so an
''' empty list means the action passed silently; Dialogs.Drive instead hands each modal form to a
''' step.
''' </summary>
Public Class CustomerTests
    ''' <summary>The options row the setup wizard writes: area code 555 of 3 digits, phones of 7.</summary>
    Private Shared Sub AddOptions()
        ' DefaultAreaCode fills a new customer's area code, as the first test checks. The two
        ' lengths are what Validate holds area codes and phone numbers to: exactly 3 and 7 digits,
        ' so 55 or 123456 are refused.
        optionsInterface.Add(New rmsDefinitions.Options With {.DefaultAreaCode = "555", .DefaultAreaCodeLength = 3, .DefaultTelephoneLength = 7})
    End Sub

    Private Shared Function AddCustomer(ByVal first As String, ByVal last As String, ByVal area As String, ByVal phone As String,
                                        Optional ByVal address As String = "") As Integer
        ' Returns the id that Add gives, which the tests use to link reservations and to compare
        ' search results. Address1 defaults to empty, so only the search tests need to set it.
        Return CustomersInterface.Add(New Customers With {.FirstName = first, .LastName = last, .AreaCode = area, .PhoneNumber = phone, .Address1 = address})
    End Function

    Private Shared Sub AddReservation(ByVal customerId As Integer, ByVal day As Date, ByVal time As Integer, ByVal size As Integer)
        ' Times are hhmm integers, so 1900 is 7 PM. The status is left at its default, which the
        ' history grid shows as Pending.
        ReservationsInterface.Add(New Reservations With {.CustomerId = customerId, .ReservationDate = day, .ReservationTime = time, .GroupSize = size})
    End Sub

    Private Shared Function Rows(ByVal sql As String, ByVal ParamArray args() As Object) As DataTable
        ' The arguments bind in order to @p0, @p1 and so on in the SQL, as the Call_Cust lookup
        ' below shows.
        Return dbSQLBase.GetDataTable(sql, args)
    End Function

    <Fact> Public Sub NewCustomerIsValidatedAndSaved()
        TestDb.Create()
        AddOptions()
        ' CustomerId 0 opens the form for a new customer, which starts with the options' default
        ' area code.
        Dim frm As New customer With {.CustomerId = 0}
        frm.Show()
        Assert.Equal("555", frm.ctxtAreaCode.Text)
        frm.ctxtFirstName.Text = "Anne"
        frm.ctxtPhoneNumber.Text = "1234567"
        ' No last name yet, so the save raises one error box (title message 805, text 741) and
        ' writes no row.
        Dim shown = Dialogs.Answer(Sub() frm.btnSave.PerformClick(), DialogResult.OK)
        Assert.Equal({Messages.GetString(805) & ": " & Messages.GetString(741)}, shown)
        Assert.Equal(0, Rows("SELECT * FROM Customers").Rows.Count)
        frm.ctxtLastName.Text = "Smith"
        frm.ctxtAddress1.Text = "1 High St"
        frm.ctxtCity.Text = "Springfield"
        frm.ctxtPostal.Text = "A1B 2C3"
        frm.ctxtNotes.Text = "window seat"
        Assert.Empty(Dialogs.Answer(Sub() frm.btnSave.PerformClick()))
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' Town and PostalZip are the columns behind the City and Postal boxes; the area code
        ' stored is the default that was never typed.
        Dim dt = Rows("SELECT FirstName, LastName, Address1, Town, PostalZip, AreaCode, PhoneNumber, Notes FROM Customers")
        Assert.Equal({"Anne", "Smith", "1 High St", "Springfield", "A1B 2C3", "555", "1234567", "window seat"}, dt.Rows.Cast(Of DataRow).Single().ItemArray)
        frm.Dispose()
    End Sub

    <Fact> Public Sub EditedCustomerShowsReservationHistory()
        TestDb.Create()
        AddOptions()
        Dim id = AddCustomer("Anne", "Smith", "555", "1234567")
        AddReservation(id, #3/1/2024#, 1900, 4)
        AddReservation(id, #3/8/2024#, 1830, 2)
        AddReservation(AddCustomer("Bob", "Jones", "555", "7654321"), #3/2/2024#, 2000, 6)
        Dim frm As New customer With {.CustomerId = id}
        frm.Show()
        Assert.Equal("Smith", frm.ctxtLastName.Text)
        ' There are three rows: the header plus this customer's two bookings. The other customer's
        ' booking is not listed.
        Assert.Equal(3, frm.flxReservations.Rows.Count)
        Assert.Equal(2, frm.flxReservations(1, 3))
        ' Newest first: row 1 holds the later booking (party of 2) and row 2 the earlier one
        ' (party of 4). Column 1 is the date, column 3 the group size and column 4 the status
        ' text.
        Assert.Equal(#3/8/2024#.ToShortDateString, frm.flxReservations(1, 1))
        Assert.Equal(4, frm.flxReservations(2, 3))
        Assert.Equal(staticInfo.GetText("RESERVATIONSTATUS", Constants.eReservationStatus.Pending), frm.flxReservations(2, 4))
        frm.ctxtPhoneNumber.Text = "2223333"
        Assert.Empty(Dialogs.Answer(Sub() frm.btnSave.PerformClick()))
        ' Saving an existing customer updates its row instead of adding one, so the table still
        ' holds two customers.
        Assert.Equal("2223333", CustomersInterface.GetCustomer(id).PhoneNumber)
        Assert.Equal(2, Rows("SELECT * FROM Customers").Rows.Count)
        frm.Dispose()
    End Sub

    <Fact> Public Sub FindListsMatchesAndOpensOne()
        TestDb.Create()
        AddOptions()
        AddCustomer("Bob", "Smith", "555", "7654321")
        AddCustomer("Anne", "Smithers", "555", "1234567", "1 High St")
        AddCustomer("Carl", "Jones", "555", "1234000")
        Dim frm As New search
        frm.Show()
        Assert.False(frm.btnSelect.Enabled)
        ' Last names match by prefix, ignoring case: "smi" finds Smith and Smithers but not Jones.
        frm.ctxtLastName.Text = "smi"
        frm.btnFind.PerformClick()
        Assert.Equal(3, frm.flxCustomers.Rows.Count)
        ' Results are ordered by last name. Column 1 shows "Last, First", and column 4 joins the
        ' area code and number as "(555) 1234567".
        Assert.Equal("Smith, Bob", frm.flxCustomers(1, 1))
        Assert.Equal("(555) 1234567", frm.flxCustomers(2, 4))
        ' The label is message 829 followed by the count.
        Assert.Equal(Messages.GetString(829) & " 2", frm.lblCustomersFound.Text)
        Assert.True(frm.btnSelect.Enabled)
        frm.flxCustomers.Row = 2
        ' Selecting row 2 raises one box whose text starts with message 740 and names the chosen
        ' customer.
        Dim shown = Dialogs.Answer(Sub() frm.btnSelect.PerformClick())
        Assert.Single(shown)
        Assert.StartsWith(Messages.GetString(740) & ":", shown(0))
        Assert.Contains("Smithers", shown(0))
        frm.ctxtLastName.Text = ""
        ' With the last name cleared, only the phone filter is left, and 999 matches no one. The
        ' grid drops back to its header, the label becomes message 853 and Select is disabled
        ' again.
        frm.ctxtPhoneNumber.Text = "999"
        frm.btnFind.PerformClick()
        Assert.Equal(1, frm.flxCustomers.Rows.Count)
        Assert.Equal(Messages.GetString(853), frm.lblCustomersFound.Text)
        Assert.False(frm.btnSelect.Enabled)
        frm.Close()
        ' Select (or Enter) in search results that hold no customer selects nobody.
        Dim results As New CustomerSearchResults With {.FoundCustomers = New ArrayList}
        ' An exception raised inside the dialog step is kept here so that it can be asserted on
        ' after the modal dialog has closed.
        Dim fault As Exception = Nothing
        ' The results window is shown modally with its own search values, but its FoundCustomers
        ' list is empty.
        Dialogs.Drive(Sub() results.ShowDialog("Smith", "", "555", "1234567"),
                      Sub(f)
                          Try
                              results.btnSelect.PerformClick()
                          Catch ex As Exception
                              fault = ex
                          End Try
                          f.DialogResult = DialogResult.Cancel
                      End Sub)
        Assert.Null(fault)
        Assert.Equal(0, results.SelectedCustomer)
    End Sub

    <Fact> Public Sub ImportAddsValidRowsAndNamesRefusedLines()
        Dim dir = TestDb.Create()
        AddOptions()
        Dim csv = Path.Combine(dir, "customers.csv")
        ' The header names the columns, and Birthday is not a customer field. The quoted town
        ' keeps its comma. The second data row lacks a last name and the third lacks an area code.
        File.WriteAllLines(csv, {"FirstName,LastName,AreaCode,PhoneNumber,Town,Birthday",
                                 "Anne,Smith,555,1234567,""Springfield, East"",1990",
                                 "Bob,,555,7654321,Shelbyville,",
                                 "Carl,Jones,,1112222,,"})
        Dim frm As New CustomerImportWizard
        frm.Show()
        frm.txtFile.Text = csv
        frm.btnRead.PerformClick()
        ' The header line is not counted as a row read.
        Assert.Equal("3 rows read", frm.lblRowsRead.Text)
        Assert.Equal("Columns ignored: Birthday", frm.txtResult.Text)
        frm.btnImport.PerformClick()
        Assert.Equal("2 customers added" & vbCrLf & "Line 3: " & Messages.GetString(741) & Environment.NewLine, frm.txtResult.Text)
        Assert.False(frm.btnImport.Enabled)
        Dim dt = Rows("SELECT LastName, Town FROM Customers ORDER BY CustomerId")
        Assert.Equal({"Smith", "Springfield, East"}, dt.Rows(0).ItemArray)
        ' An empty Town in the file is stored as an empty string, not as NULL.
        Assert.Equal({"Jones", ""}, dt.Rows(1).ItemArray)
        Assert.Equal(2, dt.Rows.Count)
        frm.Close()
    End Sub

    ''' <summary>A typed edit as the grid takes it: the cell chosen, then its value committed (which raises AfterEdit).</summary>
    Private Shared Sub Edit(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal value As Object)
        ' Selecting the single cell first makes it the target of the commit.
        grid.Select(r, c, r, c)
        ' Commit is not public, so it is reached by reflection on C1FlexGridBase. A change to its
        ' name or signature breaks every grid edit in these tests.
        GetType(C1.Win.C1FlexGrid.C1FlexGridBase).GetMethod("Commit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {value})
    End Sub

    <Fact> Public Sub OccasionsAreAddedRenamedDisabledAndDeleted()
        TestDb.Create()
        Dim frm As New Occasion
        frm.Show()
        ' A new database has no occasions, only the header row. Each name typed into column 2 of a
        ' row past the last stored one becomes a new occasion, as the reopened grid shows.
        Assert.Equal(1, frm.flxList.Rows.Count)
        Edit(frm.flxList, 1, 2, "Birthday")
        Edit(frm.flxList, 2, 2, "Anniversary")
        Edit(frm.flxList, 3, 2, "Wedding")
        ' Closing with unsaved edits asks once, with text ending in message 807. Answering Yes
        ' stores the edits, so the reopened grid has four rows.
        Dim shown = Dialogs.Answer(Sub() frm.btnClose.PerformClick(), DialogResult.Yes)
        Assert.Single(shown)
        Assert.EndsWith(Messages.GetString(807), shown(0))
        frm = New Occasion
        frm.Show()
        Assert.Equal(4, frm.flxList.Rows.Count)
        ' Column 0 holds the ids, numbered in order from 1.
        Assert.Equal({1, 2, 3}, {frm.flxList(1, 0), frm.flxList(2, 0), frm.flxList(3, 0)})
        Edit(frm.flxList, 1, 2, "Birthday party")
        ' Column 1 holds the Boolean flag that the test name calls disabled; ticking it shows as
        ' True in the stored row.
        Edit(frm.flxList, 2, 1, True)
        Edit(frm.flxList, 4, 2, "Graduation")
        frm.flxList.Row = 3
        ' Deleting row 3 asks once, with text ending in message 948. After a saving close, id 3 is
        ' gone while the new occasion got id 4, so ids are not reused.
        Assert.EndsWith(Messages.GetString(948), Dialogs.Answer(Sub() frm.btnDelete.PerformClick(), DialogResult.Yes).Single())
        Dialogs.Answer(Sub() frm.btnClose.PerformClick(), DialogResult.Yes)
        Dim dt = ConfigInfo.GetDataTable("OCCASIONS")
        ' Each stored row is joined as "id flag name" from ConfigInfo's OCCASIONS table.
        Assert.Equal({"1 False Birthday party", "2 True Anniversary", "4 False Graduation"},
                     dt.Rows.Cast(Of DataRow).Select(Function(dr) String.Join(" ", dr.ItemArray)))
    End Sub

    <Fact> Public Sub IncomingCallShowsCallersCustomersAndReservationsAndIsLogged()
        TestDb.Create()
        AddOptions()
        Dim anne = AddCustomer("Anne", "Smith", "555", "1234567")
        Dim bob = AddCustomer("Bob", "Smith", "555", "1234567")
        AddCustomer("Carl", "Jones", "555", "7654321")
        AddReservation(anne, #3/1/2024#, 1900, 4)
        AddReservation(anne, #3/8/2024#, 1830, 2)
        Dim frm As New CallLogger
        ' ShowDialog receives the raw caller number and the name the line gives. The one box it
        ' raises starts with message 925.
        Dim shown = Dialogs.Answer(Sub() frm.ShowDialog("5551234567", "SMITH A"))
        Assert.StartsWith(Messages.GetString(925) & ":", shown.Single())
        ' The ten digits are split 3 + 7, matching the area code and phone lengths in the options.
        Assert.Equal("555 1234567", frm.lblPhoneNumber.Text)
        Assert.Equal("SMITH A", frm.lblCustomerName.Text)
        ' Both customers on that number are listed (header plus two). The reservation grid shows
        ' the two bookings made under that number.
        Assert.Equal(3, frm.flxCustomers.Rows.Count)
        Assert.Equal(3, frm.flxReservations.Rows.Count)
        Dim dt = Rows("SELECT CallLogId, AreaCode, PhoneNumber, TelCoName FROM CallLog")
        ' One call is logged with area code, number and caller name; Skip(1) leaves out the
        ' generated CallLogId.
        Assert.Equal({"555", "1234567", "SMITH A"}, dt.Rows.Cast(Of DataRow).Single().ItemArray.Skip(1))
        ' Call_Cust links that call to each customer with the number, and not to the third
        ' customer.
        Assert.Equal({anne, bob}, Rows("SELECT CustomerId FROM Call_Cust WHERE CallLogId = @p0 ORDER BY CustomerId", dt.Rows(0)(0)).Rows.Cast(Of DataRow).Select(Function(dr) CInt(dr(0))))
        frm.Dispose()
    End Sub

    <Fact> Public Sub WithheldOrShortCallerNumberFindsNobody()
        TestDb.Create()
        AddOptions()
        AddCustomer("Anne", "Smith", "555", "1234567")
        Dim main As New Main
        ' Main's caller-ID handler is private, so it is found by reflection and invoked with a
        ' constructed event argument, as the phone control would raise it.
        Dim handler = GetType(Main).GetMethod("AxKDPhone1_OnCallerID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' A withheld number comes with the device's error and opens nothing.
        Assert.Empty(Dialogs.Answer(Sub() handler.Invoke(main, {main.AxKDPhone1, New AxKDTele.IKDPhoneEvents_OnCallerIDEvent(4, "", "PRIVATE")})))
        Assert.Equal(0, Rows("SELECT * FROM CallLog").Rows.Count)
        ' A number of only an area code is logged and matches no customer.
        Assert.Single(Dialogs.Answer(Sub() handler.Invoke(main, {main.AxKDPhone1, New AxKDTele.IKDPhoneEvents_OnCallerIDEvent(0, "555", "")})))
        ' An area code alone is stored with an empty number. With no number to match, Call_Cust
        ' gets no link, even though a customer has area code 555.
        Assert.Equal({"555", ""}, Rows("SELECT AreaCode, PhoneNumber FROM CallLog").Rows.Cast(Of DataRow).Single().ItemArray)
        Assert.Equal(0, Rows("SELECT * FROM Call_Cust").Rows.Count)
        main.Dispose()
    End Sub

    <Fact> Public Sub ValidateNeedsLastNameAndPhoneAndAreaCodeLengths()
        TestDb.Create()
        AddOptions()
        Dim id As Integer
        ' check returns 0 when Validate passes; otherwise it returns the message id that Validate
        ' puts in its ByRef argument.
        Dim check = Function(last As String, area As String, phone As String)
                        Dim ok = CustomersInterface.Validate(New Customers With {.LastName = last, .AreaCode = area, .PhoneNumber = phone}, id)
                        Return If(ok, 0, id)
                    End Function
        Assert.Equal(0, check("Smith", "555", "1234567"))
        ' An empty area code passes, and spaces around the phone number are ignored, so " 1234567
        ' " counts as 7 digits.
        Assert.Equal(0, check("Smith", "", " 1234567 "))
        ' A last name of only spaces, or a phone or area code one digit short or one digit over,
        ' all give message 741.
        Assert.Equal(741, check("  ", "555", "1234567"))
        Assert.Equal(741, check("Smith", "555", "123456"))
        Assert.Equal(741, check("Smith", "555", "12345678"))
        Assert.Equal(741, check("Smith", "55", "1234567"))
        Assert.Equal(741, check("Smith", "5555", "1234567"))
    End Sub

    <Fact> Public Sub SearchNarrowsByEachFilledField()
        TestDb.Create()
        Dim bob = AddCustomer("Bob", "Smith", "555", "7654321", "1 High St")
        Dim anne = AddCustomer("Anne", "Smithers", "555", "1234567", "9 Low Rd")
        ' This customer's area code has 4 digits, so an area-code search for 555 must match whole
        ' values, as the 555 search below shows by leaving this customer out.
        Dim carl = AddCustomer("Carl", "Jones", "5556", "1234999", "2 High St")
        Dim find = Function(last As String, first As String, address As String, area As String, phone As String)
                       Return CustomersInterface.GetCustomersBySearch(last, first, address, area, phone).Cast(Of Customers).Select(Function(c) c.CustomerId).ToArray()
                   End Function
        ' With every field empty, all customers are listed, ordered by last name.
        Assert.Equal({carl, bob, anne}, find("", "", "", "", ""))
        Assert.Equal({bob, anne}, find("SMI", "", "", "", ""))
        Assert.Equal({anne}, find("", "an", "", "", ""))
        ' The address matches anywhere in Address1, ignoring case: "high" finds "1 High St" and "2
        ' High St". A last name must match from its start, so "ith" finds nothing.
        Assert.Equal({carl, bob}, find("", "", "high", "", ""))
        Assert.Equal({bob, anne}, find("", "", "", "555", ""))
        ' "1234" matches the two numbers that begin with it and not 7654321.
        Assert.Equal({carl, anne}, find("", "", "", "", "1234"))
        ' Filled fields combine: "smith" matches two last names, and phone 123 then keeps only one
        ' of them.
        Assert.Equal({anne}, find("smith", "", "", "555", "123"))
        Assert.Empty(find("ith", "", "", "", ""))
        ' The two-argument overload looks up by area code and number together.
        Assert.Equal({anne}, CustomersInterface.GetCustomersBySearch("555", "1234567").Cast(Of Customers).Select(Function(c) c.CustomerId))
    End Sub
End Class
