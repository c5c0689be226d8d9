''' <summary>Help > About: the program, its version and the name it is registered to.</summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is a literal here, separate from PROGRAM_VERSION in CheckUpdates, which
        ' holds the same text.
        lblVersion.Text = "Version 1.4.0"
        lblRegistration.Text = "Registered to: " & New rmsInterface.Activation(True).GetRegistrationName()
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        ' Marking the event handled keeps HelpRequested from going on to its default handling
        ' after ShowHelp.
        hlpevent.Handled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
