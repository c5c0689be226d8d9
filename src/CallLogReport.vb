''' <summary>
''' Preview of the call log report: each call (detail) or the calls per day (summary), from the
''' table CallsByDayReportDlg built; prints and exports like the reservations report.
''' </summary>
Public Class CallLogReport

    ''' <summary>
    ''' Set by Show before the dialog opens, because the Load handler reads them; ShowDialog called
    ''' on its own would leave them Nothing.
    ''' </summary>
    Private mdsData As DataSet
    Private mobjReportOptions As rmsDefinitions.CallLogReport
    Private mobjReportMargins As rmsDefinitions.ReportMargins
    ''' <summary>
    ''' Filled once in Load and reused by the export button, so the exported file has the same
    ''' columns and captions as the preview.
    ''' </summary>
    Private mstrColumns As New List(Of String)
    Private mstrCaptions As New List(Of String)

    Public Overloads Function Show(ByVal dsData As DataSet, ByVal objReportOptions As rmsDefinitions.CallLogReport,
                                   ByVal objReportMargins As rmsDefinitions.ReportMargins) As DialogResult
        mdsData = dsData
        mobjReportOptions = objReportOptions
        mobjReportMargins = objReportMargins
        Return MyBase.ShowDialog()
    End Function

    Private Sub CallLogReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim widths As New List(Of Integer)
        ' Every column of the table the dialog built, captioned by its Caption.
        For Each col As DataColumn In mdsData.Tables(0).Columns
            mstrColumns.Add(col.ColumnName)
            mstrCaptions.Add(col.Caption)
            ' Name columns get 2600 and the rest 1500, in whatever units BuildColumnReport takes
            ' for widths.
            widths.Add(If(col.ColumnName = "Customer" OrElse col.ColumnName = "CallerName", 2600, 1500))
        Next
        Me.Text = rmsDefinitions.Messages.GetString(924)
        ' The title adds " - Summary" when ShowDetail is off, then the date range as "dd MMM yyyy
        ' - dd MMM yyyy".
        ReservationReport.BuildColumnReport(C1Report1, C1PrintPreview1, mdsData.Tables(0), mstrColumns, mstrCaptions, widths,
                                            Me.Text & If(mobjReportOptions.ShowDetail, "", " - Summary") & ": " &
                                            mobjReportOptions.DatesFrom.ToString("dd MMM yyyy") & " - " & mobjReportOptions.DatesTo.ToString("dd MMM yyyy"),
                                            mobjReportMargins)
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub C1PrintPreview1_PreviewButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1PrintPreview.PreviewToolBarButtonClickEventArgs) Handles C1PrintPreview1.PreviewButtonClick
        If e.Action = C1.Win.C1PrintPreview.ToolBarButtonActionEnum.ExportDocument Then
            ' Marking the click handled keeps the preview's own export from running; the table is
            ' exported instead through ExportReport.
            e.Handled = True
            ReservationReport.ExportReport(C1Report1, mdsData.Tables(0), mstrColumns, mstrCaptions)
        End If
    End Sub

End Class
