Option Explicit On

Imports System.IO
Public Class Loader

    Shared Sub Main()
        Dim objDomain As AppDomain = AppDomain.CurrentDomain
        Dim blnRetry As Boolean
        Dim blnSetupOK As Boolean

        If AlreadyRunning() Then Return
        ' Both handlers show the crash dialog, then end the application.
        AddHandler objDomain.UnhandledException, AddressOf GlobalExceptionHandler

        ' Add handler to handle the exception raised by main threads
        AddHandler Application.ThreadException, AddressOf MyThreadHandler
        Application.AddMessageFilter(New rmsControls.HelpKeyFilter)

        ' Loops only while RunIt returns True, which happens when the user logs out of the main
        ' window. Every other outcome ends the program. The licence is rechecked on each pass.
        blnRetry = True
        'Check Licence otherwise run Setup
        Do While blnRetry
            If LicenceFileExists() = False Then
                blnSetupOK = RunSetupWizard()
                If blnSetupOK = True Then
                    blnRetry = RunIt()
                Else
                    blnRetry = False
                End If
            Else
                blnRetry = RunIt()
            End If
        Loop

        Return

    End Sub

    Private Shared Function AlreadyRunning() As Boolean

        ' The list includes the current process, so an upper bound of 0 means it is the only copy.
        If UBound(System.Diagnostics.Process.GetProcessesByName( _
            System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Shared Sub GlobalExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim frmFE As FatalError
        Dim ex As Exception

        frmFE = New FatalError()
        rmsControls.FormUtils.SetDialogFormProperties(frmFE)
        ex = e.ExceptionObject

        frmFE.ShowDialog(ex.ToString)

        'Fatal error
        Application.Exit()

    End Sub
    Private Shared Sub MyThreadHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Dim frmFE As FatalError
        Dim ex As Exception

        frmFE = New FatalError()
        rmsControls.FormUtils.SetDialogFormProperties(frmFE)
        ex = e.Exception

        frmFE.ShowDialog(ex.ToString)

        'Fatal error
        Application.Exit()
        ' From inside a dialog Application.Exit leaves the main window's loop running.
        End

    End Sub

    Private Shared Function RunIt() As Boolean
        Dim objMain As Main
        Dim objUpgrade As Upgrade
        Dim objActivate As rmsInterface.Activation
        Dim blnLicensingOK As Boolean
        Dim intLevel As Integer
        Dim blnCancel As Boolean
        Dim strDbname As String
        Dim strUpgradeFile As String
        Dim strDatabase As String
        Dim strVersion As String

        objMain = New Main()
        objUpgrade = New Upgrade()

        'Chekc database existe
        If rmsInterface.CommonUtils.ValidateDatabaseExists() = False Then
            'Backup of 0 ust haves happened so database may be lost so we need to close the application
            ' Returns before logon, so a missing database ends the program.
            Return False
        End If


        ' The "Upgrade" value is the path of the replacement file and "Upgrading" is the database
        ' it replaces. A non-empty "Upgrade" swaps them before logon opens the database.
        rmsInterface.RegistryInterface.GetRegistry("Upgrade", strUpgradeFile)
        If strUpgradeFile IsNot Nothing Then
            If strUpgradeFile.Trim.Length > 0 Then
                rmsInterface.RegistryInterface.GetRegistry("Upgrading", strDbname)
                ReplaceDatabaseWithUpgrade(strDbname, strUpgradeFile)
                rmsDefinitions.Messages.ShowInformation(895)
            End If
        End If

        'Login This sets the data connection string
        blnCancel = DoLogon(intLevel)
        'The login sets the database connectiopn so we can now test the version

        If Not blnCancel Then
            strVersion = rmsInterface.Database.GetDbVersionNumber(rmsInterface.Database.GetCurrentDatabaseName())

            ' This literal must match the one in SetRegistry and the one sent with the fatal error
            ' report.
            If strVersion <> "1.4.0" Then
                rmsControls.FormUtils.SetDialogFormProperties(objUpgrade)
                strDatabase = rmsInterface.Database.GetCurrentDatabaseName
                objUpgrade.ShowDialog(rmsInterface.Database.GetCurrentDatabaseName)
                If objUpgrade.CancelFlag = True Then
                    Return False 'If cancel do not run the rest
                Else
                    'add the db name to the registry for atimed ops
                    rmsInterface.RegistryInterface.SetRegistry("Upgrading", strDatabase)
                    ' The database name stored above is used by the swap at the start of a later
                    ' RunIt. Returning False ends this run.
                    Return False
                End If
            Else
                'Set the registry so the number is correct
                SetRegistry()
                'Show the main form
                objMain.PriviledgeLevel = intLevel
                ' Blocks until the main window closes. Logout then decides whether the loop offers
                ' logon again.
                Application.Run(objMain)
                Return objMain.Logout
            End If

        End If

    End Function

    'If RunSetup Key to start
    Private Shared Function RunSetupWizard() As Boolean
        Dim objSetup As SetupWizard
        Dim dlgResult As DialogResult

        objSetup = New SetupWizard
        rmsControls.FormUtils.SetDialogFormProperties(objSetup)
        objSetup.ShowDialog()
        ' Any result other than OK or Cancel also returns False, the default for a Boolean
        ' function.
        dlgResult = objSetup.DialogResult
        'Check the Activation result
        Select Case dlgResult
            Case DialogResult.Cancel  'Cancel
                Return False
            Case DialogResult.OK 'OK
                Return True
        End Select

    End Function
    'Check for licence file
    Private Shared Function LicenceFileExists() As Boolean
        Dim objActivation As rmsInterface.Activation

        objActivation = New rmsInterface.Activation(False)

        Return objActivation.LicenceFileExists()

    End Function
    ''' <summary>
    ''' Returns True when the logon was cancelled. RunIt then reaches its end without a Return and
    ''' gives False.
    ''' </summary>
    Private Shared Function DoLogon(ByRef intPriveledgeLevel As Integer) As Boolean
        Dim objLogon As Logon

        objLogon = New Logon
        objLogon.ShowDialog()
        intPriveledgeLevel = objLogon.PriviledgeLevel
        Return objLogon.CancelFlag

    End Function

    Private Shared Sub SetRegistry()
        'Sets the registry for the Exe reference so other oorcesses ca nread from it
        Dim blnRegistryHasFailed As Boolean = False
        Dim objReg As Microsoft.Win32.RegistryKey

        Try
            objReg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\RCMS", True)
            'If not already there create key
            If objReg Is Nothing Then
                objReg = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\RCMS")
            End If
        Catch ex As Exception
            blnRegistryHasFailed = True
        End Try

        ' Falls back to the current user's hive only when opening or creating the key under
        ' LocalMachine threw. If both throw, nothing is written.
        If blnRegistryHasFailed = True Then
            Try
                objReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\RCMS", True)
                'If not already there create key
                If objReg Is Nothing Then
                    objReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\RCMS")
                End If
                blnRegistryHasFailed = False
            Catch ex As Exception
                blnRegistryHasFailed = True
            End Try
        End If
        If blnRegistryHasFailed = False Then
            'Write your values:
            objReg.SetValue("Location", Directory.GetCurrentDirectory())
            'Write version number
            objReg.SetValue("Version", "1.4.0")
            objReg.Close()
        End If


    End Sub
    Private Shared Sub ReplaceDatabaseWithUpgrade(ByVal vstrOriginalDbName As String, ByVal vstrLoadedFilename As String)

        ' Logon opens the swapped file again.
        rmsInterface.Database.CloseDatabase()
        rmsDataAccess.Log.LogWrite("Copy over original")
        ' Copied over the original, not deleted and moved, so a failure to read the new file leaves
        ' the original in place. The registry values are cleared only after the copy, so a failure
        ' leaves them set for another try on the next start.
        File.Copy(vstrLoadedFilename, vstrOriginalDbName, True)
        rmsDataAccess.Log.LogWrite("Past copy")
        File.Delete(vstrLoadedFilename)

        rmsInterface.RegistryInterface.SetRegistry("Upgrade", "")
        rmsInterface.RegistryInterface.SetRegistry("Upgrading", "")


    End Sub

End Class
