Imports System.IO
Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' The backup schedule (table Backups, one row) and the scheduled backup itself: the database
''' file compressed (C1ZStreamWriter) into an .RBK file in the backup folder, the database's own
''' folder when none is set.
''' </summary>
Public Class BackupsInterface

    ''' <summary>The stored schedule, or Nothing when none is stored yet.</summary>
    Public Shared Function GetBackups() As Backups
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM Backups ORDER BY BackupsId LIMIT 1")
        If dt.Rows.Count = 0 Then Return Nothing
        Return RecordMapper.ToObject(Of Backups)(dt.Rows(0))
    End Function

    ''' <summary>Inserts the schedule; the new BackupsId, or -1.</summary>
    Public Shared Function Add(ByVal objBackups As Backups) As Integer
        Return RecordMapper.InsertRecord("Backups", "BackupsId", objBackups)
    End Function

    Public Shared Function Update(ByVal objBackups As Backups) As Boolean
        Return RecordMapper.UpdateRecord("Backups", "BackupsId", objBackups)
    End Function

    ''' <summary>What the main window's timer watches: whether to back up, and when the warning is due.</summary>
    Public Shared Function GetBackupSchedule() As NonDbBackupSchedule
        Dim objBackups As Backups = GetBackups()
        Dim objSchedule As NonDbBackupSchedule

        If objBackups Is Nothing Then Return Nothing
        objSchedule = New NonDbBackupSchedule
        objSchedule.UseSchedule = objBackups.UseSchedule
        objSchedule.BackupTime = objBackups.NextBackupTime
        Return objSchedule
    End Function

    ''' <summary>
    ''' The first scheduled time after now: today or the next days at BackupTime (hhmm), on
    ''' BackupDay only when the backup is weekly (Frequency 2).
    ''' </summary>
    Public Shared Function CalculateNextBackupTime(ByVal objBackups As Backups) As Date
        Dim datNext As Date = Today.AddHours(CommonUtils.ReturnHours(objBackups.BackupTime)).AddMinutes(CommonUtils.ReturnMinutes(objBackups.BackupTime))

        Do While datNext <= Now OrElse (objBackups.Frequency = 2 AndAlso datNext.DayOfWeek <> CType(objBackups.BackupDay, DayOfWeek))
            datNext = datNext.AddDays(1)
        Loop
        Return datNext
    End Function

    ''' <summary>
    ''' Backs up the database file and sets the next scheduled time. The database is closed for
    ''' the copy and opened again after it.
    ''' </summary>
    Public Shared Function PerformScheduledBackup(ByVal vstrDatabaseName As String) As Boolean
        Dim objBackups As Backups = GetBackups()
        Dim strFolder As String
        Dim strBackupFile As String

        If objBackups Is Nothing Then Return False
        strFolder = objBackups.BackupDirectory
        If strFolder.Trim = "" Then strFolder = Path.GetDirectoryName(vstrDatabaseName)
        strBackupFile = Path.Combine(dbSQLBase.NormalisePath(strFolder), Path.GetFileNameWithoutExtension(vstrDatabaseName) & Now.ToString("-yyyy-MM-dd-HHmm") & ".RBK")

        Try
            dbSQLBase.CloseDatabase()
            Using objIn As New FileStream(vstrDatabaseName, FileMode.Open, FileAccess.Read),
                  objOut As New FileStream(strBackupFile, FileMode.Create, FileAccess.Write),
                  objZip As New C1.C1Zip.C1ZStreamWriter(objOut)
                objIn.CopyTo(objZip)
            End Using
            Log.LogWrite("Scheduled backup written to " & strBackupFile)
        Catch ex As Exception
            Log.LogWrite("Scheduled backup failed: " & ex.Message)
            Return False
        Finally
            dbSQLBase.OpenDatabase(vstrDatabaseName)
        End Try

        objBackups.NextBackupTime = CalculateNextBackupTime(objBackups)
        Return Update(objBackups)
    End Function

End Class
