' Dialog that collects a date and hour range, column choices and page margins for a reservations
' report, then builds and previews it. On load the controls get their defaults. On Generate the
' form state is copied into a ReservationsReport and ReportMargins pair and checked by the
' reservation report interface. Only if that check passes are the reservation and table data
' fetched, flattened into one display table and handed to a ReservationReport preview form. The
' loading flag keeps the margin clamping handler idle while defaults are set.
Imports rmsInterface.CommonUtils
Imports rmsInterface.optionsInterface
Imports rmsInterface.ReservationReportInterface
Imports rmsInterface.TableReportInterface
Imports rmsDefinitions
Imports rmsDefinitions.Constants
Imports rmsDefinitions.Messages
Imports rmsControls.controlUtils
Imports rmsControls.FormUtils
Public Class ResByDayReportDlg
    Inherits System.Windows.Forms.Form

#Region " Member Variables  "


    ''' <summary>
    ''' True only while the Load handler runs SetDefaults; MarginChanged ignores value changes while
    ''' it is set.
    ''' </summary>
    Private mblnLoading As Boolean

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region

#Region " Event Handlers  "


    Private Sub ResByDayReportDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Set before SetDefaults so any margin value changes made there skip the clamping and
        ' messages in MarginChanged.
        mblnLoading = True

        SetDefaults()

        Me.Text = GetString(865)

        mblnLoading = False
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Call ShowHelp(Me)
        ' Marking the event handled stops the default help handling from running after ShowHelp.
        hlpevent.Handled = True
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim objReportOptions As New ReservationsReport
        Dim objReportMargins As New ReportMargins
        Dim blnOK As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The steps run in order: copy the controls into fresh option objects, validate them, and
        ' fetch data and open the preview only on success. A failed validation leaves the dialog
        ' open with its error message shown.
        Call FormToObject(objReportOptions, objReportMargins)

        blnOK = ValidateOptions(objReportOptions)

        If blnOK Then
            Call GenerateReport(objReportOptions, objReportMargins)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                cnedTopMargin.ValueChanged, _
                cnedBottomMargin.ValueChanged, _
                cnedLeftMargin.ValueChanged, _
                cnedRightMargin.ValueChanged

        ' Negative values are reset to 0 first, then top and bottom are capped at 5 and left and
        ' right at 4, with a notice for each cap. For example a left margin of 6 becomes 4 with
        ' message 849, and a top margin of -1 becomes 0 with no message.
        If mblnLoading = False Then
            'Just in case the users enters an invalid value, 
            'trap it and make sure we never let the textbox contain a value that will cause problems
            If CDec(cnedTopMargin.Value) < 0 Then cnedTopMargin.Value = 0
            If CDec(cnedBottomMargin.Value) < 0 Then cnedBottomMargin.Value = 0
            If CDec(cnedLeftMargin.Value) < 0 Then cnedLeftMargin.Value = 0
            If CDec(cnedRightMargin.Value) < 0 Then cnedRightMargin.Value = 0

            'Pop a message if they enter something higher than normal, just as a 
            'courtesy notice...
            If CDec(cnedTopMargin.Value) > 5 Then cnedTopMargin.Value = 5.0 : ShowMessage(764)
            ' In these one-line Ifs the colon-joined ShowMessage belongs to the Then branch, so a
            ' notice appears only when a cap is applied.
            If CDec(cnedBottomMargin.Value) > 5 Then cnedBottomMargin.Value = 5.0 : ShowMessage(764)
            If CDec(cnedLeftMargin.Value) > 4 Then cnedLeftMargin.Value = 4.0 : ShowMessage(849)
            If CDec(cnedRightMargin.Value) > 4 Then cnedRightMargin.Value = 4.0 : ShowMessage(849)
        End If

    End Sub


#End Region

