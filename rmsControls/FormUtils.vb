Imports System.IO
Imports System.Xml
Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Common form settings, help, and the window positions and user options kept in Config.xml.
''' Help topics come from Help.xml beside the program: &lt;topic name="form name or file"
''' title="..."&gt;text&lt;/topic&gt;; the topic named "contents" is the table of contents.
''' </summary>
Public Module FormUtils
    Private Const HELP_FILE As String = "Help.xml"

    Public Sub SetFormProperties(ByVal frm As Form)
        frm.KeyPreview = True
        frm.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Public Sub SetDialogFormProperties(ByVal frm As Form)
        SetFormProperties(frm)
        frm.ShowInTaskbar = False
        frm.MinimizeBox = False
        frm.MaximizeBox = False
    End Sub

    Public Sub ShowHelp(ByVal frm As Form)
        ShowHelpByTopic(frm, frm.Name)
    End Sub

    Public Sub ShowHelpTOC(ByVal frm As Form)
        ShowHelpByTopic(frm, "contents")
    End Sub

    ''' <summary>Shows the topic in a plain window; an unknown topic shows the contents.</summary>
    Public Sub ShowHelpByTopic(ByVal frm As Form, ByVal topic As String)
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, HELP_FILE))
        Dim node As XmlElement = FindTopic(doc, topic)
        If node Is Nothing Then node = FindTopic(doc, "contents")
        Dim dlg As New Form
        Dim txt As New TextBox
        txt.Multiline = True
        txt.ReadOnly = True
        txt.ScrollBars = ScrollBars.Vertical
        txt.Dock = DockStyle.Fill
        txt.Text = node.InnerText.Trim.Replace(vbLf, vbCrLf)
        dlg.Text = node.GetAttribute("title")
        dlg.Size = New Size(480, 360)
        dlg.Controls.Add(txt)
        AddHandler dlg.Shown, Sub() txt.Select(0, 0)
        SetDialogFormProperties(dlg)
        dlg.ShowDialog(frm)
        dlg.Dispose()
    End Sub

    Private Function FindTopic(ByVal doc As XmlDocument, ByVal topic As String) As XmlElement
        For Each node As XmlElement In doc.DocumentElement.SelectNodes("topic")
            If String.Compare(node.GetAttribute("name"), topic, True) = 0 Then Return node
        Next
        Return Nothing
    End Function

    ''' <summary>Puts the form back where SetPosition last saved it.</summary>
    Public Sub GetPosition(ByVal frm As Form)
        Dim values() As String = ConfigInfo.GetText("POSITIONS", frm.Name).Split(","c)
        If values.Length <> 5 Then Exit Sub
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(CInt(values(1)), CInt(values(2)))
        frm.Size = New Size(CInt(values(3)), CInt(values(4)))
        frm.WindowState = CType(CInt(values(0)), FormWindowState)
    End Sub

    Public Sub SetPosition(ByVal formName As String, ByVal pos As ScreenLocationSize)
        ConfigInfo.SetText("POSITIONS", formName, String.Join(",", pos.WindowState, pos.X, pos.Y, pos.Width, pos.Height))
    End Sub

    Public Function GetOption(ByVal key As String) As String
        Return ConfigInfo.GetText("OPTIONS", key)
    End Function

    Public Sub SetOption(ByVal key As String, ByVal value As String)
        ConfigInfo.SetText("OPTIONS", key, value)
    End Sub
End Module

''' <summary>
''' Mono does not turn the F1 key into a HelpRequested event as Windows does; this filter, added
''' at the start, raises it on the focused control's form so that each form's F1 handler runs.
''' </summary>
Public Class HelpKeyFilter
    Implements IMessageFilter
    Private Const WM_KEYDOWN As Integer = &H100

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg <> WM_KEYDOWN OrElse CInt(m.WParam) <> Keys.F1 Then Return False
        Dim ctl As Control = Control.FromChildHandle(m.HWnd)
        If ctl Is Nothing OrElse ctl.FindForm() Is Nothing Then Return False
        GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl.FindForm(), New Object() {New HelpEventArgs(Cursor.Position)})
        Return True
    End Function
End Class
