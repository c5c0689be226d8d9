Imports rmsDefinitions
Imports rmsDataAccess
Imports rmsInterface
Imports rmsControls.controlUtils

Partial Public Class CallLogger

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private mstrAreaCode As String
    Private mstrPhoneNumber As String
    Private mstrCustomerName As String

    ''' <summary>
    ''' Stores the call details before the base ShowDialog, because the Load handler reads these
    ''' fields.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal strPhoneNumber As String, _
                                         ByVal strCustomerName As String) As DialogResult
        ' The first three characters become the area code and the rest the local number, so
        ' "5551234567" gives "555" and "1234567".
        mstrAreaCode = Strings.Left(strPhoneNumber, 3)
        mstrPhoneNumber = Strings.Mid(strPhoneNumber, 4)
        mstrCustomerName = strCustomerName

        ' The fields are set before this modal call because the Load handler reads them while the
        ' dialog opens.
        Return Me.ShowDialog()
    End Function

    Private Sub CallLogger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim alstCustomers As ArrayList

        ' Both grids are given five columns, with column 0 at width 0 and hidden to hold the
        ' record id. This setup must run before FindCustomers fills the customer grid, and that
        ' grid must be filled before LogCall, which reads its rows.
        FormatC1FlexGrid(flxCustomers, 5)
        FormatC1FlexGridAddColumn(flxCustomers, 0, "CustomerId", 0, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 1, "Name", 150, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 2, "Address", 125, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 3, "City", 75, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 4, "Phone", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)

        FormatC1FlexGrid(flxReservations, 5)
        FormatC1FlexGridAddColumn(flxReservations, 0, "ReservationId", 0, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxReservations, 1, "Date", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxReservations, 2, "Time", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxReservations, 3, "# People", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxReservations, 4, "Status", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)

        lblPhoneNumber.Text = mstrAreaCode & " " & mstrPhoneNumber
        lblCustomerName.Text = mstrCustomerName

        'Find any customers at this phone number
        alstCustomers = FindCustomers(mstrAreaCode, mstrPhoneNumber)

        'Load customer reservations into grid
        FindReservations(alstCustomers)

        'Log the call, whether we found anything or not.
        LogCall()

        'Close this dialog after five minutes
        Me.Text = Messages.GetString(925)
        ' The tick handler closes the dialog whenever the timer first fires, so the dialog is
        ' dismissed even if no one presses Cancel.
        tmrClose.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes one call log row and one link row for each customer in the grid, all in a single
    ''' transaction. Returns True after the commit, or False after a rollback on the first failed
    ''' insert. The Load handler ignores the result.
    ''' </summary>
    Private Function LogCall() As Boolean
        Dim i As Integer
        Dim intRtn As Integer
        Dim intCallLogId As Integer
        Dim udtCallCust As Call_Cust

        Dim udtCallLog As New CallLog
        udtCallCust = New Call_Cust

        udtCallLog.AreaCode = mstrAreaCode
        udtCallLog.PhoneNumber = mstrPhoneNumber
        udtCallLog.TelCoName = mstrCustomerName
        udtCallLog.CallDate = Now.Date
        ' Stores the time as an integer in hours and minutes, so 14:05 is stored as 1405.
        udtCallLog.CallTime = Now.Hour * 100 + Now.Minute
        udtCallLog.CallStatus = CallStatusEnum.UNKNOWN

        ' Need to perform add of Call Log and Call Cust row in 1 transaction.
        dbSQLBase.BeginTransaction()

        ' Add Call Log Row
        intRtn = CallLogInterface.Add(udtCallLog)

        ' An Add result of -1 signals failure. Any other value is taken as the new call log id.
        If intRtn = -1 Then
            dbSQLBase.RollbackTransaction()
            Return False
        End If

        intCallLogId = intRtn

        ' Now need to add Call Cust recs.
        For i = 1 To flxCustomers.Rows.Count - 1
            ' The loop starts at row 1 because row 0 is the header. If no customers matched, the
            ' loop does not run and only the call log row is committed.
            udtCallCust.CallLogId = intCallLogId
            ' Column 0 is the hidden CustomerId column set up in the Load handler.
            udtCallCust.CustomerId = CInt(flxCustomers.Item(i, 0))

            intRtn = CallCustomerInterface.Add(udtCallCust)

            If intRtn = -1 Then
                dbSQLBase.RollbackTransaction()
                Return False
            End If
        Next
        dbSQLBase.CommitTransaction()
        Return True

    End Function

    ''' <summary>
    ''' Sets the wait cursor, fills the customer grid, and returns the same list so that
    ''' FindReservations can look up reservations for those customers.
    ''' </summary>
    Private Function FindCustomers(ByVal vstrAreaCode As String, _
                                   ByVal vstrPhoneNumber As String) As ArrayList
        Dim alstCustomers As ArrayList

        ' Update the UI to let the operator know search is in progress.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Find matching customers
        alstCustomers = CustomersInterface.GetCustomersBySearch(vstrAreaCode, vstrPhoneNumber)

        ' Load customer information into the grid
        LoadCustomerGrid(alstCustomers)

        Return alstCustomers
    End Function

    ''' <summary>
    ''' Fetches the reservations for every customer in the list and shows them in the reservation
    ''' grid.
    ''' </summary>
    Private Sub FindReservations(ByVal alstCustomers As ArrayList)
        ' Load Reservations
        Dim alstMatchingReservations As ArrayList = ReservationsInterface.GetAllReservationsByCustomer(alstCustomers)

        LoadReservationGrid(alstMatchingReservations)
    End Sub

    Private Sub LoadCustomerGrid(ByVal alstCustomers As ArrayList)
        search.FillCustomerGrid(flxCustomers, alstCustomers)
    End Sub

    Private Sub LoadReservationGrid(ByVal alstReservations As ArrayList)
        customer.FillReservationGrid(flxReservations, alstReservations)
    End Sub

    Private Sub ClearCustomerGrid()
        ' Setting the row count to 1 keeps only the header row and removes all customer rows.
        flxCustomers.Rows.Count = 1
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        Me.Close()
    End Sub
End Class
