''' <summary>
''' A dialog that collects a date range, a detail-or-summary choice and four page margins, then
''' opens a CallLogReport window with the matching call log data. Load fills the defaults while
''' mblnLoading is set, so the margin handler stays quiet during setup. Generate copies the controls
''' into fresh options and margins objects and passes the options to the interface layer for
''' validation. Only when that succeeds does it query detail or summary data and reshape the first
''' returned table into a captioned display table. That table goes to the report window together
''' with the options and margins, or a message is shown when no rows come back.
''' </summary>
Public Class CallsByDayReportDlg
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Private Class Level Variables "
    ''' <summary>
    ''' True only while Load runs, so MarginChanged returns at once instead of clamping values or
    ''' showing messages during setup.
    ''' </summary>
    Private mblnLoading As Boolean
#End Region

#Region " Forms Event Procedures "

    Private Sub CallsByDayReportDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        ' Set before SetDefaults, so any ValueChanged raised while the margin controls are
        ' formatted is ignored.
        mblnLoading = True

        SetDefaults()

        Me.Text = rmsDefinitions.Messages.GetString(924)
        mblnLoading = False
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        ' New objects on every click, so nothing carries over from an earlier report.
        Dim objReportOptions As New rmsDefinitions.CallLogReport
        Dim objReportMargins As New rmsDefinitions.ReportMargins

        Cursor.Current = Cursors.WaitCursor

        ' Both objects are filled in place. Margins are not validated here because MarginChanged
        ' has already kept them in range.
        FormToObject(objReportOptions, objReportMargins)

        ' When validation fails, ValidateOptions has shown any message itself, so the click simply
        ' ends and the dialog stays open for changes.
        If ValidateOptions(objReportOptions) = True Then
            GenerateReport(objReportOptions, objReportMargins)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region

#Region " Private Helper Procedures "

    Private Sub FormToObject(ByRef objReportOptions As rmsDefinitions.CallLogReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)
        ' An empty date box gives Nothing.
        If cdteDatesFrom.Text = "" Then
            objReportOptions.DatesFrom = Nothing
        Else
            ' Date drops the time part, so the value Now set in SetDefaults becomes midnight of
            ' that day.
            objReportOptions.DatesFrom = CDate(cdteDatesFrom.Value).Date
        End If

        If cdteDatesTo.Text = "" Then
            objReportOptions.DatesTo = Nothing
        Else
            objReportOptions.DatesTo = CDate(cdteDatesTo.Value).Date
        End If

        ' GenerateReport reads optDetail directly to choose the query, so this flag and that
        ' choice always agree.
        If optDetail.Checked = True Then
            objReportOptions.ShowDetail = True
        Else
            objReportOptions.ShowDetail = False
        End If

        objReportMargins.TopMargin = CDec(cnedTopMargin.Value)
        objReportMargins.BottomMargin = CDec(cnedBottomMargin.Value)
        objReportMargins.LeftMargin = CDec(cnedLeftMargin.Value)
        objReportMargins.RightMargin = CDec(cnedRightMargin.Value)
    End Sub

    Private Function ValidateOptions(ByVal objReportOptions As rmsDefinitions.CallLogReport) As Boolean
        Dim objInterface As New rmsInterface.CallLogReportInterface
        Dim intMessageNumber As Integer
        Dim strMessage As String
        Dim blnValid As Boolean

        ' The interface returns the verdict and fills intMessageNumber and strMessage by
        ' reference. strMessage is not used here.
        blnValid = objInterface.ValidateOptions(objReportOptions, intMessageNumber, strMessage)

        If blnValid = False Then
            ' Code 851 is shown as message 747, while 846 and 852 are shown under their own
            ' numbers. Any other code falls through and returns False with no message.
            Select Case intMessageNumber
                Case 851 'need at least one option selected
                    rmsDefinitions.Messages.ShowErrorMessage(747)
                    Return False
                Case 846
                    rmsDefinitions.Messages.ShowErrorMessage(846)
                    Return False
                Case 852
                    rmsDefinitions.Messages.ShowErrorMessage(852)
                    Return False
            End Select
        End If

        Return blnValid
    End Function

    Private Sub SetDefaults()
        Dim objOptions As New rmsDefinitions.Options

        ' The object created above is replaced by this result. Only Granularity is read, to fill
        ' both hour combos.
        objOptions = rmsInterface.optionsInterface.GetOptions

        'Set hours combo boxes
        rmsInterface.CommonUtils.FillHoursCombo(cboFromHours, objOptions.Granularity, False, False)
        rmsInterface.CommonUtils.FillHoursCombo(cboToHours, objOptions.Granularity, False, False)

        'Set search options
        chkFirstName.Checked = True
        chkLastName.Checked = True
        chkGroupSize.Checked = True
        chkTable.Checked = True
        optDetail.Checked = True

        ' Both dates start at the current moment. With the time stripped in FormToObject, the
        ' default range covers just today.
        cdteDatesFrom.Value = Now
        cdteDatesTo.Value = Now

        'Set margin values
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedTopMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedBottomMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedLeftMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedRightMargin)
    End Sub

    Private Sub GenerateReport(ByVal objReportOptions As rmsDefinitions.CallLogReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)
        Dim dstReportData As DataSet
        Dim dsReport As New DataSet
        Dim dtbReport As DataTable

        If optDetail.Checked = True Then
            'if detail, run the CallLogDetail report
            dstReportData = rmsInterface.CallLogReportInterface.GetCallLogReportDetailData(objReportOptions)

            ' OrElse keeps Tables(0) from being read when the query returned Nothing. An empty
            ' first table gets the same message as no data.
            If dstReportData Is Nothing OrElse dstReportData.Tables(0).Rows.Count = 0 Then
                'Display No Records
                rmsDefinitions.Messages.ShowErrorMessage(890)
            Else
                'Set a new dataset
                dtbReport = BuildDetailDataTable(dstReportData)

                dsReport.Tables.Clear()
                dsReport.Tables.Add(dtbReport)

                Dim dlg As New CallLogReport

                ' The dialog is not closed after this, so further reports can be generated with
                ' changed options.
                dlg.Show(dsReport, objReportOptions, objReportMargins)
            End If
        Else
            'else if summary run the CallLogSummary report
            dstReportData = rmsInterface.CallLogReportInterface.GetCallLogReportSummaryData(objReportOptions)

            If dstReportData Is Nothing OrElse dstReportData.Tables(0).Rows.Count = 0 Then
                'Display No Records
                rmsDefinitions.Messages.ShowErrorMessage(890)
            Else
                'Set a new dataset
                dtbReport = BuildSummaryDataTable(dstReportData)
                dsReport.Tables.Clear()
                dsReport.Tables.Add(dtbReport)

                Dim dlg As New CallLogReport

                dlg.Show(dsReport, objReportOptions, objReportMargins)
            End If
        End If
    End Sub

    Private Sub MarginChanged _
                (ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles cnedTopMargin.ValueChanged, cnedBottomMargin.ValueChanged, _
                        cnedLeftMargin.ValueChanged, _
                        cnedRightMargin.ValueChanged

        ' After Load, negative margins are first raised to 0. Top and bottom are then capped at 5
        ' with message 764, and left and right at 4 with message 849. For example, a top margin
        ' typed as 7 becomes 5 and message 764 appears once.
        If mblnLoading = True Then Exit Sub

        'Validate Value
        If CDec(cnedTopMargin.Value) < 0 Then cnedTopMargin.Value = 0
        If CDec(cnedBottomMargin.Value) < 0 Then cnedBottomMargin.Value = 0
        If CDec(cnedLeftMargin.Value) < 0 Then cnedLeftMargin.Value = 0
        If CDec(cnedRightMargin.Value) < 0 Then cnedRightMargin.Value = 0

        ' One handler serves all four controls and checks all four each time, so editing any
        ' margin re-checks the rest.
        If CDec(cnedTopMargin.Value) > 5 Then cnedTopMargin.Value = 5.0 : rmsDefinitions.Messages.ShowMessage(764)
        If CDec(cnedBottomMargin.Value) > 5 Then cnedBottomMargin.Value = 5.0 : rmsDefinitions.Messages.ShowMessage(764)
        If CDec(cnedLeftMargin.Value) > 4 Then cnedLeftMargin.Value = 4.0 : rmsDefinitions.Messages.ShowMessage(849)
        If CDec(cnedRightMargin.Value) > 4 Then cnedRightMargin.Value = 4.0 : rmsDefinitions.Messages.ShowMessage(849)
    End Sub

    ''' <summary>The detail lines as shown: date, time, number, caller name, matched customer and status of each call.</summary>
    Private Function BuildDetailDataTable(ByVal dstData As DataSet) As DataTable
        ' These columns are added without a type, so they hold strings and every value is
        ' formatted before it is stored.
        Dim dtbReport As New DataTable("CallLogDetail")
        dtbReport.Columns.Add("CallDate").Caption = "Date"
        dtbReport.Columns.Add("CallTime").Caption = "Time"
        dtbReport.Columns.Add("Phone").Caption = "Phone"
        dtbReport.Columns.Add("CallerName").Caption = "Caller ID Name"
        dtbReport.Columns.Add("Customer").Caption = "Customer"
        dtbReport.Columns.Add("Status").Caption = "Status"
        For Each drRow As DataRow In dstData.Tables(0).Rows
            ' The phone string is built as "(area) number" and then "() " is removed. Area 555
            ' with number 1234567 gives "(555) 1234567", while an empty area code leaves just
            ' "1234567". A null CallStatus becomes an empty string; any other value is looked up
            ' as text in the CALLSTATUS list.
            dtbReport.Rows.Add(CDate(drRow("CallDate")).ToString("dd MMM yyyy"),
                               rmsInterface.CommonUtils.FormatReservationTime(CInt(drRow("CallTime"))),
                               Trim("(" & drRow("AreaCode").ToString() & ") " & drRow("PhoneNumber").ToString()).Replace("() ", ""),
                               drRow("TelCoName").ToString(),
                               drRow("CustomerName").ToString(),
                               If(IsDBNull(drRow("CallStatus")), "", rmsDataAccess.staticInfo.GetText("CALLSTATUS", drRow("CallStatus"))))
        Next
        Return dtbReport
    End Function

    ''' <summary>The summary lines as shown: per day the calls, the different numbers and the calls from known customers.</summary>
    Private Function BuildSummaryDataTable(ByVal dstData As DataSet) As DataTable
        Dim dtbReport As New DataTable("CallLogSummary")
        dtbReport.Columns.Add("CallDate").Caption = "Date"
        ' The three counts are typed Integer so they stay numeric, while the date stays formatted
        ' text.
        dtbReport.Columns.Add("Calls", GetType(Integer)).Caption = "Calls"
        dtbReport.Columns.Add("Numbers", GetType(Integer)).Caption = "Numbers"
        dtbReport.Columns.Add("KnownCalls", GetType(Integer)).Caption = "Known Customers"
        For Each drRow As DataRow In dstData.Tables(0).Rows
            ' CallDay must arrive as yyyy-MM-dd text. ParseExact with the invariant culture throws
            ' on any other form, and nothing here catches it.
            dtbReport.Rows.Add(Date.ParseExact(drRow("CallDay").ToString(), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture).ToString("dd MMM yyyy"),
                               CInt(drRow("Calls")), CInt(drRow("Numbers")), CInt(drRow("KnownCalls")))
        Next
        Return dtbReport
    End Function

#End Region

End Class
