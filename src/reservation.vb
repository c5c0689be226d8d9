Imports System.ComponentModel
Imports rmsDefinitions
Imports rmsInterface
Imports rmsControls

''' <summary>
''' Books a reservation or changes one: the customer (found by phone, or a new one), date, time,
''' party size, occasion, notes and tables. ShowDialog(date, hhmm) books a new one at that slot;
''' ShowDialog(id) opens an existing one. WalkinReservation books one for now.
''' </summary>
Public Class reservation

    ''' <summary>
    ''' 0 marks a reservation that is not yet saved. Save replaces it with the id that Add returns.
    ''' Save uses it to choose between Add and Update, and to decide whether an unchanged form can
    ''' be skipped.
    ''' </summary>
    Private mintReservationId As Integer
    ''' <summary>
    ''' Holds the date given to ShowDialog, or the loaded one; after a successful Save it holds the
    ''' saved date.
    ''' </summary>
    Private mdatReservationDate As Date
    ''' <summary>
    ''' Time of day in hhmm form, e.g. 1930 for 7:30 PM; it only seeds a new reservation.
    ''' </summary>
    Private mintReservationTime As Integer
    ''' <summary>
    ''' The record being edited, created or loaded in Load. FormToObject fills it from the controls
    ''' before it is validated and written.
    ''' </summary>
    Private mobjReservation As rmsDefinitions.Reservations
    ''' <summary>The linked customer; 0 or -1 = none.</summary>
    Private mintCustomerId As Integer
    ''' <summary>
    ''' The map the selected tables belong to. When loading, each link overwrites it, so the map of
    ''' the last link read is kept.
    ''' </summary>
    Private mintTableMapId As Integer
    ''' <summary>
    ''' Distinct table ids on that map, in the order they were added; Nothing means no tables.
    ''' </summary>
    Private mintTableIds() As Integer
    ''' <summary>
    ''' Set only by the tables dialog, so Save rewrites the table links only when the selection
    ''' changed.
    ''' </summary>
    Private mblnTablesChanged As Boolean
    ''' <summary>
    ''' While True, Field_Changed ignores the change events raised as Load fills the controls.
    ''' </summary>
    Private mblnLoading As Boolean
    ''' <summary>
    ''' Unsaved edits exist; Save skips an unchanged existing reservation, and SaveIfDirty asks
    ''' before closing.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Set after a successful Save so the Closing handler does not ask to save again.
    ''' </summary>
    Private mblnClosing As Boolean
    ''' <summary>True for a walk-in: today, at the time slot of now, arrived.</summary>
    Protected mblnWalkin As Boolean

    ''' <summary>The date of the reservation as saved (or as given, when nothing was saved).</summary>
    Public ReadOnly Property ReservationDate() As Date
        Get
            Return mdatReservationDate
        End Get
    End Property

    ''' <summary>
    ''' An id of 0 makes Load build a new reservation at this date and slot; a walk-in ignores both
    ''' values.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal datReservationDate As Date, ByVal intReservationTime As Integer) As DialogResult
        mintReservationId = 0
        mdatReservationDate = datReservationDate
        mintReservationTime = intReservationTime
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' If no reservation with this id is found, Load falls back to a new one, using whatever date
    ''' and time the fields already hold.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal intReservationId As Integer) As DialogResult
        mintReservationId = intReservationId
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' The combos are filled before ObjectToForm selects values in them, and mblnLoading stays True
    ''' throughout so none of these control changes count as edits.
    ''' </summary>
    Private Sub reservation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim objOptions As rmsDefinitions.Options = optionsInterface.GetOptions()
        Dim intError As Integer

        mblnLoading = True
        controlUtils.FormatC1TextOnlyNumbers(ctxtAreaCode, 7)
        controlUtils.FormatC1TextOnlyNumbers(ctxtPhoneNumber, 15)
        controlUtils.FormatC1TextOnlyNumbers(ctxtGroupSize, 2)
        controlUtils.FormatC1TextPlain(ctxtFirstName, 30)
        controlUtils.FormatC1TextPlain(ctxtLastName, 30)
        controlUtils.FormatC1TextPlain(ctxtNotes, 500)

        CommonUtils.FillJustHoursCombo(cboReservationHour, False)
        CommonUtils.FillJustMinutesGranularityCombo(cboReservationMinutes, objOptions.Granularity, False)
        CommonUtils.FillAmPmCombo(cboReservationAmPm, False)
        FillOccasionCombo()

        ' A nonzero id is looked up. A lookup that returns Nothing falls through to the
        ' new-reservation branch, which also resets the id to 0.
        If mintReservationId <> 0 Then
            mobjReservation = ReservationsInterface.GetReservation(mintReservationId)
        End If
        If mobjReservation Is Nothing Then
            mintReservationId = 0
            mobjReservation = New rmsDefinitions.Reservations
            mobjReservation.AreaCode = objOptions.DefaultAreaCode
            ' A walk-in replaces the given date and time with today and the slot computed for now,
            ' before they are copied into the record.
            If mblnWalkin Then
                mdatReservationDate = Now.Date
                mintReservationTime = ReservationsInterface.CalculateWalkinTime()
                mobjReservation.Walkin = True
            End If
            mobjReservation.ReservationDate = mdatReservationDate.Date
            mobjReservation.ReservationTime = mintReservationTime
        Else
            ' For an existing reservation, the date, customer and tables come from storage.
            ' AddTableId drops a table id that appears in more than one link.
            mdatReservationDate = mobjReservation.ReservationDate
            mintCustomerId = mobjReservation.CustomerId
            For Each objLink As TableReservation In TableReservationInterface.GetTablesByReservation(mintReservationId)
                mintTableMapId = objLink.TableMapId
                AddTableId(objLink.TableId)
            Next
        End If
        ' This runs while mblnLoading is still True, so the text and selection changes it makes
        ' leave the form clean.
        ObjectToForm()

        ' A walk-in's date and time are fixed, so their controls are disabled and the slot is
        ' checked against the opening hours before the form is shown.
        If mblnWalkin Then
            Me.Text = "Walk-in"
            cdteReservation.Enabled = False
            cboReservationHour.Enabled = False
            cboReservationMinutes.Enabled = False
            cboReservationAmPm.Enabled = False
            If Not ReservationsInterface.ValidateWalkinTime(mdatReservationDate, mintReservationTime, mintReservationTime, intError) Then
                ShowHoursError(intError, mdatReservationDate)
                mblnLoading = False
                ' Close is posted rather than called, because the form is still inside its Load
                ' handler. When Closing runs, mblnDirty is still False, so no save question
                ' appears.
                BeginInvoke(New MethodInvoker(AddressOf Close))
                Return
            End If
        End If
        ' Cleared only after every control is filled, so only the user's own edits mark the form
        ' dirty.
        mblnDirty = False
        mblnLoading = False
    End Sub

    ''' <summary>
    ''' Every close except the one after a successful Save goes through SaveIfDirty. If that save
    ''' fails or validation stops it, the close is cancelled and the edits stay on screen.
    ''' </summary>
    Private Sub reservation_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        If mblnClosing Then Return
        If Not SaveIfDirty() Then e.Cancel = True
    End Sub

    Private Sub reservation_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Save also returns True for an unchanged existing reservation, so OK can come back without
    ''' anything being written.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If Save() Then
            mblnClosing = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closing still runs, so unsaved edits are offered for saving before the form goes away.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches by the typed area code and phone. With no results, message 779 is shown and nothing
    ''' changes; a picked customer fills and locks the customer fields.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFind.Click
        Dim frmSearchResults As New CustomerSearchResults
        Dim colRecords As ArrayList = CustomersInterface.GetCustomersBySearch(ctxtAreaCode.Text, ctxtPhoneNumber.Text)

        If colRecords.Count = 0 Then
            Messages.ShowInformation(779)
            Exit Sub
        End If
        frmSearchResults.FoundCustomers = colRecords
        frmSearchResults.ShowDialog()
        ' A SelectedCustomer of 0 means the results were closed without a pick.
        If frmSearchResults.SelectedCustomer <> 0 Then
            LinkCustomer(frmSearchResults.SelectedCustomer)
            mblnDirty = True
        End If
    End Sub

    ''' <summary>
    ''' Unlinks the customer but keeps the name and phone on screen. Save can then match or add a
    ''' customer again through ValidateCustomer.
    ''' </summary>
    Private Sub btnRelease_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRelease.Click
        mintCustomerId = 0
        LockCustomerFields(False)
        mblnDirty = True
    End Sub

    Private Sub btnTables_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTables.Click
        Dim frmTables As New TablesSelect
        Dim alstTables As New ArrayList
        Dim objLink As TableReservation
        Dim intGroupSize As Integer

        ' With no table maps, message 917 is shown and the dialog is not opened.
        If TableMapNameInterface.GetArrayList().Count = 0 Then
            Messages.ShowInformation(917)
            Exit Sub
        End If
        ' The current selection is passed to the dialog as link objects on the current map.
        If Not mintTableIds Is Nothing Then
            For Each intTableId As Integer In mintTableIds
                objLink = New TableReservation
                objLink.ReservationId = mintReservationId
                objLink.TableMapId = mintTableMapId
                objLink.TableId = intTableId
                alstTables.Add(objLink)
            Next
        End If
        ' An empty or non-numeric group size is passed as 0.
        Integer.TryParse(ctxtGroupSize.Text, intGroupSize)
        FormUtils.SetDialogFormProperties(frmTables)
        ' The date and time come from the controls, not the record, so the dialog sees unsaved
        ' edits.
        frmTables.Show(alstTables, FormDate(), FormTime(), intGroupSize, ctxtFirstName.Text, ctxtLastName.Text)
        If Not frmTables.CancelFlag Then
            mintTableMapId = frmTables.MapId
            ' The dialog's selection replaces the old one rather than merging with it. An empty
            ' selection leaves Nothing but still flags a change, so Save passes the empty
            ' selection on.
            mintTableIds = Nothing
            If Not frmTables.SelectedTables Is Nothing Then
                For Each intTableId As Integer In frmTables.SelectedTables
                    AddTableId(intTableId)
                Next
            End If
            mblnTablesChanged = True
            mblnDirty = True
            ShowTables()
        End If
    End Sub

    ''' <summary>
    ''' One handler for every editable control, so any user change marks the form dirty.
    ''' </summary>
    Private Sub Field_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ctxtAreaCode.TextChanged, ctxtPhoneNumber.TextChanged, ctxtFirstName.TextChanged, ctxtLastName.TextChanged, _
            ctxtGroupSize.TextChanged, ctxtNotes.TextChanged, cdteReservation.ValueChanged, cboOccasion.SelectedIndexChanged, _
            cboReservationHour.SelectedIndexChanged, cboReservationMinutes.SelectedIndexChanged, cboReservationAmPm.SelectedIndexChanged
        If Not mblnLoading Then mblnDirty = True
    End Sub

#Region "Private functions"

    ''' <summary>The occasions that are not disabled (kept in the configuration as OCCASIONS), with "none" (0) first.</summary>
    Private Sub FillOccasionCombo()
        Dim dt As New DataTable
        Dim dtOccasions As DataTable = rmsDataAccess.ConfigInfo.GetDataTable("OCCASIONS")
        dt.Columns.Add("VALUE", GetType(Integer))
        dt.Columns.Add("TEXT", GetType(String))
        ' Value 0 with blank text is the row for a reservation without an occasion.
        dt.Rows.Add(0, "")
        If Not dtOccasions Is Nothing Then
            For Each row As DataRow In dtOccasions.Rows
                ' A row is hidden only when the table has a Disabled column and that row's value
                ' is true. Without the column, every occasion is listed.
                If Not (dtOccasions.Columns.Contains("Disabled") AndAlso CBool(row("Disabled"))) Then
                    dt.Rows.Add(CInt(row("OccasionId")), CStr(row("Occasion")))
                End If
            Next
        End If
        cboOccasion.DisplayMember = "TEXT"
        cboOccasion.ValueMember = "VALUE"
        cboOccasion.DataSource = dt
    End Sub

    ''' <summary>
    ''' Keeps the ids distinct. Each new id grows the array by one slot: from {3,5}, adding 5
    ''' changes nothing and adding 8 gives {3,5,8}.
    ''' </summary>
    Private Sub AddTableId(ByVal intTableId As Integer)
        If mintTableIds Is Nothing Then
            mintTableIds = New Integer() {intTableId}
        ElseIf Array.IndexOf(mintTableIds, intTableId) < 0 Then
            ReDim Preserve mintTableIds(mintTableIds.Length)
            mintTableIds(mintTableIds.Length - 1) = intTableId
        End If
    End Sub

    ''' <summary>
    ''' Names follow the map's own order, not the order of selection. Ids not found on the current
    ''' map are not shown, and no tables gives an empty label.
    ''' </summary>
    Private Sub ShowTables()
        Dim names As New List(Of String)
        If Not mintTableIds Is Nothing Then
            For Each objTable As TableMap In TableMapInterface.GetArrayListByMapId(mintTableMapId)
                If Array.IndexOf(mintTableIds, objTable.TableId) >= 0 Then names.Add(objTable.TableIdentifier)
            Next
        End If
        lblTables.Text = String.Join(", ", names)
    End Sub

    ''' <summary>
    ''' An id with no stored customer leaves both the fields and the link as they were.
    ''' </summary>
    Private Sub LinkCustomer(ByVal intCustomerId As Integer)
        Dim objCustomer As rmsDefinitions.Customers = CustomersInterface.GetCustomer(intCustomerId)
        If objCustomer Is Nothing Then Exit Sub
        mintCustomerId = intCustomerId
        ctxtAreaCode.Text = objCustomer.AreaCode
        ctxtPhoneNumber.Text = objCustomer.PhoneNumber
        ctxtFirstName.Text = objCustomer.FirstName
        ctxtLastName.Text = objCustomer.LastName
        LockCustomerFields(True)
    End Sub

    ''' <summary>A linked customer's name and phone stay as stored until Release.</summary>
    Private Sub LockCustomerFields(ByVal blnLocked As Boolean)
        ctxtAreaCode.Enabled = Not blnLocked
        ctxtPhoneNumber.Enabled = Not blnLocked
        ctxtFirstName.Enabled = Not blnLocked
        ctxtLastName.Enabled = Not blnLocked
        btnFind.Enabled = Not blnLocked
        btnRelease.Enabled = blnLocked
    End Sub

    Private Sub ObjectToForm()
        Dim intHours As Integer = CommonUtils.ReturnHours(mobjReservation.ReservationTime)

        ctxtAreaCode.Text = mobjReservation.AreaCode
        ctxtPhoneNumber.Text = mobjReservation.PhoneNumber
        ctxtFirstName.Text = mobjReservation.FirstName
        ctxtLastName.Text = mobjReservation.LastName
        ' A group size of 0 or less shows an empty box rather than "0".
        ctxtGroupSize.Text = If(mobjReservation.GroupSize > 0, mobjReservation.GroupSize.ToString, "")
        ctxtNotes.Text = mobjReservation.Notes
        cdteReservation.Value = mobjReservation.ReservationDate
        ' The hour is shown on the 12-hour clock: AM/PM value 1 is AM and 2 is PM.
        cboReservationAmPm.SelectedValue = If(intHours >= 12, 2, 1)
        ' Hours 0 and 12 both show as 12: for example 0 shows as 12 AM, 12 as 12 PM and 19 as 7
        ' PM.
        cboReservationHour.SelectedValue = If(intHours Mod 12 = 0, 12, intHours Mod 12)
        cboReservationMinutes.SelectedValue = CommonUtils.ReturnMinutes(mobjReservation.ReservationTime)
        cboOccasion.SelectedValue = mobjReservation.Occasion
        ' The fields are locked only for a positive id, because 0 and -1 both mean no customer.
        LockCustomerFields(mintCustomerId > 0)
        ShowTables()
    End Sub

    Private Function FormDate() As Date
        ' An empty date control gives Date.MinValue; otherwise the time part is dropped.
        If IsDBNull(cdteReservation.Value) OrElse cdteReservation.Value Is Nothing Then Return Date.MinValue
        Return CDate(cdteReservation.Value).Date
    End Function

    ''' <summary>
    ''' Reverses ObjectToForm into hhmm: Mod 12 turns an hour of 12 into 0, then PM adds 12. For
    ''' example 12:15 AM gives 15, 12:15 PM gives 1215 and 7:30 PM gives 1930.
    ''' </summary>
    Private Function FormTime() As Integer
        Dim intHour As Integer = CInt(cboReservationHour.SelectedValue) Mod 12
        If CInt(cboReservationAmPm.SelectedValue) = 2 Then intHour += 12
        Return intHour * 100 + CInt(cboReservationMinutes.SelectedValue)
    End Function

    ''' <summary>
    ''' Called by Save before validation, and again by ValidateCustomer after a customer is picked,
    ''' so the record takes the linked customer's name and phone.
    ''' </summary>
    Private Sub FormToObject()
        Dim intGroupSize As Integer
        mobjReservation.AreaCode = ctxtAreaCode.Text.Trim
        mobjReservation.PhoneNumber = ctxtPhoneNumber.Text.Trim
        mobjReservation.FirstName = ctxtFirstName.Text.Trim
        mobjReservation.LastName = ctxtLastName.Text.Trim
        Integer.TryParse(ctxtGroupSize.Text, intGroupSize)
        mobjReservation.GroupSize = intGroupSize
        mobjReservation.Notes = ctxtNotes.Text
        mobjReservation.ReservationDate = FormDate()
        mobjReservation.ReservationTime = FormTime()
        ' With nothing selected, the record keeps its previous occasion.
        If Not cboOccasion.SelectedValue Is Nothing Then mobjReservation.Occasion = CInt(cboOccasion.SelectedValue)
        mobjReservation.CustomerId = If(mintCustomerId > 0, mintCustomerId, -1)
        ' Only a new walk-in is marked arrived, with the arrival time in hhmm form (6:05 PM gives
        ' 1805); editing a reservation never changes its status here.
        If mblnWalkin AndAlso mintReservationId = 0 Then
            mobjReservation.Status = Constants.eReservationStatus.Arrived
            mobjReservation.ArrivalDate = Now.Date
            mobjReservation.ArrivalTime = Now.Hour * 100 + Now.Minute
        End If
    End Sub

    ''' <summary>770: closed that day (names the weekday); 772: outside its hours (the weekday, opening and closing times).</summary>
    Private Sub ShowHoursError(ByVal intError As Integer, ByVal datDate As Date)
        Dim intStart, intEnd As Integer
        If intError = 770 Then
            Messages.ShowErrorMessage(770, datDate.DayOfWeek.ToString)
            Return
        End If
        ' For 772 the hours are fetched to fill the message, and a negative start is shown as 0.
        ReservationsInterface.GetOpeningHours(datDate, intStart, intEnd)
        Messages.ShowErrorMessage(intError, datDate.DayOfWeek.ToString, CommonUtils.FormatReservationTime(Math.Max(intStart, 0)), _
                                  CommonUtils.FormatReservationTime(intEnd))
    End Sub

    Private Function ValidateReservation() As Boolean
        Dim intError As Integer
        Dim colInfo As New ArrayList
        Dim objOptions As rmsDefinitions.Options = optionsInterface.GetOptions()

        ' Validate's error code stops the save. Hours and date errors get their own message
        ' arguments; any other code is shown on its own.
        If Not ReservationsInterface.Validate(mobjReservation, False, intError, colInfo) Then
            Select Case intError
                Case 770, 772
                    ShowHoursError(intError, mobjReservation.ReservationDate)
                Case 775
                    Messages.ShowErrorMessage(775, Format(mobjReservation.ReservationDate, "dddd MMMM dd, yyyy"))
                Case Else
                    Messages.ShowErrorMessage(intError)
            End Select
            Return False
        End If

        ' Each warning asks a Yes/No question, and No stops the save; any other code in colInfo is
        ' ignored.
        For Each objMsg As Object In colInfo
            Select Case CInt(objMsg)
                Case MessagesBase.Reservation.INVALID_AREA_CODE_LENGTH
                    If Messages.ShowQuestion(MessagesBase.Reservation.INVALID_AREA_CODE_LENGTH, objOptions.DefaultAreaCodeLength.ToString) = MsgBoxResult.No Then Return False
                Case MessagesBase.Reservation.INVALID_PHONE_NUMBER_LENGTH
                    If Messages.ShowQuestion(MessagesBase.Reservation.INVALID_PHONE_NUMBER_LENGTH, objOptions.DefaultTelephoneLength.ToString) = MsgBoxResult.No Then Return False
                Case MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY
                    If Messages.ShowQuestion(MessagesBase.Reservation.RESERVATION_WARNING_NOTIFY_ANYWAY) = MsgBoxResult.No Then Return False
            End Select
        Next

        ' An unlinked reservation with a phone number is matched to a customer or added as one.
        ' The id is copied back because ValidateCustomer can change mintCustomerId.
        If mintCustomerId <= 0 AndAlso mobjReservation.PhoneNumber <> "" Then
            If Not ValidateCustomer() Then Return False
            mobjReservation.CustomerId = If(mintCustomerId > 0, mintCustomerId, -1)
        End If
        ' Walk-ins may be saved with no customer; any other reservation asks first.
        If mobjReservation.CustomerId <= 0 AndAlso Not mblnWalkin Then
            If Messages.ShowQuestion(MessagesBase.Reservation.MISSING_CUSTOMER) = MsgBoxResult.No Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Links the customer with the phone number: a customer of the same last name (and first
    ''' initial) is taken; with none, 781 asks to add a new one; with others of that number the
    ''' search results let the user pick one (OK), add a new one (Retry) or go back (Cancel).
    ''' </summary>
    Private Function ValidateCustomer() As Boolean
        ' Searches by the record's phone. Area code and phone were trimmed by FormToObject, as
        ' were the names compared below.
        Dim colRecords As ArrayList = CustomersInterface.GetCustomersBySearch(mobjReservation.AreaCode, mobjReservation.PhoneNumber)
        Dim frmSearch As CustomerSearchResults

        If colRecords.Count = 0 Then
            ' Yes or No, the save goes on: No leaves the reservation unlinked.
            If Messages.ShowQuestion(781) = MsgBoxResult.Yes Then mintCustomerId = AddCustomer()
            Return True
        End If
        For Each objCustomer As rmsDefinitions.Customers In colRecords
            ' The first match wins. The last name is compared ignoring case, and the first initial
            ' only when both first names are set: "Lee, Ann" matches a stored "lee, A." and also a
            ' stored "Lee" with no first name.
            If String.Compare(objCustomer.LastName.Trim, mobjReservation.LastName, True) = 0 AndAlso _
                    (objCustomer.FirstName.Trim = "" OrElse mobjReservation.FirstName = "" OrElse _
                     Char.ToUpper(objCustomer.FirstName.Trim()(0)) = Char.ToUpper(mobjReservation.FirstName(0))) Then
                mintCustomerId = objCustomer.CustomerId
                Return True
            End If
        Next
        frmSearch = New CustomerSearchResults
        frmSearch.FoundCustomers = colRecords
        ' Any result other than OK or Retry falls through to False, which stops the save.
        Select Case frmSearch.ShowDialog(mobjReservation.LastName, mobjReservation.FirstName, mobjReservation.AreaCode, mobjReservation.PhoneNumber)
            Case DialogResult.OK
                LinkCustomer(frmSearch.SelectedCustomer)
                ' Refills the record so it takes the picked customer's name, phone and positive
                ' id.
                FormToObject()
                Return True
            Case DialogResult.Retry
                ' If Add returns 0 or less, the reservation stays unlinked, because the caller
                ' maps such an id to -1.
                mintCustomerId = AddCustomer()
                Return True
        End Select
        Return False
    End Function

    Private Function AddCustomer() As Integer
        Dim objCustomer As New rmsDefinitions.Customers
        objCustomer.FirstName = mobjReservation.FirstName
        objCustomer.LastName = mobjReservation.LastName
        objCustomer.AreaCode = mobjReservation.AreaCode
        objCustomer.PhoneNumber = mobjReservation.PhoneNumber
        Return CustomersInterface.Add(objCustomer)
    End Function

    ''' <summary>
    ''' The steps run in order: fill, validate, write the reservation, then the tables. A new
    ''' reservation needs its id from Add before its tables can be linked.
    ''' </summary>
    Private Function Save() As Boolean
        Dim intResult As Integer

        ' A new reservation is always checked, so Save on an empty form tells what is missing.
        If Not mblnDirty AndAlso mintReservationId <> 0 Then Return True
        Cursor.Current = Cursors.WaitCursor
        FormToObject()
        If Not ValidateReservation() Then Return False

        If mintReservationId = 0 Then
            ' Add returns the new id, or -1 on failure. The id goes into both the field and the
            ' record, so a later Save updates instead of adding again.
            intResult = ReservationsInterface.Add(mobjReservation)
            If intResult = -1 Then Return False
            mintReservationId = intResult
            mobjReservation.ReservationId = intResult
        ElseIf Not ReservationsInterface.Update(mobjReservation) Then
            Return False
        End If
        If mblnTablesChanged Then
            ' If this step fails, False is returned with mblnDirty still True, so closing asks
            ' again.
            If Not TableReservationInterface.SaveTablesForReservation(mintReservationId, mintTableMapId, mintTableIds) Then Return False
            mblnTablesChanged = False
        End If
        ' The ReservationDate property now gives the saved date, which may differ from the date
        ' given to ShowDialog.
        mdatReservationDate = mobjReservation.ReservationDate
        mblnDirty = False
        Return True
    End Function

    ''' <summary>Asks 807 before unsaved changes are lost; only Yes saves.</summary>
    Private Function SaveIfDirty() As Boolean
        ' No and other answers return True, so the form closes and the edits are dropped. Yes
        ' closes only if Save succeeds.
        If Not mblnDirty Then Return True
        If Messages.ShowQuestion(807) = MsgBoxResult.Yes Then Return Save()
        Return True
    End Function

#End Region

End Class
