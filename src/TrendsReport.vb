' Displays a trends report as a modal print preview built from a DataSet and a set of report
' options, and lets the user export it. Show stores both in fields and opens the dialog; the Load
' handler then calls LoadTheReport, which loads a named definition from trends.xml and lays it out
' with BuildReport or BuildByFunctionReport depending on the grouping. It then stamps the
' registration name and hands the finished document to the preview control. The preview's CSV
' toolbar button is intercepted to ask for a file and write text, PDF or CSV, and the CSV writers
' pick their columns from the same options that drive the layout. Both fields must be set through
' Show before the form loads, because every later step reads them.
Imports rmsInterface.Activation
Imports rmsInterface.ReportCommonUtils


'************************************************************************************************
'   This report display a number of different kpis
'************************************************************************************************
Partial Public Class TrendsReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Report data, set only by Show; every builder and CSV writer reads its table named "data", so
    ''' the form cannot load without it.
    ''' </summary>
    Private mdsData As DataSet
    ''' <summary>
    ''' Options that pick the report definition, the visible measures, the date range columns and
    ''' the export path; like mdsData it must be set before ShowDialog raises Load.
    ''' </summary>
    Private mobjReportOptions As rmsDefinitions.TrendsReport

    '************************************************************************************************
    '       Desc:   Main routine for displaying this form
    '       Parms:  dsData - The report data
    '               rptOptions - Report more parameters
    '************************************************************************************************

    Public Overloads Function Show(ByVal dsData As DataSet, ByVal objReportOptions As rmsDefinitions.TrendsReport) As DialogResult
        'Assign to module level vars
        mdsData = dsData
        ' Assigned before ShowDialog because ShowDialog raises Load, and TrendsReport_Load reads
        ' both fields through LoadTheReport.
        mobjReportOptions = objReportOptions

        'Call base member
        Return MyBase.ShowDialog()
    End Function

    '************************************************************************************************
    '       Desc:   Form load - The work gets done here
    '************************************************************************************************
    Private Sub TrendsReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Create/Display an info message
        Dim objInfo As New PreviewMessage
        ' The message form is shown modelessly so it stays up while the report is built on this
        ' same thread.
        objInfo.Show()
        objInfo.ShowInTaskbar = False
        ' Lets the message form paint before LoadTheReport blocks the message loop; without this
        ' it could appear blank until the report is ready.
        Application.DoEvents()

        'Load & display the report
        LoadTheReport()

        'Remove info message
        objInfo.Close()
        objInfo = Nothing
    End Sub

    '************************************************************************************************
    '       Desc:   Called by windows when help key is pressed
    '       Parms:  See MSDN
    '************************************************************************************************
    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        ' Marking the event handled stops it from being passed on after the form's help has been
        ' shown.
        hlpevent.Handled = True
    End Sub

    '************************************************************************************************
    '       Desc:   Loads the report - at this point we have already put up the custom PrintDialog
    '************************************************************************************************
    Private Sub LoadTheReport()

        ' Cursor.Current only lasts while the UI thread is busy, so the wait cursor covers the
        ' synchronous build below and is restored when control returns to the message loop.
        Cursor.Current = Cursors.WaitCursor

        'Build the report
        If mobjReportOptions.GroupBy = rmsDefinitions.TrendsReport.Grouping.GroupByFunction Then
            ' In this branch the definition is loaded once and BuildByFunctionReport does not
            ' reload it, so the recordset can be bound before the dynamic fields are added.
            C1Report1.Load("trends.xml", "Trends By Function")

            'The report is dependant on the number of columns
            C1Report1.DataSource.Recordset = mdsData.Tables("data")
            ' Fields added here refer to the recordset's columns by name, so this must follow the
            ' Recordset assignment above.
            Me.BuildByFunctionReport()

            'Add the registration name for the report
            SetRegistrationName()

            'Now view the report
            C1PrintPreview1.Document = C1Report1.Document
        Else
            'Load the report
            C1Report1.Load("trends.xml", "Trends")
            'The report is dependant on the number of columns
            BuildReport()

            'Add the registration name for the report
            SetRegistrationName()

            ' The recordset is assigned after BuildReport, because BuildReport loads the report
            ' definition again.
            C1Report1.DataSource.Recordset = mdsData.Tables("data")
            ' The preview takes the document only after all layout and binding is done, so it
            ' renders the final field positions.
            C1PrintPreview1.Document = C1Report1.Document
        End If

        ' Page-width zoom fits the report to the preview pane, which suits the wide landscape
        ' layouts these builders can produce.
        C1PrintPreview1.PreviewPane.ZoomMode = C1.Win.C1PrintPreview.ZoomModeEnum.PageWidth
        ' The caption comes from the shared message table rather than being fixed in the form.
        Me.Text = rmsDefinitions.Messages.GetString(863)

    End Sub

    ''' <summary>
    ''' Called after BuildReport in LoadTheReport because BuildReport loads the definition again,
    ''' which would replace any text set on the field before it.
    ''' </summary>
    Private Sub SetRegistrationName()
        Dim objActivation As New rmsInterface.Activation(True)
        Me.C1Report1.Fields("registrationNameLbl").Text = objActivation.GetRegistrationName()
    End Sub

    ''' <summary>
    ''' Only the CSV toolbar action is handled here; every other preview button keeps its default
    ''' behaviour because e.Handled stays False.
    ''' </summary>
    Private Sub C1PrintPreview1_PreviewButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1PrintPreview.PreviewToolBarButtonClickEventArgs) Handles C1PrintPreview1.PreviewButtonClick
        Dim sFilename As String
        Dim sFileType As String
        Dim bOK As Boolean

        If e.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.CSV Then
            ' Marked handled before the dialog runs so the preview's own export does not also run,
            ' even if the user cancels.
            e.Handled = True

            'Get the output file name & type
            bOK = GetFilenameAndType(sFilename, sFileType)

            ' A cancelled or failed filename prompt leaves nothing written.
            If bOK Then
                ' The extensions are compared in lower case with the leading dot, so any other
                ' type returned by GetFilenameAndType matches no case and writes nothing.
                Select Case sFileType
                    Case ".txt"
                        Me.C1Report1.RenderToFile(sFilename, C1.Win.C1Report.FileFormatEnum.Text)

                    Case ".pdf"
                        Me.C1Report1.RenderToFile(sFilename, C1.Win.C1Report.FileFormatEnum.PDF)

                    ' CSV is written from the data table rather than rendered from the report, and
                    ' the grouping picks the same column set that the on-screen layout used.
                    Case ".csv"
                        If mobjReportOptions.GroupBy = rmsDefinitions.TrendsReport.Grouping.GroupByFunction Then
                            bOK = WriteCsvFileByFunction(sFilename)
                        Else
                            bOK = WriteCsvFile(sFilename)
                        End If
                End Select
            End If
        End If

    End Sub

    '************************************************************************************
    'Description:   Hide unwanted bits and pieces
    '************************************************************************************
    Private Sub BuildReport()
        ' Each flag records whether at least one column of its measure group is shown, which
        ' decides whether that group's separator line is kept or hidden.
        Dim bMultipleCustomerTotals As Boolean
        Dim bMultipleSizeTotals As Boolean
        Dim bMultipleWaitTotals As Boolean
        Dim bMultipleStayTotals As Boolean
        ' Count of columns placed so far; every shown column sits at iStartPos + iSubtotals * 705,
        ' so shown columns pack left with no gaps for hidden ones.
        Dim iSubtotals As Integer
        Dim iLeft As Integer

        ' Left edge, in report units, of the first measure column, after the period columns that
        ' the chosen grouping shows.
        Dim iStartPos As Integer

        Dim bResOk As Boolean

        'Work out number of subtotals
        iSubtotals = 0
        bMultipleCustomerTotals = False
        bMultipleSizeTotals = False
        bMultipleWaitTotals = False
        bMultipleStayTotals = False

        bResOk = False

        ' Each case reloads its own definition from trends.xml, replacing the one loaded by
        ' LoadTheReport, which is why the recordset is bound only after this method returns.
        Select Case mobjReportOptions.GroupBy
            Case rmsDefinitions.TrendsReport.Grouping.DoNotGroup
                C1Report1.Load("trends.xml", "Trends")
                ' With no grouping the first measure starts at 1425, which the first separator
                ' line follows at 1445.
                iStartPos = 1425

            Case rmsDefinitions.TrendsReport.Grouping.GroupByDate
                C1Report1.Load("trends.xml", "Trends By Date")
                ' A SumBy of one or less hides the to-date column and pulls the measures left, to
                ' 1140 for dates or 900 for hours; otherwise both start at 2265 to clear it.
                If mobjReportOptions.SumBy <= 1 Then
                    C1Report1.Fields("todateLbl").Visible = False
                    C1Report1.Fields("todateCtl").Visible = False
                    iStartPos = 1140
                Else
                    iStartPos = 2265
                End If

            Case rmsDefinitions.TrendsReport.Grouping.GroupByHour
                C1Report1.Load("trends.xml", "Trends By Hour")
                If mobjReportOptions.SumBy <= 1 Then
                    C1Report1.Fields("todateLbl").Visible = False
                    C1Report1.Fields("todateCtl").Visible = False
                    iStartPos = 900
                Else
                    iStartPos = 2265
                End If

            Case rmsDefinitions.TrendsReport.Grouping.GroupByFunction
        End Select

        ' The first separator sits 20 units right of where the measures begin, between the period
        ' columns and the first measure.
        C1Report1.Fields("lneSep1").Left = iStartPos + 20
        If Not mobjReportOptions.IncludeTotalRes Then
            C1Report1.Fields("totalreservationsLbl").Visible = False
            C1Report1.Fields("totalreservationsCtl").Visible = False
        Else
            ' For example, with no grouping and total and phone reservations shown, total goes at
            ' 1425 and phone at 1425 + 705 = 2130, and iSubtotals ends at 2.
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("totalreservationsLbl").Left = iLeft
            C1Report1.Fields("totalreservationsCtl").Left = iLeft
            iSubtotals = iSubtotals + 1
            bResOk = True
        End If


        If Not mobjReportOptions.IncludePhoneRes Then
            C1Report1.Fields("phonereservationsLbl").Visible = False
            C1Report1.Fields("phonereservationsCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("phonereservationsLbl").Left = iLeft
            C1Report1.Fields("phonereservationsCtl").Left = iLeft
            bResOk = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeWalkinRes Then
            C1Report1.Fields("walkinreservationsLbl").Visible = False
            C1Report1.Fields("walkinreservationsCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("walkinreservationsLbl").Left = iLeft
            C1Report1.Fields("walkinreservationsCtl").Left = iLeft
            bResOk = True
            iSubtotals = iSubtotals + 1
        End If

        If Not bResOk Then
            C1Report1.Fields("lneSep2").Visible = False
        Else
            ' The separator goes 725 past the last placed column, that is 20 beyond its 705 slot;
            ' with the example above lneSep2 lands at 2130 + 725 = 2855.
            C1Report1.Fields("lneSep2").Left = iLeft + 725
        End If

        If Not mobjReportOptions.IncludeTotalCust Then
            C1Report1.Fields("totalcustomersLbl").Visible = False
            C1Report1.Fields("totalcustomersCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("totalcustomersLbl").Left = iLeft
            C1Report1.Fields("totalcustomersCtl").Left = iLeft
            bMultipleCustomerTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludePhoneCust Then
            C1Report1.Fields("phonecustomersLbl").Visible = False
            C1Report1.Fields("phonecustomersCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("phonecustomersLbl").Left = iLeft
            C1Report1.Fields("phonecustomersCtl").Left = iLeft
            bMultipleCustomerTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeWalkinCust Then
            C1Report1.Fields("walkincustomersLbl").Visible = False
            C1Report1.Fields("walkincustomersCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("walkincustomersLbl").Left = iLeft
            C1Report1.Fields("walkincustomersCtl").Left = iLeft
            bMultipleCustomerTotals = True
            iSubtotals = iSubtotals + 1
        End If

        ' If no customer column was shown, iLeft still holds the last reservation column, so
        ' hiding the separator keeps it from being drawn over that column.
        If Not bMultipleCustomerTotals Then
            C1Report1.Fields("lneSep3").Visible = False
        Else
            C1Report1.Fields("lneSep3").Left = iLeft + 725
        End If

        ' One option controls all three group size columns (max, min, average), so they are always
        ' shown or hidden together and take three slots.
        If Not mobjReportOptions.IncludeGroupSize Then
            C1Report1.Fields("maxgroupsizeLbl").Visible = False
            C1Report1.Fields("maxgroupsizeCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("maxgroupsizeLbl").Left = iLeft
            C1Report1.Fields("maxgroupsizeCtl").Left = iLeft
            bMultipleSizeTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeGroupSize Then
            C1Report1.Fields("mingroupsizeLbl").Visible = False
            C1Report1.Fields("mingroupsizeCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("mingroupsizeLbl").Left = iLeft
            C1Report1.Fields("mingroupsizeCtl").Left = iLeft
            bMultipleSizeTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeGroupSize Then
            C1Report1.Fields("avggroupsizeLbl").Visible = False
            C1Report1.Fields("avggroupsizeCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("avggroupsizeLbl").Left = iLeft
            C1Report1.Fields("avggroupsizeCtl").Left = iLeft
            bMultipleSizeTotals = True
            iSubtotals = iSubtotals + 1
        End If

        ' Same separator rule as the other groups: kept only if this group placed a column, and
        ' then positioned from the last one.
        If Not bMultipleSizeTotals Then
            C1Report1.Fields("lneSep4").Visible = False
        Else
            C1Report1.Fields("lneSep4").Left = iLeft + 725
        End If

        If Not mobjReportOptions.IncludeWaitTimes Then
            C1Report1.Fields("maxwaitlengthLbl").Visible = False
            C1Report1.Fields("maxwaitlengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("maxwaitlengthLbl").Left = iLeft
            C1Report1.Fields("maxwaitlengthCtl").Left = iLeft
            bMultipleWaitTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeWaitTimes Then
            C1Report1.Fields("minwaitlengthLbl").Visible = False
            C1Report1.Fields("minwaitlengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("minwaitlengthLbl").Left = iLeft
            C1Report1.Fields("minwaitlengthCtl").Left = iLeft
            bMultipleWaitTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeWaitTimes Then
            C1Report1.Fields("avgwaitlengthLbl").Visible = False
            C1Report1.Fields("avgwaitlengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("avgwaitlengthLbl").Left = iLeft
            C1Report1.Fields("avgwaitlengthCtl").Left = iLeft
            bMultipleWaitTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not bMultipleWaitTotals Then
            C1Report1.Fields("lneSep5").Visible = False
        Else
            C1Report1.Fields("lneSep5").Left = iLeft + 725
        End If

        ' As with group size and wait times, one option controls the max, min and average stay
        ' columns together.
        If Not mobjReportOptions.IncludeStayLengths Then
            C1Report1.Fields("maxstaylengthLbl").Visible = False
            C1Report1.Fields("maxstaylengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("maxstaylengthLbl").Left = iLeft
            C1Report1.Fields("maxstaylengthCtl").Left = iLeft
            bMultipleStayTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeStayLengths Then
            C1Report1.Fields("minstaylengthLbl").Visible = False
            C1Report1.Fields("minstaylengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("minstaylengthLbl").Left = iLeft
            C1Report1.Fields("minstaylengthCtl").Left = iLeft
            bMultipleStayTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not mobjReportOptions.IncludeStayLengths Then
            C1Report1.Fields("avestaylengthLbl").Visible = False
            C1Report1.Fields("avestaylengthCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("avestaylengthLbl").Left = iLeft
            C1Report1.Fields("avestaylengthCtl").Left = iLeft
            bMultipleStayTotals = True
            iSubtotals = iSubtotals + 1
        End If

        If Not bMultipleStayTotals Then
            C1Report1.Fields("lneSep6").Visible = False
        Else
            C1Report1.Fields("lneSep6").Left = iLeft + 725
        End If

        ' Lost customers is the last column and has no trailing separator of its own.
        If Not mobjReportOptions.IncludeLostCust Then
            C1Report1.Fields("lostcustomersLbl").Visible = False
            C1Report1.Fields("lostcustomersCtl").Visible = False
        Else
            iLeft = iStartPos + (iSubtotals * 705)
            C1Report1.Fields("lostcustomersLbl").Left = iLeft
            C1Report1.Fields("lostcustomersCtl").Left = iLeft
            iSubtotals = iSubtotals + 1
        End If

        ' The underline spans from the page start to the end of the last column slot; with no
        ' grouping and two columns that is 1425 + 2 * 705 = 2835.
        C1Report1.Fields("lneUnderline").Width = iStartPos + (iSubtotals * 705)

        'Based on the number of fields the orientation may need to be changed
        If iLeft > 10000 Then
            'Landscape
            Me.C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Landscape
            ' The test uses iLeft, the left edge of the last shown column; with no grouping 13
            ' columns end at 1425 + 12 * 705 = 9885 and stay portrait, while 14 reach 10590 and
            ' switch to landscape. With no measures shown iLeft is 0 and the report stays
            ' portrait.
            Me.C1Report1.Layout.Width = 12960
        Else
            'Portrait
            Me.C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Portrait
            Me.C1Report1.Layout.Width = 9360
            ' In portrait the title and days-of-week labels are both set to 10000 wide.
            Me.C1Report1.Fields("titleLbl").Width = 10000
            Me.C1Report1.Fields("daysOfWeekLbl").Width = 10000
            ' Right-aligns the footer so its right edge falls at 10000, keeping its current width.
            C1Report1.Fields("ftrRight").Left = 10000 - C1Report1.Fields("ftrRight").Width
        End If

        'We must only add measures which are present
        Dim sDaysOfWeek As String
        ' The label text joins the selected days of the week with the summing period taken from
        ' the same options.
        sDaysOfWeek = rmsInterface.ReportCommonUtils.GetDaysOfWeekString(mobjReportOptions)

        'Add the days of the week
        Me.C1Report1.Fields("daysOfWeekLbl").Text = sDaysOfWeek + " - " + rmsInterface.ReportCommonUtils.GetSummedBy(mobjReportOptions)

    End Sub


    '************************************************************************************
    'Description:   Builds the report broken down by function, one column per data column
    '************************************************************************************
    Private Sub BuildByFunctionReport()

        ' The by-function layout can hold many data columns, so it uses 9x11 paper in landscape
        ' with a 20000-wide layout.
        C1Report1.Layout.PaperSize = System.Drawing.Printing.PaperKind.Standard9x11
        C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Landscape
        C1Report1.Layout.MarginLeft = 500
        C1Report1.Layout.Width = 20000

        ' System.Drawing paper sizes are in hundredths of an inch, so 1100 sets the preview page
        ' to 11 inches wide.
        Me.C1PrintPreview1.PageSettings.PaperSize.Width = 1100

        'Add the grid column number for build purposes
        Dim iLeft As Integer
        Dim oField As C1.Win.C1Report.Field
        Dim iColIndex As Integer
        Dim oSection As C1.Win.C1Report.Section

        ' The first group header is made visible and filled with fields built at run time, since
        ' the number of columns comes from the data.
        oSection = C1Report1.Sections(C1.Win.C1Report.SectionTypeEnum.GroupHeader1)
        oSection.Visible = True

        'Add the heading - type description
        oField = oSection.Fields.Add("FldTypeDesc", "TypeDesc", 250, 100, 8000, 540)
        oField.Calculated = True
        oField.Font.Size = 12
        oField.Font.Bold = True
        oField.Font.Name = "Times New Roman"
        oField.ForeColor = System.Drawing.Color.Black

        'Add the heading - Date
        oField = oSection.Fields.Add("FldDate", "Date", 0, 570, 600, 840)
        oField.Font.Size = 10
        oField.Font.Bold = True
        oField.Font.Name = "Times New Roman"
        oField.ForeColor = System.Drawing.Color.Black
        oField.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle

        ' Data headings start at 850, just past the 600-wide date heading, and step 770 apart with
        ' 560 widths, leaving 210 between columns.
        iLeft = 850
        'Add the titles - start at column 4 since the first 3 are always Date, Sat/Sun, Day of week
        For iColIndex = 4 To mdsData.Tables("Data").Columns.Count - 1

            ' Table lookups by name ignore case when no exact match exists, so "Data" here and
            ' "data" elsewhere reach the same table. Column indexes below 4 get no header field,
            ' and each heading uses that column's Caption; index 4 goes at 850 and index 5 at
            ' 1620.
            oField = oSection.Fields.Add("FldDate", mdsData.Tables("Data").Columns(iColIndex).Caption, iLeft, 570, 560, 840)
            oField.Font.Size = 10
            oField.Font.Bold = True
            oField.Font.Name = "Times New Roman"
            oField.ForeColor = System.Drawing.Color.Black
            oField.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle

            iLeft = iLeft + 770

        Next
        oSection = Nothing

        'Add the controls to the detail section
        oSection = C1Report1.Sections(C1.Win.C1Report.SectionTypeEnum.Detail)
        oSection.Visible = True

        iLeft = 850

        ' Uses the same start and step as the headings, so each detail field sits under the
        ' heading for the same table column.
        For iColIndex = 4 To mdsData.Tables("Data").Columns.Count - 1

            'Add the control
            oField = oSection.Fields.Add("FldDate", "Column" & (iColIndex - 3), iLeft, 0, 560, 285)
            ' Each field evaluates to a column named Column1, Column2 and so on, where table
            ' column 4 maps to Column1; the recordset must hold columns with those names.
            oField.Calculated = True
            oField.Font.Size = 8
            oField.Font.Bold = False
            oField.Font.Name = "Arial"
            oField.ForeColor = System.Drawing.Color.Black
            oField.Align = C1.Win.C1Report.FieldAlignEnum.JustMiddle

            iLeft = iLeft + 770

        Next
        ' After the loop iLeft is 850 + n * 770 for n data columns, for example 850 + 5 * 770 =
        ' 4700 for five, and the line below stretches to that width; with four or fewer table
        ' columns no fields are added and the line stays 850 wide.
        oSection = Nothing

        'Extend the width of the line
        C1Report1.Fields("fldLine").Width = iLeft

        'Add the days of the week
        C1Report1.Fields("daysOfWeekLbl").Text = rmsInterface.ReportCommonUtils.GetDaysOfWeekString(mobjReportOptions) + " - " + rmsInterface.ReportCommonUtils.GetSummedBy(mobjReportOptions)

    End Sub

    '************************************************************************************
    'Description:   Writes the report's rows as CSV: the period and the measures it shows
    '************************************************************************************
    Private Function WriteCsvFile(ByVal sFilename As String) As Boolean
        ' Both lists stay in step, one data column name for each CSV caption, and start with the
        ' Period column, which is always written.
        Dim sColumns As New List(Of String) From {"Period"}
        Dim sCaptions As New List(Of String) From {"Period"}
        ' Pairs are read as name then caption, so each array passed in must have an even length; a
        ' false flag adds nothing.
        Dim addColumns = Sub(bShow As Boolean, sPairs() As String)
                             If Not bShow Then Return
                             For i As Integer = 0 To sPairs.Length - 1 Step 2
                                 sColumns.Add(sPairs(i))
                                 sCaptions.Add(sPairs(i + 1))
                             Next
                         End Sub
        ' Calls run in the same order as the on-screen columns, so the CSV matches the layout. For
        ' example, total reservations plus wait times gives Period, TotalReservations,
        ' MaxWaitLength, MinWaitLength, AvgWaitLength.
        With mobjReportOptions
            addColumns(.IncludeTotalRes, {"TotalReservations", "Total Reservations"})
            addColumns(.IncludePhoneRes, {"PhoneReservations", "Phone Reservations"})
            addColumns(.IncludeWalkinRes, {"WalkinReservations", "Walk-in Reservations"})
            addColumns(.IncludeTotalCust, {"TotalCustomers", "Total Customers"})
            addColumns(.IncludePhoneCust, {"PhoneCustomers", "Phone Customers"})
            addColumns(.IncludeWalkinCust, {"WalkinCustomers", "Walk-in Customers"})
            ' As in BuildReport, one flag adds all three group size columns together, and the same
            ' holds for wait times and stay lengths below.
            addColumns(.IncludeGroupSize, {"MaxGroupSize", "Max Group Size", "MinGroupSize", "Min Group Size", "AvgGroupSize", "Avg Group Size"})
            addColumns(.IncludeWaitTimes, {"MaxWaitLength", "Max Wait", "MinWaitLength", "Min Wait", "AvgWaitLength", "Avg Wait"})
            addColumns(.IncludeStayLengths, {"MaxStayLength", "Max Stay", "MinStayLength", "Min Stay", "AveStayLength", "Avg Stay"})
            addColumns(.IncludeLostCust, {"LostCustomers", "Lost Customers"})
        End With
        ' The table's DefaultView is passed instead of the table itself, and the result of
        ' WriteCsv is returned to the caller.
        Return rmsInterface.ReportCommonUtils.WriteCsv(sFilename, mdsData.Tables("data").DefaultView, sColumns.ToArray(), sCaptions.ToArray())
    End Function

    '************************************************************************************
    'Description:   Writes the by-function rows as CSV, every column under its caption
    '************************************************************************************
    Private Function WriteCsvFileByFunction(ByVal sFilename As String) As Boolean
        ' The by-function table has one column per dynamic field, so every column is exported, the
        ' leading ones included.
        Dim dtData As DataTable = mdsData.Tables("data")
        ' Names and captions are taken in the same column order, so index i in each array
        ' describes the same column.
        Dim sColumns = dtData.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray()
        Dim sCaptions = dtData.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption).ToArray()
        ' The result of WriteCsv is returned as this method's result.
        Return rmsInterface.ReportCommonUtils.WriteCsv(sFilename, dtData.DefaultView, sColumns, sCaptions)
    End Function


End Class
