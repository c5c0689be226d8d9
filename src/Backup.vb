' A Windows form that lets the user pick a database file and a target .RBK path, then writes a
' compressed copy of the database to that path through a C1 zip stream writer. The browse buttons
' fill two labels, and DoBackup reads its paths back from those labels. The save dialog also sets
' a flag that decides whether the overwrite label is shown. DoBackup closes the database through
' dbSQLBase before touching files and reopens it in its Finally block, so the database is reopened
' after success, failure or a declined overwrite.
Imports C1.C1Zip
Imports System.IO
Imports C1.Win.C1Input
Imports rmsDataAccess


Public Class Backup

    ''' <summary>
    ''' Set by GetSaveFilePath (False when the dialog is cancelled), and used only to show the
    ''' overwrite warning. DoBackup checks whether the file exists again on its own.
    ''' </summary>
    Private mblnSaveFileExists As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Backup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = rmsDefinitions.Messages.GetString(858)
    End Sub

    Private Sub Backup_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Cancelling the dialog returns an empty string, so the label is cleared rather than kept.
    ''' </summary>
    Private Sub btnBrowseDbSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDbSelect.Click
        Dim strFileName As String = lblDatabaseName.Text

        strFileName = FindExistingDb(strFileName)

        lblDatabaseName.Text = strFileName
    End Sub

    ''' <summary>
    ''' On cancel the path label is cleared and the flag is False, which hides the overwrite
    ''' warning.
    ''' </summary>
    Private Sub btnBrowseDirSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDirSelect.Click
        Dim strSavePath As String = lblSavePathFile.Text

        strSavePath = GetSaveFilePath(strSavePath)

        lblSavePathFile.Text = strSavePath

        If mblnSaveFileExists Then
            lblOverwrite.Visible = True
        Else
            lblOverwrite.Visible = False
        End If
    End Sub

    Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        DoBackup()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Function FindExistingDb(ByVal strInitialDir As String) As String
        Using fdlgObject As New OpenFileDialog

            fdlgObject.Title = "Find Database"

            ' Any nonzero length counts as True and uses the folder of the label's path; zero falls
            ' back to the current directory.
            If strInitialDir.Length Then
                fdlgObject.InitialDirectory = Path.GetDirectoryName(Path.GetFullPath(strInitialDir))
            Else
                fdlgObject.InitialDirectory = Directory.GetCurrentDirectory
            End If

            fdlgObject.Filter = "(*.rms) | *.rms"
            fdlgObject.FilterIndex = 2
            fdlgObject.RestoreDirectory = True
            fdlgObject.Multiselect = False
            fdlgObject.FileName = ""
            ' With no existence check, a path to a missing file can be returned; DoBackup then
            ' fails on opening it and reports the error.
            fdlgObject.CheckFileExists = False

            Select Case fdlgObject.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Return fdlgObject.FileName
                Case Else
                    Return ""
            End Select
        End Using
    End Function

    Private Function GetSaveFilePath(ByVal strInitialDir As String) As String
        Using fdlgObject As New SaveFileDialog

            fdlgObject.Title = "Save File"

            If strInitialDir.Length Then
                fdlgObject.InitialDirectory = Path.GetDirectoryName(Path.GetFullPath(strInitialDir))
            Else
                fdlgObject.InitialDirectory = Directory.GetCurrentDirectory
            End If

            fdlgObject.Filter = "(*.RBK) | *.RBK"
            fdlgObject.FilterIndex = 2
            fdlgObject.RestoreDirectory = True
            fdlgObject.FileName = ""
            fdlgObject.CheckFileExists = False

            Select Case fdlgObject.ShowDialog
                Case Windows.Forms.DialogResult.OK
                    ' A name typed without an extension gets ".RBK" appended, so "C:\b\nightly"
                    ' becomes "C:\b\nightly.RBK". Existence is tested on the appended name, so the
                    ' warning matches the path actually returned.
                    If Path.GetExtension(fdlgObject.FileName) = "" Then
                        If File.Exists(fdlgObject.FileName & "." & "RBK") Then
                            mblnSaveFileExists = True
                        Else
                            mblnSaveFileExists = False
                        End If
                        Return (fdlgObject.FileName & "." & "RBK")
                    Else
                        If File.Exists(fdlgObject.FileName) Then
                            mblnSaveFileExists = True
                        Else
                            mblnSaveFileExists = False
                        End If
                        Return fdlgObject.FileName
                    End If
                Case Else
                    mblnSaveFileExists = False
                    Return ""
            End Select
        End Using
    End Function

    Private Function DoBackup() As Boolean
        Dim sDbFile As String 'mdf file
        Dim fs As FileStream 'database file
        Dim zos As C1ZStreamWriter 'output zip stream
        Dim sZipFile As String 'rbk file
        Dim fs_out As FileStream 'outputfile
        Dim fi_out As FileInfo

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            sDbFile = lblDatabaseName.Text
            sZipFile = lblSavePathFile.Text
            fi_out = New FileInfo(sZipFile)

            'close database
            dbSQLBase.CloseDatabase()

            ' The database is already closed at this point; Exit Try skips the copy and the
            ' success message and leaves the form open, but Finally still reopens the database.
            If fi_out.Exists Then
                If rmsDefinitions.Messages.ShowQuestion(833) = MsgBoxResult.Yes Then
                    fi_out.Delete()
                Else
                    Exit Try
                End If
            End If

            fs = New FileStream(sDbFile, FileMode.Open, FileAccess.Read)

            ' Create makes a new empty file; any old file was deleted above, only after the user
            ' confirmed.
            fs_out = fi_out.Create
            zos = New C1ZStreamWriter(fs_out)

            StreamCopy(fs, zos)

            fs_out.Flush()
            ' Closing the zip writer finishes the compressed data; fs_out is closed again in
            ' Finally only if it was assigned.
            zos.Close()

            rmsDefinitions.Messages.ShowInformation(830)
            Close()
        Catch ex As Exception
            ' Any failure, such as a missing database file or a failed delete, is shown here and
            ' the form stays open for another try.
            rmsDefinitions.Messages.ShowMessage(820, ex.Message)
        Finally
            ' The streams are closed only if they were assigned, because an exception or Exit Try
            ' can occur before either one is opened.
            If Not fs Is Nothing Then
                fs.Close()
            End If
            If Not fs_out Is Nothing Then
                fs_out.Close()
            End If

            'reopen database
            dbSQLBase.OpenDatabase()
        End Try
    End Function

    Sub StreamCopy(ByVal srcStream As Stream, ByVal dstStream As Stream)
        ' VB array bounds are inclusive, so this buffer holds 32769 bytes.
        Dim buf As Byte() = New Byte(32768) {}
        Dim i As Integer
        While True
            i = srcStream.Read(buf, 0, buf.Length)
            ' Read returns 0 only at end of stream; shorter reads are handled by writing just the
            ' i bytes received.
            If i = 0 Then
                Exit While
            End If
            dstStream.Write(buf, 0, i)
        End While
        ' Flushing pushes any buffered bytes to the destination, here the zip writer, before the
        ' caller closes it.
        dstStream.Flush()
    End Sub
End Class
