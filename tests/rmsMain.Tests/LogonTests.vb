Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

''' <summary>
''' Checks the logon form, the accounts form and AccountsInterface.Validate, each test against a
''' fresh database. AddAccount stores the password in the same encrypted form that the accounts form
''' saves, as the end of AccountsAreAddedRenamedAndDisabled checks. That lets LogOn type the plain
''' password into the form and press Login. Refusals come back from Dialogs.Answer as box texts:
''' title message 805, then a numbered message. Validate's codes are compared directly.
''' </summary>
Public Class LogonTests
    Private Shared Sub AddAccount(ByVal name As String, ByVal password As String, ByVal privilege As Integer, ByVal status As Integer)
        Dim account As New rmsDefinitions.Accounts
        ' AccountId -1 marks a new account; Validate is also given -1 when checking new names.
        account.AccountId = -1
        account.AccountName = name
        ' EncryptPassword returns bytes, which are turned into a string through UTF-16 to fit the
        ' Password field. The same conversion is used below when comparing a saved password.
        account.Password = System.Text.Encoding.Unicode.GetString(New Crypto().EncryptPassword(password))
        ' Privilege 1 logs on as administrator and 2 is shown as "User". Status 2 makes logon
        ' fail, and ticking Disabled stores it.
        account.Privilege = privilege
        account.Status = status
        AccountsInterface.Add(account)
    End Sub

    ''' <summary>
    ''' Answers every box with OK and returns the texts through shown. It returns the form so that
    ''' its CancelFlag and PriviledgeLevel can be read.
    ''' </summary>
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

    <Fact> Public Sub MissingWrongAndDisabledEntriesAreRefused()
        TestDb.Create()
        AddAccount("Admin", "admin", 1, 1)
        AddAccount("Joe", "pw", 2, 2)
        Dim title = Messages.GetString(805) & ": "
        Dim shown As List(Of String) = Nothing
        ' Each entry gives an id, a password and the expected message id. An empty id gives 760
        ' and a password of one space gives 761. A wrong password, an unknown id and a disabled
        ' account all give 762.
        For Each entry In {({"", "admin", "760"}), ({"Admin", " ", "761"}), ({"Admin", "wrong", "762"}), ({"Nobody", "admin", "762"}), ({"Joe", "pw", "762"})}
            Dim frm As Logon = LogOn(entry(0), entry(1), shown)
            ' Every refusal sets CancelFlag and shows exactly one box.
            Assert.True(frm.CancelFlag)
            Assert.Equal({title & Messages.GetString(CInt(entry(2)))}, shown)
            frm.Close()
        Next
    End Sub

    <Fact> Public Sub AccountsAreAddedRenamedAndDisabled()
        TestDb.Create()
        AddAccount("Admin", "admin", 1, 1)
        Dim frm As New accounts
        frm.Show()
        ' The header row plus the seeded administrator.
        Assert.Equal(2, frm.flxAccounts.Rows.Count)
        frm.btnNew.PerformClick()
        frm.ctxtAccountName.Text = "Joe"
        frm.ctxtPassword.Text = "pw1"
        frm.ctxtPasswordConfirm.Text = "pw1"
        frm.cboPrivilege.SelectedValue = 2
        ' A matching password pair and privilege 2 save without a box and close the form with OK.
        Assert.Empty(Dialogs.Answer(Sub() frm.btnSave.PerformClick()))
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' The new user logs on with level 2, and the main window then has no Tools or Table Management menu.
        Dim shown As List(Of String) = Nothing
        ' The name is typed in lower case and the logon still succeeds, so account names match
        ' without regard to case.
        Dim main As New Main With {.PriviledgeLevel = LogOn("joe", "pw1", shown).PriviledgeLevel}
        Assert.Equal(2, main.PriviledgeLevel)
        optionsInterface.Add(New rmsDefinitions.Options With {.Granularity = 1, .StartSunday = -1, .EndSunday = -1})
        CallOptionsInterface.Add(New rmsDefinitions.CallOptions)
        Assert.Single(Dialogs.Answer(Sub() main.Show(), DialogResult.OK))
        Assert.False(main.mnuMain.Tools("mnuTools").SharedProps.Visible)
        Assert.False(main.mnuMain.Tools("mnuTableManagement").SharedProps.Visible)
        main.Close()
        frm = New accounts
        frm.Show()
        ' Reopened, row 2 shows the name, "User" for privilege 2, and "Enabled".
        Assert.Equal({"Joe", "User", "Enabled"}, {frm.flxAccounts(2, 1), frm.flxAccounts(2, 2), frm.flxAccounts(2, 3)})
        frm.flxAccounts.Row = 2
        Assert.Equal("Joe", frm.ctxtAccountName.Text)
        frm.ctxtAccountName.Text = "Joseph"
        frm.ctxtPassword.Text = "pw2"
        frm.ctxtPasswordConfirm.Text = "pw3"
        ' A confirmation that differs from the password is refused with message 737.
        Assert.Equal({Messages.GetString(805) & ": " & Messages.GetString(737)}, Dialogs.Answer(Sub() frm.btnSave.PerformClick(), DialogResult.OK))
        frm.ctxtPasswordConfirm.Text = "pw2"
        frm.chkDisabled.Checked = True
        Assert.Empty(Dialogs.Answer(Sub() frm.btnSave.PerformClick()))
        ' The user account is found by its privilege, because its name has just changed.
        Dim joe = AccountsInterface.GetAccounts().Cast(Of rmsDefinitions.Accounts).Single(Function(a) a.Privilege = 2)
        Assert.Equal({"Joseph", "2"}, {joe.AccountName, CStr(joe.Status)})
        ' The new password is stored encrypted, exactly as AddAccount would store it.
        Assert.Equal(System.Text.Encoding.Unicode.GetString(New Crypto().EncryptPassword("pw2")), joe.Password)
        ' A password typed for Admin and not saved is not saved with the next account edited.
        frm = New accounts
        frm.Show()
        frm.ctxtPassword.Text = "typo"
        ' Leaving the first row with a typed password asks once, and the answer is No. Only the
        ' disabled flag is changed before saving, so a carried-over password would show in the
        ' check below.
        Assert.Single(Dialogs.Answer(Sub() frm.flxAccounts.Row = 2, DialogResult.No))
        frm.chkDisabled.Checked = False
        Assert.Empty(Dialogs.Answer(Sub() frm.btnSave.PerformClick()))
        Assert.Equal(joe.Password, AccountsInterface.GetAccount(joe.AccountId).Password)
    End Sub

    <Fact> Public Sub AccountRulesNameTheFault()
        TestDb.Create()
        AddAccount("Admin", "admin", 1, 1)
        AddAccount("Joe", "pw", 2, 1)
        ' The administrator's id is needed because Validate compares names and changes against an
        ' existing account.
        Dim admin = AccountsInterface.GetAccounts().Cast(Of rmsDefinitions.Accounts).Single(Function(a) a.Privilege = 1).AccountId
        Dim check = Function(id As Integer, name As String, password As String, confirm As String, privilege As Integer, status As Integer)
                        Dim code As Integer
                        AccountsInterface.Validate(New rmsDefinitions.Accounts With {.AccountId = id, .AccountName = name, .Password = password,
                                                                                      .Privilege = privilege, .Status = status}, confirm, code)
                        Return code
                    End Function
        ' check builds an account and returns the code Validate puts in its ByRef argument, which
        ' is 0 when it passes.
        Assert.Equal(0, check(-1, "Ann", "a", "a", 2, 1))
        ' A blank name gives 735, a blank password 736, an unequal confirmation 737 and privilege
        ' 0 gives 739.
        Assert.Equal(735, check(-1, " ", "a", "a", 2, 1))
        Assert.Equal(736, check(-1, "Ann", " ", " ", 2, 1))
        Assert.Equal(737, check(-1, "Ann", "a", "b", 2, 1))
        Assert.Equal(739, check(-1, "Ann", "a", "a", 0, 1))
        ' " JOE " equals the existing name once trimmed and compared without case, so it is a
        ' duplicate: 738.
        Assert.Equal(738, check(-1, " JOE ", "a", "a", 2, 1))
        ' The administrator's own name is not a duplicate of itself. Changing that account to
        ' privilege 2 or status 2 gives 827.
        Assert.Equal(0, check(admin, "Admin", "a", "a", 1, 1))
        Assert.Equal(827, check(admin, "Admin", "a", "a", 2, 1))
        Assert.Equal(827, check(admin, "Admin", "a", "a", 1, 2))
    End Sub
End Class
