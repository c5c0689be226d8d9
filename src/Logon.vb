' Logon dialog that checks a login id and password and reports the outcome to its caller through
' CancelFlag and PriviledgeLevel, which are read after the form closes. Loading the form sets the
' cancel flag, so any close except a successful login reports cancellation. The Login button trims
' both entries and passes them through two AccountsInterface checks in order: a syntax validation,
' then an id/password verification. Only when both pass does it clear the flag and close.
Option Strict Off
Option Explicit On 
Imports C1.Win.C1Input

Public Class Logon

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

    ''' <summary>
    ''' True unless the login succeeded; the caller reads it through CancelFlag.
    ''' </summary>
    Private mblnCancelFlag As Boolean
    Private mintPriviledgeLevel As Integer

#Region "Set/Get Properties"
    Public Property CancelFlag() As Boolean
        Get
            CancelFlag = mblnCancelFlag
        End Get
        Set(ByVal Value As Boolean)
            mblnCancelFlag = Value
        End Set
    End Property

    Public Property PriviledgeLevel() As Integer
        Get
            PriviledgeLevel = mintPriviledgeLevel
        End Get
        Set(ByVal Value As Integer)
            mintPriviledgeLevel = Value
        End Set
    End Property

#End Region


    Private Sub Logon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts as cancelled, so closing the window by any route other than a successful login
        ' reports a cancel.
        mblnCancelFlag = True

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Me.Text = rmsDefinitions.Messages.GetString(821)
    End Sub

    Private Sub Logon_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        rmsControls.FormUtils.ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mblnCancelFlag = True
        Close()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' process the login

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' first see if the password is valid--validate the entries syntax for required
        ' parameters. If they are missing return
        Dim lblnValid As Boolean
        Dim lintPriviledgeLevel As Integer
        Dim lintErrorCode As Integer

        lblnValid = rmsInterface.AccountsInterface.ValidateLogonData(ctxtLoginId.Text.Trim(), ctxtPassword.Text.Trim(), lintPriviledgeLevel, lintErrorCode)

        ' Only error codes 760 and 761 stop the login here; any other code falls through to the
        ' id/password verification below.
        If (Not lblnValid) Then
            Select Case lintErrorCode
                Case 760
                    rmsDefinitions.Messages.ShowErrorMessage(760)
                    Exit Sub

                Case 761
                    rmsDefinitions.Messages.ShowErrorMessage(761)
                    Exit Sub

            End Select


        End If

        lblnValid = rmsInterface.AccountsInterface.VerifyIdPassword(ctxtLoginId.Text.Trim(), ctxtPassword.Text.Trim(), lintPriviledgeLevel)

        If (Not lblnValid) Then
            rmsDefinitions.Messages.ShowErrorMessage(762)

            ' The level is stored even on failure, but CancelFlag stays True, so callers must
            ' check the flag before trusting the level.
            mintPriviledgeLevel = lintPriviledgeLevel
            Exit Sub

        End If

        mintPriviledgeLevel = lintPriviledgeLevel

        ' This is the only place the flag is cleared, marking a completed login.
        mblnCancelFlag = False

        Me.Close()

    End Sub
End Class
