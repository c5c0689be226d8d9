' A modal dialog that collects customer report options (which columns to show, a start date, a
' sort order and page margins), checks them through the report interface, fetches the report data
' set and passes it to a report viewer. The caller passes a report type to Show before the form
' loads. SetDefaults uses that type to choose the labels, and GenerateReport uses it to choose
' between GetNewCustReportData and GetLostCustReportData. Clicking Generate runs FormToObject,
' then ValidateOptions, then GenerateReport, in that order. A loading flag stops margin clamping
' while the defaults are being applied.
Option Explicit On 

Imports C1.Win.C1Input
Imports rmsDefinitions.Messages
Imports rmsDefinitions.CustomerReport
Imports rmsInterface.CustomerReportInterface
Imports rmsControls.FormUtils
Imports rmsControls.controlUtils

Public Class NewCustomerReportDlg
    Inherits System.Windows.Forms.Form

#Region "Global variables"
    ''' <summary>
    ''' True only while Load runs, so that MarginChanged skips clamping and messages when
    ''' SetDefaults formats the margin controls.
    ''' </summary>
    Private mblnLoading As Boolean
    ''' <summary>
    ''' Report type given to Show; 1 selects the first branch for labels and data, and any other
    ''' value selects the second.
    ''' </summary>
    Private mintReportType As Integer

