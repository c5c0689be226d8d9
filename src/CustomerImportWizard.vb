Imports Microsoft.VisualBasic.FileIO
Imports rmsDefinitions

''' <summary>
''' Customers > Import: reads a comma-separated file whose first line names the customer fields
''' (FirstName, LastName, Address1, Address2, Town, PostalZip, AreaCode, PhoneNumber, Notes) and
''' adds each row that CustomersInterface.Validate accepts.
''' </summary>
Public Class CustomerImportWizard

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The only customer fields the import writes; their spelling must match the Customers property
    ''' names, since RowToCustomer sets them with CallByName.
    ''' </summary>
    Private Shared ReadOnly mastrFields() As String = {"FirstName", "LastName", "Address1", "Address2", "Town", "PostalZip", "AreaCode", "PhoneNumber", "Notes"}

    ''' <summary>
    ''' The header row of the last file read, or an empty array when the file had no lines.
    ''' </summary>
    Private mastrHeader() As String
    ' Each entry holds the file line number and the row's fields.
    Private malstRows As List(Of KeyValuePair(Of Long, String()))

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Comma-separated files (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"
        If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' Import is turned off first, so a read that throws leaves no way to import rows from this
        ' or an earlier file.
        btnImport.Enabled = False
        txtResult.Text = ""
        Try
            ReadFile(txtFile.Text.Trim)
        Catch ex As Exception
            lblRowsRead.Text = ""
            txtResult.Text = ex.Message
            Exit Sub
        End Try
        lblRowsRead.Text = malstRows.Count & " rows read"
        Dim alstUnknown As New List(Of String)
        ' Header names that match no field, ignoring case, are listed; RowToCustomer skips those
        ' columns.
        For Each strName As String In mastrHeader
            If Array.IndexOf(mastrFields, FieldName(strName)) < 0 Then alstUnknown.Add(strName)
        Next
        If alstUnknown.Count > 0 Then txtResult.Text = "Columns ignored: " & String.Join(", ", alstUnknown)
        btnImport.Enabled = malstRows.Count > 0
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim intAdded As Integer
        Dim intMessageId As Integer
        Dim sbRefused As New System.Text.StringBuilder
        Cursor.Current = Cursors.WaitCursor
        For Each kvp As KeyValuePair(Of Long, String()) In malstRows
            Dim objCustomer As Customers = RowToCustomer(kvp.Value)
            ' Each row is validated before Add; a refused row is reported with its file line and
            ' the message for intMessageId, and Add returning -1 counts as not saved.
            If Not rmsInterface.CustomersInterface.Validate(objCustomer, intMessageId) Then
                sbRefused.AppendLine("Line " & kvp.Key & ": " & Messages.GetString(intMessageId))
            ElseIf rmsInterface.CustomersInterface.Add(objCustomer) = -1 Then
                sbRefused.AppendLine("Line " & kvp.Key & ": not saved")
            Else
                intAdded += 1
            End If
        Next
        txtResult.Text = intAdded & " customers added" & vbCrLf & sbRefused.ToString
        ' The rows are imported once; Read starts again.
        btnImport.Enabled = False
    End Sub

    Private Sub ReadFile(ByVal strPath As String)
        malstRows = New List(Of KeyValuePair(Of Long, String()))
        ' A missing or unreadable file throws here, and btnRead_Click shows the message.
        Using parser As New TextFieldParser(strPath)
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True
            ' The first line is taken as the header; ReadFields returns Nothing on an empty file,
            ' hence the empty array below.
            mastrHeader = parser.ReadFields()
            If mastrHeader Is Nothing Then mastrHeader = New String() {}
            While Not parser.EndOfData
                ' LineNumber is read before ReadFields so it is the line the row starts on, used
                ' in the import report.
                Dim lngLine As Long = parser.LineNumber
                Dim astrFields() As String = parser.ReadFields()
                ' Rows whose fields are all blank are skipped; for example ",," gives three empty
                ' fields that join to an empty string.
                If astrFields IsNot Nothing AndAlso String.Join("", astrFields).Trim.Length > 0 Then
                    malstRows.Add(New KeyValuePair(Of Long, String())(lngLine, astrFields))
                End If
            End While
        End Using
    End Sub

    Private Function RowToCustomer(ByVal astrFields() As String) As Customers
        Dim objCustomer As New Customers
        ' Every field starts as "" so a column absent from the file leaves an empty string rather
        ' than Nothing.
        For Each strField As String In mastrFields
            CallByName(objCustomer, strField, CallType.Let, "")
        Next
        ' Columns are matched by position up to the shorter of header and row. For example header
        ' "lastname,FirstName,Age" and row "Smith,Ann,40" give LastName Smith and FirstName Ann,
        ' and Age is ignored.
        For intCol As Integer = 0 To Math.Min(mastrHeader.Length, astrFields.Length) - 1
            Dim strField As String = FieldName(mastrHeader(intCol))
            If Array.IndexOf(mastrFields, strField) >= 0 Then CallByName(objCustomer, strField, CallType.Let, astrFields(intCol))
        Next
        Return objCustomer
    End Function

    ''' <summary>The field's name as the Customers class spells it, matched without regard to case.</summary>
    Private Function FieldName(ByVal strHeader As String) As String
        For Each strField As String In mastrFields
            If String.Compare(strField, strHeader.Trim, True) = 0 Then Return strField
        Next
        ' An unmatched header comes back unchanged, so the callers' IndexOf checks against
        ' mastrFields fail for it.
        Return strHeader
    End Function

End Class
