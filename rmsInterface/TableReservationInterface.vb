Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The tables given to a reservation (TableReservation rows) and the state of a map's tables
''' around a reservation time. A reserved table is in use for TableOptions.InUseLength minutes.
''' </summary>
Public Class TableReservationInterface

    ''' <summary>Minutes a reserved table stays in use (Table Options, else its default).</summary>
    Public Shared Function GetInUseLength() As Integer
        Return TableOptionsInterface.GetTableOptionsWithDefaults().InUseLength
    End Function

    ''' <summary>
    ''' The ticks of the reservation moment, and the frame around it in which another booking of
    ''' the same table overlaps: from one stay length before to one stay length after.
    ''' </summary>
    Public Shared Sub CalculateFrameTicks(ByVal vdatReservationDate As Date, ByVal vintReservationTime As Integer, _
                                   ByRef rlngFrameStopTicks As Long, ByRef rlngReservationTicks As Long, _
                                   ByRef rlngFrameStartTicks As Long)
        Dim datWhen As Date = vdatReservationDate.Date.AddHours(vintReservationTime \ 100).AddMinutes(vintReservationTime Mod 100)
        Dim lngLength As Long = TimeSpan.FromMinutes(GetInUseLength()).Ticks
        rlngReservationTicks = datWhen.Ticks
        rlngFrameStartTicks = rlngReservationTicks - lngLength
        rlngFrameStopTicks = rlngReservationTicks + lngLength
    End Sub

    ''' <summary>
    ''' For every table of the map booked by another active reservation inside the frame: who has
    ''' it, MinutesUntilFree (booked at or before the reservation time) or MinutesUntilNeeded (booked
    ''' after it). vintReservationId's own bookings are left out.
    ''' </summary>
    Public Shared Function GetTableStatus(ByVal vintTableMapId As Integer, ByVal vintReservationId As Integer, _
                                   ByVal vlngReservationTicks As Long, ByVal vlngFrameStopTicks As Long, _
                                   ByVal vlngFrameStartTicks As Long) As ArrayList
        Dim alstStatus As New ArrayList
        Dim datReservation As New Date(vlngReservationTicks)
        Dim intLength As Integer = GetInUseLength()
        Dim objItem As NonDbTableReservations
        Dim lngTicks As Long
        Dim objReservation As Reservations
        Dim dt As DataTable = dbSQLBase.GetDataTable( _
            "SELECT tr.TableId, r.* FROM TableReservation tr INNER JOIN Reservations r ON r.ReservationId = tr.ReservationId " & _
            "WHERE tr.TableMapId = @p0 AND tr.ReservationId <> @p1 AND r.ReservationDate >= @p2 AND r.ReservationDate < @p3 " & _
            "ORDER BY r.ReservationTime", _
            vintTableMapId, vintReservationId, DbDate(New Date(vlngFrameStartTicks).Date), DbDate(New Date(vlngFrameStopTicks).Date.AddDays(1)))

        For Each row As DataRow In dt.Rows
            objReservation = ToObject(Of Reservations)(row)
            If Not ReservationsInterface.IsActiveStatus(objReservation.Status) Then Continue For
            lngTicks = ReservationsInterface.TimeOfReservation(objReservation).Ticks
            If lngTicks <= vlngFrameStartTicks OrElse lngTicks >= vlngFrameStopTicks Then Continue For

            objItem = New NonDbTableReservations
            objItem.TableId = CInt(row("TableId"))
            objItem.GroupSize = objReservation.GroupSize
            objItem.FirstName = objReservation.FirstName
            objItem.LastName = objReservation.LastName
            objItem.ReservationTime = objReservation.ReservationTime
            If lngTicks <= vlngReservationTicks Then
                objItem.MinutesUntilFree = CInt(intLength - TimeSpan.FromTicks(vlngReservationTicks - lngTicks).TotalMinutes)
            Else
                objItem.MinutesUntilNeeded = CInt(TimeSpan.FromTicks(lngTicks - vlngReservationTicks).TotalMinutes)
            End If
            alstStatus.Add(objItem)
        Next
        Return alstStatus
    End Function

    Public Shared Function GetTablesByReservation(ByVal vintReservationId As Integer) As ArrayList
        Return ToList(Of TableReservation)(dbSQLBase.GetDataTable( _
            "SELECT * FROM TableReservation WHERE ReservationId = @p0", vintReservationId))
    End Function

    ''' <summary>The identifiers of a reservation's tables, joined by ", ".</summary>
    Public Shared Function GetTableIdentifiers(ByVal vintReservationId As Integer) As String
        Dim names As New List(Of String)
        For Each row As DataRow In dbSQLBase.GetDataTable( _
                "SELECT tm.TableIdentifier FROM TableReservation tr INNER JOIN TableMap tm ON tm.TableId = tr.TableId " & _
                "WHERE tr.ReservationId = @p0 ORDER BY tm.TableIdentifier", vintReservationId).Rows
            names.Add(row(0).ToString)
        Next
        Return String.Join(", ", names)
    End Function

    ''' <summary>Gives a reservation exactly these tables of a map (their TableIds).</summary>
    Public Shared Function SaveTablesForReservation(ByVal vintReservationId As Integer, ByVal vintTableMapId As Integer, _
                                             ByVal vintTableIds() As Integer) As Boolean
        Dim objLink As TableReservation
        If Not ReleaseTableByReservation(vintReservationId) Then Return False
        If vintTableIds Is Nothing Then Return True
        For Each intTableId As Integer In vintTableIds.Distinct
            objLink = New TableReservation
            objLink.ReservationId = vintReservationId
            objLink.TableMapId = vintTableMapId
            objLink.TableId = intTableId
            If InsertRecord("TableReservation", "TableReservationId", objLink) = -1 Then Return False
        Next
        Return True
    End Function

    Public Shared Function ReleaseTableByReservation(ByVal vintReservationId As Integer) As Boolean
        Try
            dbSQLBase.ExecuteNonQuery("DELETE FROM TableReservation WHERE ReservationId = @p0", vintReservationId)
            Return True
        Catch ex As Exception
            Log.LogWrite("ReleaseTableByReservation: " & ex.Message)
            Return False
        End Try
    End Function
End Class
