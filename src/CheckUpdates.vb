''' <summary>
''' Help > Check For Updates: asks the maker's web service (rcmsInterface.CheckForUpdates) whether
''' a version newer than this one exists, and shows its page when there is.
''' </summary>
Public Class CheckUpdates

    ''' <summary>
    ''' Sent to the service as the running version and quoted in each status message.
    ''' </summary>
    Private Const PROGRAM_VERSION As String = "1.4.0"
    Private Const PROGRAM_PATCH As Integer = 0

    ''' <summary>
    ''' Runs on Shown, so the form is already on screen while the check runs.
    ''' </summary>
    Private Sub CheckUpdates_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim objService As New rcmsInterface.rcmsInterface
        Dim blnAvailable As Boolean
        Dim strPage As String = ""
        Dim intWidth, intHeight As Integer

        lblStatus.Text = "Checking for updates..."
        ' DoEvents lets the label repaint before the service call blocks the form's thread.
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            ' A False return means the service answered but could not check the version;
            ' blnAvailable and strPage are filled through ByRef arguments.
            If Not objService.CheckForUpdates(PROGRAM_VERSION, PROGRAM_PATCH, blnAvailable, strPage, intWidth, intHeight) Then
                lblStatus.Text = "The update service could not check this version (" & PROGRAM_VERSION & ")."
            ElseIf blnAvailable Then
                lblStatus.Text = "A newer version than " & PROGRAM_VERSION & " is available. Its page is:"
                lnkUpdatePage.Text = strPage
                lnkUpdatePage.Visible = True
            Else
                lblStatus.Text = "No update is available: version " & PROGRAM_VERSION & " is the latest."
            End If
        Catch ex As Exception
            rmsDataAccess.Log.LogWrite("CheckUpdates: " & ex.Message)
            lblStatus.Text = "The update service could not be reached. Please try again later."
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub lnkUpdatePage_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkUpdatePage.LinkClicked
        Try
            ' The link text is the page the service returned; Process.Start opens it with the
            ' system's handler, and a failure is only logged.
            Process.Start(lnkUpdatePage.Text)
        Catch ex As Exception
            rmsDataAccess.Log.LogWrite("CheckUpdates: " & ex.Message)
        End Try
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
