' Collects table-report options from the dialog's controls and passes them to the report layer. On
' load, SetDefaults fills the hour combos at the stored options' granularity and sets dates,
' orientation and margin formats, while mblnLoading holds off margin clamping. Generate copies the
' controls into a TableReport and a ReportMargins object and has TableReportInterface validate
' them. It then fetches the data set and hands it to a TableReport, asking first when no rows come
' back. The margin handler keeps all four margins within fixed ranges as the user edits them.
Imports rmsDefinitions.Constants
Imports rmsDefinitions.TableReport


Public Partial Class TablesReportDlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' True only while the Load handler runs. MarginChanged checks it, so value changes made while
    ''' SetDefaults formats the margin controls are neither clamped nor reported.
    ''' </summary>
    Private mblnLoading As Boolean

    Private Sub TablesReportDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize whit form gui.
        Cursor.Current = Cursors.WaitCursor
        mblnLoading = True
        'Populate forms controls from the database
        SetDefaults()
        ' The title is set after SetDefaults, from message text 918.
        Me.Text = rmsDefinitions.Messages.GetString(918)
        mblnLoading = False
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Options are read from the controls first and then validated. Only a valid set reaches
    ''' GenerateReport, and on failure the dialog stays open with the user's entries intact.
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim blnReportOK As Boolean
        Dim objReportOptions As New rmsDefinitions.TableReport
        Dim objReportMargins As New rmsDefinitions.ReportMargins

        Cursor.Current = Cursors.WaitCursor

        FormToObject(objReportOptions, objReportMargins)

        blnReportOK = ValidateOptions(objReportOptions)

        If blnReportOK Then
            GenerateReport(objReportOptions, objReportMargins)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    'Set Controls with Default values from database.
    Private Sub SetDefaults()

        Dim objOptions As rmsDefinitions.Options

        ' Get the default options details
        objOptions = rmsInterface.optionsInterface.GetOptions()

        ' Both hour combos are filled at the granularity from the stored options, so the list of
        ' selectable times follows that setting.
        rmsInterface.CommonUtils.FillHoursCombo(cboFromHours, objOptions.Granularity, False, False)
        rmsInterface.CommonUtils.FillHoursCombo(cboToHours, objOptions.Granularity, False, False)
        ' Only the To combo gets an explicit starting value. The From combo keeps whatever
        ' FillHoursCombo leaves selected.
        cboToHours.SelectedValue = 2400
        optDetail.Checked = True
        optTables.Checked = True

        ' Both dates start at today, so a default run covers a single day.
        cdteDatesFrom.Value = Now
        cdteDatesTo.Value = Now

        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedTopMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedBottomMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedLeftMargin)
        rmsControls.controlUtils.FormatC1NumericEditMargin(cnedRightMargin)
    End Sub

    Private Sub FormToObject(ByRef objReportOptions As rmsDefinitions.TableReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)

        'Dates
        If cdteDatesFrom.Text = "" Then
            ' A cleared date picker gives CType(Nothing, DateTime), which is DateTime.MinValue,
            ' rather than an error. The validator receives that value.
            objReportOptions.DatesFrom = CType(Nothing, DateTime)
        Else
            ' Date drops the time part, so a picker showing today at 14:35 yields today at
            ' midnight.
            objReportOptions.DatesFrom = CType(cdteDatesFrom.Value, Date).Date()
        End If

        'Start Time
        If cboFromHours.Text = "" Then
            ' Empty hour text maps to 0. Otherwise the combo's SelectedValue, such as 2400 from
            ' SetDefaults, is passed through unchanged.
            objReportOptions.StartTime = 0
        Else
            objReportOptions.StartTime = CInt(cboFromHours.SelectedValue)
        End If

        'End dates
        If cdteDatesTo.Text = "" Then
            objReportOptions.DatesTo = CType(Nothing, DateTime)
        Else
            objReportOptions.DatesTo = CType(cdteDatesTo.Value, Date).Date()
        End If

        'End Time
        If cboToHours.Text = "" Then
            objReportOptions.EndTime = 0
        Else
            objReportOptions.EndTime = CInt(cboToHours.SelectedValue)
        End If

        If chkMaximumCapacity.Checked Then
            objReportOptions.ShowMaxCapacity = True
        Else
            objReportOptions.ShowMaxCapacity = False
        End If

        If chkJoinCapacity.Checked Then
            objReportOptions.ShowJoinCapacity = True
        Else
            objReportOptions.ShowJoinCapacity = False
        End If

        ' Only optTables decides orientation: when it is checked, tables go across the top, and
        ' any other choice in its group sets False.
        If optTables.Checked Then
            objReportOptions.TablesAcrossTop = True
        Else
            objReportOptions.TablesAcrossTop = False
        End If

        'Margins
        objReportMargins.TopMargin = CDec(cnedTopMargin.Value)
        objReportMargins.BottomMargin = CDec(cnedBottomMargin.Value)
        objReportMargins.LeftMargin = CDec(cnedLeftMargin.Value)
        objReportMargins.RightMargin = CDec(cnedRightMargin.Value)

    End Sub

    Private Function ValidateOptions(ByVal objReportOptions As rmsDefinitions.TableReport) As Boolean

        Dim blnOptionsOK As Boolean
        Dim intMessageNumber As Integer
        Dim tableReportInterface As New rmsInterface.TableReportInterface
        Dim strDateMessage As String

        ' The interface returns pass or fail and fills the message number by reference.
        ' strDateMessage is received but not shown here.
        blnOptionsOK = tableReportInterface.ValidateOptions(objReportOptions, intMessageNumber, strDateMessage)

        If Not blnOptionsOK Then
            ' Code 851 is shown with message 747, while 846 and 852 are shown under their own
            ' numbers. A failure with any other code returns False without a message.
            Select Case intMessageNumber
                Case 851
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

        Return blnOptionsOK

    End Function

    Private Sub GenerateReport(ByVal objReportOptions As rmsDefinitions.TableReport, ByRef objReportMargins As rmsDefinitions.ReportMargins)

        Dim dsTableData As DataSet
        Dim intResult As Integer
        Dim blnGennerate As Boolean

        ' Uses the shared method on TableReportInterface, unlike the instance created in
        ' ValidateOptions.
        dsTableData = rmsInterface.TableReportInterface.GetReportTableData(objReportOptions)

        blnGennerate = True
        ' OrElse keeps Tables(0) from being read when the data set is Nothing. Only an explicit No
        ' to question 919 stops the report, so any other answer goes on with empty or Nothing
        ' data.
        If dsTableData Is Nothing OrElse dsTableData.Tables(0).Rows.Count = 0 Then
            intResult = rmsDefinitions.Messages.ShowQuestion(919)

            If intResult = MsgBoxResult.No Then
                blnGennerate = False
            End If
        End If

        If blnGennerate Then
            ' A new TableReport is created for each run and given the data, options and margins
            ' together.
            Dim objTableReport As New TableReport
            objTableReport.Show(dsTableData, objReportOptions, objReportMargins)
        End If

    End Sub

    Private Function BuildDataTable(ByVal dsTableData As DataSet) As DataTable

        Dim dtbReportData As New DataTable

        dtbReportData.Columns.Add(New DataColumn("ReservationDate", GetType(System.DateTime))) 'Date
        dtbReportData.Columns.Add(New DataColumn("ReservationTime", GetType(Integer))) 'Time
        dtbReportData.Columns.Add(New DataColumn("ReservationTimeDisplay", GetType(String))) 'Time
        dtbReportData.Columns.Add(New DataColumn("ReservationTimeInTicks", GetType(Double))) 'Time
        dtbReportData.Columns.Add(New DataColumn("TableId", GetType(Integer)))
        dtbReportData.Columns.Add(New DataColumn("TableIdentifier", GetType(String))) 'Table Name
        dtbReportData.Columns.Add(New DataColumn("TableMapId", GetType(Integer))) 'TableMapID
        dtbReportData.Columns.Add(New DataColumn("TableMap", GetType(String))) 'TableMap Name

        dtbReportData.Columns.Add(New DataColumn("TableStatus", GetType(Boolean))) 'selected

        Return Nothing
    End Function

    Private Sub MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnedTopMargin.ValueChanged, cnedBottomMargin.ValueChanged, cnedLeftMargin.ValueChanged, cnedRightMargin.ValueChanged

        ' Limits are 0 to 5 for top and bottom and 0 to 4 for left and right. Negative values
        ' become 0 with no message, and over-limit values are set to the limit with message 764
        ' for top or bottom or 849 for left or right. For example, a top margin typed as 6.5
        ' becomes 5.0 with message 764, and -1 becomes 0 silently. All four margins are checked on
        ' every change, not only the sender's.
        If Not mblnLoading Then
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
            If CDec(cnedTopMargin.Value) > 5 Then
                cnedTopMargin.Value = 5.0
                rmsDefinitions.Messages.ShowMessage(764)
            End If
            If CDec(cnedBottomMargin.Value) > 5 Then
                cnedBottomMargin.Value = 5.0
                rmsDefinitions.Messages.ShowMessage(764)
            End If
            If CDec(cnedLeftMargin.Value) > 4 Then
                cnedLeftMargin.Value = 4.0
                rmsDefinitions.Messages.ShowMessage(849)
            End If
            If CDec(cnedRightMargin.Value) > 4 Then
                cnedRightMargin.Value = 4.0
                rmsDefinitions.Messages.ShowMessage(849)
            End If
        End If
    End Sub


End Class
