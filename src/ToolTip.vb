''' <summary>
''' A small borderless window that shows a text beside the pointer, kept on top and never taking
''' the focus (the table picker shows who holds a table with it).
''' </summary>
Public Class ToolTip
    Inherits Form

    Private ReadOnly mlblText As New Label

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.Manual
        BackColor = SystemColors.Info
        Padding = New Padding(4)
        mlblText.AutoSize = True
        mlblText.ForeColor = SystemColors.InfoText
        mlblText.Location = New Point(4, 4)
        Controls.Add(mlblText)
        Size = New Size(200, 80)
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub SetText(ByVal vstrText As String)
        mlblText.Text = vstrText
        Size = New Size(mlblText.PreferredWidth + 10, mlblText.PreferredHeight + 10)
    End Sub
End Class
