Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Reads, checks, writes and searches the rows of the Customers table, returning Customers objects
''' whose text fields are never Nothing.
''' </summary>
Public Class CustomersInterface

    ''' <summary>
    ''' Each SELECT here uses this list, so RowToObject finds every column it reads; a new column
    ''' must be added both here and in RowToObject.
    ''' </summary>
    Private Const mstrColumns As String = "CustomerId, FirstName, LastName, Address1, Address2, Town, PostalZip, AreaCode, PhoneNumber, Notes"

    Public Shared Function GetCustomer(ByVal intCustomerId As Integer) As Customers
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT " & mstrColumns & " FROM Customers WHERE CustomerId = @p0", intCustomerId)
        ' Nothing when no customer has this id.
        If dt.Rows.Count = 0 Then Return Nothing
        Return RowToObject(dt.Rows(0))
    End Function

    ''' <summary>
    ''' A customer needs a last name and a phone number (and area code, when given) of the lengths
    ''' set in Options. On failure intMessageId holds the message to show (741).
    ''' </summary>
    Public Shared Function Validate(ByVal objCustomer As Customers, ByRef intMessageId As Integer) As Boolean
        ' When no options are stored, only the last name is checked.
        Dim objOptions As Options = optionsInterface.GetOptions()
        intMessageId = 0
        ' Trimmed, so a last name of only spaces, or Nothing, fails.
        If Trimmed(objCustomer.LastName).Length = 0 Then
            intMessageId = 741
            Return False
        End If
        If objOptions IsNot Nothing Then
            ' A length of zero or less turns this check off; with a length of 7, "5551234" passes
            ' and "555 1234" (8 characters) fails.
            If objOptions.DefaultTelephoneLength > 0 AndAlso Trimmed(objCustomer.PhoneNumber).Length <> objOptions.DefaultTelephoneLength Then
                intMessageId = 741
                Return False
            End If
            ' A blank area code is allowed; with a length of 3, "" passes and "61" fails.
            If objOptions.DefaultAreaCodeLength > 0 AndAlso Trimmed(objCustomer.AreaCode).Length > 0 _
               AndAlso Trimmed(objCustomer.AreaCode).Length <> objOptions.DefaultAreaCodeLength Then
                intMessageId = 741
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>Inserts the customer and returns its new CustomerId, or -1.</summary>
    Public Shared Function Add(ByVal objCustomer As Customers) As Integer
        Try
            ' Values are stored trimmed, as the searches below trim their input, so " Smith" typed
            ' later still matches "Smith".
            dbSQLBase.ExecuteNonQuery("INSERT INTO Customers (FirstName, LastName, Address1, Address2, Town, PostalZip, AreaCode, PhoneNumber, Notes) " &
                                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                                      Trimmed(objCustomer.FirstName), Trimmed(objCustomer.LastName), Trimmed(objCustomer.Address1),
                                      Trimmed(objCustomer.Address2), Trimmed(objCustomer.Town), Trimmed(objCustomer.PostalZip),
                                      Trimmed(objCustomer.AreaCode), Trimmed(objCustomer.PhoneNumber), Trimmed(objCustomer.Notes))
            ' Any exception from the insert or the id lookup is logged and turned into -1.
            Return dbSQLBase.LastInsertId()
        Catch ex As Exception
            Log.LogWrite("CustomersInterface.Add: " & ex.Message)
            Return -1
        End Try
    End Function

    Public Shared Function Update(ByVal objCustomer As Customers) As Boolean
        Try
            ' CustomerId is the tenth argument, @p9, after the nine field values.
            dbSQLBase.ExecuteNonQuery("UPDATE Customers SET FirstName = @p0, LastName = @p1, Address1 = @p2, Address2 = @p3, Town = @p4, " &
                                      "PostalZip = @p5, AreaCode = @p6, PhoneNumber = @p7, Notes = @p8 WHERE CustomerId = @p9",
                                      Trimmed(objCustomer.FirstName), Trimmed(objCustomer.LastName), Trimmed(objCustomer.Address1),
                                      Trimmed(objCustomer.Address2), Trimmed(objCustomer.Town), Trimmed(objCustomer.PostalZip),
                                      Trimmed(objCustomer.AreaCode), Trimmed(objCustomer.PhoneNumber), Trimmed(objCustomer.Notes),
                                      objCustomer.CustomerId)
            Return True
        Catch ex As Exception
            Log.LogWrite("CustomersInterface.Update: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Find-a-customer search: each field that is filled in narrows the result. Names and phone
    ''' match from their start, the address anywhere in either address line, the area code exactly.
    ''' </summary>
    Public Shared Function GetCustomersBySearch(ByVal strLastName As String, ByVal strFirstName As String, ByVal strAddress As String,
                                                ByVal strAreaCode As String, ByVal strPhoneNumber As String) As ArrayList
        ' Each parameter name is taken from alstArgs.Count just before its value is added, so
        ' names follow argument order whatever fields are blank; with only a first name and a
        ' phone, FirstName uses @p0 and PhoneNumber @p1.
        Dim alstWhere As New List(Of String)
        Dim alstArgs As New List(Of Object)
        If Trimmed(strLastName).Length > 0 Then
            ' A % or _ typed in the value acts as a LIKE wildcard too.
            alstWhere.Add("LastName LIKE @p" & alstArgs.Count & " || '%'")
            alstArgs.Add(Trimmed(strLastName))
        End If
        If Trimmed(strFirstName).Length > 0 Then
            alstWhere.Add("FirstName LIKE @p" & alstArgs.Count & " || '%'")
            alstArgs.Add(Trimmed(strFirstName))
        End If
        If Trimmed(strAddress).Length > 0 Then
            ' Both address lines use the same parameter, so one argument is added for two
            ' placeholders.
            alstWhere.Add("(Address1 LIKE '%' || @p" & alstArgs.Count & " || '%' OR Address2 LIKE '%' || @p" & alstArgs.Count & " || '%')")
            alstArgs.Add(Trimmed(strAddress))
        End If
        If Trimmed(strAreaCode).Length > 0 Then
            alstWhere.Add("AreaCode = @p" & alstArgs.Count)
            alstArgs.Add(Trimmed(strAreaCode))
        End If
        If Trimmed(strPhoneNumber).Length > 0 Then
            alstWhere.Add("PhoneNumber LIKE @p" & alstArgs.Count & " || '%'")
            alstArgs.Add(Trimmed(strPhoneNumber))
        End If
        Dim strSql As String = "SELECT " & mstrColumns & " FROM Customers"
        ' With every field blank there is no WHERE, and every customer is returned.
        If alstWhere.Count > 0 Then strSql &= " WHERE " & String.Join(" AND ", alstWhere)
        Return ToList(dbSQLBase.GetDataTable(strSql & " ORDER BY LastName, FirstName", alstArgs.ToArray()))
    End Function

    ''' <summary>The customers whose area code and phone number are exactly these.</summary>
    Public Shared Function GetCustomersBySearch(ByVal strAreaCode As String, ByVal strPhoneNumber As String) As ArrayList
        ' Exact after trimming on both sides of the comparison; used where a full number is known.
        Return ToList(dbSQLBase.GetDataTable("SELECT " & mstrColumns & " FROM Customers WHERE AreaCode = @p0 AND PhoneNumber = @p1 ORDER BY LastName, FirstName",
                                             Trimmed(strAreaCode), Trimmed(strPhoneNumber)))
    End Function

    Private Shared Function ToList(ByVal dt As DataTable) As ArrayList
        Dim alst As New ArrayList
        For Each dr As DataRow In dt.Rows
            alst.Add(RowToObject(dr))
        Next
        Return alst
    End Function

    ''' <summary>
    ''' Reads only the columns in mstrColumns, in the same order as the SELECTs.
    ''' </summary>
    Private Shared Function RowToObject(ByVal dr As DataRow) As Customers
        Dim obj As New Customers
        obj.CustomerId = CInt(dr("CustomerId"))
        obj.FirstName = Text(dr("FirstName"))
        obj.LastName = Text(dr("LastName"))
        obj.Address1 = Text(dr("Address1"))
        obj.Address2 = Text(dr("Address2"))
        obj.Town = Text(dr("Town"))
        obj.PostalZip = Text(dr("PostalZip"))
        obj.AreaCode = Text(dr("AreaCode"))
        obj.PhoneNumber = Text(dr("PhoneNumber"))
        obj.Notes = Text(dr("Notes"))
        Return obj
    End Function

    ''' <summary>
    ''' NULL columns become "", so callers can use .Length without a Nothing check.
    ''' </summary>
    Private Shared Function Text(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString()
    End Function

    ''' <summary>
    ''' Nothing becomes "", so every check and stored value works on a String.
    ''' </summary>
    Private Shared Function Trimmed(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Trim()
    End Function

End Class
