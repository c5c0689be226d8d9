' Restores a database from a compressed backup file. The two browse buttons fill labels holding
' the backup path and the target database path, and DoRestore reads both labels. DoRestore closes
' the current database and decompresses the backup into a timestamped temporary file beside the
' target. It then test-opens that copy, replaces the target with it and reopens the database. On
' any failure it reopens the database and shows a combined error message, and its Finally block
' closes the streams and deletes any leftover temporary file.
Imports System.IO
Imports C1.C1Zip
Imports rmsDefinitions
Imports rmsControls.FormUtils

Public Class Restore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by FindExistingDb each time its dialog closes, and read only by btnBrowseDbSelect_Click
    ''' to show or hide the overwrite warning label.
    ''' </summary>
    Private mblnSaveFileExists As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Event Handlers "

    Private Sub Restore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = rmsDefinitions.Messages.GetString(859)

    End Sub

    Private Sub Restore_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Marking the event handled keeps it from being passed on to a parent control.
        ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub btnBrowseDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDbSelect.Click
        Dim strInitial As String

        ' The current label text seeds the dialog's starting folder; a cancelled dialog returns an
        ' empty string, which clears the label.
        strInitial = lblDatabaseName.Text
        strInitial = FindExistingDb(strInitial)
        lblDatabaseName.Text = strInitial

        ' The warning reflects the flag that FindExistingDb has just set for the chosen file.
        If mblnSaveFileExists Then
            lblOverwrite.Visible = True
        Else
            lblOverwrite.Visible = False
        End If
    End Sub

    Private Sub btnBrowseDirSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDirSelect.Click
        Dim strInitial As String

        strInitial = lblSavePathFile.Text
        ' A cancelled dialog clears the label, so DoRestore will then stop with a message instead
        ' of restoring.
        strInitial = GetOpenFilePath(strInitial)
        lblSavePathFile.Text = strInitial

    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        DoRestore()
    End Sub

    Private Sub btnCancelDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDbSelect.Click
        Me.Close()
    End Sub
#End Region

