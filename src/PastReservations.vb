' A modal dialog for entering or editing one reservation record: the customer's name and phone,
' group size, notes, date, status, a walk-in flag, and four 12-hour times for the reservation,
' arrival, seating and departure. The ShowDialog overload decides the mode. A date and time start
' a new entry, while a reservation id opens an existing one; Load then builds the combos and fills
' the controls. User changes set a shared dirty flag. Save checks the raw time selections first,
' then copies the controls into the reservation object, validates it, links a customer by phone,
' and adds or updates the record. Every way of closing passes through CloseIt and SaveIfDirty, so
' unsaved changes are offered for saving once.
Option Strict Off
Option Explicit On

Imports rmsInterface.CommonUtils
Imports rmsInterface.ReservationsInterface
Imports rmsInterface.CustomersInterface
Imports rmsInterface.optionsInterface
Imports rmsDefinitions.Options
Imports rmsDefinitions.Reservations
Imports rmsControls.FormUtils
Imports System.ComponentModel
Imports rmsControls
Imports C1.Win.C1Input
Imports rmsDefinitions.Messages
Imports rmsDefinitions

Public Class PastReservations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date the new entry starts on. It is set by the date/time ShowDialog overload or, in edit
    ''' mode, copied from the stored reservation during Load. It is what ReservationDate returns;
    ''' edits in the date picker never write back to it.
    ''' </summary>
    Private mdatReservationDate As Date
    ''' <summary>
    ''' Reservation time passed to the date/time overload, which SetupNewMode splits into hour and
    ''' minutes. A value of 0 leaves the reservation time combos as SetupScreen set them.
    ''' </summary>
    Private mintReservationTime As Integer
    ''' <summary>
    ''' True while Load fills the controls, so the change handlers do not mark the form dirty from
    ''' programmatic changes.
    ''' </summary>
    Private mblnLoading As Boolean
    ''' <summary>
    ''' Set by any user change to a text box, a combo, the walk-in box or the date picker. It is
    ''' cleared at the end of Load, at the end of setupScreenNewButton and after a successful Save;
    ''' Save does nothing while it is False.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Chooses between ReservationsInterface.Add and Update in Save. It is cleared after a
    ''' successful add, so later saves update the record just created.
    ''' </summary>
    Private mblnAddNewMode As Boolean
    ''' <summary>
    ''' Set by CloseIt before it calls Me.Close. The nested Closing event that this raises then
    ''' passes straight through instead of asking about saving a second time.
    ''' </summary>
    Private mblnClosing As Boolean
    Private mobjReservation As rmsDefinitions.Reservations
    ''' <summary>
    ''' Id given to the id overload of ShowDialog. Its default of 0, which also holds when the
    ''' date/time overload is used, makes Load set up a new reservation.
    ''' </summary>
    Private mintReservationId As Integer
    ''' <summary>
    ''' 0 means no customer is linked. It is set by Find, Release, New, ValidateCustomer and, in edit
    ''' mode, from the stored reservation, and copied into the reservation by FormToObject.
    ''' </summary>
    Private mintCustomerId As Integer

    ''' <summary>
    ''' Returns the date captured when the dialog opened, not the date in the picker at save time.
    ''' </summary>
    Public ReadOnly Property ReservationDate() As Date
        Get
            Return mdatReservationDate
        End Get
    End Property

    ''' <summary>
    ''' Opens the dialog for a new reservation. The date and time are stored before the base
    ''' ShowDialog runs, because Load reads them in SetupNewMode.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal datReservationDate As Date, _
                                         ByVal intReservationTime As Integer) As System.Windows.Forms.DialogResult
        mdatReservationDate = datReservationDate
        mintReservationTime = intReservationTime
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Opens the dialog on an existing reservation. Passing 0 gives the same new-entry setup as the
    ''' other overload, with a default date and no preset time.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal intReservationId As Integer) As System.Windows.Forms.DialogResult
        mintReservationId = intReservationId
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Character limits and numeric-only formatting are applied before any values are filled in.
    ''' The reservation object must exist before SetupNewMode or SetupEditMode runs, because
    ''' SetupScreen reads its CustomerId to decide whether the customer fields start locked.
    ''' </summary>
    Private Sub PastReservations_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        mblnLoading = True

        'set the character limits for the text fields
        controlUtils.FormatC1TextOnlyNumbers(ctxtAreaCode, 7)
        controlUtils.FormatC1TextOnlyNumbers(ctxtPhoneNumber, 15)
        controlUtils.FormatC1TextOnlyNumbers(ctxtGroupSize, 2)
        controlUtils.FormatC1TextPlain(ctxtFirstName, 30)
        controlUtils.FormatC1TextPlain(ctxtLastName, 30)
        controlUtils.FormatC1TextPlain(ctxtNotes, 500)

        'populate the object - either a new one or an existing one
        If mintReservationId = 0 Then
            mobjReservation = New rmsDefinitions.Reservations()
        Else
            'reservation object
            mobjReservation = ReservationsInterface.GetReservation(mintReservationId)
            ' In edit mode the stored date replaces whatever date the caller supplied, so
            ' ReservationDate reports the record's own date.
            mdatReservationDate = mobjReservation.ReservationDate
        End If

        If mintReservationId = 0 Then
            ' It is add new mode
            SetupNewMode()
        Else
            SetupEditMode()
        End If

        Me.Text = Messages.GetString(876)

        ' Filling the controls raised change events, but mblnLoading suppressed them. Both flags
        ' are cleared here so the form opens with nothing to save.
        mblnDirty = False
        mblnLoading = False
    End Sub

    ''' <summary>
    ''' Handles every close, whether from the title bar, Save or CloseIt's own Me.Close. If CloseIt
    ''' refuses, which happens only when the user chose to save and the save failed, the close is
    ''' cancelled. The flag is then reset so the next attempt asks again.
    ''' </summary>
    Private Sub PastReservations_Closing(ByVal sender As Object, _
                                         ByVal e As CancelEventArgs) Handles MyBase.Closing
        Dim blnOK As Boolean

        blnOK = CloseIt()
        If Not blnOK Then
            e.Cancel = True
            mblnClosing = False  'reset the flag
        End If
    End Sub

    Private Sub PastReservations_HelpRequested(ByVal sender As Object, _
                                   ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        'cancel the default help client help event Calls
        hlpevent.Handled = True
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Give them a chance to save unsaved changes first
        If SaveIfDirty() Then
            ' The next save adds a new reservation, with no customer linked yet.
            mblnAddNewMode = True
            ' The previous object is replaced, so nothing from the last record, including its id,
            ' carries into the next Add.
            mobjReservation = New rmsDefinitions.Reservations
            mintCustomerId = 0
            ' Clears the customer and detail fields, but leaves the reservation date and
            ' reservation time combos as they were, so the next entry starts from them.
            setupScreenNewButton()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles btnSave.Click

        ' Save also returns True when nothing changed. Setting DialogResult and closing raises
        ' Closing, and CloseIt finds the form clean and lets it go without another question.
        If Save() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim blnOK As Boolean

        ' CloseIt closes the form itself when the user saves successfully or declines to save. It
        ' returns False only after a failed save; resetting the flag lets Cancel be tried again.
        blnOK = CloseIt()
        If Not blnOK Then
            mblnClosing = False  'reset the flag
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Search for a customer using the phone number.
        Dim frmSearchResults As rmsMain.CustomerSearchResults
        Dim colRecords As ArrayList
        Dim objCustomer As rmsDefinitions.Customers

        frmSearchResults = New rmsMain.CustomerSearchResults()
        ' The search uses only the area code and phone as typed; the name boxes play no part here.
        colRecords = CustomersInterface.GetCustomersBySearch(ctxtAreaCode.Text, Me.ctxtPhoneNumber.Text)

        ' When nothing is found, an information message is shown and any existing customer link is
        ' left unchanged.
        If colRecords.Count = 0 Then
            Messages.ShowInformation(779)
            Exit Sub
        End If

        frmSearchResults.FoundCustomers = colRecords
        frmSearchResults.ShowDialog()
        ' A SelectedCustomer of 0 is treated as no choice. mintCustomerId is overwritten either
        ' way, but Find is enabled only while no customer is linked.
        mintCustomerId = frmSearchResults.SelectedCustomer
        frmSearchResults.Dispose()
        ' A chosen customer's stored values replace the name and phone boxes, which are then
        ' locked. The reservation keeps matching the linked customer until Release or New unlocks
        ' them.
        If mintCustomerId <> 0 Then
            objCustomer = CustomersInterface.GetCustomer(mintCustomerId)
            ctxtAreaCode.Text = objCustomer.AreaCode
            Me.ctxtPhoneNumber.Text = objCustomer.PhoneNumber
            Me.ctxtFirstName.Text = objCustomer.FirstName
            Me.ctxtLastName.Text = objCustomer.LastName
            ctxtAreaCode.Enabled = False
            Me.ctxtPhoneNumber.Enabled = False
            ctxtFirstName.Enabled = False
            ctxtLastName.Enabled = False
            btnFind.Enabled = False
            btnRelease.Enabled = True
        End If
    End Sub

    Private Sub btnRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelease.Click
        ' Unlinks the customer but keeps the values in the boxes. A later save with both area code
        ' and phone filled therefore runs the phone lookup in ValidateReservation again.
        mintCustomerId = 0
        ctxtAreaCode.Enabled = True
        Me.ctxtPhoneNumber.Enabled = True
        ctxtFirstName.Enabled = True
        ctxtLastName.Enabled = True
        btnFind.Enabled = True
        btnRelease.Enabled = False
    End Sub

    Private Sub ctxtPhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles ctxtPhoneNumber.KeyPress
        ' Backspace is let through so digits can be deleted.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ctxtAreaCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles ctxtAreaCode.KeyPress
        ' Same filter as the phone box: only digits and backspace get through, and setting Handled
        ' drops any other key before it reaches the box.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ctxtGroupSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles ctxtGroupSize.KeyPress
        ' Limiting typed keys to digits is what lets FormToObject apply CInt to the group size
        ' text.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ComboChanged(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles _
                            cboReservationAmPm.SelectedIndexChanged, _
                            cboReservationHour.SelectedIndexChanged, _
                            cboReservationMinutes.SelectedIndexChanged, _
                            cboSeatingAmPm.SelectedIndexChanged, _
                            cboSeatingHour.SelectedIndexChanged, _
                            cboSeatingMinutes.SelectedIndexChanged, _
                            cboStatus.SelectedIndexChanged, _
                            cboDepartureAmPm.SelectedIndexChanged, _
                            cboDepartureHour.SelectedIndexChanged, _
                            cboDepartureMinutes.SelectedIndexChanged, _
                            cboArrivalAmPm.SelectedIndexChanged, _
                            cboArrivalHour.SelectedIndexChanged, _
                            cboArrivalMinutes.SelectedIndexChanged

        ' All thirteen time and status combos share this handler. Any selection made outside Load
        ' counts as a change.
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub Text_Dirty(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtAreaCode.TextChanged, ctxtPhoneNumber.TextChanged, ctxtNotes.TextChanged, ctxtGroupSize.TextChanged, ctxtFirstName.TextChanged, ctxtLastName.TextChanged

        ' Covers the six text boxes. Programmatic clears in setupScreenNewButton also land here,
        ' which is why that method resets the flag afterwards.
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub chkWalkin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWalkin.CheckedChanged
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub cdteReservation_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdteReservation.ValueChanged
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

#Region "Private functions"

    ''' <summary>
    ''' Prepares a blank reservation. It is reached from Load, where the object already exists, so
    ''' the Nothing check only matters if the object was cleared.
    ''' </summary>
    Private Sub SetupNewMode()
        Dim blnOK As Boolean

        ' Give them a chance to save any unsaved changes first
        blnOK = SaveIfDirty()
        ' On a freshly created form mblnDirty is still False, so SaveIfDirty returns True without
        ' asking and the setup goes ahead.
        If blnOK = True Then
            ' Now clear out the fields for a new record
            ' Flag that we are adding
            mblnAddNewMode = True

            ' Create the object
            If mobjReservation Is Nothing Then
                mobjReservation = New rmsDefinitions.Reservations
            End If

            ' Set up the state of the screen to edit
            blnOK = SetupScreen()

            ' The date and time passed to ShowDialog start the new entry.
            Me.cdteReservation.Value = mdatReservationDate.Date
            If mintReservationTime <> 0 Then
                ' Treats ReturnHours's result as an hour from 0 to 23 and maps it to the 1 to 12
                ' combo value. Hour 0 gives (0+11) Mod 12 + 1 = 12, hour 13 gives 1, hour 12 gives
                ' 12 and hour 9 gives 9. The next lines pick AM (1) below 12 and PM (2) otherwise,
                ' so 0 becomes 12 AM and 12 becomes 12 PM.
                Me.cboReservationHour.SelectedValue = (ReturnHours(mintReservationTime) + 11) Mod 12 + 1
                Me.cboReservationMinutes.SelectedValue = ReturnMinutes(mintReservationTime)
                Me.cboReservationAmPm.SelectedValue = If(ReturnHours(mintReservationTime) < 12, 1, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SetupScreen runs before the record is read again, so its decision to lock the customer
    ''' fields uses the object Load fetched. The reread object then replaces it, and ObjectToForm
    ''' overwrites the defaults SetupScreen set.
    ''' </summary>
    Private Sub SetupEditMode()
        Dim blnOK As Boolean

        blnOK = SetupScreen()

        ' go and read the record
        mobjReservation = ReservationsInterface.GetReservation(mintReservationId)
        ' Only a positive stored CustomerId links a customer. A value of 0, or the -1 that
        ' ValidateReservation writes when no customer is linked, leaves mintCustomerId unchanged.
        If mobjReservation.CustomerId > 0 Then mintCustomerId = mobjReservation.CustomerId

        ' Display it
        ObjectToForm()

        mblnAddNewMode = False  'flag that we are editing
    End Sub

    ''' <summary>
    ''' Returns True when the form may close. On the first call it asks through SaveIfDirty. If that
    ''' succeeds, it sets the flag and calls Me.Close, whose Closing event re-enters here, sees the
    ''' flag and returns True. If it fails, it sets the flag and returns False, and both callers
    ''' reset the flag to False so the next close still asks.
    ''' </summary>
    Private Function CloseIt() As Boolean
        Dim blnOK As Boolean

        If Not mblnClosing Then
            ' Give them a chance to save unsaved changes first.
            blnOK = SaveIfDirty()
            If blnOK = True Then
                'User clicked no, so just go
                mblnClosing = True  'set the flag and close
                Me.Close()
                Return True
            Else
                mblnClosing = True
                'User changed his mind, so don't close the form.
                Return False
            End If
        Else
            ' This is the re-entry from the nested Closing event, or any later close once the flag
            ' is set.
            Return True
        End If
    End Function

    ''' <summary>
    ''' Resets the screen for the New button, loading the default area code from the options and
    ''' returning every time except the reservation time to unset.
    ''' </summary>
    Private Sub setupScreenNewButton()
        Dim objOptions As rmsDefinitions.Options

        objOptions = optionsInterface.GetOptions()

        btnFind.Enabled = True
        btnRelease.Enabled = False

        ctxtAreaCode.Value = objOptions.DefaultAreaCode()

        Me.ctxtPhoneNumber.Value = ""
        Me.ctxtFirstName.Value = ""
        Me.ctxtLastName.Value = ""
        Me.ctxtGroupSize.Value = ""
        Me.ctxtNotes.Value = ""
        chkWalkin.Checked = False

        ctxtAreaCode.Enabled = True
        Me.ctxtPhoneNumber.Enabled = True
        ctxtFirstName.Enabled = True
        ctxtLastName.Enabled = True

        ' An hour value of -1000 is what FormToObject treats as no time, so these groups save as
        ' time 0 with no date. Minutes and AM/PM get -1001 and -1002, which FormToHoursObject
        ' passes to the hours validator as they are.
        Me.cboArrivalHour.SelectedValue = -1000
        Me.cboArrivalMinutes.SelectedValue = -1001
        Me.cboArrivalAmPm.SelectedValue = -1002

        Me.cboSeatingHour.SelectedValue = -1000
        Me.cboSeatingMinutes.SelectedValue = -1001
        Me.cboSeatingAmPm.SelectedValue = -1002

        Me.cboDepartureHour.SelectedValue = -1000
        Me.cboDepartureMinutes.SelectedValue = -1001
        Me.cboDepartureAmPm.SelectedValue = -1002

        ' A new entry starts as Pending; the status combo holds its values as strings.
        Me.cboStatus.SelectedValue = CStr(Constants.eReservationStatus.Pending)

        ' Clearing the boxes and combos raised change events with mblnLoading False, which set
        ' mblnDirty. It is reset so that pressing New with no typing leaves nothing to save.
        mblnDirty = False
    End Sub

    ''' <summary>
    ''' Fills every combo and applies the defaults shared by both modes. ObjectToForm, or the time
    ''' preset in SetupNewMode, runs after this and overrides them.
    ''' </summary>
    Private Function SetupScreen() As Boolean
        Dim blnOK As Boolean
        Dim objOptions As rmsDefinitions.Options

        objOptions = optionsInterface.GetOptions()

        btnFind.Enabled = True
        btnRelease.Enabled = False

        ctxtAreaCode.Value = objOptions.DefaultAreaCode()

        ' The combos are emptied first, so the fill calls below start from empty lists.
        Me.cboReservationHour.Items.Clear()
        Me.cboReservationMinutes.Items.Clear()
        Me.cboReservationAmPm.Items.Clear()
        Me.cboArrivalHour.Items.Clear()
        Me.cboArrivalMinutes.Items.Clear()
        Me.cboArrivalAmPm.Items.Clear()
        Me.cboSeatingHour.Items.Clear()
        Me.cboSeatingMinutes.Items.Clear()
        Me.cboSeatingAmPm.Items.Clear()
        Me.cboDepartureHour.Items.Clear()
        Me.cboDepartureMinutes.Items.Clear()
        Me.cboDepartureAmPm.Items.Clear()

        'Populate the combo boxes
        CommonUtils.FillJustHoursCombo(Me.cboReservationHour, True)
        CommonUtils.FillJustHoursCombo(Me.cboArrivalHour, True)
        CommonUtils.FillJustHoursCombo(Me.cboSeatingHour, True)
        CommonUtils.FillJustHoursCombo(Me.cboDepartureHour, True)

        'Minutes - Reservation time will only have the specific granularity
        CommonUtils.FillJustMinutesGranularityCombo(Me.cboReservationMinutes, objOptions.Granularity(), True)
        CommonUtils.FillAllMinutesCombo(Me.cboArrivalMinutes, True)
        CommonUtils.FillAllMinutesCombo(Me.cboSeatingMinutes, True)
        CommonUtils.FillAllMinutesCombo(Me.cboDepartureMinutes, True)

        CommonUtils.FillAmPmCombo(Me.cboReservationAmPm, True)
        CommonUtils.FillAmPmCombo(Me.cboArrivalAmPm, True)
        CommonUtils.FillAmPmCombo(Me.cboSeatingAmPm, True)
        CommonUtils.FillAmPmCombo(Me.cboDepartureAmPm, True)
        CommonUtils.FillStatusCombo(Me.cboStatus, False)

        ' Status starts as Pending; in edit mode ObjectToForm replaces it with the stored status.
        Me.cboStatus.SelectedValue = CStr(Constants.eReservationStatus.Pending)

        ' Locks the customer fields when the object carries a positive CustomerId, which matches
        ' the locked state btnFind sets after a choice.
        If mobjReservation.CustomerId > 0 Then
            ctxtAreaCode.Enabled = False
            Me.ctxtPhoneNumber.Enabled = False
            ctxtFirstName.Enabled = False
            ctxtLastName.Enabled = False
            btnFind.Enabled = False
            btnRelease.Enabled = True
        End If

        Me.ctxtFirstName.Focus()
        Return blnOK
    End Function

    ''' <summary>
    ''' Builds a 24-hour HHMM integer from 12-hour parts. For example, 12:15 AM gives 15, 9:30 AM
    ''' gives 930, 12:30 PM stays 1230 because PM adds nothing in the 1200 to 1259 range, and 3:45
    ''' PM gives 345 + 1200 = 1545.
    ''' </summary>
    Private Function GetReservationTime(ByVal vintHour As Integer, ByVal vintMinutes As Integer, _
                                        ByVal blnAm As Boolean) As Integer
        Dim intTime As Integer

        If blnAm And vintHour = 12 Then intTime = vintMinutes Else intTime = vintHour * 100 + vintMinutes
        If blnAm = False And (intTime < 1200 Or intTime > 1259) Then intTime = intTime + 1200
        Return intTime
    End Function

    ''' <summary>
    ''' Resolves the typed phone to a customer id in mintCustomerId. It is called from
    ''' ValidateReservation only when no customer is linked and both area code and phone are filled
    ''' in. False stops the save.
    ''' </summary>
    Private Function ValidateCustomer() As Boolean
        ' Returns True if VALID
        ' Returns False if INVALID

        Dim colRecords As ArrayList
        Dim objCustomer As rmsDefinitions.Customers
        Dim objNewCustomer As New rmsDefinitions.Customers()
        Dim frmSearch As rmsMain.CustomerSearchResults = New rmsMain.CustomerSearchResults()
        Dim strPhone As String
        Dim strLastName As String
        Dim strAreaCode As String
        Dim blnFound As Boolean
        Dim intLoop As Integer
        Dim strFirstName As String
        Dim lngResponse As MsgBoxResult
        Dim objResults As DialogResult

        ' Get the phone number and last name to search on
        strAreaCode = Me.ctxtAreaCode.Text.Trim
        strPhone = Me.ctxtPhoneNumber.Text.Trim
        strLastName = Me.ctxtLastName.Text.Trim
        strFirstName = Me.ctxtFirstName.Text.Trim
        blnFound = True

        ' Get all the customers with that number
        colRecords = CustomersInterface.GetCustomersBySearch _
            (strAreaCode, strPhone)

        ' If there are no customers with that number
        If colRecords.Count = 0 Then
            ' Then see if they want to add a new customer
            lngResponse = ShowQuestion(781)

            ' When no customer has that phone, Yes adds a new customer from the trimmed typed
            ' values and links its id. Any other answer leaves no link; both answers let the save
            ' continue.
            If lngResponse = MsgBoxResult.Yes Then
                ' Setup the fields on the form for an new customer and save it
                objNewCustomer.FirstName = strFirstName
                objNewCustomer.LastName = strLastName
                objNewCustomer.AreaCode = strAreaCode
                objNewCustomer.PhoneNumber = strPhone

                ' The value customersInterface.Add returns becomes the linked id.
                mintCustomerId = customersInterface.Add(objNewCustomer)
                ' That is fine so return True
                blnFound = True

            Else
                mintCustomerId = 0
                blnFound = True
            End If
        Else
            ' Can only be an existing person - no matter what name
            For intLoop = 0 To colRecords.Count - 1

                ' Get each customer
                objCustomer = CType(colRecords.Item(intLoop), rmsDefinitions.Customers)

                ' If the last name of the existing person doesn't match the last name typed in
                'then it can't be a match
                If Not objCustomer.LastName.ToUpper = strLastName.ToUpper Then
                    ' The existing last name and that typed in do not match
                    blnFound = False  ' So specify not valid
                Else
                    ' The last names match so compare the first names
                    ' If either of the first names are empty OR the first letters are the same 
                    ' then that is ok
                    If objCustomer.FirstName.Trim.Length = 0 Or strFirstName.Trim.Length = 0 Then
                        ' A record matches when its last name equals the typed one ignoring case
                        ' and either first name is blank. The first such record in list order wins
                        ' and the loop stops.
                        mintCustomerId = objCustomer.CustomerId
                        blnFound = True  ' It is a match now
                        Exit For  ' Exit the loop
                    Else
                        ' Otherwise only the first letters of the first names are compared, and
                        ' case-sensitively: typed "jim" against stored "Jane" does not match,
                        ' while typed "Jim" does. If no record matches, blnFound ends False
                        ' because every non-match sets it.
                        If objCustomer.FirstName.Substring(0, 1) = strFirstName.Trim.Substring(0, 1) Then
                            mintCustomerId = objCustomer.CustomerId
                            blnFound = True  ' It is a match
                            Exit For     ' exit the loop
                        Else
                            ' If the names are different then it is not a match
                            blnFound = False  ' So specify not valid
                        End If
                    End If
                End If
            Next
        End If

        ' With records for that phone but no name match, the search dialog lists them together
        ' with the typed values so the user can decide.
        If Not blnFound Then
            frmSearch.FoundCustomers = colRecords
            objResults = frmSearch.ShowDialog(strLastName, strFirstName, _
                  strAreaCode, strPhone)
            frmSearch.Dispose()

            Select Case objResults
                Case DialogResult.OK
                    ' The user chose an existing customer
                    mintCustomerId = frmSearch.SelectedCustomer
                    objCustomer = customersInterface.GetCustomer(mintCustomerId)
                    ctxtFirstName.Value = objCustomer.FirstName()
                    ctxtLastName.Value = objCustomer.LastName()
                    ctxtAreaCode.Value = objCustomer.AreaCode()
                    ctxtPhoneNumber.Value = objCustomer.PhoneNumber
                    Return True
                ' Cancel stops the save before any customer is added.
                Case DialogResult.Cancel
                    Return False
                ' Retry adds a new customer from the current box text, which is not trimmed here,
                ' unlike the values used in the Yes path above.
                Case DialogResult.Retry
                    ' The user clicked new, So keep the name the same and 
                    ' can clear out the search fields.
                    objNewCustomer.FirstName = ctxtFirstName.Text
                    objNewCustomer.LastName = ctxtLastName.Text
                    objNewCustomer.AreaCode = ctxtAreaCode.Text
                    objNewCustomer.PhoneNumber = ctxtPhoneNumber.Text

                    ' That is fine so return True
                    mintCustomerId = customersInterface.Add(objNewCustomer)
                    Return True
            End Select
        End If
        ' Reached when a match was found or a customer was added. A dialog result other than OK,
        ' Cancel or Retry also ends here as valid, with mintCustomerId still 0.
        Return True
    End Function

    ''' <summary>
    ''' Checks the raw combo selections through ReservationsInterface before the form is copied into
    ''' the reservation object. intError and colInfo are read back after the call.
    ''' </summary>
    Private Function ValidatePastReservationHours _
              (ByVal objTimes As rmsDefinitions.PastReservationTimes) As Boolean
        ' Returns True if VALID
        ' Returns False if INVALID

        Dim intError As Integer
        Dim colInfo As New ArrayList
        Dim blnValid As Boolean
        Dim objMsg As Object
        Dim intLoop As Integer
        Dim objOptions As rmsDefinitions.Options
        Dim intReply As Integer
        Dim strParameter As String

        ' Get the options so as to be able to produce delayed warning such as telephone number
        'length etc.
        objOptions = optionsInterface.GetOptions()

        ' Validte the user entry
        blnValid = ReservationsInterface.ValidatePastReservationHours(objTimes, intError, colInfo)

        ' If the hours data is invalid
        If Not blnValid Then
            ' Handle field errors
            Select Case intError
                ' Each listed error number shows the message with the same number and stops the
                ' save. An invalid result carrying a number not listed falls through to the
                ' warnings and can still return True.
                Case 814
                    rmsDefinitions.Messages.ShowErrorMessage(814)
                    Return False

                Case 786
                    rmsDefinitions.Messages.ShowErrorMessage(786)
                    Return False

                Case 787
                    rmsDefinitions.Messages.ShowErrorMessage(787)
                    Return False

                Case 785
                    rmsDefinitions.Messages.ShowErrorMessage(785)
                    Return False


                Case 885
                    rmsDefinitions.Messages.ShowErrorMessage(885)
                    Return False

                Case 875
                    rmsDefinitions.Messages.ShowErrorMessage(875)
                    Return False

                Case 873
                    rmsDefinitions.Messages.ShowErrorMessage(873)
                    Return False

                Case 793
                    rmsDefinitions.Messages.ShowErrorMessage(793)
                    Return False

            End Select
        End If

        'Handle with warnings
        If colInfo.Count > 0 Then
            ' Warnings are asked in list order. The first No answer stops the save, and entries
            ' not matched here are skipped.
            For intLoop = 0 To colInfo.Count - 1
                objMsg = colInfo.Item(intLoop)

                ' If the area code is the wrong length then show warning
                If objMsg = rmsDefinitions.MessagesBase.Reservation.INVALID_AREA_CODE_LENGTH Then
                    ' The length warnings get the configured expected length as their message
                    ' parameter.
                    strParameter = CType(objOptions.DefaultAreaCodeLength(), String)
                    intReply = rmsDefinitions.Messages.ShowQuestion(rmsDefinitions.MessagesBase.Reservation.INVALID_AREA_CODE_LENGTH, strParameter)
                    If intReply = MsgBoxResult.No Then
                        Return False
                    End If

                ElseIf objMsg = rmsDefinitions.MessagesBase.Reservation.INVALID_PHONE_NUMBER_LENGTH Then
                    ' If the phone number is the wrong length then show warning
                    strParameter = CStr(objOptions.DefaultTelephoneLength())
                    intReply = rmsDefinitions.Messages.ShowQuestion(rmsDefinitions.MessagesBase.Reservation.INVALID_PHONE_NUMBER_LENGTH, strParameter)
                    If intReply = MsgBoxResult.No Then
                        Return False
                    End If

                ElseIf objMsg = rmsDefinitions.MessagesBase.Reservation.MISSING_CUSTOMER Then
                    ' Handle missing customer
                    intReply = rmsDefinitions.Messages.ShowQuestion(rmsDefinitions.MessagesBase.Reservation.MISSING_CUSTOMER)
                    If intReply = MsgBoxResult.No Then
                        Return False
                    End If
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs on the object after FormToObject. Field errors are handled first, then the customer is
    ''' resolved by phone, then the warnings are asked.
    ''' </summary>
    Private Function ValidateReservation() As Boolean
        ' Returns True if VALID
        ' Returns False if INVALID

        Dim intError As Integer
        Dim objOptions As rmsDefinitions.Options
        Dim strStartTime As String
        Dim strEndTime As String
        Dim intDayOfWeek As Integer
        Dim colInfo As New ArrayList
        Dim blnValid As Boolean
        Dim objMsg As Object
        Dim intLoop As Integer
        Dim lngResponse As MsgBoxResult

        ' Validte the user entry
        blnValid = ReservationsInterface.Validate(mobjReservation, True, intError, colInfo)

        ' If the date / times / size are invalid
        If Not blnValid Then

            ' Handle field errors
            Select Case intError
                ' Same pattern as the hours check: a listed error shows its own message and stops
                ' the save, and an unlisted one falls through.
                Case 776
                    Messages.ShowErrorMessage(776)
                    Return False

                Case 780
                    Messages.ShowErrorMessage(780)
                    Return False

                Case 773
                    Messages.ShowErrorMessage(773)
                    Return False


                Case 784
                    Messages.ShowErrorMessage(784)
                    Return False

                Case 783
                    Messages.ShowErrorMessage(783)
                    Return False

                Case 775
                    ' This message gets the reservation date with the full weekday and month
                    ' names, a two-digit day and a four-digit year.
                    Messages.ShowErrorMessage _
                        (775, Format(mobjReservation.ReservationDate, _
                        "dddd MMMM dd, yyyy"))
                    Return False


                Case 770, 772
                    ' For these two errors the opening hours of the reservation's weekday are read
                    ' from the options. DayOfWeek numbers Sunday as 0 through Saturday as 6, which
                    ' matches the cases below.
                    objOptions = optionsInterface.GetOptions()
                    ' Show error message "Day not open."
                    intDayOfWeek = mobjReservation.ReservationDate.DayOfWeek()
                    Select Case intDayOfWeek

                        ' Visual Basic automatically adopts Sunday as first day of week
                        Case 0
                            ' In case 0 we are dealing with Sunday
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartSunday())
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndSunday())
                        Case 1
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartMonday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndMonday)
                        Case 2
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartTuesday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndTuesday)
                        Case 3
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartWednesday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndWednesday)
                        Case 4
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartThursday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndThursday)
                        Case 5
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartFriday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndFriday)
                        Case 6
                            strStartTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.StartSaturday)
                            strEndTime = CommonUtils.FormatReservationTime _
                                                          (objOptions.EndSaturday)
                    End Select

                    ' Both messages get the weekday's enum name from DayOfWeek.ToString and that
                    ' day's formatted start time.
                    Select Case intError
                        Case 772

                            Messages.ShowErrorMessage _
                                   (772, mobjReservation.ReservationDate.DayOfWeek.ToString, strStartTime)
                        Case 770

                            Messages.ShowErrorMessage _
                                   (770, mobjReservation.ReservationDate.DayOfWeek.ToString, _
                                    strStartTime)

                    End Select
                    Return False
            End Select
        End If

        'Find out if we have a possible customer
        If mintCustomerId = 0 And mobjReservation.AreaCode.Trim.Length <> 0 And _
                                  mobjReservation.PhoneNumber.Trim.Length <> 0 Then
            ' Handle with possible customer

            If Not ValidateCustomer() Then
                Return False
            Else
                ' ValidateCustomer may have set mintCustomerId after FormToObject copied the old
                ' value, so it is copied again here. A customer added during this step stays in
                ' the customer records even if a warning below is answered No and the save stops.
                mobjReservation.CustomerId = mintCustomerId
            End If
        Else
            ' Lookup runs only when no customer is held and both area code and phone are filled
            ' in. A linked customer stays as FormToObject copied it; with none, the reservation
            ' gets -1, and the field stays 0 so that the next save looks the phone up again.
            If mintCustomerId = 0 Then mobjReservation.CustomerId = -1
        End If

        'Handle with warnings
        If colInfo.Count > 0 Then
            For intLoop = 0 To colInfo.Count - 1
                objMsg = colInfo.Item(intLoop)
                ' Same handling as the hours warnings: each known warning asks a question, and No
                ' stops the save.
                If objMsg = rmsDefinitions.MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY Then
                    lngResponse = Messages.ShowQuestion(rmsDefinitions.MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY)
                    If lngResponse = MsgBoxResult.No Then
                        Return False
                    End If


                ElseIf objMsg = rmsDefinitions.MessagesBase.Reservation.PAST_RESERVATION_STATE_ARRIVAL Then
                    ' Handle PAST_RESERVATION_STATE_ARRIVAL
                    lngResponse = Messages.ShowQuestion(rmsDefinitions.MessagesBase.Reservation.PAST_RESERVATION_STATE_ARRIVAL)
                    If lngResponse = MsgBoxResult.No Then
                        Return False
                    End If

                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies the stored reservation into the controls. A time field of 0 leaves its three combos
    ''' at the defaults SetupScreen set.
    ''' </summary>
    Private Sub ObjectToForm()

        Me.ctxtFirstName.Value = mobjReservation.FirstName
        Me.ctxtLastName.Value = mobjReservation.LastName
        Me.ctxtAreaCode.Value = mobjReservation.AreaCode
        Me.ctxtPhoneNumber.Value = mobjReservation.PhoneNumber
        ctxtGroupSize.Value = mobjReservation.GroupSize().ToString
        ctxtNotes.Value = mobjReservation.Notes
        Me.cdteReservation.Value = mobjReservation.ReservationDate
        Me.cboStatus.SelectedValue = CStr(mobjReservation.Status())

        Dim intHours As Integer
        Dim intMinutes As Integer

        'Time Set ??
        If mobjReservation.ReservationTime <> 0 Then
            intHours = ReturnHours(mobjReservation.ReservationTime())
            intMinutes = ReturnMinutes(mobjReservation.ReservationTime())
            ' Reverses GetReservationTime's 24-hour value: hour 0 shows as 12 AM, hours above 12
            ' lose 12 and show PM (15 becomes 3 PM), 12 stays 12 PM, and 1 to 11 show AM.
            If intHours = 0 Then
                intHours = 12
                Me.cboReservationAmPm.SelectedValue = 1
            ElseIf intHours > 12 Then
                intHours = intHours - 12
                Me.cboReservationAmPm.SelectedValue = 2
            ElseIf intHours = 12 Then
                Me.cboReservationAmPm.SelectedValue = 2
            Else
                Me.cboReservationAmPm.SelectedValue = 1
            End If

            Me.cboReservationHour.SelectedValue = intHours
            Me.cboReservationMinutes.SelectedValue = intMinutes
        End If

        'Time Set ??
        If mobjReservation.ArrivalTime <> 0 Then
            ' Same conversion as the reservation time, applied to the arrival time.
            intHours = ReturnHours(mobjReservation.ArrivalTime())
            intMinutes = ReturnMinutes(mobjReservation.ArrivalTime())
            If intHours = 0 Then
                intHours = 12
                Me.cboArrivalAmPm.SelectedValue = 1
            ElseIf intHours > 12 Then
                intHours = intHours - 12
                Me.cboArrivalAmPm.SelectedValue = 2
            ElseIf intHours = 12 Then
                Me.cboArrivalAmPm.SelectedValue = 2
            Else
                Me.cboArrivalAmPm.SelectedValue = 1
            End If

            Me.cboArrivalHour.SelectedValue = intHours
            Me.cboArrivalMinutes.SelectedValue = intMinutes
        End If

        'Time Set ??
        If mobjReservation.SeatingTime <> 0 Then
            ' Same conversion, applied to the seating time.
            intHours = ReturnHours(mobjReservation.SeatingTime())
            intMinutes = ReturnMinutes(mobjReservation.SeatingTime())
            If intHours = 0 Then
                intHours = 12
                Me.cboSeatingAmPm.SelectedValue = 1
            ElseIf intHours > 12 Then
                intHours = intHours - 12
                Me.cboSeatingAmPm.SelectedValue = 2
            ElseIf intHours = 12 Then
                Me.cboSeatingAmPm.SelectedValue = 2
            Else
                Me.cboSeatingAmPm.SelectedValue = 1
            End If

            Me.cboSeatingHour.SelectedValue = intHours
            Me.cboSeatingMinutes.SelectedValue = intMinutes
        End If

        'Time Set ??
        If mobjReservation.DepartureTime <> 0 Then
            ' Same conversion, applied to the departure time.
            intHours = ReturnHours(mobjReservation.DepartureTime())
            intMinutes = ReturnMinutes(mobjReservation.DepartureTime())
            If intHours = 0 Then
                intHours = 12
                Me.cboDepartureAmPm.SelectedValue = 1
            ElseIf intHours > 12 Then
                intHours = intHours - 12
                Me.cboDepartureAmPm.SelectedValue = 2
            ElseIf intHours = 12 Then
                Me.cboDepartureAmPm.SelectedValue = 2
            Else
                Me.cboDepartureAmPm.SelectedValue = 1
            End If

            Me.cboDepartureHour.SelectedValue = intHours
            Me.cboDepartureMinutes.SelectedValue = intMinutes
        End If
        chkWalkin.Checked = mobjReservation.Walkin

    End Sub

    ''' <summary>
    ''' Copies the controls into mobjReservation for ValidateReservation and the later Add or
    ''' Update. The customer id it writes may be replaced during validation.
    ''' </summary>
    Private Sub FormToObject()

        mobjReservation.FirstName = ctxtFirstName.Text
        mobjReservation.LastName = ctxtLastName.Text
        mobjReservation.AreaCode = ctxtAreaCode.Text
        mobjReservation.PhoneNumber = ctxtPhoneNumber.Text


        ' An empty group size is saved as 0; otherwise the digits-only text goes through CInt.
        If ctxtGroupSize.Text Is Nothing Or ctxtGroupSize.Text = "" Then
            mobjReservation.GroupSize = 0
        Else
            mobjReservation.GroupSize = CInt(ctxtGroupSize.Text)
        End If
        mobjReservation.Notes = ctxtNotes.Text

        ' An empty date picker reports DBNull, which is stored as the default DateTime.
        If IsDBNull(cdteReservation.Value) Then
            mobjReservation.ReservationDate = CType(Nothing, System.DateTime)
        Else
            mobjReservation.ReservationDate = CType(cdteReservation.Value, System.DateTime)
        End If

        ' The status combo holds status numbers as strings, the same form SetupScreen and
        ' ObjectToForm select with CStr.
        mobjReservation.Status = CInt(cboStatus.SelectedValue())

        'Time Set ??
        Dim blnAM As Boolean
        ' An hour of -1000 means the reservation time is unset and is saved as 0. An AM/PM value
        ' of 1 means AM, and any other value counts as PM.
        If CInt(cboReservationHour.SelectedValue()) <> -1000 Then
            If CInt(cboReservationAmPm.SelectedValue()) = 1 Then
                blnAM = True
            Else
                blnAM = False
            End If

            mobjReservation.ReservationTime = GetReservationTime(CInt(Me.cboReservationHour.SelectedValue()), _
                             CInt(Me.cboReservationMinutes.SelectedValue()), blnAM)
        Else
            mobjReservation.ReservationTime = 0
        End If

        'Time Set ??
        If CInt(cboArrivalHour.SelectedValue()) <> -1000 Then

            ' Arrival, seating and departure times share the reservation date. When an hour is
            ' unset, the date is cleared and the time is set to 0.
            mobjReservation.ArrivalDate = mobjReservation.ReservationDate()

            If CInt(cboArrivalAmPm.SelectedValue()) = 1 Then
                blnAM = True
            Else
                blnAM = False
            End If

            mobjReservation.ArrivalTime = GetReservationTime(CInt(Me.cboArrivalHour.SelectedValue()), _
                             CInt(Me.cboArrivalMinutes.SelectedValue()), blnAM)
        Else
            mobjReservation.ArrivalDate = CType(Nothing, System.DateTime)
            mobjReservation.ArrivalTime = 0
        End If

        'Time Set ??
        If CInt(cboSeatingHour.SelectedValue()) <> -1000 Then
            mobjReservation.SeatingDate = mobjReservation.ReservationDate()
            If CInt(cboSeatingAmPm.SelectedValue()) = 1 Then
                blnAM = True
            Else
                blnAM = False
            End If

            mobjReservation.SeatingTime = GetReservationTime(CInt(Me.cboSeatingHour.SelectedValue()), _
                             CInt(Me.cboSeatingMinutes.SelectedValue()), blnAM)
        Else
            mobjReservation.SeatingDate = CType(Nothing, System.DateTime)
            mobjReservation.SeatingTime = 0
        End If

        'Time Set ??
        If CInt(cboDepartureHour.SelectedValue()) <> -1000 Then
            mobjReservation.DepartureDate = mobjReservation.ReservationDate()
            If CInt(cboDepartureAmPm.SelectedValue()) = 1 Then
                blnAM = True
            Else
                blnAM = False
            End If

            mobjReservation.DepartureTime = GetReservationTime(CInt(Me.cboDepartureHour.SelectedValue()), _
                             CInt(Me.cboDepartureMinutes.SelectedValue()), blnAM)
        Else
            mobjReservation.DepartureDate = CType(Nothing, System.DateTime)
            mobjReservation.DepartureTime = 0
        End If

        ' For Customer Id
        mobjReservation.CustomerId = mintCustomerId
        mobjReservation.Walkin = chkWalkin.Checked() = True
        ' Walk-in is copied straight from the check box.
        mobjReservation.CancelledTime = 0  ' blank ti minimise validation errors
    End Sub

    ''' <summary>
    ''' Copies the raw hour, minute and AM/PM values, including the negative unset values, into the
    ''' object ReservationsInterface.ValidatePastReservationHours checks. No conversion to 24-hour
    ''' time happens here.
    ''' </summary>
    Private Sub FormToHoursObject(ByVal objTimes As rmsDefinitions.PastReservationTimes)

        objTimes.ReservationHour = CType(cboReservationHour.SelectedValue(), Integer)
        objTimes.ReservationMinute = CType(cboReservationMinutes.SelectedValue(), Integer)
        objTimes.ReservationAmPm = CType(cboReservationAmPm.SelectedValue(), Integer)

        objTimes.ArrivalHour = CType(cboArrivalHour.SelectedValue(), Integer)
        objTimes.ArrivalMinute = CType(Me.cboArrivalMinutes.SelectedValue, Integer)
        objTimes.ArrivalAmPm = CType(Me.cboArrivalAmPm.SelectedValue, Integer)

        objTimes.SeatedHour = CType(cboSeatingHour.SelectedValue(), Integer)
        objTimes.SeatedMinute = CType(Me.cboSeatingMinutes.SelectedValue, Integer)
        objTimes.SeatedAmPm = CType(Me.cboSeatingAmPm.SelectedValue, Integer)

        objTimes.DepartureHour = CType(cboDepartureHour.SelectedValue(), Integer)
        objTimes.DepartureMinute = CType(Me.cboDepartureMinutes.SelectedValue, Integer)
        objTimes.DepartureAmPm = CType(Me.cboDepartureAmPm.SelectedValue, Integer)

    End Sub

    ''' <summary>
    ''' Returns True when nothing needed saving or the record was written. The order matters: the
    ''' raw times are checked before FormToObject, so a time error leaves the object untouched, and
    ''' the full validation runs before any database call.
    ''' </summary>
    Private Function Save() As Boolean
        Dim blnOK As Boolean
        Dim intResult As Integer
        Dim objHoursRecord As New rmsDefinitions.PastReservationTimes()

        ' If nothing has changed then there is no need to save anything so
        ' return True indicating success.
        If Not mblnDirty Then
            ' A clean form skips validation entirely, so closing after Save or after New never
            ' asks twice.
            Return True  ' nothing to save
        End If

        ' Display a wait cursor (cause thinhs take a while)
        Cursor.Current = Cursors.WaitCursor

        'Form to the hours object first to validate the hours 
        FormToHoursObject(objHoursRecord)

        ' A No answer to a time warning returns here, and the form stays dirty.
        blnOK = ValidatePastReservationHours(objHoursRecord)
        If Not blnOK Then
            Return False
        End If

        ' Transfer fields to object
        FormToObject()

        ' Handle validation
        blnOK = ValidateReservation()
        If Not blnOK Then
            Return False
        End If

        ' Decide which database action to take.
        If mblnAddNewMode = True Then
            ' Add returns the new id, or -1 on failure. A failed add keeps add mode and the dirty
            ' flag, so the user can correct the entry and save again.
            intResult = ReservationsInterface.Add(mobjReservation)

            ' Check for failure.
            If intResult = -1 Then
                Return False
            End If

            ' Set the id of the newly added reservation.
            mobjReservation.ReservationId = intResult
        Else
            ' Update the record.
            If Not ReservationsInterface.Update(mobjReservation) Then
                ' A failed update also keeps mblnDirty set, so a later close still offers to save.
                Return False
            End If
        End If

        ' Clean up the UI
        mblnAddNewMode = False
        ' Once the record is stored, later saves update it and SaveIfDirty no longer asks.
        mblnDirty = False

        Return True
    End Function

    ''' <summary>
    ''' Used by Load, New and CloseIt before the form's contents are discarded or replaced.
    ''' </summary>
    Private Function SaveIfDirty() As Boolean
        ' Save the record if the data has changed
        Dim intResult As Integer

        If mblnDirty Then
            ' see if they want to save first
            intResult = Messages.ShowQuestion(807)

            ' Yes returns Save's result; any other answer discards the changes and returns True.
            ' False therefore means only that a requested save failed.
            If intResult = MsgBoxResult.Yes Then
                ' Save it
                Return Save()
            Else
                ' Do not save 
                Return True
            End If
        Else
            Return True
        End If
    End Function

#End Region

End Class
