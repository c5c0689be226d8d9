' A reminder dialog that reports the evaluation days left, or the grace days left, when opened
' through the overloaded ShowDialog. That overload stores the grace and expired flags in fields
' before showing the form, and Load reads those flags to pick messages and label text. Opening the
' form any other way leaves both flags False, so only the evaluation days are shown.
Partial Public Class Remind

    Dim mblnOnGrace As Boolean
    Dim mblnExpired As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The flags are set before MyBase.ShowDialog because that call raises Load, which reads them.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal blnOnGrace As Boolean, ByVal blnExpired As Boolean) As DialogResult

        mblnOnGrace = blnOnGrace
        mblnExpired = blnExpired

        Return MyBase.ShowDialog()

    End Function

    Private Sub Remind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objAct As rmsInterface.Activation
        Dim intDays As Integer

        objAct = New rmsInterface.Activation(True)

        Cursor.Current = Cursors.WaitCursor

        intDays = objAct.GetEvalDaysLeft()
        lblEvalDaysLeft.Text = rmsDefinitions.Messages.GetString(803, intDays.ToString)

        If mblnExpired = True Then
            btnContinue.Enabled = False
            rmsDefinitions.Messages.ShowInformation(796)
            lblEvalDaysLeft.Text = rmsDefinitions.Messages.GetString(796)

        End If

        ' This check runs after the expired check, so when both flags are True the grace text
        ' wins. With 3 grace days left, the label ends with message 813 formatted with "3".
        If mblnOnGrace = True Then
            intDays = objAct.GetGraceDaysLeft()
            rmsDefinitions.Messages.ShowInformation(800, intDays.ToString)
            lblEvalDaysLeft.Text = rmsDefinitions.Messages.GetString(813, intDays.ToString)
        End If

        Text = rmsDefinitions.Messages.GetString(823)

    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub
End Class
