' A registration dialog that activates a license from a registration name and serial number the
' user enters. On OK it trims both entries and passes them to rmsInterface.Activation as a license
' activation. A completed activation closes the dialog with an OK result. A failed activation or
' invalid registration info shows an error and keeps the dialog open. Cancel closes the form, and
' F1 shows the form's help.
Partial Public Class Register

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Text = rmsDefinitions.Messages.GetString(823)
    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        ' Marking the event handled stops it from reaching other help handlers after this form's
        ' help is shown.
        hlpevent.Handled = True
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim intResult As Integer

        Dim objAct As rmsInterface.Activation
        Dim strRegistrationName As String
        Dim strSerialNumber As String

        objAct = New rmsInterface.Activation(True)
        ' Leading and trailing spaces typed by the user are dropped, so " ABC " is sent as "ABC".
        strRegistrationName = ctxtRegistrationName.Text.Trim
        strSerialNumber = ctxtSerialNumber.Text.Trim
        intResult = objAct.Activate(rmsInterface.ActivationTypes.estActivateLicense, strRegistrationName, strSerialNumber)

        ' Setting DialogResult to OK closes a modally shown form. Any other result, including a
        ' result with no Case here, leaves the dialog open so the user can correct the entries.
        Select Case intResult
            Case rmsInterface.ActivationResult.esrActivationCompleted
                DialogResult = System.Windows.Forms.DialogResult.OK
            Case rmsInterface.ActivationResult.esrActivationFailed
                rmsDefinitions.Messages.ShowErrorMessage(798)
            Case rmsInterface.ActivationResult.esrInvalidRegistrationInfo
                rmsDefinitions.Messages.ShowErrorMessage(797)
        End Select

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