#End Region

    ''' <summary>
    ''' Stores the type before ShowDialog because the Load handler reads it; returns the dialog's
    ''' result.
    ''' </summary>
    Public Function Show(ByVal vintReportType As Integer) As System.Windows.Forms.DialogResult

        mintReportType = vintReportType

        Return MyBase.ShowDialog()

    End Function
    Private Sub NewCustomerReportDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        ' Set before SetDefaults so that ValueChanged events raised while the margin controls are
        ' set up do not clamp values or show messages.
        mblnLoading = True

        SetDefaults()

        Me.Text = GetString(845)

        mblnLoading = False


    End Sub
    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        'Shows the help topic for this form
        ShowHelp(Me)

        ' Marks the request handled so the default help processing does not also run.
        hlpevent.Handled = True
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click

        Dim objReportOptions As New rmsDefinitions.CustomerReport
        Dim objReportMargins As New rmsDefinitions.ReportMargins
        Dim boolOK As Boolean

        Cursor.Current = Cursors.WaitCursor

        'reads in options selected by user
        FormToObject(objReportOptions, objReportMargins)

        ' The report is generated only when validation passes; otherwise the dialog stays open
        ' with the user's choices.
        boolOK = ValidateOptions(objReportOptions)

        If boolOK Then

            GenerateReport(objReportOptions, objReportMargins)

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub
    Private Sub SetDefaults()

        chkFirstName.Checked = True
        chkLastName.Checked = True
        chkAddress.Checked = True
        chkPhoneNumber.Checked = True

        cdteDatesFrom.Value = DateAdd(DateInterval.Month, -6, Now()) 'six months prior to todays date

        optNoSort.Checked = True

        Call FormatC1NumericEditMargin(cnedTopMargin)
        Call FormatC1NumericEditMargin(cnedBottomMargin)
        Call FormatC1NumericEditMargin(cnedLeftMargin)
        Call FormatC1NumericEditMargin(cnedRightMargin)

        ' Type 1 uses string ids 861 and 879 for the two labels; every other type uses 864 and
        ' 751.
        If (mintReportType = 1) Then

            lblReportTypeLabel.Text = GetString(861)
            lblDatePrompt.Text = GetString(879)

        Else

            lblReportTypeLabel.Text = GetString(864)
            lblDatePrompt.Text = GetString(751)

        End If

    End Sub
    Private Sub FormToObject(ByRef objReportOptions As rmsDefinitions.CustomerReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)

        ' An empty date box gives DatesFrom = Nothing instead of reading whatever value the
        ' control still holds.
        If cdteDatesFrom.Text = "" Then
            objReportOptions.DatesFrom = Nothing
        Else
            objReportOptions.DatesFrom = CDate(cdteDatesFrom.Value)
        End If

        objReportOptions.ShowFirstName = chkFirstName.Checked
        objReportOptions.ShowLastName = chkLastName.Checked
        objReportOptions.ShowAddress = chkAddress.Checked
        objReportOptions.ShowPhoneNumber = chkPhoneNumber.Checked
        objReportOptions.ShowNumberVisits = chkNumberOfVisits.Checked

        ' SortType 0 means no sort and 3 means phone number; GenerateReport matches the literal 3.
        ' If no option is checked, SortType keeps its initial value.
        If optNoSort.Checked Then
            objReportOptions.SortType = 0
        ElseIf optSortVisits.Checked Then
            objReportOptions.SortType = eTrendSort.NumberVisits
        ElseIf optSortAreaCode.Checked Then
            objReportOptions.SortType = eTrendSort.AreaCode
        ElseIf optSortPhoneNumber.Checked Then
            objReportOptions.SortType = 3
        End If

        'margins
        objReportMargins.TopMargin = cnedTopMargin.Value
        objReportMargins.BottomMargin = cnedBottomMargin.Value
        objReportMargins.LeftMargin = cnedLeftMargin.Value
        objReportMargins.RightMargin = cnedRightMargin.Value

    End Sub
    Private Function ValidateOptions(ByVal objReportOptions As rmsDefinitions.CustomerReport) As Boolean

        Dim objReportInterface As New rmsInterface.CustomerReportInterface
        Dim intErrorCode As Integer
        Dim strErrorParameter As String
        Dim boolOK As Boolean

        ' The interface returns the error code and parameter through its by-reference arguments.
        boolOK = objReportInterface.ValidateOptionsNew(objReportOptions, intErrorCode, strErrorParameter)

        If Not boolOK Then

            ' Only code 747 shows a message; any other failing code leaves the Select, and the
            ' function returns the default False without a message.
            Select Case intErrorCode

                Case 747 'no data selected (eg no visits made to the restaurant etc.)

                    ShowErrorMessage(747)
                    Return False

            End Select

        Else

            Return True

        End If

    End Function
    Private Sub GenerateReport(ByVal objReportOptions As rmsDefinitions.CustomerReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)

        Dim dsData As DataSet
        Dim objReportView As rmsMain.CustomerReport

        If (mintReportType = 1) Then
            'get report data
            dsData = rmsInterface.CustomerReportInterface.GetNewCustReportData(objReportOptions)
        Else
            dsData = rmsInterface.CustomerReportInterface.GetLostCustReportData(objReportOptions)
        End If

        ' When the interface returns Nothing, message 890 is shown and no viewer is created.
        If dsData Is Nothing Then 'no data collected, so don't call report
            ShowErrorMessage(890)
            Exit Sub
        End If

        objReportView = New CustomerReport

        ' The sort is applied to the first table's default view, which remains part of dsData as
        ' it is passed on; SortType 0 matches no case, so rows keep the order they were returned
        ' in.
        Dim dvCustomers As DataView = dsData.Tables(0).DefaultView

        Select Case objReportOptions.SortType
            Case eTrendSort.NumberVisits
                dvCustomers.Sort = "VisitCount ASC"
            Case eTrendSort.AreaCode
                dvCustomers.Sort = "AreaCode ASC"
            Case 3
                dvCustomers.Sort = "PhoneNumber ASC"
        End Select

        'call report view screen
        objReportView.Show(dsData, objReportOptions, objReportMargins)

    End Sub


    ''' <summary>
    ''' One handler serves all four controls and checks every margin each time. Setting a value here
    ''' raises ValueChanged again, and that second pass finds the value in range. For example, a
    ''' left margin of 4.5 becomes 4.0 with message 849, and a top margin of -1 becomes 0 with no
    ''' message.
    ''' </summary>
    Private Sub MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnedTopMargin.ValueChanged, cnedBottomMargin.ValueChanged, cnedLeftMargin.ValueChanged, cnedRightMargin.ValueChanged

        'reports can have margins between 0-4 (inclusive) and 0-5 (inclusive) for top/bottom
        'no validation required when form being loaded

        If mblnLoading = False Then

            If CDec(cnedTopMargin.Value) < 0 Then
                cnedTopMargin.Value = 0
            End If

            If CDec(cnedBottomMargin.Value) < 0 Then
                cnedBottomMargin.Value = 0
            End If

            If CDec(cnedLeftMargin.Value) < 0 Then
                cnedLeftMargin.Value = 0
            End If

            If CDec(cnedRightMargin.Value) < 0 Then
                cnedRightMargin.Value = 0
            End If

            ' Upper limits differ: top and bottom may go up to 5, left and right up to 4; the
            ' lower limit for all four is 0.
            If CDec(cnedTopMargin.Value) > 5 Then
                cnedTopMargin.Value = 5.0
                ShowMessage(764)
            End If

            If CDec(cnedBottomMargin.Value) > 5 Then
                cnedBottomMargin.Value = 5.0
                ShowMessage(764)
            End If

            If CDec(cnedLeftMargin.Value) > 4 Then
                cnedLeftMargin.Value = 4.0
                ShowMessage(849)
            End If

            If CDec(cnedRightMargin.Value) > 4 Then
                cnedRightMargin.Value = 4.0
                ShowMessage(849)
            End If

        End If


    End Sub

End Class
