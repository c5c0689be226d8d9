Option Explicit On 
Option Strict On

Imports rmsDataAccess
Imports rmsDefinitions
Imports rmsInterface
Imports rmsControls

Imports System.IO

''' <summary>
''' Compacts and repairs the database file whose path is held in lblDatabaseName.
''' </summary>
Public Class Repair

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Repair_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Messages.GetString(MAINTAIN_ID.REPAIRTITLE)
    End Sub

    Private Sub Repair_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        FormUtils.ShowHelp(Me)
        ' Marking it handled stops the help request from going on to the parent control.
        hlpevent.Handled = True

    End Sub

    ''' <summary>
    ''' Cancelling the file dialog returns an empty string, which clears the chosen path.
    ''' </summary>
    Private Sub btnBrowseDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDbSelect.Click

        'set dbname = file name passed into the form, if it was passed
        Dim strDbName As String = Me.lblDatabaseName.Text

        ' get file name of the database
        strDbName = Me.FindExistingDb(strDbName)

        'assign database name to label
        Me.lblDatabaseName.Text = strDbName
    End Sub

    Private Sub btnRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepair.Click

        'try and repair this database
        Me.DoRepair()

    End Sub

    Private Sub btnCancelDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDbSelect.Click

        Me.Close()

    End Sub

    Private Function FindExistingDb(ByVal strInitialDir As String) As String

        Using objOpenDB As New OpenFileDialog

            objOpenDB.Title = "Find Database"
            ' An empty label starts the dialog in the process's current directory.
            If (strInitialDir.Length <> 0) Then
                objOpenDB.InitialDirectory = Path.GetDirectoryName(Path.GetFullPath(strInitialDir))
            Else
                objOpenDB.InitialDirectory = Directory.GetCurrentDirectory
            End If
            objOpenDB.Filter = "(*.rms) | *.rms"
            objOpenDB.FilterIndex = 2
            objOpenDB.RestoreDirectory = True
            objOpenDB.Multiselect = False
            objOpenDB.FileName = ""
            ' A name that does not exist can be returned; DoRepair checks existence before compacting.
            objOpenDB.CheckFileExists = False

            If objOpenDB.ShowDialog() = DialogResult.OK Then
                Return objOpenDB.FileName
            Else
                Return ""
            End If
        End Using

    End Function

    ''' <summary>
    ''' The open database is closed first so the file is not held open during compaction, and
    ''' Finally reopens it on every path.
    ''' </summary>
    Private Sub DoRepair()
        Dim blnSuccess As Boolean
        Dim objEx As Exception
        Dim strMsg As String

        Try
            'show wait cursor
            Cursor.Current = Cursors.WaitCursor

            'close database access
            Call dbSQLBase.CloseDatabase()

            'if database file does not exist
            If Not File.Exists(Me.lblDatabaseName.Text) Then
                Messages.ShowInformation(MAINTAIN_ID.SELECTEDDBNOTFOUND)
                ' Exit Sub inside Try still runs Finally, so the database is reopened.
                Exit Sub
            End If

            'do the compact repair
            blnSuccess = dbSQLBase.CompactRepair(Me.lblDatabaseName.Text)

            'if repair was successful, show success message
            If blnSuccess Then
                Messages.ShowInformation(MAINTAIN_ID.REPAIRSUCCESS)

                'OTHERWISE SHOW FAILURE MESSAGE
            Else
                Messages.ShowErrorMessage(MAINTAIN_ID.REPAIRFAILED)
            End If

        Catch objEx

            'show error
            strMsg = Messages.GetString(MAINTAIN_ID.REPAIRERROR)
            ' The exception text follows the resource message on a new line.
            strMsg = strMsg & vbCrLf & objEx.Message
            Messages.ShowMessage(strMsg)

        Finally

            Call dbSQLBase.OpenDatabase()

        End Try

    End Sub

End Class
