' Shows an error message in a dialog and lets the user save it to a text file, or save it and send
' it through a remote service with an email address and a comment. The ShowDialog overload stores
' the message, and the Load handler then copies it into the text box. Both buttons build the same
' time-stamped file name from the shared counter before saving.
Option Explicit On
Imports C1.Win.C1Input

Public Class FatalError

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private mstrErrMessage As String
    ''' <summary>
    ''' Added to the end of the file name; a failed save in btnClose_Click raises it for the next
    ''' name either button builds.
    ''' </summary>
    Private mintCount As Integer = 1

    Public Overloads Function ShowDialog(ByVal strErrMessage As String) As System.Windows.Forms.DialogResult

        mstrErrMessage = strErrMessage
        Return Me.ShowDialog()

    End Function

    Private Sub FatalError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ctxtErrorDesc.Value = mstrErrMessage

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim strFileName As String
        Dim ex As Exception

        ' Parts are not zero-padded: month 3, day 7, 14:05 with count 1 gives "Err371451.txt" in
        ' the current directory.
        strFileName = "Err" &
                Now.Month & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) _
                & CStr(mintCount) & ".txt"

        Try
            SaveText(strFileName)
        Catch ex
            mintCount = mintCount + 1

            strFileName = "Err" &
                    Now.Month & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) _
                    & CStr(mintCount) & ".txt"
        End Try

    End Sub

    Private Sub SaveText(ByVal strFileName As String)
        Dim objWriter As IO.StreamWriter

        ' Appends, so a report saved earlier under the same name is kept.
        objWriter = New IO.StreamWriter(strFileName, True)

        objWriter.WriteLine(ctxtErrorDesc.Text)

        objWriter.Close()

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim objService As New rcmsInterface.rcmsInterface
        Dim blnOK As Boolean
        Dim strFileName As String
        Dim ex As Exception

        strFileName = "Err" &
                Now.Month & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) _
                & CStr(mintCount) & ".txt"

        Cursor.Current = Cursors.WaitCursor

        Try
            ' Saving comes first, so a save that throws skips the send and shows message 923.
            SaveText(strFileName)
            blnOK = objService.SendFatalError(ctxtErrorDesc.Text, txtEmail.Text, txtComment.Text, "1.4.0")
            If blnOK = True Then
                'OK message
                rmsDefinitions.Messages.ShowInformation(920)
            Else
                rmsDefinitions.Messages.ShowInformation(923)
            End If
            ' The form closes whenever the send returns, whatever its result.
            Me.Close()
        Catch ex
            rmsDefinitions.Messages.ShowInformation(923)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

End Class