#Region " Self-Defined subpages "


    Private Function FindExistingDb(ByVal strInitialDir As String) As String

        ' A save dialog with CheckFileExists off lets the user name a database that does not exist
        ' yet.
        Using dlg As New SaveFileDialog

            dlg.Title = "Find Database"

            If (strInitialDir.Length <> 0) Then
                ' GetFullPath resolves relative text against the current directory, so a previous
                ' choice of C:\data\main.rms opens the dialog in C:\data.
                dlg.InitialDirectory = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(strInitialDir))
            Else
                dlg.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
            End If

            dlg.Filter = "(*.rms) | *.rms"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True

            dlg.FileName = ""     'Initially, "FileName" property is used as initial Filename in the Dialogbox
            dlg.CheckFileExists = False

            Select Case dlg.ShowDialog()
                Case DialogResult.OK
                    ' Taken only when the returned name starts with a dot; both the existence
                    ' check and the result then use the name with .RBK appended.
                    If dlg.FileName.IndexOf("."c) = 0 Then
                        If File.Exists(dlg.FileName & "." & "RBK") Then
                            mblnSaveFileExists = True
                        Else
                            mblnSaveFileExists = False
                        End If
                        Return dlg.FileName + "." + "RBK"
                    Else
                        If File.Exists(dlg.FileName) Then
                            mblnSaveFileExists = True
                        Else
                            mblnSaveFileExists = False
                        End If
                        Return dlg.FileName
                    End If
                Case Else
                    ' Cancel clears the flag, so the overwrite warning is hidden along with the
                    ' emptied label.
                    mblnSaveFileExists = False
                    Return ""
            End Select
        End Using

    End Function

    Private Function GetOpenFilePath(ByVal strInitialDir As String) As String

        Using dlg As New OpenFileDialog

            dlg.Title = "Find Backup File"

            If (strInitialDir.Length <> 0) Then
                dlg.InitialDirectory = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(strInitialDir))
            Else
                dlg.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
            End If

            dlg.Filter = "(*.RBK) | *.RBK"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True

            dlg.FileName = ""     'Initially, "FileName" property is used as initial Filename in the Dialogbox

            Select Case dlg.ShowDialog()
                Case DialogResult.OK
                    If dlg.FileName.IndexOf("."c) = 0 Then
                        Return dlg.FileName + "." + "RBK"
                    Else
                        Return dlg.FileName
                    End If
                Case Else
                    Return ""
            End Select
        End Using

    End Function

    ''' <summary>
    ''' Order matters: both inputs are validated, the temporary copy is built and test-opened, and
    ''' only then is the existing target deleted, so a bad backup leaves the target untouched.
    ''' </summary>
    Private Sub DoRestore()

        Dim blnKillSource As Boolean = False 'True if restore overwrites database with same name
        Dim strZipFile As String
        Dim strDatabase As String
        Dim fs As FileStream
        Dim fsBackup As FileStream

        Dim zs As C1ZStreamReader
        Dim strTempDB As String
        Dim strFinalErrMsg As String


        Cursor.Current = Cursors.WaitCursor
        strZipFile = Me.lblSavePathFile.Text
        strDatabase = Me.lblDatabaseName.Text

        'Check valid inputs
        If Me.lblSavePathFile.Text.Length = 0 Then
            rmsDefinitions.Messages.ShowMessage(835)
            Me.btnBrowseDirSelect.Focus()
            Exit Sub
        End If

        If Me.lblDatabaseName.Text.Length = 0 Then
            rmsDefinitions.Messages.ShowMessage(834)
            Me.btnBrowseDbSelect.Focus()
            Exit Sub
        End If

        ' The temporary file sits in the target's folder with a seconds-resolution stamp, e.g.
        ' C:\data\main.rms gives C:\data\TempDb-<stamp>.rms.
        strTempDB = System.IO.Path.GetDirectoryName(Me.lblDatabaseName.Text) & "\" & "TempDb-"
        strTempDB = strTempDB & Format(Now, "yyyy-MM-dd-HH-mm-ss") & "." & "rms"

        Try
            ' The open database is closed before any file work so the target file can be deleted
            ' and replaced.
            rmsDataAccess.dbSQLBase.CloseDatabase()
            If File.Exists(strDatabase) Then
                If rmsDefinitions.Messages.ShowQuestion(836) = MsgBoxResult.Yes Then
                    blnKillSource = True
                Else
                    ' Declining reopens the database; Finally still runs, but no temporary file
                    ' exists yet.
                    rmsDataAccess.dbSQLBase.OpenDatabase()
                    Exit Sub
                End If
            End If

            'Prepare to copy the database file
            fsBackup = New FileStream(strZipFile, FileMode.Open, FileAccess.Read)
            ' FileMode.Create truncates any existing file with the same temporary name.
            fs = New FileStream(strTempDB, FileMode.Create, FileAccess.Write)

            ' Prepare  compressed stream
            zs = New C1.C1Zip.C1ZStreamReader(fsBackup)
            StreamCopy(zs, fs)

            'Finish it off
            fs.Flush()
            fs.Close()
            fs = Nothing

            ' Opening the copy checks that the decompressed data opens as a database; an exception
            ' jumps to Catch before the target is deleted.
            rmsDataAccess.dbSQLBase.OpenDatabase(strTempDB)
            rmsDataAccess.dbSQLBase.CloseDatabase()
            If blnKillSource Then
                ' File.Move throws if the destination exists, so the old target must be removed
                ' first.
                File.Delete(strDatabase)
            End If
            File.Move(strTempDB, strDatabase)
            rmsDataAccess.dbSQLBase.OpenDatabase()

            'Inform the user
            rmsDefinitions.Messages.ShowInformation(832)

            ' After the move the temporary name no longer exists, so the Finally cleanup finds
            ' nothing to delete.
            Me.Close()
        Catch excError As Exception
            Try
                ' Reopen errors are swallowed so the original failure is still reported.
                rmsDataAccess.dbSQLBase.OpenDatabase()       'Reopen source database regardless
            Catch
            End Try
            strFinalErrMsg = rmsDefinitions.Messages.GetString(831)
            If excError.GetType Is GetType(System.Data.OleDb.OleDbException) Then
                Dim excErr As Data.OleDb.OleDbException
                excErr = CType(excError, Data.OleDb.OleDbException)
                ' For this specific OleDb error code, catalog text replaces the raw exception
                ' message.
                If excErr.ErrorCode = -2147467259 Then
                    strFinalErrMsg = strFinalErrMsg & vbNewLine & rmsDefinitions.Messages.GetString(837)
                Else
                    strFinalErrMsg = strFinalErrMsg & vbNewLine & excError.Message
                End If
            Else
                strFinalErrMsg = strFinalErrMsg & vbNewLine & excError.Message
            End If

            rmsDefinitions.Messages.ShowMessage(strFinalErrMsg)
        Finally
            ' Either stream is Nothing if the failure came before it was created; fs was set to
            ' Nothing after its normal close, so it is not closed twice.
            If Not fsBackup Is Nothing Then
                fsBackup.Close()
            End If
            If Not fs Is Nothing Then
                fs.Close()
            End If
            ' Removes a partial or unused temporary copy after any failure.
            If File.Exists(strTempDB) Then
                File.Delete(strTempDB)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads until Read returns 0 and writes only the bytes actually read, so short reads are
    ''' handled; the VB array bound makes the buffer 32769 bytes. It flushes the destination but
    ''' closes neither stream.
    ''' </summary>
    Public Sub StreamCopy(ByVal srcStream As Stream, ByVal dstStream As Stream)
        ' Copy an input stream to an output stream
        Dim buffer(32768) As Byte
        While True
            Dim intBytesRead As Integer = srcStream.Read(buffer, 0, buffer.Length)
            If intBytesRead = 0 Then Exit While ' EOF
            dstStream.Write(buffer, 0, intBytesRead)
        End While
        dstStream.Flush()
    End Sub

#End Region


End Class
