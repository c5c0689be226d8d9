' Data classes: one class per database table (table name = class name, column = property).
' Dates are stored as text, Booleans as 0/1, times of day as integers hhmm.

<Serializable()> Public Class Customers
    ''' <summary>
    ''' Strings start as "" rather than Nothing, so code can call Trim or Length on a new object
    ''' without a null check; AccountsInterface.Validate relies on this for AccountName and
    ''' Password.
    ''' </summary>
    Public Property CustomerId As Integer
    Public Property FirstName As String = ""          ' 30
    Public Property LastName As String = ""           ' 30
    Public Property Address1 As String = ""           ' 50
    Public Property Address2 As String = ""           ' 50
    Public Property Town As String = ""               ' 30, shown as "City"
    Public Property PostalZip As String = ""          ' 20
    Public Property AreaCode As String = ""           ' 7
    Public Property PhoneNumber As String = ""        ' 20
    Public Property Notes As String = ""              ' 500
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class Reservations
    Public Property ReservationId As Integer
    ''' <summary>
    ''' The marker is -1 because 0 is the Integer default, and a reservation made with New and never
    ''' linked should still read as having no customer.
    ''' </summary>
    Public Property CustomerId As Integer = -1        ' -1 = no customer
    Public Property FirstName As String = ""
    Public Property LastName As String = ""
    Public Property AreaCode As String = ""
    Public Property PhoneNumber As String = ""
    Public Property GroupSize As Integer
    ''' <summary>
    ''' Each stage of a visit keeps a date and an hhmm time as a pair; a stage that has not happened
    ''' keeps the default Date and 0.
    ''' </summary>
    Public Property ReservationDate As Date
    Public Property ReservationTime As Integer        ' hhmm
    Public Property ArrivalDate As Date
    Public Property ArrivalTime As Integer
    Public Property SeatingDate As Date
    Public Property SeatingTime As Integer
    Public Property DepartureDate As Date
    Public Property DepartureTime As Integer
    Public Property CancelledDate As Date
    Public Property CancelledTime As Integer
    ''' <summary>
    ''' A new reservation starts as Pending rather than 0.
    ''' </summary>
    Public Property Status As Integer = Constants.eReservationStatus.Pending
    Public Property Walkin As Boolean
    Public Property Occasion As Integer               ' OccasionId from the OCCASIONS list, 0 = none
    Public Property Notes As String = ""              ' 500
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class Accounts
    Public Property AccountId As Integer
    Public Property AccountName As String = ""        ' 20
    ''' <summary>
    ''' AccountsInterface.VerifyIdPassword matches this column against
    ''' AccountsInterface.EncryptedText of the typed password, while AccountsInterface.Validate
    ''' compares the property with the confirmation text as it is given.
    ''' </summary>
    Public Property Password As String = ""           ' encrypted bytes as UTF-16 text
    ''' <summary>
    ''' A new account starts at 2, not 1, so it is not an administrator; Validate rejects any value
    ''' below 1.
    ''' </summary>
    Public Property Privilege As Integer = 2          ' ACCOUNTPRIVILEGE: 1 administrator
    ''' <summary>
    ''' VerifyIdPassword matches only Status 1, so a disabled account, 2, cannot log on even with
    ''' the right password.
    ''' </summary>
    Public Property Status As Integer = 1             ' ACCOUNTSTATUS: 1 enabled, 2 disabled
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class Options
    Public Property OptionsId As Integer
    Public Property DefaultAreaCode As String = ""
    ''' <summary>
    ''' The defaults of 3 and 7 apply when the options row is built with New.
    ''' </summary>
    Public Property DefaultAreaCodeLength As Integer = 3
    Public Property DefaultTelephoneLength As Integer = 7
    Public Property Granularity As Integer
    Public Property ReservationLength As Integer
    Public Property MaximumOccupancy As Integer
    ''' <summary>
    ''' There is one Start and End pair for each weekday, ordered Sunday to Saturday in the same
    ''' order as DayOfWeek.
    ''' </summary>
    Public Property StartSunday As Integer
    Public Property EndSunday As Integer
    Public Property StartMonday As Integer
    Public Property EndMonday As Integer
    Public Property StartTuesday As Integer
    Public Property EndTuesday As Integer
    Public Property StartWednesday As Integer
    Public Property EndWednesday As Integer
    Public Property StartThursday As Integer
    Public Property EndThursday As Integer
    Public Property StartFriday As Integer
    Public Property EndFriday As Integer
    Public Property StartSaturday As Integer
    Public Property EndSaturday As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class CallOptions
    Public Property CallOptionsId As Integer
    Public Property UseCallDisplay As Boolean
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class TableOptions
    Public Property TableOptionsId As Integer
    Public Property InUseLength As Integer            ' minutes
    ''' <summary>
    ''' Each colour is a Color.ToArgb Integer, and Color.FromArgb turns it back into a Color.
    ''' </summary>
    Public Property MovableColor As Integer           ' Color.ToArgb
    Public Property FixedColor As Integer
    Public Property InUseColor As Integer
    Public Property Within30Color As Integer
    Public Property Within60Color As Integer
    Public Property Within90Color As Integer
    Public Property Within120Color As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class TableMapName
    Public Property TableMapId As Integer
    Public Property TableMapName As String = ""
    Public Property IsDefault As Boolean
    Public Sub New()
    End Sub
End Class

''' <summary>One drawn object (table or other shape) of a table map.</summary>
<Serializable()> Public Class TableMap
    Public Property TableId As Integer
    Public Property TableMapId As Integer
    Public Property TableIdentifier As String = ""
    Public Property ObjectType As Integer             ' 1-3 shapes, 4 and 5 tables
    ''' <summary>
    ''' Fixed is an Integer compared against 1, unlike the Boolean flags of the other classes.
    ''' </summary>
    Public Property Fixed As Integer                  ' 1 = fixed
    Public Property MaxCapacity As Integer
    Public Property CapacityJoinOne As Integer
    Public Property CapacityJoinTwo As Integer
    Public Property CapacityJoinThree As Integer
    Public Property X1 As Integer
    Public Property Y1 As Integer
    Public Property X2 As Integer
    Public Property Y2 As Integer
    Public Property ForeColor As Integer
    Public Property FillColor As Integer
    Public Property LineWidth As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class TableReservation
    ''' <summary>
    ''' Each row links one drawn object, by its map id and table id, to one Reservations row.
    ''' </summary>
    Public Property TableReservationId As Integer
    Public Property TableMapId As Integer
    Public Property TableId As Integer
    Public Property ReservationId As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class Backups
    Public Property BackupsId As Integer
    Public Property UseSchedule As Boolean
    ''' <summary>
    ''' CalculateNextBackupTime looks at BackupDay only when Frequency is 2; with the default of 1,
    ''' every day qualifies.
    ''' </summary>
    Public Property Frequency As Integer = 1          ' 1 daily, 2 weekly
    ''' <summary>
    ''' CalculateNextBackupTime casts this value to DayOfWeek, so 0 is Sunday and 6 is Saturday.
    ''' </summary>
    Public Property BackupDay As Integer              ' DayOfWeek for weekly backups
    ''' <summary>
    ''' CommonUtils.ReturnHours and ReturnMinutes split the value; for example, 2330 yields the
    ''' first 23:30 after now.
    ''' </summary>
    Public Property BackupTime As Integer             ' hhmm
    Public Property WarningMinutes As Integer = 15    ' warn this long before the backup
    Public Property BackupDirectory As String = ""
    ''' <summary>
    ''' PerformScheduledBackup moves this time on through CalculateNextBackupTime only after the
    ''' copy succeeds, so a failed backup leaves it unchanged.
    ''' </summary>
    Public Property NextBackupTime As Date
    Public Property ShowSuccessMessage As Boolean = True
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class CallLog
    Public Property CallLogId As Integer
    Public Property AreaCode As String = ""
    Public Property PhoneNumber As String = ""
    Public Property TelCoName As String = ""
    Public Property CallDate As Date
    ''' <summary>
    ''' CallLogInterface.Add stores CallDate as yyyy-MM-dd HH:mm:ss text and stores this hhmm value
    ''' separately.
    ''' </summary>
    Public Property CallTime As Integer               ' hhmm
    Public Property CallStatus As Integer             ' lookup CALLSTATUS
    Public Sub New()
    End Sub
End Class

''' <summary>
''' The class has no id of its own; each row is just a pair made of a call and a customer.
''' </summary>
<Serializable()> Public Class Call_Cust
    Public Property CallLogId As Integer
    Public Property CustomerId As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class Version
    Public Property Version As String = ""
    Public Sub New()
    End Sub
