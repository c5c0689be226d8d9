Imports rmsDefinitions.Messages
Imports rmsControls.FormUtils
Imports rmsControls.controlUtils

''' <summary>
''' Options of the customer listing (every customer): the columns to show, the sort and the
''' margins; Generate opens the listing in CustomerReport.
''' </summary>
Public Class CustomerReportDlg

    ''' <summary>
    ''' True while Load sets the defaults, so MarginChanged does not clamp or warn during that time.
    ''' </summary>
    Private mblnLoading As Boolean

    ''' <summary>
    ''' Defaults: first name, last name, address and phone number shown, no sort; the title is
    ''' message string 845.
    ''' </summary>
    Private Sub CustomerReportDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mblnLoading = True
        chkFirstName.Checked = True
        chkLastName.Checked = True
        chkAddress.Checked = True
        chkPhoneNumber.Checked = True
        optNoSort.Checked = True
        FormatC1NumericEditMargin(cnedTopMargin)
        FormatC1NumericEditMargin(cnedBottomMargin)
        FormatC1NumericEditMargin(cnedLeftMargin)
        FormatC1NumericEditMargin(cnedRightMargin)
        Me.Text = GetString(845)
        mblnLoading = False
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' The options and margins are filled by FormToObject, validated, then handed with the data to
    ''' the report form.
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim objReportOptions As New rmsDefinitions.CustomerReport
        Dim objReportMargins As New rmsDefinitions.ReportMargins
        Dim intCode As Integer
        Dim strMessage As String = ""

        FormToObject(objReportOptions, objReportMargins)
        ' Only refusal code 747 shows a message; any other refusal just returns with the dialog
        ' still open.
        If Not New rmsInterface.CustomerReportInterface().ValidateOptions(objReportOptions, intCode, strMessage) Then
            If intCode = 747 Then ShowErrorMessage(747)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim dsData As DataSet = rmsInterface.CustomerReportInterface.GetCustomerListData(objReportOptions)
        ' Nothing from GetCustomerListData means the data could not be read, reported as message
        ' 890.
        If dsData Is Nothing Then
            ShowErrorMessage(890)
            Exit Sub
        End If
        ' Sort type 3, the phone-number choice, is applied here by sorting the table's DefaultView
        ' on PhoneNumber.
        If objReportOptions.SortType = 3 Then dsData.Tables(0).DefaultView.Sort = "PhoneNumber ASC"
        ' A new report form is built on each Generate, and this dialog is not closed, so it can
        ' run again.
        Dim frmReport As New CustomerReport
        frmReport.Show(dsData, objReportOptions, objReportMargins)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The sort buttons are checked in the order visits, area code, phone number; none of them
    ''' checked gives 0, no sort.
    ''' </summary>
    Private Sub FormToObject(ByVal objReportOptions As rmsDefinitions.CustomerReport, ByVal objReportMargins As rmsDefinitions.ReportMargins)
        objReportOptions.ShowFirstName = chkFirstName.Checked
        objReportOptions.ShowLastName = chkLastName.Checked
        objReportOptions.ShowAddress = chkAddress.Checked
        objReportOptions.ShowPhoneNumber = chkPhoneNumber.Checked
        objReportOptions.ShowNumberVisits = chkNumberOfVisits.Checked
        If optSortVisits.Checked Then
            objReportOptions.SortType = rmsDefinitions.CustomerReport.eTrendSort.NumberVisits
        ElseIf optSortAreaCode.Checked Then
            objReportOptions.SortType = rmsDefinitions.CustomerReport.eTrendSort.AreaCode
        ElseIf optSortPhoneNumber.Checked Then
            objReportOptions.SortType = 3
        Else
            objReportOptions.SortType = 0
        End If
        objReportMargins.TopMargin = CDec(cnedTopMargin.Value)
        objReportMargins.BottomMargin = CDec(cnedBottomMargin.Value)
        objReportMargins.LeftMargin = CDec(cnedLeftMargin.Value)
        objReportMargins.RightMargin = CDec(cnedRightMargin.Value)
    End Sub

    ''' <summary>Margins run from 0 to 5 inches (top, bottom) and 0 to 4 (left, right), as in the other report dialogs.</summary>
    Private Sub MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnedTopMargin.ValueChanged, cnedBottomMargin.ValueChanged, cnedLeftMargin.ValueChanged, cnedRightMargin.ValueChanged
        ' Skipped while loading, since Load's setup of the edits could raise ValueChanged.
        If mblnLoading Then Exit Sub
        ' Negative margins are set to 0 with no message; too-large ones are cut to the limit with
        ' a warning. For example a top margin of 6.5 becomes 5 and shows message 764, and a left
        ' margin of -1 becomes 0.
        For Each cned As C1.Win.C1Input.C1NumericEdit In {cnedTopMargin, cnedBottomMargin, cnedLeftMargin, cnedRightMargin}
            If CDec(cned.Value) < 0 Then cned.Value = 0
        Next
        ' Setting Value can raise ValueChanged again; that rerun finds the value within range and
        ' changes nothing more.
        If CDec(cnedTopMargin.Value) > 5 Then cnedTopMargin.Value = 5D : ShowMessage(764)
        If CDec(cnedBottomMargin.Value) > 5 Then cnedBottomMargin.Value = 5D : ShowMessage(764)
        If CDec(cnedLeftMargin.Value) > 4 Then cnedLeftMargin.Value = 4D : ShowMessage(849)
        If CDec(cnedRightMargin.Value) > 4 Then cnedRightMargin.Value = 4D : ShowMessage(849)
    End Sub

End Class
