Public Class Constants
    Public Enum eReservationStatus
        Pending = 1
        Arrived = 2
        Seated = 3
        Completed = 4
        Cancelled = 5
        NoShow = 6
    End Enum

    ''' <summary>Set when the stored backup schedule changed, so the main window reloads its schedule.</summary>
    Public Shared blnScheduleObjectOutOfDate As Boolean
    ''' <summary>Progress of a database upgrade: records done and records in all.</summary>
    Public Shared intUpgraderIndexCounter As Integer
    Public Shared intUpgraderRecordCount As Integer
End Class

Public Class CommonEnumerations
    Public Enum ResultCode
        SELECT_A_TABLE_MAP = 1020
    End Enum
End Class

''' <summary>Warning codes the validators put in their list; each is the number of the message that asks about it.</summary>
Public Class MessagesBase
    Public Class Reservation
        Public Const RESERVATION_WARNING_NOTIFY_ANYWAY As Integer = 778
        Public Const INVALID_AREA_CODE_LENGTH As Integer = 782
        Public Const MISSING_CUSTOMER As Integer = 789
        Public Const PAST_RESERVATION_STATE_ARRIVAL As Integer = 790
        Public Const INVALID_PHONE_NUMBER_LENGTH As Integer = 794
    End Class
End Class

' Message numbers of the scheduled-backup warning and the repair window.
Public Enum BACKUP_ID
    BACKUPTITLE = 1001
    NEXTBACKUP = 1002
    CANCELBACKUP = 1003
    BACKUPFAILED = 1004
    BACKUPSUCCESS = 1005
End Enum

Public Enum MAINTAIN_ID
    REPAIRTITLE = 1011
    SELECTEDDBNOTFOUND = 1012
    REPAIRSUCCESS = 1013
    REPAIRFAILED = 1014
    REPAIRERROR = 1015
End Enum

Namespace Activation
    Public Enum ProgramType
        ReservationManagementSystem = 1
    End Enum
End Namespace

''' <summary>Status of a logged call (lookup list CALLSTATUS).</summary>
Public Enum CallStatusEnum
    UNKNOWN = 1
End Enum
