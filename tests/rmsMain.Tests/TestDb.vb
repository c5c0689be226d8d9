Imports System.IO
Imports rmsDataAccess
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new working folder (Config.xml, logs) with a new database made from
''' Starter.smr, as the setup wizard makes one.
''' </summary>
Public Class TestDb
    Public Shared Function Create() As String
        dbSQLBase.CloseDatabase()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rmsTest" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Starter.smr"), Path.Combine(dir, "test.rms"))
        ConfigInfo.SetText("DBCONFIG", "DataDirectory", dir & Path.DirectorySeparatorChar)
        ConfigInfo.SetText("DBCONFIG", "DatabaseName", "test")
        Assert.True(dbSQLBase.OpenDatabase())
        Return dir
    End Function
End Class

''' <summary>
''' Answers the modal windows (message boxes, dialogs) that an action opens, in turn, and
''' returns their captions and texts, so that a test never hangs on one.
''' </summary>
Public Class Dialogs
    Public Shared Function Answer(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Return Drive(action, answers.Select(Function(a) CType(Sub(f As Form) f.DialogResult = a, Action(Of Form))).ToArray())
    End Function

    ''' <summary>
    ''' Runs the action; each modal window it opens is handed in turn to the next step, which
    ''' closes it (later ones are cancelled). Returns "caption: text" of each window seen.
    ''' </summary>
    Public Shared Function Drive(ByVal action As Action, ByVal ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal AndAlso f.Visible AndAlso done.Add(f) Then
                                           seen.Add(f.Text & ": " & TextOf(f))
                                           Dim i As Integer = seen.Count - 1
                                           f.BeginInvoke(Sub() If i < steps.Length Then steps(i)(f) Else f.DialogResult = DialogResult.Cancel)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    Private Shared Function TextOf(ByVal c As Control) As String
        Dim parts As New List(Of String)
        For Each child As Control In c.Controls
            If TypeOf child Is Label OrElse TypeOf child Is TextBox Then parts.Add(child.Text)
            Dim inner As String = TextOf(child)
            If inner <> "" Then parts.Add(inner)
        Next
        Dim msg = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If msg IsNot Nothing Then parts.Add(CStr(msg.GetValue(c)))
        Return String.Join(" ", parts)
    End Function
End Class
