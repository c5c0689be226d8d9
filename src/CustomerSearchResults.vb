' Shows a modal list of customers found by a search and lets the user pick one, cancel, or ask to
' add a new customer. The caller sets FoundCustomers, then calls one of the ShowDialog overloads.
' The overload sets the mode flag that the Load handler reads to decide whether to fill the info
' label. On Load the grid gets its five columns and is filled from the list. The caller reads the
' outcome from the dialog result (OK, Cancel or Retry) and, after OK, reads the chosen id from
' SelectedCustomer.
Imports rmsDefinitions


Public Class CustomerSearchResults

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Member Variables "

    Private mblnSearchOnlyMode As Boolean
    Private mintSelectedCustomerId As Integer
    ''' <summary>
    ''' Must be set through FoundCustomers before the dialog is shown, since the Load handler fills
    ''' the grid from it.
    ''' </summary>
    Private malstCustomers As System.Collections.ArrayList
    Private mstrLastName As String
    Private mstrFirstName As String
    Private mstrAreaCode As String
    Private mstrPhoneNumber As String

#End Region

#Region " Properties "

    Public Property SelectedCustomer() As Integer
        Get
            Return mintSelectedCustomerId
        End Get
        Set(ByVal Value As Integer)
            mintSelectedCustomerId = Value
        End Set
    End Property

    Public Property FoundCustomers() As ArrayList
        Get
            Return malstCustomers
        End Get
        Set(ByVal Value As ArrayList)
            malstCustomers = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Search-only mode collapses the info label and pulls the buttons up under the grid, then
    ''' sizes the form to fit. For example, a 200-high grid and 23-high buttons put the buttons at
    ''' 210 and make the form 283 high.
    ''' </summary>
    Public Overloads Function ShowDialog() As DialogResult
        lblInfo.Visible = False
        lblInfo.Height = 0
        btnSelect.Top = flxCustomers.Height + 10
        btnCancel.Top = btnSelect.Top
        Me.Height = btnSelect.Top + btnSelect.Height + 50
        mblnSearchOnlyMode = True
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' None of the four strings may be Nothing, because DisplayInfo trims each of them during Load.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal strLastName As String, ByVal strFirstName As String, ByVal strAreaCode As String, ByVal strPhoneNumber As String) As DialogResult
        mblnSearchOnlyMode = False
        mstrLastName = strLastName
        mstrFirstName = strFirstName
        mstrAreaCode = strAreaCode
        mstrPhoneNumber = strPhoneNumber
        Return MyBase.ShowDialog()
    End Function

#End Region

#Region " Private Methods "

    Private Sub CustomerSearchResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        rmsControls.controlUtils.FormatC1FlexGrid(flxCustomers, 5)
        ' Column 0 has zero width and holds the id that SelectCustomer reads back.
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxCustomers, 0, "CustomerId", 0, False)
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxCustomers, 1, "Name", 150)
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxCustomers, 2, "Address", 150)
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxCustomers, 3, "City", 100)
        rmsControls.controlUtils.FormatC1FlexGridAddColumn(flxCustomers, 4, "Phone", 100)
        LoadGrid()

        If Not mblnSearchOnlyMode Then
            DisplayInfo()
        End If

        Me.Text = Messages.GetString(742)

    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, _
                                  ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        AddCustomer()

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectCustomer()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reset so that a caller reading SelectedCustomer after a cancel gets 0 instead of an
        ' earlier pick.
        mintSelectedCustomerId = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub flxCustomers_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flxCustomers.DoubleClick
        SelectCustomer()
    End Sub

    Private Sub DisplayInfo()

        Dim strInfo As String
        Dim strName As String = ""
        Dim strPhone As String = ""

        ' Empty parts are skipped, and separators are added only between parts that are present.
        ' For example, first " Ann ", last "Lee", area "" and number "3456" give the name "Ann
        ' Lee" and the phone "3456" with no parentheses.
        If Me.mstrFirstName.Trim.Length Then
            strName = Me.mstrFirstName.Trim
        End If
        If Me.mstrLastName.Trim.Length Then
            If strName.Length Then
                strName += " " & Me.mstrLastName.Trim
            Else
                strName = Me.mstrLastName.Trim
            End If
        End If
        If Me.mstrAreaCode.Trim.Length Then
            strPhone = "(" & Me.mstrAreaCode.Trim & ")"
        End If
        If Me.mstrPhoneNumber.Trim.Length Then
            If strPhone.Trim.Length Then
                strPhone += " "
            End If
            strPhone += Me.mstrPhoneNumber.Trim
        End If

        strInfo = Messages.GetString(818)
        strInfo += vbTab & strName & " "
        strInfo += Messages.GetString(753)
        strInfo += " " & strPhone
        strInfo += vbTab & Messages.GetString(754)
        lblInfo.Text = strInfo

    End Sub

    Private Sub LoadGrid()
        search.FillCustomerGrid(flxCustomers, malstCustomers)
    End Sub

    Private Sub SelectCustomer()
        ' The id comes from the hidden column 0 of the current row. Row 0 is the header and -1
        ' means no customer was found, so neither selects anything.
        If flxCustomers.Row < 1 Then Exit Sub
        mintSelectedCustomerId = CInt(flxCustomers(flxCustomers.Row, 0))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AddCustomer()
        ' Setting DialogResult on a modal form closes it, so the caller sees Retry and handles
        ' adding the customer itself.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

#End Region

End Class