End Class

' Computed classes (not tables).

<Serializable()> Public Class NonDbBackupSchedule
    ''' <summary>
    ''' BackupsInterface.GetBackupSchedule fills this class from the stored Backups row, copying
    ''' UseSchedule and NextBackupTime; it is never written back.
    ''' </summary>
    Public Property UseSchedule As Boolean
    ''' <summary>When the warning before the next scheduled backup is due.</summary>
    Public Property BackupTime As Date
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class NonDbTableReservations
    ''' <summary>
    ''' This is a computed row that pairs a table with a reservation and the reservation's guest
    ''' details.
    ''' </summary>
    Public Property TableId As Integer
    Public Property ReservationId As Integer
    Public Property GroupSize As Integer
    Public Property FirstName As String = ""
    Public Property LastName As String = ""
    Public Property ReservationTime As Integer
    Public Property MinutesUntilNeeded As Integer
    Public Property MinutesUntilFree As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class ScreenLocationSize
    Public Property WindowState As Integer
    Public Property X As Integer
    Public Property Y As Integer
    Public Property Width As Integer
    Public Property Height As Integer
    Public Sub New()
    End Sub
End Class

<Serializable()> Public Class PastReservationTimes
    ''' <summary>
    ''' Each of the four times is split into hour, minute and AM/PM parts, unlike the single hhmm
    ''' integers that Reservations uses.
    ''' </summary>
    Public Property ReservationHour As Integer
    Public Property ReservationMinute As Integer
    Public Property ReservationAmPm As Integer
    Public Property ArrivalHour As Integer
    Public Property ArrivalMinute As Integer
    Public Property ArrivalAmPm As Integer
    Public Property SeatedHour As Integer
    Public Property SeatedMinute As Integer
    Public Property SeatedAmPm As Integer
    Public Property DepartureHour As Integer
    Public Property DepartureMinute As Integer
    Public Property DepartureAmPm As Integer
    Public Sub New()
    End Sub
End Class
