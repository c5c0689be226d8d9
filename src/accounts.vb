' A form for maintaining user accounts: a grid lists the accounts returned by the accounts
' interface, and the edit controls show the account held in mobjAccount. Editing a control sets
' the dirty flag, and moving to another row, pressing New or closing goes through SaveIfDirty,
' which asks whether to save first. Save copies the controls into the account with FormToObject,
' validates it, encrypts a changed password, and then adds or updates it. While code is filling
' controls, mblnLoading keeps the change handlers from marking the form dirty. mblnClosing lets
' CloseIt prompt only once even though Close raises the Closing event, which calls CloseIt again.
Imports rmsDefinitions.Messages
Imports rmsInterface.AccountsInterface
Imports rmsDefinitions.Accounts
Imports rmsDefinitions
Imports rmsControls.FormUtils
Imports rmsControls.controlUtils
Imports rmsDataAccess.staticInfo
Imports rmsInterface

Public Class accounts
    Inherits baseForm

    Private mblnDirty As Boolean
    ''' <summary>
    ''' Set by edits to either password box and by New; tells FormToObject and Save to replace the
    ''' stored password with the typed one, encrypted.
    ''' </summary>
    Private mblnPasswordChanged As Boolean
    Private mblnPasswordConfirmChanged As Boolean
    Private mblnAddNewMode As Boolean
    ''' <summary>
    ''' While True, control change handlers and row-change handling do nothing, so values set by
    ''' code are not counted as user edits.
    ''' </summary>
    Private mblnLoading As Boolean
    Private mobjAccount As rmsDefinitions.Accounts
    ''' <summary>
    ''' Grid row whose account is loaded in mobjAccount; row changes compare against it and rewrite
    ''' that row before loading the next account.
    ''' </summary>
    Private mintCurrentRow As Integer
    ''' <summary>
    ''' Set by CloseIt before it calls Close, so the Closing event that Close raises returns
    ''' straight away instead of prompting a second time.
    ''' </summary>
    Private mblnClosing As Boolean

    ''' <summary>
    ''' Grid column indexes; the id column is added with width 0, so it is hidden but still read to
    ''' find which account a row holds.
    ''' </summary>
    Private Const mintAccountIdCol As Integer = 0
    Private Const mintAccountNameCol As Integer = 1
    Private Const mintPrivilegeCol As Integer = 2
    Private Const mintStatusCol As Integer = 3

