' Runs a database upgrade from a modal dialog. The caller passes the database path to ShowDialog,
' the OK button runs UpgradeDatabase, and CancelFlag tells the caller afterwards whether to go on.
' UpgradeDatabase copies a starter database next to the selected file and opens that copy as the
' main database, with the selected file as the upgrade source. It then runs the UpgradeInterface
' steps in a fixed order. Progress text reaches a timer through mstrStatusText, and the result is
' passed on through the registry values Upgrade and Upgrading rather than by replacing the
' original file.
Imports rmsInterface
Imports rmsDataAccess
Imports rmsDefinitions

Public Class Upgrade

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True when the caller should not go on: set on Cancel and on a failed upgrade, cleared on
    ''' success and on Continue.
    ''' </summary>
    Private mblnCancelFlag As Boolean
    Private mstrDbToUpgrade As String
    ''' <summary>
    ''' Written by UpgradeDatabase before its long steps and read by the timer tick, which appends
    ''' the record counters to it.
    ''' </summary>
    Private mstrStatusText As String

    Public Property CancelFlag() As Boolean
        Get
            CancelFlag = mblnCancelFlag
        End Get
        Set(ByVal Value As Boolean)
            mblnCancelFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the path before showing the form, because btnOk_Click reads it from the field and the
    ''' base ShowDialog takes no path.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal strDbToUpgrade As String) As System.Windows.Forms.DialogResult
        mstrDbToUpgrade = strDbToUpgrade
        Return MyBase.ShowDialog()
    End Function

    Private Sub Upgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = Messages.GetString(891)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim blnResult As Boolean

        ' Hiding the control box keeps the dialog from being closed while the upgrade runs; both
        ' branches below turn it back on.
        Me.ControlBox = False

        Try
            ' UpgradeDatabase rethrows its errors, which are shown here; blnResult then stays
            ' False, so the failure branch runs.
            blnResult = UpgradeDatabase(mstrDbToUpgrade)
        Catch Exp As Exception
            Messages.ShowMessage(Exp.Message)
        End Try

        If blnResult = False Then
            mblnCancelFlag = True
            Me.ControlBox = True
        Else
            mblnCancelFlag = False
            lblMessage.Text = Messages.GetString(949)
            lblStatus.Text = ""
            ' On success, Continue replaces Cancel at the same position, and OK is disabled so the
            ' upgrade can't be started again.
            btnCancel.Visible = False
            btnContinue.Left = btnCancel.Left
            btnContinue.Top = btnCancel.Top
            btnContinue.Visible = True
            btnOk.Enabled = False
            Me.ControlBox = True
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clearing the Upgrade registry value means no upgraded database path is picked up from
        ' it.
        RegistryInterface.SetRegistry("Upgrade", "")
        mblnCancelFlag = True
        Me.Close()
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        mblnCancelFlag = False
        Me.Close()
    End Sub

    Private Function UpgradeDatabase(ByVal vstrDatabaseName As String) As Boolean

        Dim strBackup As String
        Dim blnResult As Boolean
        Dim strOriginalFolder As String
        Dim strOriginalFile As String
        Dim strOriginalExtension As String
        Dim strTempFile As String
        Dim strVersion As String
        Dim objStarterFile As IO.FileInfo


        Try

            Cursor.Current = Cursors.WaitCursor

            ' Only version 1.4.0 counts as current; any other value starts the upgrade.
            strVersion = Database.GetDbVersionNumber(vstrDatabaseName)

            If strVersion = "1.4.0" Then
                'then upgrade is not necessary
                Cursor.Current = Cursors.Default
                ' On this path strBackup and strTempFile are still Nothing, which VB compares
                ' equal to an empty string, so the Finally block deletes nothing and reopens
                ' nothing.
                Return True

            Else

                btnCancel.Enabled = False
                btnOk.Enabled = False

                strBackup = ""
                strOriginalFolder = IO.Path.GetDirectoryName(vstrDatabaseName)
                strOriginalFile = IO.Path.GetFileNameWithoutExtension(vstrDatabaseName)
                strOriginalExtension = IO.Path.GetExtension(vstrDatabaseName)
                ' The backup gets a tick-count name with .tmp in the database's own folder, so
                ' each run gets a fresh name; the Finally block deletes it whatever the outcome.
                strBackup = strOriginalFolder & "\" & Now.Ticks.ToString & ".tmp"

                IO.File.Copy(vstrDatabaseName, strBackup)

                ' Starter.smr is a relative path, so it resolves against the process's current
                ' directory; it is copied, overwriting, to a tick-named .ldr file that becomes the
                ' upgraded database.
                strTempFile = "Starter.smr"
                objStarterFile = New IO.FileInfo(strTempFile)
                strTempFile = strOriginalFolder & "\" & Now.Ticks.ToString & ".ldr"
                objStarterFile.CopyTo(strTempFile, True)

                'open a connection to an existing database
                Database.CloseDatabase()
                ' The starter copy is opened as the main database and the selected file as the
                ' upgrade source; only the second call's result decides whether the steps run.
                blnResult = Database.OpenDatabase(strTempFile)

                'go against the selected database
                blnResult = Database.OpenUpgradeDatabase(vstrDatabaseName)

                If blnResult Then

                    'version specific
                    Dim objUpgrade As New UpgradeInterface

                    lblStatus.Text = Messages.GetString(897)
                    Me.Refresh()

                    ' Each later step uses AndAlso, so once one returns False the remaining steps
                    ' are skipped and blnResult stays False.
                    blnResult = objUpgrade.UpgradeAccounts()

                    lblStatus.Text = Messages.GetString(898)
                    Me.Refresh()

                    blnResult = blnResult AndAlso objUpgrade.UpgradeOptions()

                    lblStatus.Text = Messages.GetString(898)
                    Me.Refresh()

                    blnResult = blnResult AndAlso objUpgrade.UpgradeCallOptions()

                    ' From here the timer rewrites the status label with mstrStatusText and the
                    ' record counters, so the later steps set that field rather than the label.
                    tmrUpdateStatus.Enabled = True
                    tmrUpdateStatus.Start()

                    tmrUpdateStatus.Interval = 5000

                    mstrStatusText = Messages.GetString(899)
                    Me.Refresh()
                    ' DoEvents lets pending paint and timer messages run before the next long call
                    ' occupies the UI thread.
                    Application.DoEvents()

                    blnResult = blnResult AndAlso objUpgrade.UpgradeCustomers()

                    mstrStatusText = Messages.GetString(900)
                    Me.Refresh()
                    Application.DoEvents()

                    blnResult = blnResult AndAlso objUpgrade.UpgradeReservations()

                    lblStatus.Text = Messages.GetString(950)
                    Me.Refresh()

                    blnResult = blnResult AndAlso objUpgrade.UpgradeTables()

                    tmrUpdateStatus.Stop()
                    tmrUpdateStatus.Enabled = False

                    ' The version is stamped on the .ldr copy, which now holds the upgraded data;
                    ' a False here or from any step returns early, and the Finally block then
                    ' discards the copy.
                    blnResult = blnResult AndAlso Database.SetDbVersionNumber(strTempFile, "1.4.0")
                    If Not blnResult Then Return False

                    Log.LogWrite("Close: Call rmsInterface.Database.CloseDatabase()")
                    Database.CloseDatabase()

                    Log.LogWrite("Close: Call rmsInterface.Database.CloseUpgradeDatabase()")
                    Database.CloseUpgradeDatabase()

                    Dim strOriginal As String
                    strOriginal = strOriginalFolder & "\" & strOriginalFile & ".old"
                    ' File.Copy without overwrite fails if the target exists, so an older .old
                    ' file is removed first; for example, C:\Data\shop.mdb is kept as
                    ' C:\Data\shop.old.
                    If IO.File.Exists(strOriginal) Then IO.File.Delete(strOriginal)
                    Log.LogWrite("Copy original")
                    IO.File.Copy(vstrDatabaseName, strOriginal)

                    'change the database name to the newly upgraded database
                    RegistryInterface.SetRegistry("Upgrade", strTempFile)
                    RegistryInterface.SetRegistry("Upgrading", vstrDatabaseName)

                End If

            End If

        Catch Exp As Exception
            ' Clearing Upgrade stops a partly built copy from being recorded; the exception
            ' reaches btnOk_Click after the Finally block has run.
            RegistryInterface.SetRegistry("Upgrade", "")
            blnResult = False
            Throw Exp
        Finally
            If Not strBackup = "" Then IO.File.Delete(strBackup)
            ' A failed upgrade reopens the database named in the config and deletes the .ldr file.
            If Not blnResult AndAlso Not strTempFile = "" Then
                Database.CloseUpgradeDatabase()
                Database.CloseDatabase()
                Database.OpenDatabase()
                IO.File.Delete(strTempFile)
            End If
            btnCancel.Enabled = True
            btnOk.Enabled = True
            Cursor.Current = Cursors.Default
        End Try

        Return blnResult

    End Function

    Private Sub tmrUpdateStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateStatus.Tick
        ' The counters come from shared values in constants and are not computed here; message 901
        ' is filled with the index counter and then the record count.
        lblStatus.Text = mstrStatusText & " " & Messages.GetString(901, constants.intUpgraderIndexCounter.ToString, constants.intUpgraderRecordCount.ToString)
        Me.Refresh()
    End Sub
End Class
