' A customer search form: on load it formats the name, address, area code and phone boxes and a
' five-column result grid, sets the Select button from the grid's row count, and pre-fills the
' area code from the stored options. Find passes the five box texts to GetCustomersBySearch, fills
' the grid through the shared FillCustomerGrid, resets Select and shows a match count. Select, or
' a double-click on a data row, opens a modal customer dialog for the CustomerId held in column 0
' of the current row.
Imports rmsControls.controlUtils
Imports rmsControls.FormUtils
Imports C1.Win.C1Input
Imports rmsDefinitions
Imports rmsInterface.CustomersInterface
Imports rmsInterface.optionsInterface

Public Class search
    Inherits baseForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        FormatC1TextPlain(ctxtFirstName, 30)
        FormatC1TextPlain(ctxtLastName, 30)
        FormatC1TextPlain(ctxtAddress, 30)
        FormatC1TextOnlyNumbers(ctxtAreaCode, 7)
        FormatC1TextOnlyNumbers(ctxtPhoneNumber, 20)
        FormatC1FlexGrid(flxCustomers, 5)
        ' Column 0 is given width 0 but still stores the CustomerId that showCustomerDetail reads
        ' back to open the dialog.
        FormatC1FlexGridAddColumn(flxCustomers, 0, "CustomerId", 0, False, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 1, "Name", 150, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 2, "Address", 150, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 3, "City", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)
        FormatC1FlexGridAddColumn(flxCustomers, 4, "Phone", 100, True, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter)

        ' Runs after the grid is built, so Select reflects whatever rows the grid has at this
        ' point.
        setupButtons()
        setDefaults() 'SCR# 321 - retrieve and place area code into Area Code box
        Me.Text = Messages.GetString(742)
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Cursor.Current = Cursors.WaitCursor
        Dim aCustomers As ArrayList
        ' The area code box starts out holding the default from the options, so a search filters
        ' on it unless the user clears it.
        aCustomers = GetCustomersBySearch(ctxtLastName.Text, ctxtFirstName.Text, ctxtAddress.Text, _
                                            ctxtAreaCode.Text, ctxtPhoneNumber.Text)
        loadGrid(aCustomers)
        setupButtons()
        'SCR# 20 - display record count
        If aCustomers.Count = 0 Then
            lblCustomersFound.Text = Messages.GetString(853)
        Else
            lblCustomersFound.Text = Messages.GetString(829) & " " & aCustomers.Count.ToString
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        showCustomerDetail()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub flxCustomers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxCustomers.DoubleClick
        ' Row 0 is the header, so only a data row opens the detail dialog.
        If flxCustomers.Row > 0 Then
            showCustomerDetail()
        End If
    End Sub

    Private Sub setDefaults()
        ' SCR# 321 - Defaults retrieved from options to initially display Area Code 
        Dim oOptions As Options
        oOptions = GetOptions()
        ctxtAreaCode.Value = oOptions.DefaultAreaCode.ToString
    End Sub

    Private Sub ClearGrid()
        flxCustomers.Rows.Count = 1
    End Sub

    Private Sub loadGrid(ByVal alstCustomers As ArrayList)
        FillCustomerGrid(flxCustomers, alstCustomers)
    End Sub

    ''' <summary>
    ''' Fills a customer grid laid out as CustomerId, Name, Address, City, Phone.
    ''' </summary>
    Friend Shared Sub FillCustomerGrid(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal alstCustomers As ArrayList)
        ' Data starts at row 1 because row 0 is the header.
        Dim intRow As Integer = 1
        ' Cutting back to the header first means a Nothing list leaves an empty grid rather than
        ' the previous results.
        grid.Rows.Count = 1
        If alstCustomers Is Nothing Then Exit Sub
        grid.Rows.Count = alstCustomers.Count + 1
        For Each objCustomer As Customers In alstCustomers
            grid(intRow, 0) = objCustomer.CustomerId
            ' Trimming spaces and commas tidies partial names: "Smith" with no first name gives
            ' "Smith, ", which becomes "Smith", and an empty last name with "Ann" gives ", Ann",
            ' which becomes "Ann".
            grid(intRow, 1) = (objCustomer.LastName & ", " & objCustomer.FirstName).Trim(" "c, ","c)
            grid(intRow, 2) = (objCustomer.Address1 & " " & objCustomer.Address2).Trim
            grid(intRow, 3) = objCustomer.Town
            ' With no area code the text is "() 5551234", and removing "() " leaves "5551234".
            grid(intRow, 4) = ("(" & objCustomer.AreaCode & ") " & objCustomer.PhoneNumber).Replace("() ", "")
            intRow += 1
        Next
    End Sub

    Private Sub setupButtons()
        ' SCR# 20 - make sure at least 1 customer before allowing a select
        If flxCustomers.Rows.Count <= 1 Then
            btnSelect.Enabled = False
        Else
            btnSelect.Enabled = True
        End If
    End Sub

    Private Sub showCustomerDetail()
        Dim oCustomer As New customer
        ' Column 0 of the current row is converted to an Integer, so this expects the cursor to be
        ' on a data row.
        oCustomer.CustomerId = CType(flxCustomers(flxCustomers.Row, 0), Integer)
        SetDialogFormProperties(oCustomer)
        oCustomer.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the modal call returns.
        oCustomer.Dispose()
    End Sub

    Private Sub ctxtPhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtPhoneNumber.KeyPress
        ' Backspace is let through, so deleting still works while other non-digit keys are dropped.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ctxtAreaCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtAreaCode.KeyPress
        ' Applies the same digits-and-backspace filter as the phone number box.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub
End Class
