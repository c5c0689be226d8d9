''' <summary>
''' Edits one customer record in a form. On load it formats the input fields and a five-column
''' reservation grid, then either prepares a blank record with a default area code (when CustomerId
''' is 0) or loads the customer and their reservations. Text edits made outside loading set a dirty
''' flag, and Save copies the fields into the shared customer object, validates it, and adds or
''' updates it depending on add mode. Cancel, closing and New all run SaveIfDirty first, and a
''' closing flag stops the nested Close call from prompting twice.
''' </summary>
Public Class customer
    Inherits baseForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Member Variables "
   ''' <summary>
   ''' Set by any text edit made while not loading, and cleared after a successful save or a fresh
   ''' setup; Save does nothing while this is False.
   ''' </summary>
   Private mblnDirty As Boolean
   ''' <summary>
   ''' Chooses Add rather than Update in Save, and is cleared once a save succeeds so later saves
   ''' update the same record.
   ''' </summary>
   Private mblnAddNewMode As Boolean
   ''' <summary>
   ''' Suppresses the dirty flag while the form fills its own controls.
   ''' </summary>
   Private mblnLoading As Boolean
    ''' <summary>
    ''' Re-entrancy guard: CloseIt sets it before calling Me.Close, so the Closing event that call
    ''' raises lets the form close without asking again.
    ''' </summary>
    Private mblnClosing As Boolean

    Private mintCustomerId As Integer
    Private mobjCustomer As rmsDefinitions.Customers
   Private malstReservations As ArrayList
#End Region


#Region " Public Properties "
   ''' <summary>
   ''' Must be set before the form loads; 0 opens the form in add mode and any other value loads
   ''' that customer.
   ''' </summary>
   Public Property CustomerId() As Integer
      Get
         CustomerId = mintCustomerId
      End Get
      Set(ByVal Value As Integer)
         mintCustomerId = Value
      End Set
   End Property
#End Region

#Region " form load "
   Private Sub customer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Cursor.Current = Cursors.WaitCursor
      ' Field formatting and filling below raise TextChanged, which must not count as user edits.
      mblnLoading = True
      'format input controls
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtFirstName, 30)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtLastName, 30)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtAddress1, 50)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtAddress2, 50)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtCity, 30)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtPostal, 20)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtAreaCode, 7)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtPhoneNumber, 20)
      rmsControls.controlUtils.FormatC1TextPlain(Me.ctxtNotes, 500)

      'format the reservations grid
      rmsControls.controlUtils.FormatC1FlexGrid(flxReservations, 5)

      ' Column 0 has width 0 and holds the reservation id out of sight, while columns 1 to 4 show
      ' date, time, party size and status.
      rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxReservations, 0, "ReservationId", 0, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
      rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxReservations, 1, "Date", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
      rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxReservations, 2, "Time", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
      rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxReservations, 3, "# People", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
      rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxReservations, 4, "Status", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)

      If mintCustomerId = 0 Then
         SetupNewMode()
      Else
         SetupEditMode()
      End If
      Me.Text = rmsDefinitions.Messages.GetString(740)
      ' Resets anything that set the flag during setup, so a form opened without edits closes
      ' without a prompt.
      mblnDirty = False
      mblnLoading = False

   End Sub
#End Region

   Private Sub flxReservations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flxReservations.Click
      Dim pnlCustomer As Panel
      Dim pntCustomer As System.Drawing.Point
      Dim intGridTop As Integer

      pntCustomer = New System.Drawing.Point

      pnlCustomer = New Panel

      intGridTop = Me.Location.Y
      intGridTop = intGridTop + flxReservations.Location.Y
      pntCustomer.X = Me.Location.X + flxReservations.Location.X
      pntCustomer.Y = flxReservations.Rows(0).Top + flxReservations.Location.Y + Me.Location.Y

   End Sub

   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Dim blnMayClose As Boolean
    blnMayClose = CloseIt()
    If blnMayClose = False Then
        mblnClosing = False
    Else
        Me.Close()
    End If
   End Sub

   ''' <summary>
   ''' Every close path, including the window close box, goes through CloseIt, and a refused close
   ''' is cancelled.
   ''' </summary>
   Private Sub customer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    Dim blnMayClose As Boolean
    blnMayClose = CloseIt()
    If blnMayClose = False Then
        e.Cancel = True
        ' Clears the guard so the next close attempt asks about saving again.
        mblnClosing = False
    End If
   End Sub
   Private Function CloseIt() As Boolean

   '-----------------------------
   ' CloseMe. Save Changes. and check if its a duplicate enty while new record (save)
   '-----------------------------
   Dim blnCanClose As Boolean
   ' On the first pass, unsaved changes are offered for saving; if the user declines, they are
   ' discarded and the close goes ahead.
   If Not mblnClosing Then
      blnCanClose = SaveIfDirty()
      If blnCanClose = True Then
            mblnClosing = True
            Me.Close()
            Return True
      Else
            ' The flag is set here too, but both callers reset it to False when this returns
            ' False.
            mblnClosing = True
            Return False
      End If
   Else
        Return True
   End If
End Function

   Private Sub SetupNewMode()
      Dim blnClose As Boolean

      ' Starting a new record first offers to save the current one; if that save fails, the form
      ' stays on the current record.
      blnClose = SaveIfDirty()
      If blnClose = True Then
         '------- Setup form in New mode, ------------------
         mblnAddNewMode = True
         ClearForm()
         clearGrid()
         ' An existing customer object is kept and its fields are overwritten from the form on the
         ' next save.
         If mobjCustomer Is Nothing Then mobjCustomer = New rmsDefinitions.Customers
         SetDefaultValues()
         ' Clearing the fields and filling in the default area code are not user edits, so the
         ' flag is reset even when this runs from the New button, outside loading.
         mblnDirty = False
      End If
   End Sub

   Private Sub SetDefaultValues()
      Dim objOptions As rmsDefinitions.Options
      objOptions = rmsInterface.optionsInterface.GetOptions()
      ' The configured default area code is shown as a prefilled value for new customers.
      ctxtAreaCode.Value = objOptions.DefaultAreaCode.ToString
   End Sub
   Private Sub SetupEditMode()
      '------- initialise customer object values
      GetCustomer(mintCustomerId)
      ObjectToForm()
      malstReservations = GetAllReservationsByCustomer(mintCustomerId)
      loadGrid()

      mblnAddNewMode = False

   End Sub

   Private Sub SetFormCaption()
      Dim strCaption As String
      strCaption = "Customer - " & mobjCustomer.LastName & ", " & mobjCustomer.FirstName
      Me.Text = strCaption.Trim(","c)
   End Sub

   Private Sub GetCustomer(ByVal intCustomerId As Integer)
      mobjCustomer = rmsInterface.CustomersInterface.GetCustomer(intCustomerId)
   End Sub
   Private Function GetAllReservationsByCustomer(ByVal intCustomerId As Integer) As ArrayList
      GetAllReservationsByCustomer = rmsInterface.ReservationsInterface.GetAllReservationsByCustomer(mintCustomerId)
   End Function

   Private Sub ObjectToForm()
      ctxtFirstName.Value = mobjCustomer.FirstName
      ctxtLastName.Value = mobjCustomer.LastName
      ctxtAddress1.Value = mobjCustomer.Address1
      ctxtAddress2.Value = mobjCustomer.Address2
      ctxtCity.Value = mobjCustomer.Town
      ctxtPostal.Value = mobjCustomer.PostalZip
      ctxtAreaCode.Value = mobjCustomer.AreaCode
      ctxtPhoneNumber.Value = mobjCustomer.PhoneNumber
      ctxtNotes.Value = mobjCustomer.Notes
   End Sub

   Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
      If Save() Then
         ' DialogResult is OK after any successful Save, including when there were no changes to
         ' write.
         Me.DialogResult = DialogResult.OK
         Me.Close()
      End If
   End Sub

   Private Sub Text_Dirty(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtFirstName.TextChanged, ctxtLastName.TextChanged, ctxtAddress1.TextChanged, ctxtAddress2.TextChanged, ctxtCity.TextChanged, ctxtPostal.TextChanged, ctxtAreaCode.TextChanged, ctxtPhoneNumber.TextChanged, ctxtNotes.TextChanged
      If Not mblnLoading Then mblnDirty = True
   End Sub
   Private Sub ClearForm()
      ctxtFirstName.Value = ""
      ctxtLastName.Value = ""
      ctxtAddress1.Value = ""
      ctxtAddress2.Value = ""
      ctxtCity.Value = ""
      ctxtPostal.Value = ""
      ctxtAreaCode.Value = ""
      ctxtPhoneNumber.Value = ""
      ctxtNotes.Value = ""
   End Sub
   Private Sub FormToObject()
      mobjCustomer.FirstName = ctxtFirstName.Text
      mobjCustomer.LastName = ctxtLastName.Text
      mobjCustomer.Address1 = ctxtAddress1.Text
      mobjCustomer.Address2 = ctxtAddress2.Text
      mobjCustomer.Town = ctxtCity.Text
      mobjCustomer.PostalZip = ctxtPostal.Text
      mobjCustomer.AreaCode = ctxtAreaCode.Text
      mobjCustomer.PhoneNumber = ctxtPhoneNumber.Text
      mobjCustomer.Notes = ctxtNotes.Text
   End Sub
   Private Function ValidateCustomer() As Boolean
      Dim intMessageId As Integer
      ' Validate reports why it failed through intMessageId; only message 741 is shown here, and
      ' other failures return False without a message.
      ValidateCustomer = rmsInterface.CustomersInterface.Validate(mobjCustomer, intMessageId)
      If ValidateCustomer = False Then
         Select Case intMessageId
            Case 741
               rmsDefinitions.Messages.ShowErrorMessage(741)
               Return False
            Case Else
         End Select
      End If
   End Function

   Private Function Save() As Boolean
      '---------------------------------------
      ' Save customer details
      '----------------------------------------
      If Not mblnDirty Then Return True
      Cursor.Current = Cursors.WaitCursor

      ' The object must hold the current field text before validation, because Validate checks the
      ' object, not the controls.
      FormToObject()

      Dim intCustomerId As Integer
      If Not ValidateCustomer() Then Return False
      If mblnAddNewMode Then
         intCustomerId = rmsInterface.CustomersInterface.Add(mobjCustomer)
         ' Add signals failure with -1; on success the new id is stored on the object.
         If intCustomerId = -1 Then Return False
         mobjCustomer.CustomerId = intCustomerId
      Else
         If Not rmsInterface.CustomersInterface.Update(mobjCustomer) Then
            Return False
         End If
      End If

      mblnDirty = False
      mblnAddNewMode = False
      Return True
   End Function

   Private Function SaveIfDirty() As Boolean
      If mblnDirty Then
         ' Saves only when the user answers Yes; any other answer returns True and the edits are
         ' dropped.
         If rmsDefinitions.Messages.ShowQuestion(807) = DialogResult.Yes Then
            Return Save()
         End If
      End If
      Return True

   End Function

   Private Sub clearGrid()
      ' Keeps row 0, the header, and removes all reservation rows.
      flxReservations.Rows.Count = 1
   End Sub

   Private Sub loadGrid()
      FillReservationGrid(flxReservations, malstReservations)
   End Sub

   ''' <summary>
   ''' Fills a reservation grid laid out as ReservationId, Date, Time, # People, Status.
   ''' </summary>
   Friend Shared Sub FillReservationGrid(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal alstReservations As ArrayList)
      Dim intRow As Integer = 1
      ' Resets to the header row first, so a Nothing list leaves the grid empty rather than
      ' showing stale rows.
      grid.Rows.Count = 1
      If alstReservations Is Nothing Then Exit Sub
      ' One data row per reservation below the header; for example, 3 reservations give 4 rows,
      ' filled at rows 1 to 3.
      grid.Rows.Count = alstReservations.Count + 1
      For Each objReservation As rmsDefinitions.Reservations In alstReservations
         grid(intRow, 0) = objReservation.ReservationId
         grid(intRow, 1) = objReservation.ReservationDate.ToShortDateString
         grid(intRow, 2) = rmsInterface.CommonUtils.FormatReservationTime(objReservation.ReservationTime)
         grid(intRow, 3) = objReservation.GroupSize
         ' The status code is turned into display text through the RESERVATIONSTATUS lookup.
         grid(intRow, 4) = rmsDataAccess.staticInfo.GetText("RESERVATIONSTATUS", objReservation.Status)
         intRow += 1
      Next
   End Sub

   Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
      SetupNewMode()
   End Sub

   Private Sub customer_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
    rmsControls.FormUtils.ShowHelp(Me)
    ' Marking the event handled stops it from also reaching the parent controls.
    hlpevent.Handled = True
   End Sub
End Class
