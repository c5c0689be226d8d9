''' <summary>The "please wait" note a report preview shows while it builds its pages.</summary>
Public Class PreviewMessage
End Class
