' Runs a step-by-step setup form that either points the application's configuration at an existing
' .rms database or creates a new one from a starter template, then fills it with reservation
' options, call options and an administrator account. Next and Back handlers move between ten
' tabs: welcome, database type, existing file, new folder and name, frequency, hours, length,
' occupancy, area code and review. mintCameFromTab records which branch was taken, so Back on the
' review tab and SaveOptions know whether the new-database path was used. On the new-database
' branch the user picks a folder in a drive and folder tree that loads as it is expanded, and the
' selected node sets mstrNewDbPath. FormToObject copies control values into mobjOptions twice:
' before the hours are validated and again just before saving. mblnClosing links Finish, the
' Cancel buttons and the form's Closing event, so the cancel prompt appears once and not after a
' successful Finish.
#Region " Imports "
Imports System.IO
Imports System.Data.sqlclient
Imports System.Web
Imports System.Diagnostics.EventLog
#End Region

Partial Public Class SetupWizard
	Inherits System.Windows.Forms.Form

#Region " Wizard Form Routines "
	''' <summary>
	''' Prepares the controls before any tab is shown: the granularity list comes from the
	''' RESERVATIONGRANULARITY static table, and the two option objects created here are the ones
	''' FormToObject fills and SaveOptions writes.
	''' </summary>
	Private Sub SetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Cursor.Current = Cursors.WaitCursor
		rmsDataAccess.staticInfo.fillCombo(cboReservationGranularity, "RESERVATIONGRANULARITY", "VALUE")
		rmsControls.controlUtils.FormatC1TextOnlyNumbers(ctxtMaximumOccupancy, 3)
		rmsControls.controlUtils.FormatC1TextOnlyNumbers(ctxtDefaultAreaCode, 3)

		mobjOptions = New rmsDefinitions.Options
		mobjCallOptions = New rmsDefinitions.CallOptions

		Me.Text = rmsDefinitions.Messages.GetString(825)

		FillAreaPhoneCombos()

		' Default texts are needed because FormToObject converts these combos' Text with CInt,
		' which fails on an empty string; 3 and 7 lie within the 1–5 and 1–15 ranges
		' FillAreaPhoneCombos adds.
		cboDefaultAreaCodeLength.Text = "3"
		cboDefaultPhoneNumLength.Text = "7"

		Me.UltraTree1.Override.ActiveNodeAppearance.BackColor = Color.Khaki
	End Sub


	''' <summary>
	''' A close that did not come through Finish or a confirmed cancel, such as the window's close
	''' box, goes through HandleCancel, and answering No cancels it. When mblnClosing is already
	''' True the close proceeds without another prompt.
	''' </summary>
	Private Sub SetupWizard_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim blnContinue As Boolean

		If mblnClosing = False Then
			blnContinue = HandleCancel()

			If blnContinue = False Then
				'cancel the close event
				e.Cancel = True
				'reset the  closing flag
				mblnClosing = False
			End If
		End If

	End Sub

	Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
		' The help topic is chosen by the index of the current tab, so the case order must match
		' the tab order; setting Handled stops default help processing.
		Select Case tabSetup.SelectedTab.Index
			Case 0
				rmsControls.FormUtils.ShowHelpByTopic(Me, "runningthesetupapplication.htm")
			Case 1
				rmsControls.FormUtils.ShowHelpByTopic(Me, "database.htm")
			Case 2
				rmsControls.FormUtils.ShowHelpByTopic(Me, "useexistingdatabase.htm")
			Case 3
				rmsControls.FormUtils.ShowHelpByTopic(Me, "createanewdatabase.htm")
			Case 4
				rmsControls.FormUtils.ShowHelpByTopic(Me, "frequencyforreservations.htm")
			Case 5
				rmsControls.FormUtils.ShowHelpByTopic(Me, "reservationtimes.htm")
			Case 6
				rmsControls.FormUtils.ShowHelpByTopic(Me, "reservationlength.htm")
			Case 7
				rmsControls.FormUtils.ShowHelpByTopic(Me, "maximumoccupancy.htm")
			Case 8
				rmsControls.FormUtils.ShowHelpByTopic(Me, "telephoneareacode.htm")
			Case 9
				rmsControls.FormUtils.ShowHelpByTopic(Me, "ready.htm")
		End Select
		hlpevent.Handled = True
	End Sub

	Private Sub btnNextWelcome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextWelcome.Click
		'start the db-type tab
		tabSetup.SelectedTab = tabSetup.Tabs(1)
	End Sub

	Private Sub btnBackDbType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDbType.Click
		tabSetup.SelectedTab = tabSetup.Tabs(0)
	End Sub

	''' <summary>
	''' Branches the wizard: an existing database goes to tab 2 and a new one to tab 3, and
	''' mintCameFromTab is set so later steps know which branch is active. A new database can only
	''' be made by copying the starter template, so the application exits here if the template is
	''' missing, before the folder tree is built.
	''' </summary>
	Private Sub btnNextDbType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDbType.Click
		If optExisting.Checked = True Then
			'go to the database select
			mintCameFromTab = 2
			tabSetup.SelectedTab = tabSetup.Tabs(2)
			ctxtDatabaseName.Focus()
		Else
			mintCameFromTab = 3
			If VerifyStarter() = False Then
				rmsDefinitions.Messages.ShowErrorMessage(758)
				Application.Exit()
				Exit Sub
			End If
			loadtree()
			'go to the location tab
			tabSetup.SelectedTab = tabSetup.Tabs(3)
			ctxtDbFilename.Focus()
		End If

	End Sub

	Private Sub btnBrowseDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDbSelect.Click
		'set the location of the existing database
		' A cancelled dialog returns the text box contents unchanged.
		ctxtDatabaseName.Text = FindExistingDb(ctxtDatabaseName.Text)

	End Sub

	Private Sub btnBackDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDbSelect.Click
		'start the db-type tab
		tabSetup.SelectedTab = tabSetup.Tabs(1)
		optExisting.Focus()
	End Sub

	Private Sub btnNextDbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDbSelect.Click
		Dim blnResult As Boolean
		blnResult = VerifyExistingDbLocation()

		If blnResult = False Then
			rmsDefinitions.Messages.ShowErrorMessage(756)
			Exit Sub
		Else
			' Splits the chosen file into folder and name; for D:\Data\Shop.rms this gives
			' mstrNewDbPath D:\Data and mstrDbName Shop, which SaveOptions writes as DataDirectory
			' D:\Data\ and DatabaseName Shop. The option tabs are skipped and the wizard goes
			' straight to review.
			mstrDbName = Path.GetFileNameWithoutExtension(ctxtDatabaseName.Text)
			mstrNewDbPath = Path.GetDirectoryName(ctxtDatabaseName.Text)
			tabSetup.SelectedTab = tabSetup.Tabs(9)
			optExisting.Focus()
		End If
	End Sub

	Private Sub btnBackDbLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackDbLocation.Click
		'start the db-type tab
		tabSetup.SelectedTab = tabSetup.Tabs(1)
		optNew.Focus()
	End Sub

	Private Sub btnNextDbLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDbLocation.Click
		Dim blnResult As Boolean

		' mstrNewDbPath is Nothing while no drive or folder node has been selected in the tree.
		If mstrNewDbPath = Nothing Then
			rmsDefinitions.Messages.ShowErrorMessage(877)
			Exit Sub
		End If

		' IsDriveReady shows its own message when it fails, so no second message is shown here;
		' after it passes, VerifyDbLocation checks the file name.
		blnResult = IsDriveReady(mstrNewDbPath)
		If blnResult = False Then
			Exit Sub
		Else
			blnResult = VerifyDbLocation()
			If blnResult = False Then
				rmsDefinitions.Messages.ShowErrorMessage(756)
				Exit Sub
			Else
				tabSetup.SelectedTab = tabSetup.Tabs(4)
				cboReservationGranularity.Focus()
			End If
		End If
	End Sub

	Private Sub btnBackFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackFrequency.Click
		tabSetup.SelectedTab = tabSetup.Tabs(3)
		ctxtDbFilename.Focus()
	End Sub

	Private Sub btnNextFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextFrequency.Click
		tabSetup.SelectedTab = tabSetup.Tabs(5)

		' The hour and length lists depend on the granularity chosen on the previous tab, so they
		' are rebuilt every time this tab is entered, including after going back and changing the
		' granularity.
		FillHoursCombos()

		cboStartSunday.Focus()
	End Sub

	Private Sub btnBackHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackHours.Click
		tabSetup.SelectedTab = tabSetup.Tabs(4)
		cboReservationGranularity.Focus()
	End Sub

	Private Sub btnNextHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextHours.Click
		Dim blnValid As Boolean

		' FormToObject must run first, because ValidateHours checks the day times and reservation
		' length held in mobjOptions, not the controls.
		FormToObject()

		blnValid = ValidateHours()

		If blnValid Then
			tabSetup.SelectedTab = tabSetup.Tabs(6)
			cboReservationLength.Focus()
		End If
	End Sub

	Private Sub btnBackLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackLength.Click
		tabSetup.SelectedTab = tabSetup.Tabs(5)
		cboStartSunday.Focus()
	End Sub

	Private Sub btnNextLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextLength.Click
		tabSetup.SelectedTab = tabSetup.Tabs(7)
		ctxtMaximumOccupancy.Focus()
	End Sub

	Private Sub btnBackOccupancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackOccupancy.Click
		tabSetup.SelectedTab = tabSetup.Tabs(6)
		cboReservationLength.Focus()
	End Sub

	Private Sub btnNextOccupancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextOccupancy.Click
		' A blank occupancy box blocks the step with message 731; the KeyPress handler keeps the
		' box to digits only.
		If ctxtMaximumOccupancy.Text.Trim.Length = 0 Then
			rmsDefinitions.Messages.ShowErrorMessage(731)
			ctxtMaximumOccupancy.Focus()
		Else
			tabSetup.SelectedTab = tabSetup.Tabs(8)
			ctxtDefaultAreaCode.Focus()
		End If

	End Sub

	Private Sub btnBackAreaCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackAreaCode.Click
		tabSetup.SelectedTab = tabSetup.Tabs(7)
		ctxtMaximumOccupancy.Focus()
	End Sub


	Private Sub btnNextAreaCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextAreaCode.Click
		' A blank area code is accepted only after the user confirms message 759 with OK. Both
		' routes set mintCameFromTab to 8, and that value is what makes SaveOptions create a new
		' database.
		If ctxtDefaultAreaCode.Text.Trim.Length = 0 Then
			Dim intResult As MsgBoxResult 'this will be set by the user input.

			'display a meaningful message to the user.
			intResult = rmsDefinitions.Messages.ShowQuestion(759, True)

			If intResult = MsgBoxResult.Ok Then
				mintCameFromTab = 8

				tabSetup.SelectedTab = tabSetup.Tabs(9)
				btnFinish.Focus()
			End If
			ctxtDefaultAreaCode.Focus()
		Else
			mintCameFromTab = 8

			tabSetup.SelectedTab = tabSetup.Tabs(9)
			btnFinish.Focus()
		End If

	End Sub

	Private Sub btnBackReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackReview.Click
		' Returns to tab 2 on the existing-database branch or to tab 8 on the new-database branch.
		tabSetup.SelectedTab = tabSetup.Tabs(mintCameFromTab)
		ctxtDefaultAreaCode.Focus()
	End Sub

	Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
		Dim blnWrote As Boolean

		' The form closes only when SaveOptions succeeds; mblnClosing is set first so the Closing
		' handler skips the cancel question, and DialogResult OK tells the caller that setup
		' completed.
		blnWrote = SaveOptions()
		If blnWrote Then
			mblnClosing = True
			Me.DialogResult = DialogResult.OK
			Me.Close()
		End If

	End Sub
	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

	End Sub

	''' <summary>
	''' One handler serves the Cancel button on every tab.
	''' </summary>
	Private Sub CancelSetup(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelWelcome.Click, btnCancelDbType.Click, btnCancelDbSelect.Click, btnCancelDbLocation.Click, btnCancelFrequency.Click, btnCancelLength.Click, btnCancelOccupancy.Click, btnCancelReview.Click, btnCancelAreaCode.Click, btnCancelHours.Click
		'handle the cancel click
		HandleCancel()

	End Sub

	''' <summary>
	''' Asks message 757. On Yes it sets mblnClosing before calling Close, so the Closing handler
	''' lets the close through instead of asking again, and returns True; on No it returns False,
	''' which the Closing handler turns into e.Cancel.
	''' </summary>
	Private Function HandleCancel() As Boolean
		If mblnClosing = False Then
			If rmsDefinitions.Messages.ShowQuestion(757) = MsgBoxResult.Yes Then
				'set the closing flag so we don't do this again.
				mblnClosing = True
				Me.Close()
				Return True
			Else
				Return False
			End If
		End If

	End Function
	''' <summary>
	''' Returns the selected file path, or the text it was given when the dialog is cancelled, so
	''' the caller's text box keeps its value.
	''' </summary>
	Private Function FindExistingDb(ByVal strInitialDir As String) As String
		Dim objOpen As New OpenFileDialog

		objOpen.Title = "Find Database"
		If strInitialDir.Length <> 0 Then
			objOpen.InitialDirectory = Path.GetFullPath(strInitialDir)
		Else
			objOpen.InitialDirectory = Directory.GetCurrentDirectory
		End If
		objOpen.Filter = "(*.rms) | *.rms"
		objOpen.FilterIndex = 2
		' RestoreDirectory puts the process's current directory back after the dialog; this
		' matters because Starter.smr is found by a relative path.
		objOpen.RestoreDirectory = True
		objOpen.Multiselect = False
		objOpen.FileName = ""
		objOpen.CheckFileExists = False 'we will do this ourselves
		If objOpen.ShowDialog = DialogResult.OK Then
			Return objOpen.FileName
		Else
			'the user cancelled do not change whe value in the text box
			Return strInitialDir
		End If
	End Function

	''' <summary>
	''' Starter.smr is a relative name, so it is looked up in the process's current directory.
	''' </summary>
	Private Function VerifyStarter() As Boolean
		Dim objInfo As FileInfo
		Dim strSourceFile As String

		strSourceFile = "Starter.smr"
		objInfo = New FileInfo(strSourceFile)
		If objInfo.Exists Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Only checks that some name was entered.
	''' </summary>
	Private Function VerifyExistingDbLocation() As Boolean
		If ctxtDatabaseName.Text.Trim.Length = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>True when the chosen folder can be reached; otherwise says so (877).</summary>
	Private Function IsDriveReady(ByVal strPath As String) As Boolean
		If Directory.Exists(strPath) Then Return True
		rmsDefinitions.Messages.ShowErrorMessage(877)
		Return False
	End Function

	''' <summary>
	''' Builds the same path SaveOptions later copies the template to; a blank name or an existing
	''' file there returns False, and the caller then shows message 756.
	''' </summary>
	Private Function VerifyDbLocation() As Boolean
		If ctxtDbFilename.Text.Trim.Length = 0 OrElse File.Exists(mstrNewDbPath & "\" & ctxtDbFilename.Text & ".rms") Then
			Return False
		Else
			Return True
		End If
	End Function

#End Region

#Region " Reservation Section Routines "
	''' <summary>
	''' Each day's start and end combo is filled using the integer granularity selected on the
	''' frequency tab, as is the reservation length list.
	''' </summary>
	Private Sub FillHoursCombos()
		Dim intGran As Integer

		intGran = CInt(cboReservationGranularity.SelectedValue)

		rmsInterface.CommonUtils.FillHoursCombo(cboStartSunday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndSunday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartMonday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndMonday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartTuesday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndTuesday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartWednesday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndWednesday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartThursday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndThursday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartFriday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndFriday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboStartSaturday, intGran, False, True)
		rmsInterface.CommonUtils.FillHoursCombo(cboEndSaturday, intGran, False, True)

		rmsInterface.optionsInterface.LoadReservationLengthList(cboReservationLength, intGran)

	End Sub

	''' <summary>
	''' Items are added as text because FormToObject reads these combos through Text, not
	''' SelectedValue.
	''' </summary>
	Private Sub FillAreaPhoneCombos()
		Dim i As Integer

		For i = 1 To 5
			cboDefaultAreaCodeLength.Items.Add(i.ToString())
		Next

		For i = 1 To 15
			cboDefaultPhoneNumLength.Items.Add(i.ToString())
		Next

	End Sub

	''' <summary>
	''' The shared routine reports a failing error code and the day it concerns; each handled code
	''' shows its message with the day name filled in, and the wizard does not advance.
	''' </summary>
	Private Function ValidateHours() As Boolean
		Dim blnResult As Boolean

		Dim intErrorCode As Integer
		Dim strWhichDay As String

		'USE COMMON VALIDATION ROUTINE IN INTERFACE
		blnResult = rmsInterface.optionsInterface.ValidateSetupWizardHours(mobjOptions, intErrorCode, strWhichDay)

		If blnResult = False Then
			Select Case intErrorCode

				Case 732
					rmsDefinitions.Messages.ShowErrorMessage(intErrorCode, strWhichDay)
					Return False

				Case 733
					rmsDefinitions.Messages.ShowErrorMessage(intErrorCode, strWhichDay)
					Return False

				Case 734
					'close time must be greater than open time
					rmsDefinitions.Messages.ShowErrorMessage(intErrorCode, strWhichDay)
					Return False

				Case 868
					'reservations are not allowed to end at the same time they begin
					rmsDefinitions.Messages.ShowErrorMessage(intErrorCode, strWhichDay)
					Return False

				Case 869
					'the reservation length must be less than the length of time from the start time to the end time.
					rmsDefinitions.Messages.ShowErrorMessage(intErrorCode, strWhichDay)
					Return False

			End Select
		End If

		Return True

	End Function
#End Region

	''' <summary>
	''' Copies every wizard control into mobjOptions. It is called from the hours tab, when
	''' occupancy and area code may still be blank, and again in SaveOptions once all tabs are
	''' filled.
	''' </summary>
	Private Sub FormToObject()
		mobjOptions.Granularity = CInt(cboReservationGranularity.SelectedValue)
		mobjOptions.ReservationLength = CInt(cboReservationLength.SelectedValue)

		'maxoccupancy
		If ctxtMaximumOccupancy.Text.Length <> 0 Then
			mobjOptions.MaximumOccupancy = CInt(ctxtMaximumOccupancy.Value)
		Else
			' A blank occupancy box stores Nothing, the default of the property's type; this
			' happens on the first call from the hours tab.
			mobjOptions.MaximumOccupancy = Nothing
		End If

		'default area code
		If ctxtDefaultAreaCode.Text.Length <> 0 Then
			mobjOptions.DefaultAreaCode = ctxtDefaultAreaCode.Text
		Else
			' A blank area code is stored as an empty string, which the area-code tab allows after
			' confirmation.
			mobjOptions.DefaultAreaCode = ""
		End If

		'default phone number length
		mobjOptions.DefaultAreaCodeLength = CInt(cboDefaultAreaCodeLength.Text)
		mobjOptions.DefaultTelephoneLength = CInt(cboDefaultPhoneNumLength.Text)

		mobjOptions.StartSunday = CInt(cboStartSunday.SelectedValue)
		mobjOptions.EndSunday = CInt(cboEndSunday.SelectedValue)

		mobjOptions.StartMonday = CInt(cboStartMonday.SelectedValue)
		mobjOptions.EndMonday = CInt(cboEndMonday.SelectedValue)

		mobjOptions.StartTuesday = CInt(cboStartTuesday.SelectedValue)
		mobjOptions.EndTuesday = CInt(cboEndTuesday.SelectedValue)

		mobjOptions.StartWednesday = CInt(cboStartWednesday.SelectedValue)
		mobjOptions.EndWednesday = CInt(cboEndWednesday.SelectedValue)

		mobjOptions.StartThursday = CInt(cboStartThursday.SelectedValue)
		mobjOptions.EndThursday = CInt(cboEndThursday.SelectedValue)

		mobjOptions.StartFriday = CInt(cboStartFriday.SelectedValue)
		mobjOptions.EndFriday = CInt(cboEndFriday.SelectedValue)

		mobjOptions.StartSaturday = CInt(cboStartSaturday.SelectedValue)
		mobjOptions.EndSaturday = CInt(cboEndSaturday.SelectedValue)
	End Sub

	''' <summary>
	''' Returns True once the configuration, and for a new database its contents, has been written;
	''' btnFinish closes the form only then. A mintCameFromTab of 8 means the new-database branch
	''' was completed.
	''' </summary>
	Private Function SaveOptions() As Boolean
		Dim objAccount As rmsDefinitions.Accounts
		Dim objCrypto As rmsInterface.Crypto
		Dim bytPassword As Byte()
		Dim lngReturn As Integer
		Dim blnReturn As Boolean

		objAccount = New rmsDefinitions.Accounts
		objCrypto = New rmsInterface.Crypto

		Cursor.Current = Cursors.WaitCursor

		If mintCameFromTab = 8 Then  'then write the new database path to the config file
			'write away an Access db
			blnReturn = VerifyStarter()
			If blnReturn = False Then
				rmsDefinitions.Messages.ShowErrorMessage(758)
				Application.Exit()
				Return False
			End If

			'Create Database File From Template 
			Dim strSourceFile As String
			Dim strDestinationFile As String
			Dim objSource As FileInfo
			Dim objFileCopied As FileInfo
			Dim strExtension As String

			strSourceFile = "Starter.smr"
			objSource = New FileInfo(strSourceFile)
			strExtension = "rms"
			strDestinationFile = mstrNewDbPath & "\" & ctxtDbFilename.Text & "." & strExtension
			' VerifyDbLocation refused a name whose file is already in that folder. For
			' example, folder D:\Data and name Shop give D:\Data\Shop.rms.
			objFileCopied = objSource.CopyTo(strDestinationFile, True)

			'insert the new db name
			rmsDataAccess.ConfigInfo.SetText("DBCONFIG", "DataDirectory", mstrNewDbPath & "\")
			rmsDataAccess.ConfigInfo.SetText("DBCONFIG", "DatabaseName", ctxtDbFilename.Text)

			'logon to the db.
			blnReturn = rmsInterface.Database.OpenDatabase()
			' Runs again so values entered after the hours tab, such as occupancy, area code and
			' phone lengths, reach mobjOptions.
			FormToObject()
			'save data
			rmsDataAccess.dbSQLBase.BeginTransaction()

			lngReturn = rmsInterface.optionsInterface.Add(mobjOptions)

			If lngReturn = -1 Then
				rmsDataAccess.dbSQLBase.RollbackTransaction()
				Return False
			End If

			mobjCallOptions.UseCallDisplay = False

			lngReturn = rmsInterface.CallOptionsInterface.Add(mobjCallOptions)

			If lngReturn = -1 Then
				rmsDataAccess.dbSQLBase.RollbackTransaction()
				Return False
			End If

			objAccount.AccountName = "Admin"
			'create and assign encrypted password
			objAccount.Password = "admin"
			bytPassword = objCrypto.EncryptPassword("admin")
			' The stored password is the Unicode string form of the bytes returned by
			' EncryptPassword, replacing the value assigned two lines above.
			objAccount.Password = System.Text.Encoding.Unicode.GetString(bytPassword)

			objAccount.Privilege = 1
			objAccount.Status = 1
			lngReturn = rmsInterface.AccountsInterface.Add(objAccount)
			If lngReturn = -1 Then
				rmsDataAccess.dbSQLBase.RollbackTransaction()
				Return False
			End If

			' Commits only after all three inserts have succeeded.
			rmsDataAccess.dbSQLBase.CommitTransaction()

			rmsDefinitions.Messages.ShowInformation(872) 'Database has been created

			Return True
		Else
			'set the current db location
			rmsDataAccess.ConfigInfo.SetText("DBCONFIG", "DataDirectory", mstrNewDbPath & "\")
			rmsDataAccess.ConfigInfo.SetText("DBCONFIG", "DatabaseName", mstrDbName)
			Return True
		End If

	End Function

	Private Sub ctxtMaximumOccupancy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtMaximumOccupancy.KeyPress
		'only allow numeric values to be entered in the field
		If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back)) Then
			e.Handled = True
		End If
	End Sub

	Private Sub ctxtDefaultAreaCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtDefaultAreaCode.KeyPress
		'only allow numeric values to be entered in the field
		If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back)) Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' The root node has an empty key, which LoadTreeNodes treats as the computer and fills with
	''' the logical drives. Deeper levels are loaded only when a node is expanded.
	''' </summary>
	Private Sub loadtree()
		Dim objNode As Infragistics.Win.UltraWinTree.UltraTreeNode

		' Add a root "My Computer" to the tree view.
		objNode = Me.UltraTree1.Nodes.Add("", MYCOMPUTER)
		objNode.Override.NodeAppearance.Image = 2

		' Add child drives.
		LoadTreeNodes(Me.UltraTree1.Nodes(0), False, False)

		' Expand "My Computer".
		objNode.Expanded = True
		'select the c drive
		SelectPathInTree("C:\")
	End Sub

	Private Sub ultraTree1_BeforeExpand(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.CancelableNodeEventArgs) Handles UltraTree1.BeforeExpand
		' Load nodes beneath this one.
		LoadTreeNodes(e.TreeNode, True, False)
	End Sub

	Private Sub ultraTree1_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UltraTree1.AfterSelect
		' Skips the root node, whose key is empty, so mstrNewDbPath only receives a drive or
		' folder path from a node's Tag.
		If e.NewSelections(0).Key <> "" Then
			mstrNewDbPath = CStr(e.NewSelections(0).Tag)
		End If
	End Sub

	''' <summary>
	''' Returns True on success and False when any step throws, for example when listing a drive
	''' that is not ready.
	''' </summary>
	Private Function LoadTreeNodes(ByVal parentNode As Infragistics.Win.UltraWinTree.UltraTreeNode, ByVal loadDirectories As Boolean, ByVal loadFiles As Boolean) As Boolean
		' Load files and subdirectories beneath this node.
		' Set loadDirectories to True to load directories.
		' Set loadFiles to True to load files.
		Dim childNode As Infragistics.Win.UltraWinTree.UltraTreeNode
		Dim deleteNode As Infragistics.Win.UltraWinTree.UltraTreeNode
		Dim node_name As String
		Dim dir_names() As String
		Dim file_names() As String

		Try
			' See if this node holds a computer.
			If parentNode.Key = "" Then
				'  Get the logical drives.
				Dim drives() As String = Directory.GetLogicalDrives()

				' Add the drives to the TreeView.
				Me.UltraTree1.BeginUpdate()

				For Each node_name In drives
					' Keys are lowercased paths, while Tag keeps the path as returned; AfterSelect
					' copies the Tag into mstrNewDbPath.
					childNode = parentNode.Nodes.Add(node_name.ToLower, node_name)
					childNode.Tag = node_name
					' Forcing the expansion indicator shows an expander before any children exist,
					' so BeforeExpand gets the chance to load them.
					childNode.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Always
					' A:\ gets its own image index without calling GetDriveTypeApi; other drives
					' get an image by drive type, and other types only reserve image space.
					If node_name = "A:\" Then
						childNode.Override.NodeAppearance.Image = 3
					Else
						Select Case GetDriveTypeApi(node_name)
							Case DRIVE_REMOVABLE, DRIVE_CDROM
								childNode.Override.NodeAppearance.Image = 5
							Case DRIVE_FIXED
								childNode.Override.NodeAppearance.Image = 4
							Case Else
								childNode.Override.ReserveImageSpace = Infragistics.Win.DefaultableBoolean.[True]
						End Select
					End If
				Next node_name
				Me.UltraTree1.EndUpdate()
			ElseIf loadDirectories Or loadFiles Then
				Me.UltraTree1.BeginUpdate()

				' Get a list of this node's subdirectories and empty this node's child nodes.
				For Each childNode In parentNode.Nodes
					childNode.Text = ""
				Next childNode

				If loadDirectories Then
					' Add directories.
					dir_names = Directory.GetDirectories(CStr(parentNode.Tag))
					For Each node_name In dir_names
						If parentNode.Nodes.Exists(node_name) Then
							parentNode.Nodes(node_name).Text = RemovePath(node_name)
							parentNode.Nodes(node_name).Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Always
						Else
							childNode = parentNode.Nodes.Add(node_name.ToLower, RemovePath(node_name))
							childNode.Tag = node_name
							childNode.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Always
							childNode.Override.NodeAppearance.Image = 0
						End If
					Next node_name
				End If

				If loadFiles Then
					' Add files.
					file_names = Directory.GetFiles(CStr(parentNode.Tag))
					For Each node_name In file_names
						If parentNode.Nodes.Exists(node_name) Then
							parentNode.Nodes(node_name).Text = RemovePath(node_name)
						Else
							childNode = parentNode.Nodes.Add(node_name.ToLower, RemovePath(node_name))
							childNode.Tag = node_name
							childNode.Override.NodeAppearance.Image = 1
						End If
					Next node_name
				End If

				' Remove any child items that are still empty.
				For Each deleteNode In parentNode.Nodes.All
					If deleteNode.Text = "" Then
						parentNode.Nodes.Remove(deleteNode)
					End If
					Me.UltraTree1.EndUpdate()
				Next
			End If
			Return True
		Catch
			Return False
		Finally
			' The update is ended here even when an exception was caught.
			Me.UltraTree1.EndUpdate()
		End Try

	End Function


End Class
