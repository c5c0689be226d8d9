' Confirmation form for the no-show status update: on load it sets its title and prompt from the
' message catalog, Continue runs UpdateToNoShowStatus and reports the result, and Cancel closes
' without updating.
Option Strict Off
Option Explicit On

Public Class NoShows
	Inherits System.Windows.Forms.Form

	Private Sub NoShows_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = rmsDefinitions.Messages.GetString(854)
        lblMessage.Text = rmsDefinitions.Messages.GetString(857)
	End Sub

    Private Sub NoShows_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        ' Marking the request handled keeps it from passing on to parent controls.
        hlpevent.Handled = True
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Dim blnUpdated As Boolean = rmsInterface.ReservationsInterface.UpdateToNoShowStatus()
        ' On failure the form stays open after the message, so the user can retry or cancel.
        If Not blnUpdated Then
            rmsDefinitions.Messages.ShowMessage(855)
        Else
            rmsDefinitions.Messages.ShowMessage(856)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
