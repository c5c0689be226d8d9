Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The database layer: one open SQLite file (the .rms database), its transaction, and a second
''' connection used while a database is upgraded. SQL values bind to @p0, @p1, ... in order.
''' </summary>
Public Class dbSQLBase
    ''' <summary>
    ''' The main connection is shared by the whole program; Nothing means no database is open.
    ''' </summary>
    Private Shared mobjConnection As SqliteConnection
    ''' <summary>
    ''' While this is set, Command attaches it to every command on the main connection.
    ''' </summary>
    Private Shared mobjTransaction As SqliteTransaction
    Private Shared mobjUpgradeConnection As SqliteConnection
    ''' <summary>
    ''' The normalised path of the open file, or "" when none is open.
    ''' </summary>
    Private Shared mstrPath As String = ""

    Public Shared ReadOnly Property IsOpen As Boolean
        Get
            Return mobjConnection IsNot Nothing
        End Get
    End Property

    ''' <summary>The open database file, or the one Config.xml names when none is open.</summary>
    Public Shared ReadOnly Property CurrentDatabasePath As String
        Get
            ' While a file is open its own path is returned, even if Config.xml now names another.
            If IsOpen Then Return mstrPath
            Dim strDir As String = ConfigInfo.GetText("DBCONFIG", "DataDirectory")
            Dim strName As String = ConfigInfo.GetText("DBCONFIG", "DatabaseName")
            If strName = "" Then Return ""
            ' For example, a DataDirectory of data\db and a name of Shop give data/db/Shop.rms
            ' where the separator is "/".
            Return Path.Combine(NormalisePath(strDir), strName & ".rms")
        End Get
    End Property

    Public Shared Function NormalisePath(ByVal vstrPath As String) As String
        Return vstrPath.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Public Shared Function OpenDatabase() As Boolean
        ' The path is read before closing because, once closed, this property falls back to
        ' Config.xml, and reading it first reopens the file that was open.
        Dim strPath As String = CurrentDatabasePath
        If IsOpen Then CloseDatabase()
        If strPath = "" Then Return False
        Return OpenDatabase(strPath)
    End Function

    ''' <summary>False when the file is missing; throws when it is not a database.</summary>
    Public Shared Function OpenDatabase(ByVal vstrPath As String) As Boolean
        ' Any open database is closed first, and pending work is rolled back, so a failed open
        ' leaves no database open.
        CloseDatabase()
        mobjConnection = Connect(vstrPath)
        ' A missing file gives False and leaves mstrPath as "".
        If mobjConnection Is Nothing Then Return False
        mstrPath = NormalisePath(vstrPath)
        Return True
    End Function

    Public Shared Sub CloseDatabase()
        ' Work that was never committed is rolled back when the database closes.
        If mobjTransaction IsNot Nothing Then RollbackTransaction()
        If mobjConnection IsNot Nothing Then mobjConnection.Dispose()
        mobjConnection = Nothing
        mstrPath = ""
    End Sub

    Public Shared Sub BeginTransaction()
        ' A database must already be open, because this runs on the main connection.
        mobjTransaction = mobjConnection.BeginTransaction()
    End Sub

    Public Shared Sub CommitTransaction()
        ' With no transaction this does nothing, so callers can commit or roll back without
        ' checking.
        If mobjTransaction Is Nothing Then Exit Sub
        mobjTransaction.Commit()
        mobjTransaction = Nothing
    End Sub

    Public Shared Sub RollbackTransaction()
        If mobjTransaction Is Nothing Then Exit Sub
        mobjTransaction.Rollback()
        mobjTransaction = Nothing
    End Sub

    ''' <summary>Compacts the file and checks it; True only when the check answers "ok".</summary>
    Public Shared Function CompactRepair(ByVal vstrPath As String) As Boolean
        Try
            ' The file gets its own connection, outside the main connection and its transaction.
            Using objConnection As SqliteConnection = Connect(vstrPath)
                If objConnection Is Nothing Then Return False
                Command(objConnection, "VACUUM", {}).ExecuteNonQuery()
                ' integrity_check answers a single "ok" when it finds nothing wrong. Any other
                ' answer, or any exception such as one from a file that is not a database, gives
                ' False.
                Return CStr(Command(objConnection, "PRAGMA integrity_check", {}).ExecuteScalar()) = "ok"
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Shared Function GetDataTable(ByVal vstrSQL As String, ByVal ParamArray vobjArgs() As Object) As DataTable
        ' Runs on the main connection and inside the current transaction when there is one.
        Return Fill(Command(mobjConnection, vstrSQL, vobjArgs))
    End Function

    Public Shared Function ExecuteNonQuery(ByVal vstrSQL As String, ByVal ParamArray vobjArgs() As Object) As Integer
        Return Command(mobjConnection, vstrSQL, vobjArgs).ExecuteNonQuery()
    End Function

    ''' <summary>The first column of the first row; Nothing when there is no row or it is NULL.</summary>
    Public Shared Function ExecuteScalar(ByVal vstrSQL As String, ByVal ParamArray vobjArgs() As Object) As Object
        Dim objResult As Object = Command(mobjConnection, vstrSQL, vobjArgs).ExecuteScalar()
        ' A NULL value becomes Nothing, and so does an empty result, where ExecuteScalar already
        ' returns Nothing.
        If objResult Is DBNull.Value Then Return Nothing
        Return objResult
    End Function

    Public Shared Function LastInsertId() As Integer
        ' Gives the rowid of the last insert on the main connection, or 0 when none has been made.
        Return CInt(ExecuteScalar("SELECT last_insert_rowid()"))
    End Function

    ''' <summary>
    ''' Kept apart from the main connection so both files are open at once. It is used only by
    ''' GetUpgradeDataTable and never joins the transaction.
    ''' </summary>
    Public Shared Function OpenUpgradeDatabase(ByVal vstrPath As String) As Boolean
        CloseUpgradeDatabase()
        mobjUpgradeConnection = Connect(vstrPath)
        Return mobjUpgradeConnection IsNot Nothing
    End Function

    Public Shared Sub CloseUpgradeDatabase()
        If mobjUpgradeConnection IsNot Nothing Then mobjUpgradeConnection.Dispose()
        mobjUpgradeConnection = Nothing
    End Sub

    Public Shared Function GetUpgradeDataTable(ByVal vstrSQL As String, ByVal ParamArray vobjArgs() As Object) As DataTable
        Return Fill(Command(mobjUpgradeConnection, vstrSQL, vobjArgs))
    End Function

    ' Opens an existing file (never creates one) and reads its catalogue, which fails on a non-database.
    Private Shared Function Connect(ByVal vstrPath As String) As SqliteConnection
        Dim strPath As String = NormalisePath(vstrPath)
        ' Checking for the file first keeps SQLite from creating a new empty database for a path
        ' that does not exist.
        If Not File.Exists(strPath) Then Return Nothing
        Dim objConnection As New SqliteConnection("Data Source=" & strPath & ";Version=3")
        Try
            objConnection.Open()
            ' Querying the catalogue forces a read, so a file that is not a database fails here
            ' rather than at a later query.
            Command(objConnection, "SELECT count(*) FROM sqlite_master", {}).ExecuteScalar()
        Catch
            ' The connection is released before the error is passed on, so nothing is left holding
            ' the file.
            objConnection.Dispose()
            Throw
        End Try
        Return objConnection
    End Function

    ' Dates go in as 'yyyy-MM-dd HH:mm:ss' text and Booleans as 0/1, as the schema keeps them.
    Private Shared Function Command(ByVal vobjConnection As SqliteConnection, ByVal vstrSQL As String, ByVal vobjArgs() As Object) As SqliteCommand
        Dim objCommand As New SqliteCommand(vstrSQL, vobjConnection)
        ' Only main-connection commands join the transaction; upgrade and repair commands run on
        ' their own.
        If vobjConnection Is mobjConnection Then objCommand.Transaction = mobjTransaction
        For i As Integer = 0 To vobjArgs.Length - 1
            Dim objValue As Object = vobjArgs(i)
            ' Dates are stored in this fixed text form, so they compare and sort correctly as
            ' strings.
            If TypeOf objValue Is Date Then objValue = CDate(objValue).ToString("yyyy-MM-dd HH:mm:ss")
            If TypeOf objValue Is Boolean Then objValue = If(CBool(objValue), 1, 0)
            ' Nothing becomes DBNull so that it is stored as SQL NULL.
            If objValue Is Nothing Then objValue = DBNull.Value
            ' Values bind by position: with arguments (5, "x"), @p0 is 5 and @p1 is "x".
            objCommand.Parameters.AddWithValue("@p" & i, objValue)
        Next
        Return objCommand
    End Function

    Private Shared Function Fill(ByVal vobjCommand As SqliteCommand) As DataTable
        Dim dt As New DataTable
        ' Only the adapter is disposed here; the command it used is not.
        Using objAdapter As New SqliteDataAdapter(vobjCommand)
            objAdapter.Fill(dt)
        End Using
        Return dt
    End Function
End Class