#Region "Events"

    Private Sub accounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intAccountId As Integer

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mblnLoading = True
        FormatC1TextPlain(ctxtAccountName, 20)
        FormatC1TextPassword(ctxtPassword, 20)
        FormatC1TextPassword(ctxtPasswordConfirm, 20)

        ' Order matters: the grid must be filled before its selected row is read, and the
        ' privilege combo before ObjectToForm sets its SelectedValue.
        FormatC1FlexGrid(flxAccounts, 4)
        FormatC1FlexGridAddColumn(flxAccounts, mintAccountIdCol, "AccountId", 0, False)
        FormatC1FlexGridAddColumn(flxAccounts, mintAccountNameCol, "Account Name", 200)
        FormatC1FlexGridAddColumn(flxAccounts, mintPrivilegeCol, "Privilege", 100)
        FormatC1FlexGridAddColumn(flxAccounts, mintStatusCol, "Status", 100)
        FillGrid()
        fillCombo(cboPrivilege, "ACCOUNTPRIVILEGE", "VALUE")
        ' Reads the account id from the row FillGrid selected, which is the first data row.
        intAccountId = CInt(flxAccounts(flxAccounts.Row, mintAccountIdCol))
        GetAccount(intAccountId)
        ObjectToForm()
        mintCurrentRow = flxAccounts.Row
        mblnAddNewMode = False
        Text = GetString(817)
        mblnDirty = False
        mblnLoading = False

    End Sub

    Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ShowHelp(Me)
        hlpevent.Handled = True
    End Sub

    Private Sub accounts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim blnMayClose As Boolean

        ' When CloseIt refuses, the close is cancelled and mblnClosing is reset so that a later
        ' close attempt prompts again.
        blnMayClose = CloseIt()
        If Not blnMayClose Then
            e.Cancel = True
            mblnClosing = False
        End If
    End Sub

    Private Sub flxAccounts_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles flxAccounts.AfterRowColChange
        Dim blnValidate As Boolean
        Dim intAccountId As Integer

        If Not mblnLoading Then
            ' Acts only when the row really changed, not on a column move within the same row. If
            ' saving is refused or fails, the old account and mintCurrentRow stay in place.
            If mintCurrentRow <> flxAccounts.Row Then
                blnValidate = SaveIfDirty()
                If blnValidate Then
                    intAccountId = CInt(flxAccounts(flxAccounts.Row, mintAccountIdCol))
                    mblnLoading = True
                    ' The row being left is refreshed from the saved object before the newly
                    ' selected account replaces it. A new account has no row of its own.
                    If Not mblnAddNewMode Then
                        flxAccounts(mintCurrentRow, mintAccountNameCol) = mobjAccount.AccountName
                        flxAccounts(mintCurrentRow, mintPrivilegeCol) = GetText("ACCOUNTPRIVILEGE", mobjAccount.Privilege.ToString)
                        flxAccounts(mintCurrentRow, mintStatusCol) = GetText("ACCOUNTSTATUS", mobjAccount.Status.ToString)
                    End If
                    GetAccount(intAccountId)
                    ObjectToForm()
                    mintCurrentRow = flxAccounts.Row
                    mblnAddNewMode = False
                    mblnDirty = False
                    ' The new account's password boxes hold placeholder text, so its password
                    ' counts as unchanged until the user types.
                    mblnPasswordChanged = False
                    mblnLoading = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Either password box marks the password as changed, so editing only the confirmation also
    ''' triggers encryption on save.
    ''' </summary>
    Private Sub ctxtPasswordConfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtPasswordConfirm.TextChanged
        If Not mblnLoading Then
            mblnDirty = True
            mblnPasswordChanged = True
        End If
    End Sub

    Private Sub chkDisabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisabled.CheckedChanged
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub ctxtAccountName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtAccountName.TextChanged
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub cboPrivilege_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrivilege.SelectedIndexChanged
        If Not mblnLoading Then
            mblnDirty = True
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim blnSave As Boolean
        ' Loading stays True across ClearForm and the row reset, so neither marks the form dirty
        ' nor runs the row-change handler.
        mblnLoading = True
        blnSave = SaveIfDirty()
        If blnSave Then
            ClearForm()
            ' Row -1 leaves no grid row selected, since the new account has no row until it is
            ' saved.
            flxAccounts.Row = -1
            mblnAddNewMode = True
            mblnDirty = False
            ' A new account must take the typed password, so the password counts as changed from
            ' the start.
            mblnPasswordChanged = True
        End If
        mblnLoading = False
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim blnSave As Boolean

        ' A successful Save clears the dirty flag, so the Close that follows passes CloseIt
        ' without a prompt.
        blnSave = Save()
        If blnSave = True Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim blnMayClose As Boolean

        ' CloseIt calls Close itself when it succeeds; the Closing event then finds mblnClosing
        ' set and lets the form close.
        blnMayClose = CloseIt()
        If Not blnMayClose Then
            mblnClosing = False
        Else
            Me.Close()
        End If
    End Sub

    Private Sub ctxtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtPassword.TextChanged
        If Not mblnLoading Then
            mblnDirty = True
            mblnPasswordChanged = True
        End If
    End Sub

