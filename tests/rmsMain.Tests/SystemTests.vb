Imports System.IO
Imports rmsDataAccess
Imports rmsDefinitions
Imports rmsInterface
Imports Xunit

''' <summary>
''' Drives the program's setup wizard, licence checks, options, backup, restore, repair and upgrade
''' forms against a fresh database from TestDb.Create, and checks what each one saves. Shared
''' helpers seed the options, customer and backup schedule rows, and unpack backup files so they can
''' be checked. Every expected message is built by Msg and compared with the texts Dialogs.Answer
''' returns after it has run an action and answered each dialog, in order, with the results it was
''' given. Tests that change the trial or upgrade registry values run inside KeepingRegistry, so the
''' machine's values come back afterwards. Times throughout are HHMM integers, such as 1930 for 7:30
''' PM, and -1 marks a closed day.
''' </summary>
Public Class SystemTests
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>A message box as Dialogs.Answer reports it.</summary>
    Private Shared Function Msg(ByVal id As Integer, ByVal ParamArray args() As Object) As String
        ' The text is message 805, then ": ", then message id formatted with args; every expected
        ' dialog text in these tests is built this way.
        Return Messages.GetString(805) & ": " & Messages.GetString(id, args)
    End Function

    ''' <summary>The start of a message whose argument ends it, e.g. a time.</summary>
    Private Shared Function MsgStart(ByVal id As Integer) As String
        ' Formats the message with a NUL character as its argument and keeps what comes before the
        ' first NUL. The result is the fixed text ahead of a value that changes from run to run; a
        ' message with no argument comes back whole.
        Return Msg(id, ChrW(0)).Split(ChrW(0))(0)
    End Function

    ''' <summary>The options and call options rows the setup wizard writes: open 17:00 to 22:00 every day.</summary>
    Private Shared Sub AddOptions()
        ' Granularity 1 is 60-minute periods (see GetPeriodMinutes below), and the 3 and 7 lengths
        ' match the five-digit area code and seven-digit number used for customers.
        Dim o As New rmsDefinitions.Options With {.DefaultAreaCode = "555", .DefaultAreaCodeLength = 3, .DefaultTelephoneLength = 7,
                                                  .Granularity = 1, .ReservationLength = 60, .MaximumOccupancy = 40}
        ' DayOfWeek names are the English Sunday to Saturday, so "Start" & d.ToString names the
        ' properties StartSunday to StartSaturday, which CallByName sets late-bound.
        For Each d As DayOfWeek In [Enum].GetValues(GetType(DayOfWeek))
            CallByName(o, "Start" & d.ToString, CallType.Let, 1700)
            CallByName(o, "End" & d.ToString, CallType.Let, 2200)
        Next
        optionsInterface.Add(o)
        CallOptionsInterface.Add(New CallOptions)
    End Sub

    Private Shared Function CustomerCount() As Integer
        ' CInt is needed because ExecuteScalar returns an Object; the count covers every customer
        ' row, whatever its name.
        Return CInt(dbSQLBase.ExecuteScalar("SELECT COUNT(*) FROM Customers"))
    End Function

    Private Shared Sub AddCustomers(ByVal ParamArray names() As String)
        For Each name In names
            CustomersInterface.Add(New Customers With {.LastName = name, .AreaCode = "555", .PhoneNumber = "1234567"})
        Next
    End Sub

    ''' <summary>Runs body and puts back the program's registry values it may change (they are the machine's, not the test's).</summary>
    Private Shared Sub KeepingRegistry(ByVal body As Action, ByVal ParamArray names() As String)
        ' Values are read before body runs, so the Finally puts back what the machine had and not
        ' what the test wrote; a repeated name simply overwrites its own entry.
        Dim old As New Dictionary(Of String, String)
        For Each name In names
            Dim value As String = Nothing
            ' A value the registry does not hold stays Nothing, and the Finally then deletes it
            ' instead of writing it back.
            RegistryInterface.GetRegistry(name, value)
            old(name) = value
        Next
        Try
            body()
        Finally
            For Each pair In old
                If pair.Value Is Nothing Then DeleteRegistry(pair.Key) Else RegistryInterface.SetRegistry(pair.Key, pair.Value)
            Next
        End Try
    End Sub

    Private Shared Sub DeleteRegistry(ByVal name As String)
        ' CreateSubKey opens the key, or creates it when it is absent, so the delete below always
        ' has a key to work on.
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\RCMS")
            ' False makes DeleteValue do nothing when the value is missing, so restoring a value
            ' that was never set does not throw.
            key.DeleteValue(name, False)
        End Using
    End Sub

    ''' <summary>The trial's first day as the registry keeps it; Nothing as on a machine that never ran the program.</summary>
    Private Shared Sub SetTrialStart(ByVal daysAgo As Integer)
        ' A negative daysAgo gives a date in the future; the licence test uses -400 to mimic a
        ' clock set ahead.
        RegistryInterface.SetRegistry("TrialStart", Now.AddDays(-daysAgo).ToString(DateFormat))
    End Sub

    ''' <summary>Opens the wizard's folder tree down to folder, as a user clicks through it, and selects it.</summary>
    Private Shared Sub PickFolder(ByVal tree As Infragistics.Win.UltraWinTree.UltraTree, ByVal folder As String)
        ' The top node's children are keyed by drive root; for C:\Temp\rmsdata the root is "C:\"
        ' and the parts that follow are "Temp" and "rmsdata".
        Dim node = tree.Nodes(0).Nodes(Path.GetPathRoot(folder))
        For Each part In folder.Substring(Path.GetPathRoot(folder).Length).Split(Path.DirectorySeparatorChar)
            node.Expand()
            ' Child keys are full paths, so each step joins the parent's Tag with the next part:
            ' "C:\" then "C:\Temp" then "C:\Temp\rmsdata".
            node = node.Nodes(Path.Combine(CStr(node.Tag), part))
        Next
        node.Selected = True
    End Sub

    <Fact> Public Sub SetupWizardCreatesANewDatabase()
        Dim dir = TestDb.Create()
        ' The database TestDb.Create opened is closed, so the wizard starts the way a first run
        ' does.
        dbSQLBase.CloseDatabase()
        ' The copy goes into the working directory, because the target is a relative name.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Starter.smr"), "Starter.smr")
        ' The tree looks folders up by their lower-cased names.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rmsdata" & Guid.NewGuid.ToString("N"))).FullName
        Dim wiz As New SetupWizard
        wiz.Show()
        wiz.btnNextWelcome.PerformClick()
        wiz.optNew.Checked = True
        wiz.btnNextDbType.PerformClick()
        PickFolder(wiz.UltraTree1, folder)
        ' Next on the location step with no file name typed gives message 756, and the wizard
        ' stays on that step.
        Assert.Equal({Msg(756)}, Dialogs.Answer(Sub() wiz.btnNextDbLocation.PerformClick(), DialogResult.OK))
        ' A database already in the folder is not overwritten.
        File.WriteAllText(Path.Combine(folder, "Cafe.rms"), "kept")
        wiz.ctxtDbFilename.Text = "Cafe"
        ' A file name that is already in the folder gives the same message 756, and the check
        ' below shows the file's contents are left alone.
        Assert.Equal({Msg(756)}, Dialogs.Answer(Sub() wiz.btnNextDbLocation.PerformClick(), DialogResult.OK))
        Assert.Equal("kept", File.ReadAllText(Path.Combine(folder, "Cafe.rms")))
        wiz.ctxtDbFilename.Text = "Bistro"
        wiz.btnNextDbLocation.PerformClick()
        wiz.cboReservationGranularity.SelectedValue = 2
        wiz.btnNextFrequency.PerformClick()
        wiz.cboStartFriday.SelectedValue = 2200
        wiz.cboEndFriday.SelectedValue = 1700
        ' Friday's start comes after its end, so message 734 names the day, and the wizard stays
        ' on the hours tab, index 5.
        Assert.Equal({Msg(734, "Friday")}, Dialogs.Answer(Sub() wiz.btnNextHours.PerformClick(), DialogResult.OK))
        Assert.Equal(5, wiz.tabSetup.SelectedTab.Index)
        wiz.cboStartFriday.SelectedValue = 1730
        wiz.cboEndFriday.SelectedValue = 2300
        wiz.btnNextHours.PerformClick()
        wiz.cboReservationLength.SelectedValue = 90
        wiz.btnNextLength.PerformClick()
        wiz.ctxtMaximumOccupancy.Text = "80"
        wiz.btnNextOccupancy.PerformClick()
        wiz.ctxtDefaultAreaCode.Text = "613"
        wiz.btnNextAreaCode.PerformClick()
        ' Back from the review leads step by step to the location step.
        For Each back In {wiz.btnBackReview, wiz.btnBackAreaCode, wiz.btnBackOccupancy, wiz.btnBackLength, wiz.btnBackHours, wiz.btnBackFrequency}
            back.PerformClick()
        Next
        ' Six Back clicks from the review step land on tab 3, the location step, which shows each
        ' step's Back goes to the step before it.
        Assert.Equal(3, wiz.tabSetup.SelectedTab.Index)
        ' The test jumps straight to the final tab, 9, to click Finish there.
        wiz.tabSetup.SelectedTab = wiz.tabSetup.Tabs(9)
        Assert.Equal({Msg(872)}, Dialogs.Answer(Sub() wiz.btnFinish.PerformClick(), DialogResult.OK))
        Assert.Equal(DialogResult.OK, wiz.DialogResult)
        dbSQLBase.CloseDatabase()
        ' The database was closed first, so the wizard must have saved the new file's path for the
        ' next start.
        Assert.Equal(Path.Combine(folder, "Bistro.rms"), dbSQLBase.CurrentDatabasePath)
        Assert.True(dbSQLBase.OpenDatabase())
        Dim o = optionsInterface.GetOptions()
        ' Monday was never set in the wizard and reads -1, closed. The lengths 3 and 7 are the
        ' sizes of "613" and of a seven-digit number.
        Assert.Equal({2, 1730, 2300, -1, 90, 80, 3, 7}, {o.Granularity, o.StartFriday, o.EndFriday, o.StartMonday, o.ReservationLength,
                                                        o.MaximumOccupancy, o.DefaultAreaCodeLength, o.DefaultTelephoneLength})
        Assert.Equal("613", o.DefaultAreaCode)
        Assert.False(CallOptionsInterface.GetOptions().UseCallDisplay)
        Dim level As Integer
        ' The wizard creates an Admin account at level 1, and the next check shows its password is
        ' not stored as plain text.
        Assert.True(AccountsInterface.VerifyIdPassword("Admin", "admin", level))
        Assert.Equal(1, level)
        Assert.NotEqual("admin", CStr(dbSQLBase.ExecuteScalar("SELECT Password FROM Accounts")))
        ' The trial starts when the main window first runs, not at setup.
        Assert.False(File.Exists(Activation.LicenceFilePath))
    End Sub

    <Fact> Public Sub SetupWizardPointsAtAnExistingDatabase()
        Dim dir = TestDb.Create()
        dbSQLBase.CloseDatabase()
        ' The database sits alone in its own Shop folder, so the final check can show that the
        ' wizard adds no other file beside it.
        Dim shop = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "Shop")).FullName, "Shop.rms")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Starter.smr"), shop)
        Dim wiz As New SetupWizard
        wiz.Show()
        wiz.btnNextWelcome.PerformClick()
        ' optNew is left unchecked, so this Next leads to the step for choosing an existing
        ' database.
        wiz.btnNextDbType.PerformClick()
        ' Next with no database name typed gives message 756.
        Assert.Equal({Msg(756)}, Dialogs.Answer(Sub() wiz.btnNextDbSelect.PerformClick(), DialogResult.OK))
        wiz.ctxtDatabaseName.Text = shop
        wiz.btnNextDbSelect.PerformClick()
        ' Finish shows no dialog at all when an existing database is chosen.
        Assert.Empty(Dialogs.Answer(Sub() wiz.btnFinish.PerformClick()))
        Assert.Equal(DialogResult.OK, wiz.DialogResult)
        Assert.True(dbSQLBase.OpenDatabase())
        Assert.Equal(shop, dbSQLBase.CurrentDatabasePath)
        ' The folder still holds only Shop.rms, so no copy or new database was written next to it.
        Assert.Equal({shop}, Directory.GetFiles(Path.GetDirectoryName(shop)))
    End Sub

    <Fact> Public Sub ExpiredTrialStopsTheProgram()
        TestDb.Create()
        AddOptions()
        KeepingRegistry(Sub()
                            ' Three days past the end of both the trial and the grace days.
                            SetTrialStart(Activation.TrialDays + Activation.GraceDays + 3)
                            Dim main As New Main With {.PriviledgeLevel = 1}
                            ' The reminder is open while it tells that the trial is over; with Continue disabled, it is cancelled.
                            Dim shown = Dialogs.Answer(Sub() main.Show(), DialogResult.Cancel, DialogResult.OK)
                            Assert.Equal(2, shown.Count)
                            Assert.Equal(Msg(796), shown(1))
                            Assert.False(main.Visible)
                            ' A deleted licence file starts no new trial.
                            File.Delete(Activation.LicenceFilePath)
                            ' After the licence file is deleted, the registry's TrialStart alone
                            ' still gives code 1 on a new check that may start a trial.
                            Assert.Equal(1, New Activation(True).IsProgramActive(rmsDefinitions.Activation.ProgramType.ReservationManagementSystem))
                        End Sub, "TrialStart")
    End Sub

    <Fact> Public Sub LicenceCodesFollowTheTrialRecord()
        TestDb.Create()
        ' start is passed to the Activation constructor; the call returns a numeric code, and this
        ' test ties each code to a trial state.
        Dim code = Function(start As Boolean) New Activation(start).IsProgramActive(rmsDefinitions.Activation.ProgramType.ReservationManagementSystem)
        KeepingRegistry(Sub()
                            ' Before this test writes any TrialStart, a check that starts no trial
                            ' gives 5.
                            Assert.Equal(5, code(False))
                            SetTrialStart(10)
                            ' Ten days into the trial the code is 4, and the next line shows days
                            ' left is TrialDays minus 10.
                            Assert.Equal(4, code(True))
                            Assert.Equal(Activation.TrialDays - 10, New Activation(False).GetEvalDaysLeft())
                            ' The code for program type 2 is 3 while this trial is running.
                            Assert.Equal(3, New Activation(False).IsProgramActive(CType(2, rmsDefinitions.Activation.ProgramType)))
                            ' An edited file is refused, and is not written anew.
                            Dim text = File.ReadAllText(Activation.LicenceFilePath)
                            ' Replaces the date ten days back with today's date, in the same
                            ' yyyy-MM-dd form, so the file no longer agrees with the registry.
                            File.WriteAllText(Activation.LicenceFilePath, text.Replace(Now.AddDays(-10).ToString("yyyy-MM-dd"), Now.ToString("yyyy-MM-dd")))
                            Assert.Equal(5, code(True))
                            File.Delete(Activation.LicenceFilePath)
                            ' Two days past the trial the code becomes 6, and the grace days left
                            ' fall by those 2.
                            SetTrialStart(Activation.TrialDays + 2)
                            Assert.Equal(6, code(True))
                            Assert.Equal(Activation.GraceDays - 2, New Activation(False).GetGraceDaysLeft())
                            ' A trial started with the clock set ahead is over.
                            File.Delete(Activation.LicenceFilePath)
                            SetTrialStart(-400)
                            ' A start date 400 days in the future gives the same code 1 as the
                            ' expired trial above.
                            Assert.Equal(1, code(True))
                        End Sub, "TrialStart")
    End Sub

    <Fact> Public Sub RegisterIsRefusedAndTheTrialGoesOn()
        TestDb.Create()
        KeepingRegistry(Sub()
                            SetTrialStart(5)
                            Dim frm As New Register
                            frm.Show()
                            ' OK with both fields empty gives message 797.
                            Assert.Equal({Msg(797)}, Dialogs.Answer(Sub() frm.btnOk.PerformClick(), DialogResult.OK))
                            frm.ctxtRegistrationName.Text = "Anne's Bistro"
                            frm.ctxtSerialNumber.Text = "1234-5678-9012"
                            ' A name and serial number that are not accepted give message 798, and
                            ' the form's DialogResult is not OK.
                            Assert.Equal({Msg(798)}, Dialogs.Answer(Sub() frm.btnOk.PerformClick(), DialogResult.OK))
                            Assert.NotEqual(DialogResult.OK, frm.DialogResult)
                            frm.Close()
                            Dim act As New Activation(False)
                            ' The refusal leaves the trial running with code 4 and the name
                            ' "Unregistered".
                            Assert.Equal(4, act.IsProgramActive(rmsDefinitions.Activation.ProgramType.ReservationManagementSystem))
                            Assert.Equal("Unregistered", act.GetRegistrationName())
                        End Sub, "TrialStart")
    End Sub

    <Fact> Public Sub SystemOptionsAreSavedAndReadBack()
        TestDb.Create()
        AddOptions()
        Dim frm As New SystemOptions.options
        frm.Show()
        frm.cboGranularity.SelectedValue = 2
        ' cboStart and cboEnd are indexed by DayOfWeek, so index 1 is Monday and 5 is Friday; -1
        ' and -1 close Monday.
        frm.cboStart(DayOfWeek.Monday).SelectedValue = -1
        frm.cboEnd(DayOfWeek.Monday).SelectedValue = -1
        frm.cboStart(DayOfWeek.Friday).SelectedValue = 2230
        frm.cboEnd(DayOfWeek.Friday).SelectedValue = 1730
        ' OK with Friday's start after its end gives message 734 naming the day, the same rule the
        ' wizard uses.
        Assert.Equal({Msg(734, "Friday")}, Dialogs.Answer(Sub() frm.btnOk.PerformClick(), DialogResult.OK))
        frm.cboStart(DayOfWeek.Friday).SelectedValue = 1730
        frm.cboEnd(DayOfWeek.Friday).SelectedValue = 2230
        frm.txtDefaultAreaCode.Text = "416"
        frm.chkUseCallDisplay.Checked = True
        frm.chkUseSchedule.Checked = True
        ' Index 1 is saved as Frequency 2, the weekly value in the backup time test below.
        frm.cboFrequency.SelectedIndex = 1
        ' DayOfWeek.Wednesday is 3, the BackupDay value saved.
        frm.cboBackupDay.SelectedIndex = DayOfWeek.Wednesday
        ' 2:30 AM is saved as the HHMM number 230.
        frm.dtpBackupTime.Value = Today.AddHours(2).AddMinutes(30)
        Assert.Empty(Dialogs.Answer(Sub() frm.btnOk.PerformClick()))
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Dim o = optionsInterface.GetOptions()
        ' Sunday was not touched and keeps AddOptions' 1700.
        Assert.Equal({2, -1, -1, 1730, 2230, 1700}, {o.Granularity, o.StartMonday, o.EndMonday, o.StartFriday, o.EndFriday, o.StartSunday})
        Assert.True(CallOptionsInterface.GetOptions().UseCallDisplay)
        Dim b = BackupsInterface.GetBackups()
        Assert.Equal({2, 3, 230}, {b.Frequency, b.BackupDay, b.BackupTime})
        Assert.Equal(DayOfWeek.Wednesday, b.NextBackupTime.DayOfWeek)
        ' Weekly at Wednesday 02:30, so the next run falls some time in the coming seven days.
        Assert.True(b.NextBackupTime > Now AndAlso b.NextBackupTime <= Now.AddDays(7))
        frm = New SystemOptions.options
        frm.Show()
        ' The reopened form loads the saved values: granularity, Monday closed, Friday 1730 to
        ' 2230.
        Assert.Equal({2, -1, 1730, 2230}, {frm.cboGranularity, frm.cboStart(1), frm.cboStart(5), frm.cboEnd(5)}.Select(Function(c) CInt(c.SelectedValue)))
        Assert.Equal("416", frm.txtDefaultAreaCode.Text)
        Assert.True(frm.chkUseSchedule.Checked)
        frm.Close()
    End Sub

    <Fact> Public Sub BackupAndRestoreBringTheDataBack()
        Dim dir = TestDb.Create()
        AddCustomers("Smith", "Jones", "Brown")
        Dim db = dbSQLBase.CurrentDatabasePath
        Dim rbk = Path.Combine(dir, "Saved.RBK")
        Dim backup As New Backup
        backup.Show()
        backup.lblDatabaseName.Text = db
        backup.lblSavePathFile.Text = rbk
        ' Backing up gives message 830, and the check below shows the database stays open
        ' afterwards.
        Assert.Equal({Msg(830)}, Dialogs.Answer(Sub() backup.btnBackup.PerformClick(), DialogResult.OK))
        Assert.True(dbSQLBase.IsOpen)
        ' The first 16 bytes differ because the backup is compressed (see AssertBackupOf), not a
        ' plain copy of the database.
        Assert.NotEqual(File.ReadAllBytes(db).Take(16), File.ReadAllBytes(rbk).Take(16))
        dbSQLBase.ExecuteNonQuery("DELETE FROM Customers WHERE LastName = 'Jones'")
        Dim restore As New Restore
        restore.Show()
        restore.lblSavePathFile.Text = rbk
        ' Restore with no database name set gives message 834.
        Assert.Equal({Msg(834)}, Dialogs.Answer(Sub() restore.btnRestore.PerformClick(), DialogResult.OK))
        restore.lblDatabaseName.Text = db
        restore.lblSavePathFile.Text = Path.Combine(dir, "Config.xml")
        ' For a file that is not a backup, the first dialog is answered Yes and the second,
        ' starting with message 831, is answered OK; the customer count shows no data was changed.
        Dim shown = Dialogs.Answer(Sub() restore.btnRestore.PerformClick(), DialogResult.Yes, DialogResult.OK)
        Assert.Equal(2, shown.Count)
        Assert.StartsWith(Msg(831), shown(1))
        Assert.Equal(2, CustomerCount())
        restore.lblSavePathFile.Text = rbk
        ' The real backup brings Jones back, giving 3 customers again, and leaves only the
        ' database file among the folder's .rms files.
        Assert.Equal({Msg(836), Msg(832)}, Dialogs.Answer(Sub() restore.btnRestore.PerformClick(), DialogResult.Yes, DialogResult.OK))
        Assert.Equal(3, CustomerCount())
        Assert.Equal({db}, Directory.GetFiles(dir, "*.rms"))
    End Sub

    ''' <summary>The schedule row as Tools > Options writes it: daily at 03:00, into the given folder.</summary>
    Private Shared Sub AddSchedule(ByVal folder As String, ByVal nextTime As Date)
        ' The schedule is due at NextBackupTime, so the tests pass a past time to make it due at
        ' once.
        BackupsInterface.Add(New Backups With {.UseSchedule = True, .Frequency = 1, .BackupTime = 300, .BackupDirectory = folder,
                                               .ShowSuccessMessage = True, .NextBackupTime = nextTime})
    End Sub

    Private Shared Sub AssertBackupOf(ByVal db As String, ByVal folder As String)
        ' The backup name starts with the database name and a dash; Single fails if there is no
        ' match or more than one.
        Dim rbk = Directory.GetFiles(folder, Path.GetFileNameWithoutExtension(db) & "-*.RBK").Single()
        Using input As New FileStream(rbk, FileMode.Open), copy As New MemoryStream
            ' The .RBK is a C1Zip stream; it is unpacked in full into memory before it is checked.
            Call New C1.C1Zip.C1ZStreamReader(input).CopyTo(copy)
            Assert.Equal(New FileInfo(db).Length, copy.Length)
            ' The unpacked data is exactly as long as the database file and starts with SQLite's
            ' 15-byte header text.
            Assert.Equal("SQLite format 3", Text.Encoding.ASCII.GetString(copy.ToArray(), 0, 15))
        End Using
    End Sub

    <Fact> Public Sub ScheduledBackupRunsOrIsPutOff()
        Dim dir = TestDb.Create()
        Dim folder = Directory.CreateDirectory(Path.Combine(dir, "Backups")).FullName
        ' One minute in the past, so the warning form finds the backup already due.
        AddSchedule(folder, Now.AddMinutes(-1))
        Dim warning As New BackupWarning
        warning.Show()
        Assert.True(warning.tmrBackup.Enabled)
        Dim shown = Dialogs.Answer(Sub() warning.btnNow.PerformClick(), DialogResult.OK)
        Assert.StartsWith(MsgStart(BACKUP_ID.BACKUPSUCCESS), shown.Single())
        AssertBackupOf(dbSQLBase.CurrentDatabasePath, folder)
        Dim nextTime = BackupsInterface.GetBackups().NextBackupTime
        ' The schedule is daily at 300, so after a backup the next run is the coming 03:00, less
        ' than a day away.
        Assert.Equal(New TimeSpan(3, 0, 0), nextTime.TimeOfDay)
        Assert.True(nextTime > Now AndAlso nextTime <= Now.AddDays(1))
        warning = New BackupWarning
        warning.Show()
        shown = Dialogs.Answer(Sub() warning.btnPostpone.PerformClick(), DialogResult.OK)
        nextTime = BackupsInterface.GetBackups().NextBackupTime
        Assert.Equal({Msg(BACKUP_ID.NEXTBACKUP, Format(nextTime, "MMM dd, yyyy hh:mm:ss"))}, shown)
        ' Postponing moves the next run 15 minutes ahead; the range starts at 14 so that time
        ' spent in the test does not fail it.
        Assert.InRange((nextTime - Now).TotalMinutes, 14, 15)
    End Sub

    <Fact> Public Sub MissedBackupIsOfferedAtStart()
        Dim dir = TestDb.Create()
        AddOptions()
        ' The backup was due a day ago, and it goes into the database's own folder.
        AddSchedule(dir, Now.AddDays(-1))
        KeepingRegistry(Sub()
                            SetTrialStart(1)
                            Dim main As New Main With {.PriviledgeLevel = 1}
                            ' The dialogs shown on opening are answered OK, Yes and OK in that
                            ' order; the Yes goes to message 943, and the last dialog starts with
                            ' message 938.
                            Dim shown = Dialogs.Answer(Sub() main.Show(), DialogResult.OK, DialogResult.Yes, DialogResult.OK)
                            Assert.Equal(Msg(943), shown(1))
                            Assert.StartsWith(MsgStart(938), shown(2))
                            AssertBackupOf(dbSQLBase.CurrentDatabasePath, dir)
                            Assert.True(BackupsInterface.GetBackups().NextBackupTime > Now)
                            main.Close()
                        End Sub, "TrialStart")
    End Sub

    <Fact> Public Sub RepairCompactsAGoodFileAndRefusesABadOne()
        Dim dir = TestDb.Create()
        AddCustomers("Smith", "Jones")
        Dim db = dbSQLBase.CurrentDatabasePath
        Dim frm As New Repair
        frm.Show()
        frm.lblDatabaseName.Text = db
        ' A good file is repaired and reports REPAIRSUCCESS, and both customers are still there
        ' afterwards.
        Assert.Equal({Msg(MAINTAIN_ID.REPAIRSUCCESS)}, Dialogs.Answer(Sub() frm.btnRepair.PerformClick(), DialogResult.OK))
        Assert.Equal(2, CustomerCount())
        Dim bad = Path.Combine(dir, "bad.rms")
        Dim bytes = File.ReadAllBytes(db)
        ' Keeps the first 100 bytes, which is SQLite's file header, and zeroes the rest, so the
        ' copy is not a usable database.
        Array.Clear(bytes, 100, bytes.Length - 100)
        File.WriteAllBytes(bad, bytes)
        frm.lblDatabaseName.Text = bad
        Assert.Equal({Msg(MAINTAIN_ID.REPAIRFAILED)}, Dialogs.Answer(Sub() frm.btnRepair.PerformClick(), DialogResult.OK))
        frm.lblDatabaseName.Text = Path.Combine(dir, "none.rms")
        Assert.Equal({Msg(MAINTAIN_ID.SELECTEDDBNOTFOUND)}, Dialogs.Answer(Sub() frm.btnRepair.PerformClick(), DialogResult.OK))
        ' None of the three repairs changes which database is current.
        Assert.Equal(db, dbSQLBase.CurrentDatabasePath)
        frm.Close()
    End Sub

    <Fact> Public Sub OlderDatabaseIsUpgradedAndSwappedIn()
        Dim dir = TestDb.Create()
        ' The Starter.smr copy goes into the working directory, as in the first setup test.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Starter.smr"), "Starter.smr")
        AddOptions()
        AddCustomers("Smith", "Jones")
        ReservationsInterface.Add(New Reservations With {.LastName = "Smith", .ReservationDate = Today, .ReservationTime = 1900, .GroupSize = 4})
        Dim db = dbSQLBase.CurrentDatabasePath
        ' Stamping 1.3.0 makes the test database count as older; after the swap the file reads
        ' 1.4.0.
        Assert.True(Database.SetDbVersionNumber(db, "1.3.0"))
        Dim older = Path.Combine(dir, "older.rms"), junk = Path.Combine(dir, "junk.rms")
        File.Copy(db, older)
        File.WriteAllText(junk, "not a database")
        Assert.True(Database.OpenDatabase(older))
        ' TableOptions is dropped from the copy only, and the database is then opened again.
        dbSQLBase.ExecuteNonQuery("DROP TABLE TableOptions")
        Assert.True(Database.OpenDatabase(db))
        KeepingRegistry(Sub()
                            ' An older file without a table, or no database at all, is not upgraded.
                            For Each bad In {older, junk}
                                Dim failed As New Upgrade
                                ' Each failing form clicks OK and then closes itself, and
                                ' CancelFlag records that no upgrade was made.
                                AddHandler failed.Shown, Sub()
                                                             failed.btnOk.PerformClick()
                                                             failed.Close()
                                                         End Sub
                                Dialogs.Answer(Sub() failed.ShowDialog(bad))
                                Assert.True(failed.CancelFlag)
                            Next
                            Dim frm As New Upgrade
                            AddHandler frm.Shown, Sub()
                                                      frm.btnOk.PerformClick()
                                                      ' OK, then Continue, finishes the upgrade with no
                                                      ' dialog shown.
                                                      frm.btnContinue.PerformClick()
                                                  End Sub
                            Assert.Empty(Dialogs.Answer(Sub() frm.ShowDialog(db)))
                            Assert.False(frm.CancelFlag)
                            Dim upgraded As String = Nothing, original As String = Nothing
                            ' The upgrade leaves two registry values: Upgrade, the new file, and
                            ' Upgrading, the database it replaces.
                            Assert.True(RegistryInterface.GetRegistry("Upgrade", upgraded))
                            Assert.True(RegistryInterface.GetRegistry("Upgrading", original))
                            Assert.Equal(db, dbSQLBase.NormalisePath(original))
                            ' The Loader swaps the new file in at the next start; a missing new file leaves the original.
                            Dim swap = GetType(Loader).GetMethod("ReplaceDatabaseWithUpgrade", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                            ' Reflection wraps whatever the method throws in
                            ' TargetInvocationException; a new file that does not exist must leave
                            ' the original in place.
                            Assert.Throws(Of Reflection.TargetInvocationException)(Function() swap.Invoke(Nothing, {original, upgraded & ".gone"}))
                            Assert.True(File.Exists(db))
                            swap.Invoke(Nothing, {original, upgraded})
                        End Sub, "Upgrade", "Upgrading")
        ' The version and all of the seeded data come through the swap unchanged.
        Assert.Equal("1.4.0", Database.GetDbVersionNumber(db))
        Assert.True(dbSQLBase.OpenDatabase())
        Assert.Equal(2, CustomerCount())
        Assert.Equal(1, ReservationsInterface.GetAllReservationsByDay(Today).Count)
        Assert.Equal(2200, optionsInterface.GetOptions().EndSaturday)
    End Sub

    <Fact> Public Sub SetupHoursRuleNamesTheDayAndTheFault()
        ' Every day is closed except Thursday, 1700 to 2200, and Saturday takes the test values.
        ' The result is "ok", or the message code and the day it names.
        Dim check = Function(start As Integer, finish As Integer, length As Integer)
                        Dim o As New rmsDefinitions.Options With {.ReservationLength = length, .StartSunday = -1, .EndSunday = -1, .StartMonday = -1, .EndMonday = -1,
                            .StartTuesday = -1, .EndTuesday = -1, .StartWednesday = -1, .EndWednesday = -1, .StartThursday = 1700, .EndThursday = 2200,
                            .StartFriday = -1, .EndFriday = -1, .StartSaturday = start, .EndSaturday = finish}
                        Dim code As Integer, day As String = Nothing
                        Return If(optionsInterface.ValidateSetupWizardHours(o, code, day), "ok", code & " " & day)
                    End Function
        Assert.Equal("ok", check(-1, -1, 60))
        ' 1700 to 2400 is seven hours, long enough for a 300-minute reservation.
        Assert.Equal("ok", check(1700, 2400, 300))
        Assert.Equal("732 Saturday", check(1700, -1, 60))
        Assert.Equal("733 Saturday", check(-1, 2200, 60))
        Assert.Equal("734 Saturday", check(2200, 1700, 60))
        ' Codes: 732 is a start with no end, 733 an end with no start, 734 a start after its end,
        ' and 868 equal times.
        Assert.Equal("868 Saturday", check(1800, 1800, 60))
        ' 869 is opening hours shorter than one reservation: 1800 to 1830 is 30 minutes against
        ' 60.
        Assert.Equal("869 Saturday", check(1800, 1830, 60))
        ' Saturday is closed, so it passes, and Thursday's five hours (300 minutes) is too short
        ' for 330.
        Assert.Equal("869 Thursday", check(-1, -1, 330))
    End Sub

    <Fact> Public Sub NextBackupTimeIsTheNextDailyOrWeeklySlot()
        Dim nextTime = Function(frequency As Integer, day As DayOfWeek, time As Integer)
                           Return BackupsInterface.CalculateNextBackupTime(New Backups With {.Frequency = frequency, .BackupDay = day, .BackupTime = time})
                       End Function
        ' Daily at 00:00: today's midnight has already passed, so the next run is tomorrow at
        ' 00:00, whatever the day value.
        Assert.Equal(Today.AddDays(1), nextTime(1, Today.AddDays(3).DayOfWeek, 0))
        Assert.Equal(Today.AddDays(3).AddHours(23).AddMinutes(45), nextTime(2, Today.AddDays(3).DayOfWeek, 2345))
        ' Weekly on today's day at 00:00 has already passed, so the next run is a full week ahead.
        Assert.Equal(Today.AddDays(7), nextTime(2, Today.DayOfWeek, 0))
        Dim daily = nextTime(1, DayOfWeek.Sunday, 1230)
        Assert.Equal(New TimeSpan(12, 30, 0), daily.TimeOfDay)
        Assert.True(daily > Now AndAlso daily <= Now.AddDays(1))
    End Sub

    <Fact> Public Sub TimesAreFormattedAndCountedInPeriods()
        ' 0 and 2400 both read as 12:00 AM; noon reads PM, as in 1205 giving 12:05 PM.
        Assert.Equal({"7:30 PM", "12:00 AM", "12:00 AM", "12:05 PM"}, {1930, 0, 2400, 1205}.Select(AddressOf FormatReservationTime))
        Assert.Equal({60, 30, 15, 10}, {1, 2, 3, 4}.Select(AddressOf GetPeriodMinutes))
        ' With 30-minute periods, 1945 goes to 2015; with 10-minute periods, 1950 goes to 2000,
        ' carrying into the next hour.
        Assert.Equal({2015, 2000, 1800}, {GetNextTimePeriod(1945, 2), GetNextTimePeriod(1950, 4), GetNextTimePeriod(1700, 1)})
        ' Only whole periods count: 1800 to 1930 is 90 minutes, 3 periods of 30; 1750 to 1810 is
        ' 20 minutes, 2 periods of 10; 59 minutes is 0 periods of 60.
        Assert.Equal({3, 2, 0}, {GetDiffInPeriods(2, 1800, 1930), GetDiffInPeriods(4, 1750, 1810), GetDiffInPeriods(1, 1800, 1859)})
        Dim cbo As New ComboBox
        FillHoursCombo(cbo, 3, False, True)
        Dim list = CType(cbo.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToArray()
        Assert.Equal({-1, 0, 15}, list.Take(3))
        Assert.Equal(2400, list.Last())
        ' At granularity 3 (15 minutes) the list is -1, then 96 quarter hours from 0 to 2345, then
        ' 2400: 98 rows.
        Assert.Equal(98, list.Length)
    End Sub
End Class
