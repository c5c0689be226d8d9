Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Data and option checks of the customer reports: the listing of all customers, new customers
''' (first visit on or after a date) and lost customers (no visit since a date). A visit is a
''' reservation that was not cancelled.
''' </summary>
Public Class CustomerReportInterface

    Private Const mstrSelect As String =
        "SELECT c.CustomerId, c.FirstName, c.LastName, c.Address1, c.Town, '' AS ProvState, '' AS Country, c.PostalZip, " &
        "c.AreaCode, c.PhoneNumber, COUNT(r.ReservationId) AS VisitCount " &
        "FROM Customers c LEFT JOIN Reservations r ON r.CustomerId = c.CustomerId AND r.Status <> @p0 " &
        "GROUP BY c.CustomerId "
    Private Const mstrOrder As String = " ORDER BY c.LastName, c.FirstName"

    Public Function ValidateOptions(ByVal objOptions As CustomerReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        Return ValidateOptionsNew(objOptions, rintCode, rstrMessage)
    End Function

    Public Function ValidateOptionsNew(ByVal objOptions As CustomerReport, ByRef rintCode As Integer, ByRef rstrMessage As String) As Boolean
        rintCode = 0
        rstrMessage = ""
        With objOptions
            If Not (.ShowFirstName OrElse .ShowLastName OrElse .ShowAddress OrElse .ShowPhoneNumber OrElse .ShowNumberVisits) Then
                rintCode = 747
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>Every customer with the number of visits.</summary>
    Public Shared Function GetCustomerListData(ByVal objOptions As CustomerReport) As DataSet
        Return Query(mstrSelect & mstrOrder)
    End Function

    ''' <summary>Customers whose first visit is on or after DatesFrom; Nothing when there are none.</summary>
    Public Shared Function GetNewCustReportData(ByVal objOptions As CustomerReport) As DataSet
        Return Query(mstrSelect & "HAVING COUNT(r.ReservationId) > 0 AND MIN(r.ReservationDate) >= @p1" & mstrOrder, objOptions.DatesFrom.Date)
    End Function

    ''' <summary>Customers who came before DatesFrom and not since; Nothing when there are none.</summary>
    Public Shared Function GetLostCustReportData(ByVal objOptions As CustomerReport) As DataSet
        Return Query(mstrSelect & "HAVING COUNT(r.ReservationId) > 0 AND MAX(r.ReservationDate) < @p1" & mstrOrder, objOptions.DatesFrom.Date)
    End Function

    Private Shared Function Query(ByVal strSQL As String, ByVal ParamArray objArgs() As Object) As DataSet
        Dim objAll As New List(Of Object) From {CInt(Constants.eReservationStatus.Cancelled)}
        objAll.AddRange(objArgs)
        Dim dt As DataTable = dbSQLBase.GetDataTable(strSQL, objAll.ToArray())
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        dt.TableName = "Customers"
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Return ds
    End Function

End Class