#End Region

    Private Function CloseIt() As Boolean
        Dim blnSave As Boolean
        ' When already closing, it returns True at once; this is the path taken by the Closing
        ' event that its own Close call raises.
        If Not mblnClosing Then
            blnSave = SaveIfDirty(True)
            If blnSave Then
                mblnClosing = True
                Me.Close()
                Return True
            Else
                ' mblnClosing is set here as well, so the callers reset it when closing is
                ' refused.
                mblnClosing = True
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>One row for each account below the header row; the first account is selected.</summary>
    Private Sub FillGrid()
        ' The row count is set once up front. For example, one fixed row and three accounts give
        ' four rows, and the accounts go into rows 1 to 3.
        Dim alstAccounts As ArrayList = rmsInterface.AccountsInterface.GetAccounts()
        Dim intRow As Integer = flxAccounts.Rows.Fixed

        flxAccounts.Rows.Count = flxAccounts.Rows.Fixed + alstAccounts.Count
        For Each objAccount As rmsDefinitions.Accounts In alstAccounts
            flxAccounts(intRow, mintAccountIdCol) = objAccount.AccountId
            flxAccounts(intRow, mintAccountNameCol) = objAccount.AccountName
            ' Privilege and status are stored as codes; GetText turns each code's string into its
            ' display text.
            flxAccounts(intRow, mintPrivilegeCol) = GetText("ACCOUNTPRIVILEGE", objAccount.Privilege.ToString)
            flxAccounts(intRow, mintStatusCol) = GetText("ACCOUNTSTATUS", objAccount.Status.ToString)
            intRow += 1
        Next
        ' With no accounts the current row is left as it is.
        If alstAccounts.Count > 0 Then flxAccounts.Row = flxAccounts.Rows.Fixed
    End Sub

    Private Sub GetAccount(ByVal intAccountId As Integer)

        mobjAccount = rmsInterface.AccountsInterface.GetAccount(intAccountId)

    End Sub

    Private Sub ObjectToForm()

        ctxtAccountName.Value = mobjAccount.AccountName
        ' Status 2 means disabled and 1 means enabled, matching what FormToObject writes back.
        If mobjAccount.Status = 2 Then
            chkDisabled.Checked = True
        Else
            chkDisabled.Checked = False
        End If

        ' Placeholder text is set while loading, so it never sets mblnPasswordChanged and is never
        ' saved as the password.
        ctxtPassword.Value = "XXXXXXXXXX"
        ctxtPasswordConfirm.Value = "XXXXXXXXXX"
        cboPrivilege.SelectedValue = mobjAccount.Privilege
    End Sub
    Private Sub FormToObject()

        If mblnAddNewMode Then 'Add new account
            ' -1 marks the account as new; Save replaces it with the id that Add returns.
            mobjAccount.AccountId = -1
        End If
        mobjAccount.AccountName = ctxtAccountName.Text.Trim
        ' When the password is unchanged, the loaded (already encrypted) password is left in
        ' place.
        If mblnPasswordChanged Then mobjAccount.Password = ctxtPassword.Text.Trim
        If chkDisabled.Checked Then
            mobjAccount.Status = 2
        Else
            mobjAccount.Status = 1
        End If
        mobjAccount.Privilege = CInt(cboPrivilege.SelectedValue)
    End Sub

    Private Sub ClearForm()
        ctxtAccountName.Value = ""
        chkDisabled.Checked = False
        ctxtPassword.Value = ""
        ctxtPasswordConfirm.Value = ""
        cboPrivilege.SelectedValue = 2
        ctxtAccountName.Focus()
    End Sub

    Private Function ValidateAccount() As Boolean
        Dim blnValidate As Boolean
        Dim intMessageNumber As Integer
        Dim strConfirmPassword As String

        ' When the password is unchanged, the stored password is passed as its own confirmation,
        ' so the match check passes.
        If mblnPasswordConfirmChanged Or mblnPasswordChanged Then
            strConfirmPassword = ctxtPasswordConfirm.Text
        Else
            strConfirmPassword = mobjAccount.Password
        End If
        blnValidate = rmsInterface.AccountsInterface.Validate(mobjAccount, strConfirmPassword, intMessageNumber)

        If Not blnValidate Then
            ' Each known message number shows its message; any other number fails validation
            ' without showing a message.
            Select Case intMessageNumber
                Case 827
                    ShowErrorMessage(827)
                    Return False
                Case 737
                    ShowErrorMessage(737)
                    Return False
                Case 735
                    ShowErrorMessage(735)
                    Return False
                Case 736
                    ShowErrorMessage(736)
                    Return False
                Case 738
                    ShowErrorMessage(738)
                    Return False
                Case 739
                    ShowErrorMessage(739)
                    Return False
                Case Else
                    Return False
            End Select
        Else
            Return True
        End If
    End Function

    Private Function Save() As Boolean
        Dim bPassword As Byte()
        Dim intAccountId As Integer
        Dim objCrypto As New rmsInterface.Crypto

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        FormToObject()
        If Not ValidateAccount() Then
            Return False
        End If
        ' Encryption runs after validation, so validation sees the plain text; the encrypted bytes
        ' are stored as a string by decoding them as UTF-16.
        If mblnPasswordChanged Then
            bPassword = objCrypto.EncryptPassword(ctxtPassword.Text.Trim)
            mobjAccount.Password = System.Text.UnicodeEncoding.Unicode.GetString(bPassword)
        End If

        If mblnAddNewMode Then
            intAccountId = rmsInterface.AccountsInterface.Add(mobjAccount)
            ' Add returns -1 on failure; the form then keeps its add-new state and flags so the
            ' user can retry.
            If intAccountId = -1 Then
                Return False
            Else
                mobjAccount.AccountId = intAccountId
            End If
        Else
            If Not rmsInterface.AccountsInterface.Update(mobjAccount) Then
                Return False
            End If

        End If
        ' Flags are cleared only after a successful add or update, so a failed save leaves the
        ' form dirty.
        mblnDirty = False
        mblnPasswordChanged = False
        mblnPasswordConfirmChanged = False
        Return True
    End Function

    ''' <summary>
    ''' blnClose chooses the closing prompt (807) or the row-change prompt (810). Yes returns Save's
    ''' result; any other answer returns True, so the caller goes on and the edits are dropped. A
    ''' clean form returns True without a prompt.
    ''' </summary>
    Private Function SaveIfDirty(Optional ByVal blnClose As Boolean = False) As Boolean
        Dim intUserResponse As Integer
        If mblnDirty Then
            If blnClose Then
                intUserResponse = ShowQuestion(807)
            Else
                intUserResponse = ShowQuestion(810)
            End If

            If intUserResponse = Windows.Forms.DialogResult.Yes Then
                Return Save()
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

End Class
