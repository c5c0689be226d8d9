Imports System.IO

''' <summary>Appends time-stamped lines to rms.log in the current directory.</summary>
Public Class Log
    Public Shared Sub LogWrite(ByVal vstrText As String)
        File.AppendAllText(Path.Combine(Environment.CurrentDirectory, "rms.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & vstrText & Environment.NewLine)
    End Sub
End Class
