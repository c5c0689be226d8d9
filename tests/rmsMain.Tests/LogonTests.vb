Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

Public Class LogonTests
    Private Shared Sub AddAccount(ByVal name As String, ByVal password As String, ByVal privilege As Integer, ByVal status As Integer)
        Dim account As New rmsDefinitions.Accounts
        account.AccountId = -1
        account.AccountName = name
        account.Password = System.Text.Encoding.Unicode.GetString(New Crypto().EncryptPassword(password))
        account.Privilege = privilege
        account.Status = status
        AccountsInterface.Add(account)
    End Sub

    Private Shared Function LogOn(ByVal id As String, ByVal password As String, ByRef shown As List(Of String)) As Logon
        Dim frm As New Logon
        frm.Show()
        frm.ctxtLoginId.Text = id
        frm.ctxtPassword.Text = password
        shown = Dialogs.Answer(Sub() frm.btnLogin.PerformClick(), DialogResult.OK)
        Return frm
    End Function

    <Fact> Public Sub AdministratorLogsOn()
        TestDb.Create()
        AddAccount("Admin", "admin", 1, 1)
        Dim shown As List(Of String) = Nothing
        Dim frm As Logon = LogOn("Admin", "admin", shown)
        Assert.Empty(shown)
        Assert.False(frm.CancelFlag)
        Assert.Equal(1, frm.PriviledgeLevel)
    End Sub

    <Fact> Public Sub WrongPasswordAndDisabledAccountAreRefused()
        TestDb.Create()
        AddAccount("Admin", "admin", 1, 1)
        AddAccount("Joe", "pw", 2, 2)
        Dim shown As List(Of String) = Nothing
        Dim frm As Logon = LogOn("Admin", "wrong", shown)
        Assert.True(frm.CancelFlag)
        Assert.Equal({Messages.GetString(805) & ": " & Messages.GetString(762)}, shown)
        frm = LogOn("Joe", "pw", shown)
        Assert.True(frm.CancelFlag)
        Assert.Single(shown)
    End Sub
End Class
