Imports rmsDataAccess
Imports rmsDefinitions

''' <summary>
''' Logon accounts (table Accounts). Password holds Crypto.EncryptPassword's bytes read as
''' UTF-16 text; Privilege 1 is an administrator; Status 1 enabled, 2 disabled.
''' </summary>
Public Class AccountsInterface

    ''' <summary>
    ''' This checks only that both values are non-empty and never sets intPrivilegeLevel; because
    ''' the login id is tested first, two empty values give 760.
    ''' </summary>
    Public Shared Function ValidateLogonData(ByVal vstrLoginId As String, ByVal vstrPassword As String, ByRef intPrivilegeLevel As Integer, ByRef intErrorCode As Integer) As Boolean
        intErrorCode = 0
        If vstrLoginId.Length = 0 Then
            intErrorCode = 760
        ElseIf vstrPassword.Length = 0 Then
            intErrorCode = 761
        End If
        Return intErrorCode = 0
    End Function

    ''' <summary>
    ''' True when an enabled account has this name (in any case) and password; intPrivilegeLevel
    ''' is then its privilege. Opens the database that Config.xml names when none is open.
    ''' </summary>
    Public Shared Function VerifyIdPassword(ByVal vstrLoginId As String, ByVal vstrPassword As String, ByRef intPrivilegeLevel As Integer) As Boolean
        Dim dt As DataTable

        ' The parameterless OpenDatabase is tried only when no database is open, and a failed open
        ' counts as a failed logon.
        If Not dbSQLBase.IsOpen AndAlso Not dbSQLBase.OpenDatabase() Then Return False
        ' The name matches in any case, but the password must equal the stored encrypted text
        ' exactly.
        dt = dbSQLBase.GetDataTable("SELECT Privilege FROM Accounts WHERE AccountName = @p0 COLLATE NOCASE AND Password = @p1 AND Status = 1",
                                    vstrLoginId, EncryptedText(vstrPassword))
        If dt.Rows.Count = 0 Then Return False
        ' If more than one row matches, the first row's privilege is used.
        intPrivilegeLevel = CInt(dt.Rows(0)("Privilege"))
        Return True
    End Function

    Public Shared Function GetAccount(ByVal intAccountId As Integer) As Accounts
        Dim dt As DataTable = dbSQLBase.GetDataTable("SELECT * FROM Accounts WHERE AccountId = @p0", intAccountId)
        ' An unknown id yields a new Accounts with its defaults and AccountId 0, never Nothing.
        If dt.Rows.Count = 0 Then Return New Accounts
        Return RecordMapper.ToObject(Of Accounts)(dt.Rows(0))
    End Function

    Public Shared Function GetAccounts() As ArrayList
        Return RecordMapper.ToList(Of Accounts)(dbSQLBase.GetDataTable("SELECT * FROM Accounts ORDER BY AccountName COLLATE NOCASE"))
    End Function

    ''' <summary>Inserts the account; the new AccountId, or -1.</summary>
    Public Shared Function Add(ByVal objAccount As Accounts) As Integer
        Return RecordMapper.InsertRecord("Accounts", "AccountId", objAccount)
    End Function

    Public Shared Function Update(ByVal objAccount As Accounts) As Boolean
        Return RecordMapper.UpdateRecord("Accounts", "AccountId", objAccount)
    End Function

    Public Shared Function Validate(ByVal objAccount As Accounts, ByVal vstrConfirmPassword As String, ByRef intMessage As Integer) As Boolean
        Dim objOthers As DataTable

        intMessage = 0
        ' The checks run in order, and only the first one that fails sets intMessage.
        If objAccount.AccountName.Trim.Length = 0 Then
            intMessage = 735
        ElseIf objAccount.Password.Trim.Length = 0 Then
            intMessage = 736
        ElseIf objAccount.Password <> vstrConfirmPassword Then
            intMessage = 737
        ElseIf objAccount.Privilege < 1 Then
            intMessage = 739
        Else
            ' The other accounts are loaded once and then filtered in memory; the name's quotes
            ' are doubled so that the Select filter parses.
            objOthers = dbSQLBase.GetDataTable("SELECT AccountName, Privilege, Status FROM Accounts WHERE AccountId <> @p0", objAccount.AccountId)
            ' DataTable comparisons ignore case unless CaseSensitive is set, so "Bob" clashes with
            ' an existing "bob".
            If objOthers.Select("AccountName = '" & objAccount.AccountName.Trim.Replace("'", "''") & "'").Length > 0 Then
                intMessage = 738
            ElseIf (objAccount.Privilege <> 1 OrElse objAccount.Status <> 1) AndAlso objOthers.Select("Privilege = 1 AND Status = 1").Length = 0 Then
                intMessage = 827
            End If
        End If
        Return intMessage = 0
    End Function

    Private Shared Function EncryptedText(ByVal vstrPassword As String) As String
        ' The encrypted bytes are read as UTF-16 text so that they can be stored in and compared
        ' against the text Password column.
        Return Text.Encoding.Unicode.GetString(New Crypto().EncryptPassword(vstrPassword))
    End Function

End Class
