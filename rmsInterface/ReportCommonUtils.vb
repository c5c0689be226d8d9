Imports System.IO
Imports rmsDefinitions

''' <summary>
''' Helpers the report previews and dialogs share: margins in twips, the export file prompt, the
''' trends headings, and writing a report's rows as a CSV file.
''' </summary>
Public Class ReportCommonUtils

    ''' <summary>Report positions are in twips, 1440 to the inch.</summary>
    Public Shared Function InchesToTwips(ByVal decInches As Decimal) As Integer
        Return CInt(decInches * 1440D)
    End Function

    ''' <summary>
    ''' Asks where to export and in which format. Returns False when the user cancels; the type is
    ''' the lower-case extension (".txt", ".pdf" or ".csv").
    ''' </summary>
    Public Shared Function GetFilenameAndType(ByRef rstrFilename As String, ByRef rstrType As String) As Boolean
        Using dlg As New SaveFileDialog
            dlg.Filter = "Text file (*.txt)|*.txt|PDF file (*.pdf)|*.pdf|CSV file (*.csv)|*.csv"
            dlg.AddExtension = True
            dlg.OverwritePrompt = True
            If dlg.ShowDialog() <> DialogResult.OK Then Return False
            rstrFilename = dlg.FileName
            rstrType = Path.GetExtension(rstrFilename).ToLowerInvariant()
            ' A name typed without an extension takes the one of the chosen filter.
            If rstrType = "" Then
                rstrType = {".txt", ".pdf", ".csv"}(Math.Max(0, dlg.FilterIndex - 1))
                rstrFilename = rstrFilename & rstrType
            End If
        End Using
        Return True
    End Function

    ''' <summary>The weekdays the trends options include, e.g. "All days" or "Mon, Fri".</summary>
    Public Shared Function GetDaysOfWeekString(ByVal objOptions As TrendsReport) As String
        Dim blnDays() As Boolean = IncludedDays(objOptions)
        Dim strDays As New List(Of String)
        For i As Integer = 0 To 6
            If blnDays(i) Then strDays.Add(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames(i))
        Next
        If strDays.Count = 7 Then Return "All days"
        Return String.Join(", ", strDays)
    End Function

    ''' <summary>How the trends figures are summed: SumBy 0 none, below 1 hours/100, 1 day, 7 week, 30 month.</summary>
    Public Shared Function GetSummedBy(ByVal objOptions As TrendsReport) As String
        Dim decSumBy As Decimal = objOptions.SumBy
        Select Case decSumBy
            Case 0 : Return "Not summed"
            Case 1 : Return "Summed by day"
            Case 7 : Return "Summed by week"
            Case 30 : Return "Summed by month"
            Case Else
                Dim intHours As Integer = CInt(decSumBy * 100)
                Return "Summed by " & intHours & If(intHours = 1, " hour", " hours")
        End Select
    End Function

    ''' <summary>The weekdays the options include, indexed as DayOfWeek (Sunday = 0).</summary>
    Public Shared Function IncludedDays(ByVal objOptions As TrendsReport) As Boolean()
        With objOptions
            Return {.IncludeSunday, .IncludeMonday, .IncludeTuesday, .IncludeWednesday, .IncludeThursday, .IncludeFriday, .IncludeSaturday}
        End With
    End Function

    ''' <summary>
    ''' Writes the rows of a view as CSV: a heading line of the given captions, then one line per
    ''' row with the given columns. Returns False (and logs) when the file can't be written.
    ''' </summary>
    Public Shared Function WriteCsv(ByVal strFilename As String, ByVal dvView As DataView, ByVal strColumns() As String, ByVal strCaptions() As String) As Boolean
        Try
            Using sw As New StreamWriter(strFilename)
                sw.WriteLine(String.Join(",", strCaptions.Select(AddressOf CsvValue)))
                For Each drv As DataRowView In dvView
                    sw.WriteLine(String.Join(",", strColumns.Select(Function(c) CsvValue(FormatValue(drv(c))))))
                Next
            End Using
            Return True
        Catch ex As Exception
            rmsDataAccess.Log.LogWrite("WriteCsv: " & ex.Message)
            Return False
        End Try
    End Function

    Private Shared Function FormatValue(ByVal objValue As Object) As String
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return ""
        If TypeOf objValue Is Date Then
            Dim dat As Date = CDate(objValue)
            Return If(dat.TimeOfDay = TimeSpan.Zero, dat.ToString("yyyy-MM-dd"), dat.ToString("yyyy-MM-dd HH:mm"))
        End If
        Return Convert.ToString(objValue, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function CsvValue(ByVal strValue As String) As String
        If strValue.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Return """" & strValue.Replace("""", """""") & """"
        Return strValue
    End Function

End Class
