Option Explicit On 
Option Strict On

Imports rmsDefinitions
Imports rmsInterface

''' <summary>
''' Warning shown one minute before a scheduled backup. If the user does nothing, tmrBackup (60000
''' ms) fires and the backup runs.
''' </summary>
Public Class BackupWarning

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The one-minute countdown starts when the form loads, not when it is constructed.
    ''' </summary>
    Private Sub BackupWarning_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load

        'start the timer
        Me.tmrBackup.Enabled = True

        Me.Text = Messages.GetString(BACKUP_ID.BACKUPTITLE)
    End Sub

    Private Sub btnPostpone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostpone.Click

        'disable timer so this form will not be prompted again for 15 minutes
        Me.tmrBackup.Enabled = False

        Dim objBackups As Backups = BackupsInterface.GetBackups

        ' The timer is already stopped, so on this exit or a failed update the form stays open
        ' with no countdown.
        If (objBackups Is Nothing) Then
            Exit Sub
        End If

        ' Postpone uses a fixed 15 minutes from now, e.g. 10:00:00 becomes 10:15:00.
        objBackups.NextBackupTime = DateAdd(DateInterval.Minute, 15, Now)

        If Not BackupsInterface.Update(objBackups) Then
            Exit Sub
        End If

        'show confirmation message
        Messages.ShowInformation(BACKUP_ID.NEXTBACKUP, _
                Format(objBackups.NextBackupTime, "MMM dd, yyyy hh:mm:ss"))

        'update global constants for the next backup time out of date,
        'so the objScheduleUpdates class will be re-initialized
        constants.blnScheduleObjectOutOfDate = True

        Me.Close()

    End Sub

    Private Sub btnNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNow.Click

        'disable timer so this form will not be prompted again for 15 minutes
        Me.tmrBackup.Enabled = False

        Me.DoBackup()

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'disable timer so this form will not be prompted again for 15 minutes
        Me.tmrBackup.Enabled = False

        ' Answering No leaves the form open with the timer stopped, so the user must choose again.
        If (Messages.ShowQuestion(BACKUP_ID.CANCELBACKUP) = MsgBoxResult.Yes) Then

            ' Cancel skips this run by moving to the next regular time from
            ' CalculateNextBackupTime.
            Me.UpdateNextBackupTime()

            'update global constants for the next backup time out of date,
            'so the objScheduleUpdates class will be re-initialized
            constants.blnScheduleObjectOutOfDate = True

            Me.Close()

        End If

    End Sub

    Private Sub tmrBackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBackup.Tick

        Me.DoBackup()

        Me.Close()

    End Sub

    Private Sub UpdateNextBackupTime()
        'This function will update the backup time

        Dim objBackups As Backups = BackupsInterface.GetBackups

        If (objBackups Is Nothing) Then
            Exit Sub
        End If

        objBackups.NextBackupTime = BackupsInterface.CalculateNextBackupTime(objBackups)

        If Not BackupsInterface.Update(objBackups) Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The timer is stopped here too because Tick calls this directly; left running it could fire
    ''' again while a result message is showing.
    ''' </summary>
    Private Sub DoBackup()
        'disable timer so this form will not be prompted again for 15 minutes
        Me.tmrBackup.Enabled = False

        Dim blnSuccess As Boolean

        'Perform Backup
        Dim objBackups As Backups = BackupsInterface.GetBackups
        Dim strCurrentDb As String = Database.GetCurrentDatabaseName

        Cursor.Current = Cursors.WaitCursor
        blnSuccess = BackupsInterface.PerformScheduledBackup(strCurrentDb)
        Cursor.Current = Cursors.Default

        If Not blnSuccess Then
            Messages.ShowErrorMessage(BACKUP_ID.BACKUPFAILED)
        Else
            If objBackups.ShowSuccessMessage Then
                Messages.ShowInformation(BACKUP_ID.BACKUPSUCCESS, _
                        Format(Now, "MMM dd, yyyy hh:mm:ss"))
            End If
        End If

        'update global constants for the next backup time out of date,
        'so the objScheduleUpdates class will be re-initialized
        constants.blnScheduleObjectOutOfDate = True

    End Sub

End Class
