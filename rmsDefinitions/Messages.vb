' Numbered message texts and the message boxes that show them.

Public Module Messages
    ''' <summary>
    ''' Names for some of the message numbers used when choosing tables. Each value is a key of
    ''' mTexts, so Messages.IDs.TablesInUse can be passed straight to ShowQuestion.
    ''' </summary>
    Public Enum IDs
        ''' <summary>
        ''' Asks whether to go on when more than one fixed table is selected.
        ''' </summary>
        JoinFixedTables = 881
        ''' <summary>
        ''' Compares the group with the joined capacity of the selected tables; 883 uses their
        ''' maximum capacity instead.
        ''' </summary>
        OverJoinCapacity = 882
        OverMaxCapacity = 883
        ''' <summary>
        ''' This number holds a window title, not a question.
        ''' </summary>
        SelectTablesTitle = 903
        ''' <summary>
        ''' Its text takes the list of tables as {0}.
        ''' </summary>
        TablesInUse = 908
    End Enum

    ''' <summary>
    ''' Maps each message number to its text, where {0}, {1} and so on are filled by GetString. Each
    ''' key may appear only once, because a repeated key makes the initializer throw when the module
    ''' is first used. The numbers in MessagesBase, BACKUP_ID, MAINTAIN_ID and ResultCode are keys
    ''' of this map, and 805 is the title of every box. Some texts are repeated under more than one
    ''' number, such as 826 and 1012, so that each number a caller uses finds its text.
    ''' </summary>
    Private ReadOnly mTexts As New Dictionary(Of Integer, String) From {
        {731, "Please enter the maximum number of people the restaurant can hold."},
        {732, "{0}: an opening time is chosen but the restaurant is closed at the end of the day. Please choose a closing time."},
        {733, "{0}: a closing time is chosen without an opening time. Please choose an opening time."},
        {734, "{0}: the closing time must be later than the opening time."},
        {735, "Please enter an account name."},
        {736, "Please enter a password."},
        {737, "The password and the confirmation password do not match."},
        {738, "Another account already has this name. Please choose another name."},
        {739, "Please choose a privilege for the account."},
        {740, "Customer"},
        {741, "Please enter the customer's last name, and a phone number and area code of the lengths set in the options."},
        {742, "Customer Search"},
        {747, "Nothing has been selected for this report. Please choose at least one item to show."},
        {749, "The summing period does not fit the chosen time range: {0}"},
        {750, "No reservations were found for the selected options."},
        {751, "Show customers who have not visited since:"},
        {753, "with the phone number"},
        {754, "does not match the customers below. Select one of them, add a new customer, or cancel."},
        {756, "The selected database or folder is not valid. Please choose another location."},
        {757, "Are you sure you want to cancel the setup? The program can't be used until the setup is finished."},
        {758, "The starter database (Starter.smr) could not be found beside the program. The setup can't continue."},
        {759, "No default area code was entered. Click OK to go on without one, or Cancel to enter it."},
        {760, "Please enter your login ID."},
        {761, "Please enter your password."},
        {762, "The login ID or password is not correct, or the account is disabled."},
        {763, "The From date must be on or before the To date."},
        {764, "The top and bottom margins can be at most 5 inches."},
        {770, "The restaurant is not open on {0}."},
        {772, "On {0} reservations can be taken during opening hours only, from {1} to {2}."},
        {773, "The reservation can't be in the past."},
        {775, "A past reservation can't be later than today: {0}."},
        {776, "Please enter the reservation date."},
        {778, "The restaurant will be over its maximum occupancy at this time. Do you want to save the reservation anyway?"},
        {779, "No customer with this phone number was found."},
        {780, "Please enter the number of people in the group."},
        {781, "No customer has this phone number. Do you want to add a new customer?"},
        {782, "The area code should be {0} digits long. Do you want to save it anyway?"},
        {783, "Please enter the customer's first or last name."},
        {784, "Please enter a phone number or choose a customer."},
        {785, "Please choose the hour, minutes and AM/PM of the departure time, or leave all three blank."},
        {786, "Please choose the hour, minutes and AM/PM of the arrival time, or leave all three blank."},
        {787, "Please choose the hour, minutes and AM/PM of the seating time, or leave all three blank."},
        {789, "The reservation is not linked to a customer. Do you want to save it anyway?"},
        {790, "The reservation is still pending. Do you want to save it anyway?"},
        {793, "The departure time can't be before the seating time."},
        {794, "The phone number should be {0} digits long. Do you want to save it anyway?"},
        {795, "Do you want to change the reservation's status back to {0}?"},
        {796, "The trial period has ended. Please register the program to go on using it."},
        {797, "The program is not licensed to run. Please check the registration name and serial number."},
        {798, "The program could not be activated with this registration. The licence is not valid for this program."},
        {800, "The program is in its grace period: {0} day(s) left to register it."},
        {803, "{0} day(s) left in the trial period."},
        {805, "Reservation Manager"},
        {807, "Do you want to save your changes?"},
        {810, "Do you want to save your changes before going on?"},
        {813, "{0} day(s) left in the grace period."},
        {814, "Please choose the hour, minutes and AM/PM of the reservation time."},
        {817, "Accounts"},
        {818, "The name entered:"},
        {819, "This reservation is not linked to a customer."},
        {820, "The backup could not be made: {0}"},
        {821, "Logon"},
        {823, "Register"},
        {824, "Please choose to generate a report, a chart or both."},
        {825, "Setup Wizard"},
        {826, "The selected database could not be found."},
        {827, "At least one enabled administrator account must remain."},
        {829, "Customers found:"},
        {830, "The backup was made successfully."},
        {831, "The database could not be restored."},
        {832, "The database was restored successfully."},
        {833, "The backup file already exists. Do you want to replace it?"},
        {834, "Please choose the database to restore."},
        {835, "Please choose the backup file to restore from."},
        {836, "The database already exists. Do you want to replace it with the backup?"},
        {837, "The database is in use. Please close every program that uses it and try again."},
        {845, "Customer Report"},
        {846, "Please enter both dates. The From date must be on or before the To date."},
        {849, "The left and right margins can be at most 4 inches."},
        {851, "Nothing has been selected for this report. Please choose at least one item to show."},
        {852, "The start time must be before the end time."},
        {853, "No customers were found."},
        {854, "No Shows"},
        {855, "The reservations could not be marked as no-shows."},
        {856, "The reservations were marked as no-shows."},
        {857, "Clicking ""Continue"" will update the status of all 'Pending' reservations that are more than 4 hours overdue to the status of 'No Show'.  This change cannot be undone and it is advised that you backup the database before you do this."},
        {858, "Backup Database"},
        {859, "Restore Database"},
        {861, "New Customers"},
        {862, "Please choose at least one item to include in the {0}."},
        {863, "Trends Report"},
        {864, "Lost Customers"},
        {865, "Reservations Report"},
        {868, "{0}: the closing time can't be the same as the opening time."},
        {869, "{0}: the reservation length must be shorter than the time from opening to closing."},
        {872, "The database has been created."},
        {873, "The seating time can't be before the arrival time."},
        {875, "Please enter a seating time before entering a departure time."},
        {876, "Past Reservation"},
        {877, "Please choose a folder for the new database."},
        {879, "Show customers whose first visit was on or after:"},
        {881, "More than one fixed table is selected. Do you want to join them anyway?"},
        {882, "The group is larger than the joined capacity of the selected tables. Do you want to go on?"},
        {883, "The group is larger than the maximum capacity of the selected tables. Do you want to go on?"},
        {885, "Please enter an arrival time before entering a seating time."},
        {887, "Please choose at least one day of the week."},
        {888, "Too many items are chosen for the {0}. Please choose fewer."},
        {890, "No records were found for the selected options."},
        {891, "This database was made by an earlier version of the program and must be upgraded before it can be used. Click OK to upgrade it."},
        {895, "The database has been replaced with its upgraded copy."},
        {897, "Upgrading accounts..."},
        {898, "Upgrading options..."},
        {899, "Upgrading customers..."},
        {900, "Upgrading reservations..."},
        {901, "({0} of {1})"},
        {903, "Select Tables"},
        {904, "Table Options"},
        {906, "This reservation has tables assigned. Cancelling it frees them. Do you want to cancel it?"},
        {908, "These tables are in use or booked at this time: {0}. Do you want to use them anyway?"},
        {910, "The date has changed from {0} to {1}. The reservation book will now show today."},
        {917, "There are no table maps to report on. Please design a table map first."},
        {918, "Table Report"},
        {919, "No table reservations were found for these dates. Do you want to see the report anyway?"},
        {920, "Thank you. The error report has been sent."},
        {923, "The error report could not be sent."},
        {924, "Call Log Report"},
        {925, "Incoming Call"},
        {926, "The caller ID device could not be set up."},
        {927, "Line:"},
        {928, "Error:"},
        {929, "Please check that the caller ID device is connected."},
        {930, "Call display has been turned off."},
        {938, "The backup was made successfully at {0}."},
        {942, "The scheduled backup failed."},
        {943, "A scheduled backup was missed. Do you want to back up the database now?"},
        {948, "Are you sure you want to delete this occasion?"},
        {949, "The database was upgraded successfully."},
        {950, "Upgrading tables..."},
        {1001, "Scheduled Backup"},
        {1002, "The backup has been put off. It will run at {0}."},
        {1003, "Are you sure you want to skip this scheduled backup?"},
        {1004, "The scheduled backup failed."},
        {1005, "The backup was made successfully at {0}."},
        {1011, "Repair Database"},
        {1012, "The selected database could not be found."},
        {1013, "The database was repaired successfully."},
        {1014, "The database could not be repaired."},
        {1015, "The database could not be repaired because of an error:"},
        {1020, "Select a Table Map"}
    }

    ''' <summary>The text of message id with {0}.. filled from args; an unknown id gives "Message id".</summary>
    Public Function GetString(ByVal id As Integer, ByVal ParamArray args() As Object) As String
        ' text must start as Nothing because TryGetValue fills it by reference.
        Dim text As String = Nothing
        ' An unknown number gives "Message 999" for id 999, so a missing text shows its number
        ' instead of throwing.
        If Not mTexts.TryGetValue(id, text) Then text = "Message " & id
        ' Without arguments the text is returned as it is, with no formatting, so any braces in it
        ' stay as written.
        If args IsNot Nothing AndAlso args.Length > 0 Then
            Try
                ' For example, GetString(782, 3) gives "The area code should be 3 digits long. Do
                ' you want to save it anyway?"
                Return String.Format(text, args)
            Catch ex As FormatException
                ' String.Format throws when the text names a placeholder beyond the arguments
                ' given. For example, GetString(772, "Monday") has nothing for {1} and {2}, so the
                ' unformatted text is returned with all its placeholders.
                Return text
            End Try
        End If
        ' Reached both when no arguments were given and when the number was unknown.
        Return text
    End Function

    ''' <summary>The program's name, the title of every message box.</summary>
    Private ReadOnly Property Title As String
        Get
            ' The title is read straight from the map by its key, so changing entry 805 renames
            ' every message box.
            Return mTexts(805)
        End Get
    End Property

    ''' <summary>
    ''' The arguments are passed on as one array, so placeholders fill in order.
    ''' </summary>
    Public Sub ShowMessage(ByVal id As Integer, ByVal ParamArray args() As Object)
        ' MessageBoxIcon.None shows the text with no icon.
        MessageBox.Show(GetString(id, args), Title, MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    ''' <summary>Shows a text already put together by the caller.</summary>
    Public Sub ShowMessage(ByVal text As String)
        ' A String argument binds to this overload rather than to the numbered one, so the text is
        ' shown with no lookup and no formatting.
        MessageBox.Show(text, Title, MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Public Sub ShowErrorMessage(ByVal id As Integer, ByVal ParamArray args() As Object)
        ' The same lookup and formatting as ShowMessage, but the box shows the error icon.
        MessageBox.Show(GetString(id, args), Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub ShowInformation(ByVal id As Integer, ByVal ParamArray args() As Object)
        ' The same lookup and formatting as ShowMessage, but the box shows the information icon.
        MessageBox.Show(GetString(id, args), Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Asks with Yes and No; a single argument True asks with OK and Cancel instead (returns Ok or Cancel).
    ''' </summary>
    Public Function ShowQuestion(ByVal id As Integer, ByVal ParamArray args() As Object) As MsgBoxResult
        ' Only a single Boolean argument that is True switches to OK and Cancel. ShowQuestion(759,
        ' True) asks "Click OK to go on..." with those buttons, while a single False falls through
        ' to Yes and No.
        If args IsNot Nothing AndAlso args.Length = 1 AndAlso TypeOf args(0) Is Boolean AndAlso CBool(args(0)) Then
            ' The True flag is used up here and not passed to GetString, so in this mode the text
            ' comes back without formatting.
            If MessageBox.Show(GetString(id), Title, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                Return MsgBoxResult.Ok
            End If
            ' Any answer but OK, including Escape, is returned as Cancel.
            Return MsgBoxResult.Cancel
        End If
        ' For example, ShowQuestion(795, "Pending") asks "Do you want to change the reservation's
        ' status back to Pending?" with Yes and No.
        If MessageBox.Show(GetString(id, args), Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Return MsgBoxResult.Yes
        End If
        ' Any answer but Yes is returned as No.
        Return MsgBoxResult.No
    End Function
End Module
