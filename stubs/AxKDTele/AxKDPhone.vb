' Stand-in for the caller-ID phone device control (the program's only telephone line, line 0).
' There is no device here: while line 0 is active it watches the text file named by the program's
' setting "CallerIdFile" (appSettings in rmsMain.exe.config) and raises OnCallerID on the UI thread
' for each line "number,name" appended to that file while the program runs.
Imports System.ComponentModel
Imports System.Configuration
Imports System.IO

Namespace AxKDTele

    Public Class IKDPhoneEvents_OnCallerIDEvent
        Public [error] As Integer
        Public number As String
        Public name As String

        Public Sub New(errorCode As Integer, number As String, name As String)
            [error] = errorCode
            Me.number = number
            Me.name = name
        End Sub
    End Class

    Public Class IKDPhoneEvents_OnHookStateEvent
        Public onHook As Boolean

        Public Sub New(onHook As Boolean)
            Me.onHook = onHook
        End Sub
    End Class

    Public Class AxKDPhone
        Inherits Control
        Implements ISupportInitialize

        Private Const NoSetting As Integer = 1, NoFolder As Integer = 2, NoLine As Integer = 3, BadNumber As Integer = 4
        Private ReadOnly mTimer As New Timer With {.Interval = 500}
        Private mPath As String
        Private mPosition As Long

        Public Event OnCallerID(sender As Object, e As IKDPhoneEvents_OnCallerIDEvent)
        Public Event OnHookState(sender As Object, e As IKDPhoneEvents_OnHookStateEvent)

        Public Sub New()
            AddHandler mTimer.Tick, AddressOf ReadCalls
        End Sub

        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl

        ''' <summary>Starts or stops watching for calls on a line; 0 means done, else an error code.</summary>
        Public Function LineActive(line As Integer, active As Boolean) As Integer
            If line <> 0 Then Return NoLine
            mTimer.Stop()
            If Not active Then Return 0
            mPath = ConfigurationManager.AppSettings("CallerIdFile")
            If String.IsNullOrEmpty(mPath) Then Return NoSetting
            mPath = Path.GetFullPath(mPath)
            If Not Directory.Exists(Path.GetDirectoryName(mPath)) Then Return NoFolder
            mPosition = If(File.Exists(mPath), New FileInfo(mPath).Length, 0)
            mTimer.Start()
            Return 0
        End Function

        Public Sub GetLineName(line As Integer, ByRef name As String)
            name = If(line = 0, "Caller ID file " & ConfigurationManager.AppSettings("CallerIdFile"), "")
        End Sub

        Public Function GetErrorMsg(code As Integer) As String
            Select Case code
                Case 0 : Return "No error."
                Case NoSetting : Return "The setting CallerIdFile names no file."
                Case NoFolder : Return "The folder of the caller ID file does not exist."
                Case NoLine : Return "There is no such line."
                Case BadNumber : Return "The call came without a number."
                Case Else : Return "Unknown error " & code & "."
            End Select
        End Function

        ''' <summary>Raises OnCallerID for each whole line added to the file since the last look.</summary>
        Private Sub ReadCalls(sender As Object, e As EventArgs)
            If Not File.Exists(mPath) Then Return
            Dim lines As String()
            Using stream As New FileStream(mPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                If stream.Length < mPosition Then mPosition = 0
                stream.Position = mPosition
                Dim added = New StreamReader(stream).ReadToEnd()
                Dim finished = added.LastIndexOf(vbLf)
                If finished < 0 Then Return
                mPosition += System.Text.Encoding.UTF8.GetByteCount(added.Substring(0, finished + 1))
                lines = added.Substring(0, finished).Split(New Char() {ControlChars.Lf})
            End Using
            ' The position moves on first, so a call dialog opened by a handler can't read a line twice.
            For Each line In lines.Select(Function(l) l.Trim()).Where(Function(l) l <> "")
                Dim parts = line.Split(New Char() {","c}, 2)
                Dim number = parts(0).Trim()
                Dim name = If(parts.Length > 1, parts(1).Trim(), "")
                RaiseEvent OnCallerID(Me, New IKDPhoneEvents_OnCallerIDEvent(If(number = "", BadNumber, 0), number, name))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
