''' <summary>
''' Preview of the reservations report: one line per reservation with the columns the options
''' chose, laid out on the "Customer" page of trends.xml (title, registration name, page footer);
''' prints from the preview and exports to .txt, .pdf and .csv.
''' </summary>
Public Class ReservationReport

    ''' <summary>
    ''' Set by Show before the form loads. Only its first table is read, both as the report's
    ''' records and as the rows of a .csv export.
    ''' </summary>
    Private mdsData As DataSet
    Private mobjReportOptions As rmsDefinitions.ReservationsReport
    Private mobjReportMargins As rmsDefinitions.ReportMargins
    ''' <summary>
    ''' Column names and captions stay in step, index for index. Load adds to both together, and
    ''' BuildColumnReport and the .csv export pair them by position.
    ''' </summary>
    Private mstrColumns As New List(Of String)
    Private mstrCaptions As New List(Of String)

    ''' <summary>
    ''' The data and options are stored before ShowDialog because ShowDialog raises Load, which
    ''' reads them. The caller gets the dialog's result once it closes.
    ''' </summary>
    Public Overloads Function Show(ByVal dsData As DataSet, ByVal objReportOptions As rmsDefinitions.ReservationsReport,
                                   ByVal objReportMargins As rmsDefinitions.ReportMargins) As DialogResult
        mdsData = dsData
        mobjReportOptions = objReportOptions
        mobjReportMargins = objReportMargins
        Return MyBase.ShowDialog()
    End Function

    Private Sub ReservationReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Widths are in twips, the unit of the report's field positions. They are needed only
        ' while laying out, so they stay local to Load.
        Dim widths As New List(Of Integer)
        ' Adds a column to all three lists at once, or to none when its option is off, so the
        ' lists always have the same length.
        Dim addColumn = Sub(show As Boolean, col As String, caption As String, width As Integer)
                            If Not show Then Return
                            mstrColumns.Add(col)
                            mstrCaptions.Add(caption)
                            widths.Add(width)
                        End Sub
        With mobjReportOptions
            ' Date and Time always appear. The other columns follow their options, left to right
            ' in this order.
            addColumn(True, "ReservationDate", "Date", 1700)
            addColumn(True, "Time", "Time", 900)
            addColumn(.ShowFirstName, "FirstName", "First Name", 1400)
            addColumn(.ShowLastName, "LastName", "Last Name", 1500)
            addColumn(.ShowGroupSize, "GroupSize", "Group Size", 700)
            addColumn(.ShowTable, "Tables", "Table", 1200)
            addColumn(.ShowPhoneNumber, "Phone", "Phone", 1500)
            addColumn(.ShowStatus, "Status", "Status", 1000)
            addColumn(.ShowArrivalTime, "Arrival", "Arrival", 900)
            addColumn(.ShowSeatedTime, "Seated", "Seated", 900)
            addColumn(.ShowDepartureTime, "Departure", "Departure", 900)
        End With
        ' The title is set before building because BuildColumnReport copies it into the report's
        ' title field.
        Me.Text = rmsDefinitions.Messages.GetString(865)
        BuildColumnReport(C1Report1, C1PrintPreview1, mdsData.Tables(0), mstrColumns, mstrCaptions, widths, Me.Text, mobjReportMargins)
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Only the Export action is taken over. Setting Handled keeps the preview from running its own
    ''' export, and every other toolbar action goes through to the preview.
    ''' </summary>
    Private Sub C1PrintPreview1_PreviewButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1PrintPreview.PreviewToolBarButtonClickEventArgs) Handles C1PrintPreview1.PreviewButtonClick
        If e.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.ExportDocument Then
            e.Handled = True
            ExportReport(C1Report1, mdsData.Tables(0), mstrColumns, mstrCaptions)
        End If
    End Sub

    ''' <summary>
    ''' Lays out a report of plain columns on the "Customer" page of trends.xml: a bold caption in
    ''' the page header and a field bound to the column in the detail line, left to right; portrait
    ''' when the columns fit 6.5 inches, else landscape. Then shows it in the preview.
    ''' </summary>
    Friend Shared Sub BuildColumnReport(ByVal rpt As C1.Win.C1Report.C1Report, ByVal preview As C1.Win.C1PrintPreview.C1PrintPreview, ByVal dt As DataTable,
                                        ByVal strColumns As List(Of String), ByVal strCaptions As List(Of String), ByVal intWidths As List(Of Integer),
                                        ByVal strTitle As String, ByVal objMargins As rmsDefinitions.ReportMargins)
        Dim fld As C1.Win.C1Report.Field
        ' Left edge in twips of the next column. After the loop it is the total width of all
        ' columns, gaps included.
        Dim intPos As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        ' Loading the page definition first provides the named fields used below (titleLbl,
        ' registrationNameLbl, ftrRight, fldLine); the columns are then added to its sections.
        rpt.Load("trends.xml", "Customer")
        ' The report reads its rows through the table's DefaultView, the same view the .csv export
        ' writes.
        rpt.DataSource.Recordset = dt.DefaultView
        rpt.Fields("titleLbl").Text = strTitle
        rpt.Fields("registrationNameLbl").Text = New rmsInterface.Activation(True).GetRegistrationName()
        rpt.Layout.MarginTop = rmsInterface.ReportCommonUtils.InchesToTwips(objMargins.TopMargin)
        rpt.Layout.MarginBottom = rmsInterface.ReportCommonUtils.InchesToTwips(objMargins.BottomMargin)
        rpt.Layout.MarginLeft = rmsInterface.ReportCommonUtils.InchesToTwips(objMargins.LeftMargin)
        rpt.Layout.MarginRight = rmsInterface.ReportCommonUtils.InchesToTwips(objMargins.RightMargin)

        For i As Integer = 0 To strColumns.Count - 1
            ' The header caption gets the same left edge and width as its detail field, so
            ' captions line up with values. The extra "Lbl" keeps its name apart from the detail
            ' field's name.
            fld = rpt.Sections(C1.Win.C1Report.SectionTypeEnum.PageHeader).Fields.Add("Fld" & strColumns(i) & "Lbl", strCaptions(i), intPos, 570, intWidths(i), 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            ' Calculated makes the field's text an expression, here the bare column name, so each
            ' detail line shows that column's value for its record.
            fld = rpt.Sections(C1.Win.C1Report.SectionTypeEnum.Detail).Fields.Add("Fld" & strColumns(i), strColumns(i), intPos, 0, intWidths(i), 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Name = "Arial"
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            ' Each column is followed by a 100-twip gap. With only Date and Time, intPos ends at
            ' 1700+100+900+100 = 2800.
            intPos += intWidths(i) + 100
        Next
        rpt.Sections(C1.Win.C1Report.SectionTypeEnum.Detail).Visible = True

        ' 9360 twips is 6.5 inches at 1440 per inch. With every column on, the widths sum to
        ' 12600, plus 1100 of gaps gives 13700, so the page turns landscape at 12960 wide.
        If intPos > 9360 Then
            rpt.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Landscape
            rpt.Layout.Width = 12960
        Else
            rpt.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Portrait
            rpt.Layout.Width = 9360
            ' In portrait the title spans the narrower width, and the right footer field moves so
            ' its right edge ends at 9360.
            rpt.Fields("titleLbl").Width = 9360
            rpt.Fields("ftrRight").Left = 9360 - rpt.Fields("ftrRight").Width
        End If
        ' The rule under the header spans exactly the columns laid out.
        rpt.Fields("fldLine").Width = intPos
        preview.Document = rpt.Document
        preview.PreviewPane.ZoomMode = C1.Win.C1PrintPreview.ZoomModeEnum.PageWidth
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>The Export button: the report as .txt or .pdf, or its rows as .csv.</summary>
    Friend Shared Sub ExportReport(ByVal rpt As C1.Win.C1Report.C1Report, ByVal dt As DataTable, ByVal strColumns As List(Of String), ByVal strCaptions As List(Of String))
        Dim strFilename As String = ""
        Dim strType As String = ""
        ' When GetFilenameAndType returns False, nothing is written.
        If Not rmsInterface.ReportCommonUtils.GetFilenameAndType(strFilename, strType) Then Exit Sub
        ' Any extension other than the three listed writes nothing.
        Select Case strType
            Case ".txt"
                rpt.RenderToFile(strFilename, C1.Win.C1Report.FileFormatEnum.Text)
            Case ".pdf"
                rpt.RenderToFile(strFilename, C1.Win.C1Report.FileFormatEnum.PDF)
            Case ".csv"
                ' The .csv file takes its rows from the table's view rather than from the rendered
                ' report, using the same columns and captions as the report.
                rmsInterface.ReportCommonUtils.WriteCsv(strFilename, dt.DefaultView, strColumns.ToArray(), strCaptions.ToArray())
        End Select
    End Sub

End Class