#Region " Functions  "

    Private Sub SetDefaults()
        Dim objOptions As New Options

        ' The stored options supply the hour granularity used to fill both hour combos.
        objOptions = GetOptions()

        Call FillHoursCombo(cboFromHours, objOptions.Granularity, False, False)
        Call FillHoursCombo(cboToHours, objOptions.Granularity, False, False)
        ' The end hour starts on the item whose value is 2400, while the start combo keeps
        ' whatever selection the fill left it with.
        cboToHours.SelectedValue = 2400

        chkFirstName.Checked = True
        chkLastName.Checked = True
        chkGroupSize.Checked = True
        chkTable.Checked = True

        optDetail.Checked = True


        ' Both dates default to the current date and time; FormToObject later keeps only the date
        ' part.
        With cdteDatesFrom
            .Value = Now
        End With

        With cdteDatesTo
            .Value = Now
        End With

        Call FormatC1NumericEditMargin(cnedTopMargin)
        Call FormatC1NumericEditMargin(cnedBottomMargin)
        Call FormatC1NumericEditMargin(cnedLeftMargin)
        Call FormatC1NumericEditMargin(cnedRightMargin)
    End Sub

    Private Sub FormToObject(ByRef objReportOptions As ReservationsReport, ByRef objReportMargins As ReportMargins)

        ' A cleared date box yields the default Date value (Date.MinValue) rather than an error,
        ' and an empty hour combo yields 0. Filled dates are truncated to their date, so the time
        ' of day comes only from the hour combos.
        If cdteDatesFrom.Text = "" Then
            objReportOptions.DatesFrom = CType(Nothing, Date)
        Else
            objReportOptions.DatesFrom = CType(cdteDatesFrom.Value, Date).Date
        End If

        If cboFromHours.Text = "" Then
            objReportOptions.StartTime = 0
        Else
            objReportOptions.StartTime = CInt(cboFromHours.SelectedValue)
        End If

        If cdteDatesTo.Text = "" Then
            objReportOptions.DatesTo = CType(Nothing, Date)
        Else
            objReportOptions.DatesTo = CType(cdteDatesTo.Value, Date).Date
        End If

        If cboToHours.Text = "" Then
            objReportOptions.EndTime = 0
        Else
            objReportOptions.EndTime = CInt(cboToHours.SelectedValue)
        End If

        objReportOptions.ShowFirstName = chkFirstName.Checked
        objReportOptions.ShowLastName = chkLastName.Checked
        objReportOptions.ShowGroupSize = chkGroupSize.Checked
        objReportOptions.ShowTable = chkTable.Checked
        objReportOptions.ShowPhoneNumber = chkPhoneNumber.Checked
        objReportOptions.ShowStatus = chkStatus.Checked
        objReportOptions.ShowArrivalTime = chkArrivalTime.Checked
        objReportOptions.ShowSeatedTime = chkSeatingTime.Checked
        objReportOptions.ShowDepartureTime = chkDepartureTime.Checked

        ' Margins are copied as they stand after any clamping done by MarginChanged.
        objReportMargins.TopMargin = CType(cnedTopMargin.Value, Decimal)
        objReportMargins.BottomMargin = CType(cnedBottomMargin.Value, Decimal)
        objReportMargins.LeftMargin = CType(cnedLeftMargin.Value, Decimal)
        objReportMargins.RightMargin = CType(cnedRightMargin.Value, Decimal)

    End Sub

    Private Function ValidateOptions(ByVal objReportOptions As ReservationsReport) As Boolean
        Dim blnOK As Boolean
        Dim intErrorCode As Integer
        Dim strDescription As String
        Dim objReportInterface As New rmsInterface.ReservationReportInterface

        ' The interface fills intErrorCode when it rejects the options. Codes 851, 846 and 852
        ' each show an error message: 851 maps to message 747, and the other two to their own
        ' number. Any other code returns False with no message.
        blnOK = objReportInterface.ValidateOptions(objReportOptions, intErrorCode, strDescription)

        If blnOK = False Then
            Select Case intErrorCode
                Case 851
                    Call ShowErrorMessage(747)
                    Return False
                Case 846
                    Call ShowErrorMessage(846)
                    Return False
                Case 852
                    Call ShowErrorMessage(852)
                    Return False
            End Select
        End If
        Return blnOK
    End Function


    Private Sub GenerateReport(ByVal objReportOptions As ReservationsReport, ByRef objReportMargins As ReportMargins)
        Dim objRptDataSet As DataSet
        Dim dsResRptData As DataSet
        Dim dsTableRptData As DataSet
        Dim objDataTable As DataTable
        Dim frmPreview As ReservationReport

        objRptDataSet = New DataSet

        ' An absent dataset or an empty first table stops here with message 890, so no preview
        ' opens for a range without reservations.
        dsResRptData = GetReportReservationData(objReportOptions) 'Get the reservations data to populate the Report

        If dsResRptData Is Nothing OrElse dsResRptData.Tables(0).Rows.Count = 0 Then
            Call ShowErrorMessage(890)
            Exit Sub
        End If

        ' Table assignments are fetched separately and merged per reservation in BuildDataTable.
        dsTableRptData = rmsInterface.ReservationReportInterface.GetReportTableData(objReportOptions)
        objDataTable = BuildDataTable(dsResRptData, dsTableRptData)

        objRptDataSet.Tables.Clear()
        objRptDataSet.Tables.Add(objDataTable)

        ' The preview receives a dataset holding only the Reservations table, plus the same
        ' options and margins used to fetch the data.
        frmPreview = New ReservationReport
        frmPreview.Show(objRptDataSet, objReportOptions, objReportMargins)

    End Sub

    ''' <summary>
    ''' One line per reservation as the report shows it: date, time, names, group size, its tables
    ''' (from dsTables, joined by ReservationId), phone, status and the arrival, seating and
    ''' departure times.
    ''' </summary>
    Private Function BuildDataTable(ByVal dsReservations As DataSet, ByVal dsTables As DataSet) As DataTable
        Dim dtbReport As New DataTable("Reservations")
        Dim strTables As String
        ' Times that are DBNull or not positive show as blank; all others go through
        ' FormatReservationTime. For example an ArrivalTime of 0 prints nothing.
        Dim formatTime = Function(objTime As Object) If(IsDBNull(objTime) OrElse CInt(objTime) <= 0, "", FormatReservationTime(CInt(objTime)))

        ' Columns are added without a type, so every value is stored as a string, in the order the
        ' Rows.Add call below supplies them.
        For Each strColumn As String In {"ReservationDate", "Time", "FirstName", "LastName", "GroupSize", "Tables", "Phone", "Status", "Arrival", "Seated", "Departure"}
            dtbReport.Columns.Add(strColumn)
        Next
        For Each drRes As DataRow In dsReservations.Tables(0).Rows
            strTables = ""
            If dsTables IsNot Nothing AndAlso dsTables.Tables.Count > 0 Then
                ' Selects this reservation's table rows with a filter such as "ReservationId =
                ' 17"; identifiers T1 and T2 become "T1, T2". With no table dataset the Tables
                ' column stays empty.
                For Each drTable As DataRow In dsTables.Tables(0).Select("ReservationId = " & CInt(drRes("ReservationId")))
                    strTables &= If(strTables = "", "", ", ") & drTable("TableIdentifier").ToString()
                Next
            End If
            ' Phone is built as "(area) number" and trimmed. When the area code is empty the
            ' leftover "() " is removed, so area 02 with number 5550 gives "(02) 5550", while no
            ' area gives "5550". Status codes become text through the RESERVATIONSTATUS lookup,
            ' and DBNull gives an empty string.
            dtbReport.Rows.Add(CDate(drRes("ReservationDate")).ToString("ddd dd MMM yyyy"),
                               formatTime(drRes("ReservationTime")),
                               drRes("FirstName").ToString(), drRes("LastName").ToString(), drRes("GroupSize").ToString(), strTables,
                               Trim("(" & drRes("AreaCode").ToString() & ") " & drRes("PhoneNumber").ToString()).Replace("() ", ""),
                               If(IsDBNull(drRes("Status")), "", rmsDataAccess.staticInfo.GetText("RESERVATIONSTATUS", drRes("Status"))),
                               formatTime(drRes("ArrivalTime")), formatTime(drRes("SeatingTime")), formatTime(drRes("DepartureTime")))
        Next
        Return dtbReport
    End Function

#End Region

End Class
