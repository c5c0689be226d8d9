' Shows a modal print preview of a customer list built from the first table of a supplied DataSet,
' and lets the user export it. The caller passes the data, column and sort options and margins to
' Show, which stores them in fields before opening the dialog. The form's Load handler then runs
' LoadTheReport under a progress message. LoadTheReport sorts the data, loads an XML template, and
' calls BuildReport to add header and detail fields for the chosen columns. The preview's export
' button is intercepted so that text, PDF and CSV files follow the same column choices.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Report

Partial Public Class CustomerReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows come from Tables(0) only; the report and the CSV export both read that table's
    ''' DefaultView.
    ''' </summary>
    Private mdsData As DataSet
    ''' <summary>
    ''' Column visibility flags and the sort choice, read by BuildReport, WriteCsvFile and
    ''' LoadTheReport.
    ''' </summary>
    Private mobjReportOptions As rmsDefinitions.CustomerReport
    ''' <summary>
    ''' Margins in inches, converted to twips when the layout is set.
    ''' </summary>
    Private mobjReportMargins As rmsDefinitions.ReportMargins

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Stores the arguments before calling ShowDialog, because the Load event fires inside
    ''' ShowDialog and reads these fields at once. Returns whatever result the dialog closes with.
    ''' </summary>
    Public Overloads Function Show(ByVal dsData As DataSet, _
                             ByVal objReportOptions As rmsDefinitions.CustomerReport, _
                             ByVal objReportMargins As rmsDefinitions.ReportMargins) As DialogResult
        mdsData = dsData
        mobjReportOptions = objReportOptions
        mobjReportMargins = objReportMargins

        Return MyBase.ShowDialog()

    End Function

    ''' <summary>
    ''' Shows a non-modal message form while the report builds. DoEvents lets that form paint before
    ''' LoadTheReport blocks the UI thread. The Finally block closes the message even when the build
    ''' throws, and the exception still reaches the caller of ShowDialog.
    ''' </summary>
    Private Sub CustomerReport_Load(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frmMessage As New PreviewMessage
        frmMessage.Show()
        frmMessage.ShowInTaskbar = False
        System.Windows.Forms.Application.DoEvents()
        Try
            LoadTheReport()
        Finally
            frmMessage.Close()
        End Try
        frmMessage = Nothing

    End Sub

    ''' <summary>
    ''' Marks the help request handled so the default help processing does not also run.
    ''' </summary>
    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Order matters here: sort the view, load the template, bind the data, add fields, fill the
    ''' registration label, then attach the document to the preview.
    ''' </summary>
    Private Sub LoadTheReport()
        Dim dvView As DataView

        ' DefaultView returns the same DataView each time, so the sort set here also applies when
        ' WriteCsvFile reads the view later.
        dvView = mdsData.Tables(0).DefaultView

        Cursor.Current = Cursors.WaitCursor

        'Sort 
        If (mobjReportOptions.SortType = rmsDefinitions.CustomerReport.eTrendSort.NumberVisits) Then
            ' Any other SortType value leaves the view's existing Sort unchanged.
            dvView.Sort = "VisitCount ASC"
        ElseIf (mobjReportOptions.SortType = rmsDefinitions.CustomerReport.eTrendSort.AreaCode) Then
            dvView.Sort = "AreaCode ASC"
        End If

        'Load the xml template into the C1Report
        C1Report1.Load("trends.xml", "Customer")

        'Set the datasource
        C1Report1.DataSource.Recordset = dvView

        ' Runs after the template is loaded, because it adds fields to the template's sections and
        ' resizes template fields by name.
        Me.BuildReport()

        ' The template must contain a field named registrationNameLbl, or the Fields lookup inside
        ' this call fails.
        SetRegistrationName()

        ' If assigning the document to the preview throws, the report's printer is set to
        ' "Screen" and the document is assigned again.
        Try
            'Set the report to the preview pane
            Me.C1PrintPreview1.Document = Me.C1Report1.Document
        Catch ex As Exception
            ' Fallback path: if the first assignment throws, the printer name is changed and the
            ' same document is assigned a second time. A second failure is not caught and
            ' propagates out of Load.
            Me.C1Report1.Document.PrinterSettings.PrinterName = "Screen"
            Me.C1PrintPreview1.Document = Me.C1Report1.Document
        End Try


        ' The window title comes from a message table looked up by numeric id.
        Me.C1PrintPreview1.PreviewPane.ZoomMode = C1.Win.C1PrintPreview.ZoomModeEnum.Custom
        Me.Text = rmsDefinitions.Messages.GetString(845)
    End Sub

    ''' <summary>
    ''' Reads the registration name through an Activation object and writes it into the template's
    ''' label, so it renders on the report.
    ''' </summary>
    Private Sub SetRegistrationName()
        Dim Activation As rmsInterface.Activation
        Dim strRegistrationName As String

        Activation = New rmsInterface.Activation(True)

        strRegistrationName = Activation.GetRegistrationName()

        Me.C1Report1.Fields("registrationNameLbl").Text = strRegistrationName
    End Sub

    ''' <summary>
    ''' Only the ExportDocument action is intercepted; every other toolbar button keeps its built-in
    ''' behaviour.
    ''' </summary>
    Private Sub C1PrintPreview1_PreviewButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1PrintPreview.PreviewToolBarButtonClickEventArgs) Handles C1PrintPreview1.PreviewButtonClick
        Dim blnHandled As Boolean
        Dim strFilename As String
        Dim strExportType As String

        If (e.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.ExportDocument) Then
            ' Handled is set before the file prompt, so the built-in export is suppressed even
            ' when the user cancels.
            e.Handled = True
            ' The helper fills strFilename and strExportType through ByRef arguments; a False
            ' result skips the export.
            blnHandled = rmsInterface.ReportCommonUtils.GetFilenameAndType(strFilename, strExportType)
            If (blnHandled = True) Then
                ' The type is matched against lowercase extension strings including the dot; any
                ' other value writes nothing.
                Select Case strExportType
                    Case ".txt"
                        Me.C1Report1.RenderToFile(strFilename, C1.Win.C1Report.FileFormatEnum.Text)
                    Case ".pdf"
                        Me.C1Report1.RenderToFile(strFilename, C1.Win.C1Report.FileFormatEnum.PDF)
                    Case ".csv"
                        ' CSV is written from the underlying data rather than rendered, so it
                        ' reflects the same columns and sort without page layout.
                        blnHandled = WriteCsvFile(strFilename)
                    Case Else
                        'Do Nothing

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out columns left to right in twips, using lngPos as a running x position. Each column
    ''' advances lngPos by its width plus a 100-twip gap, so header and detail fields line up when
    ''' the option flags match. The final detail position then decides orientation and page width.
    ''' </summary>
    Private Sub BuildReport()
        Dim fld As C1.Win.C1Report.Field
        Dim lngPos As Integer
        Dim secHeader As C1.Win.C1Report.Section
        Dim secGroup As C1.Win.C1Report.Section

        C1Report1.Layout.PaperSize = System.Drawing.Printing.PaperKind.Standard9x11
        C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Landscape

        ' Margins arrive in inches and the report layout works in twips.
        C1Report1.Layout.MarginTop = rmsInterface.ReportCommonUtils.InchesToTwips(mobjReportMargins.TopMargin)
        C1Report1.Layout.MarginBottom = rmsInterface.ReportCommonUtils.InchesToTwips(mobjReportMargins.BottomMargin)
        C1Report1.Layout.MarginLeft = rmsInterface.ReportCommonUtils.InchesToTwips(mobjReportMargins.LeftMargin)
        C1Report1.Layout.MarginRight = rmsInterface.ReportCommonUtils.InchesToTwips(mobjReportMargins.RightMargin)
        C1Report1.Layout.Width = 20000

        'Set the print preview layout to match the C1Report layout - 11 inch paper
        C1PrintPreview1.PageSettings.PaperSize.Width = 1100

        'Build a header section
        secHeader = C1Report1.Sections(C1.Win.C1Report.SectionTypeEnum.PageHeader)
        secHeader.Visible = True
        lngPos = 0

        'First Name
        If (mobjReportOptions.ShowFirstName = True) Then
            ' Header fields are not Calculated, so their second argument is shown as literal
            ' caption text.
            fld = secHeader.Fields.Add("FldFirstName", "First Name", lngPos, 570, 1400, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            ' Example with every option on: header positions run 0, 1500, 3100, then 5700, 7300,
            ' 8400 and 9600 for the address block, and 10800 and 11400 for phone.
            lngPos = lngPos + 1500
        End If

        'Last Name
        If (mobjReportOptions.ShowLastName = True) Then
            fld = secHeader.Fields.Add("FldLastName", "Last Name", lngPos, 570, 1500, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1600
        End If

        If (mobjReportOptions.ShowAddress = True) Then
            'Address
            fld = secHeader.Fields.Add("FldAddress", "Address", lngPos, 570, 2500, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 2600

            'Town/City
            fld = secHeader.Fields.Add("FldCity", "City / Town", lngPos, 570, 1500, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1600

            'Province /State
            fld = secHeader.Fields.Add("FldProv", "State / Prov.", lngPos, 570, 1000, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1100

            'Country
            fld = secHeader.Fields.Add("FldCountry", "Country", lngPos, 570, 1100, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1200

            'Postal
            fld = secHeader.Fields.Add("FldPostal", "Zip/Postal", lngPos, 570, 1100, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1200

        End If

        ' Only the area code and phone captions and their widths describe this column pair; the
        ' field name string is not used for layout.
        If (mobjReportOptions.ShowPhoneNumber = True) Then
            'Phone number
            'Area code
            fld = secHeader.Fields.Add("FldLastName", "Area Code", lngPos, 570, 500, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 600

            'Phone
            fld = secHeader.Fields.Add("FldLastName", "Phone", lngPos, 570, 1000, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            lngPos = lngPos + 1100
        End If

        If (mobjReportOptions.ShowNumberVisits = True) Then
            'Number of visits
            fld = secHeader.Fields.Add("FldLastName", "# of Visits", lngPos, 570, 500, 840)
            fld.Font.Size = 10
            fld.Font.Bold = True
            fld.Font.Name = "Times New Roman"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftMiddle
            ' In the header, the visits caption advances 600, while in the detail section the
            ' visits value advances 1000.
            lngPos = lngPos + 600
        End If

        'Clean up
        secHeader = Nothing


        'Build the detail section
        secGroup = C1Report1.Sections(C1.Win.C1Report.SectionTypeEnum.Detail)
        secGroup.Visible = True
        ' The detail section restarts at x = 0 and must use the same widths and gaps as the header
        ' so each value sits under its caption.
        lngPos = 0
        lngPos = 0

        If (mobjReportOptions.ShowFirstName = True) Then
            'First Name
            fld = secGroup.Fields.Add("FldFirstName", "FirstName", lngPos, 0, 1400, 285)
            ' With Calculated set, the text is evaluated as an expression, so the column name
            ' yields that row's value from the bound view.
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1500
        End If

        If (mobjReportOptions.ShowLastName = True) Then
            'Last Name
            fld = secGroup.Fields.Add("FldLastName", "LastName", lngPos, 0, 1500, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1600

        End If

        If (mobjReportOptions.ShowAddress = True) Then
            'Address - one line
            fld = secGroup.Fields.Add("FldLastName", "Address1", lngPos, 0, 2500, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 2600
            'Town / City
            fld = secGroup.Fields.Add("FldLastName", "Town", lngPos, 0, 1500, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1600
            'Prob/State
            fld = secGroup.Fields.Add("FldLastName", "ProvState", lngPos, 0, 1000, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1100
            'Country
            fld = secGroup.Fields.Add("FldLastName", "Country", lngPos, 0, 1100, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1200
            'Postal Zip
            fld = secGroup.Fields.Add("FldLastName", "PostalZip", lngPos, 0, 1100, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1200

        End If

        If (mobjReportOptions.ShowPhoneNumber = True) Then
            'Phone Number
            'Area code
            fld = secGroup.Fields.Add("FldLastName", "AreaCode", lngPos, 0, 500, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 600
            'Phone
            fld = secGroup.Fields.Add("FldLastName", "PhoneNumber", lngPos, 0, 1000, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1100

        End If

        If (mobjReportOptions.ShowNumberVisits = True) Then
            'Number of Visits
            fld = secGroup.Fields.Add("FldLastName", "VisitCount", lngPos, 0, 900, 285)
            fld.Calculated = True
            fld.Font.Size = 8
            fld.Font.Bold = False
            fld.Font.Name = "Arial"
            fld.ForeColor = Color.Black
            fld.Align = C1.Win.C1Report.FieldAlignEnum.LeftBottom
            lngPos = lngPos + 1000
        End If

        'clean up
        secGroup = Nothing

        ' lngPos now holds the detail section's total width. With every column on it reaches
        ' 1500+1600+7700+1700+1000 = 13500, which gives landscape. First and last names only give
        ' 3100, which gives portrait.
        If (lngPos > 10000) Then
            'prob going to need a landscape full width report
            C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Landscape
            ' This branch replaces the Width of 20000 set at the start of the method.
            C1Report1.Layout.Width = 12960
        Else
            'maybe portrait is ok
            C1Report1.Layout.Orientation = C1.Win.C1Report.OrientationEnum.Portrait
            C1Report1.Layout.Width = 9360
            ' In portrait, the title and right footer are positioned against a 10000-twip line;
            ' ftrRight's right edge is placed at 10000.
            C1Report1.Fields("titleLbl").Width = 10000
            C1Report1.Fields("ftrRight").Left = 10000 - C1Report1.Fields("ftrRight").Width
        End If

        ' Stretches the template's line field to the total width of the detail columns.
        C1Report1.Fields("fldLine").Width = lngPos


    End Sub

    ''' <summary>Writes the report's rows, in its order and with its columns, as CSV.</summary>
    Private Function WriteCsvFile(ByVal strFilename As String) As Boolean
        ' The two lists stay index-aligned: each addColumn call appends one data column name and
        ' its caption together.
        Dim strColumns As New List(Of String)
        Dim strCaptions As New List(Of String)
        Dim addColumn = Sub(col As String, caption As String)
                            strColumns.Add(col)
                            strCaptions.Add(caption)
                        End Sub
        ' Columns are added in the same order and under the same flags as BuildReport's detail
        ' fields, so the CSV matches the preview column for column.
        If mobjReportOptions.ShowFirstName Then addColumn("FirstName", "First Name")
        If mobjReportOptions.ShowLastName Then addColumn("LastName", "Last Name")
        If mobjReportOptions.ShowAddress Then
            addColumn("Address1", "Address")
            addColumn("Town", "City / Town")
            addColumn("ProvState", "State / Prov.")
            addColumn("Country", "Country")
            addColumn("PostalZip", "Zip/Postal")
        End If
        If mobjReportOptions.ShowPhoneNumber Then
            addColumn("AreaCode", "Area Code")
            addColumn("PhoneNumber", "Phone")
        End If
        If mobjReportOptions.ShowNumberVisits Then addColumn("VisitCount", "# of Visits")
        ' Writes the sorted DefaultView with the chosen columns and captions, and returns the
        ' helper's success flag.
        Return rmsInterface.ReportCommonUtils.WriteCsv(strFilename, mdsData.Tables(0).DefaultView, strColumns.ToArray(), strCaptions.ToArray())
    End Function

End Class
