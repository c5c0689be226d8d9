' Handles the main form's menu and popup clicks and a recurring timer. Each menu key is dispatched
' by a Select Case, either to a helper routine or to a newly created form. Dialog-styled forms are
' prepared with SetDialogFormProperties and most are shown modally. The search and report windows
' get SetFormProperties and open modeless. Before the popup drops down, its buttons are enabled
' from the summary option and the selected grid row, and a right-click first moves the grid's
' current row under the pointer. The timer refreshes the date displays when the calendar day
' changes and raises a backup warning once the scheduled time has passed.
Option Strict Off
Option Explicit On 

Imports System.IO
Imports C1.Win.C1FlexGrid
Imports rmsDataAccess
Imports rmsDefinitions.Messages
Imports rmsDefinitions.Constants
Imports rmsInterface.ReservationsInterface
Imports rmsInterface.BackupsInterface
Imports rmsControls.FormUtils


Partial Public Class Main
	Inherits baseForm


#Region "Toolbar Event Handlers----------------------------------------------------------------------------------------------------------------------------"

	Private Sub mnuMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles mnuMain.ToolClick

		Select Case e.Tool.Key

			'-- FILE -----------------------------------------------		
			Case "mnuFileLogout"
				' Logout and Exit both close the form and differ only in mblnLogout, which is set
				' before Close so it is already in place while the form closes.
				mblnLogout = True
				Me.Close()

			Case "mnuFileExport"


			Case "mnuFileExit"
				mblnLogout = False
				Me.Close()

			Case "mnuFileOpen"
				OpenExistingDb()

				'-- RESERVATIONS --------------------------------
			Case "mnuReservationsNew"
				DoNewReservation()

			Case "mnuReservationsPast"
				DoPastReservation()

				'-- CUSTOMERS ----------------------------------
			Case "mnuCustomersNew"
				Dim frmEditCust As New customer

				'-- Set Form Properties
				SetDialogFormProperties(frmEditCust)

				frmEditCust.CustomerId = 0
				frmEditCust.ShowDialog()

			Case "mnuCustomersImport"
				Dim frmImport As New CustomerImportWizard

				'-- Set Form Properties
				SetDialogFormProperties(frmImport)

				frmImport.ShowDialog()

			Case "mnuTableMaps"
				DoTableMap()

			Case "mnuTableOptions"
				Dim frmTableOptions As New TableOptions
				SetDialogFormProperties(frmTableOptions)
				frmTableOptions.ShowDialog()


			Case "mnuCustomersFind"
				Dim frmSearch As New search
				SetFormProperties(frmSearch)
				frmSearch.Show()

				'-- TOOLS ---------------------------------------
			Case "mnuToolsAccounts"
				Dim frmAccounts As New accounts
				SetDialogFormProperties(frmAccounts)
				frmAccounts.ShowDialog()

			Case "mnuToolsOptions"
				Dim frmOptions As New options

				SetDialogFormProperties(frmOptions)
				frmOptions.ShowDialog()

				' This runs only after the modal Options dialog has returned, so the call display
				' is rebuilt from whatever was saved there.
				SetupCallDisplay()

				'-- Get new Backup schedule Object just in case it changed.
				mobjScheduleBackup = GetBackupSchedule()

			Case "mnuToolsSetNoShows"
				Dim frmNoShows As New NoShows
				SetDialogFormProperties(frmNoShows)
				frmNoShows.ShowDialog()


			Case "mnuToolsOccasions"
				Dim frmOcc As New Occasion
				SetDialogFormProperties(frmOcc)
				' StartPosition is set after SetDialogFormProperties, so centring on screen
				' overrides any position that helper assigned.
				frmOcc.StartPosition = FormStartPosition.CenterScreen
				frmOcc.ShowDialog()


			Case "mnuToolsDatabaseBackup"
				Dim frmBack As New Backup
				SetDialogFormProperties(frmBack)
				frmBack.ShowDialog()


			Case "mnuToolsDatabaseRestore"
				Dim frmRestore As New Restore
				SetDialogFormProperties(frmRestore)
				frmRestore.ShowDialog()

			Case "mnuToolsDatabaseRepair"
				Dim dlgRepair As New Repair
				SetDialogFormProperties(dlgRepair)
				dlgRepair.ShowDialog()


			Case "mnuReportsReservations"
				Dim dlgRes As New ResByDayReportDlg
				SetFormProperties(dlgRes)
				dlgRes.Show()

			Case "mnuReportsCustomersListing"
				Dim dlgCus As New CustomerReportDlg
				SetFormProperties(dlgCus)
				dlgCus.Show()

			Case "mnuReportsCustomersNew"
				Dim dlgNewCus As New NewCustomerReportDlg
				SetFormProperties(dlgNewCus)
				' New and Lost customer reports use the same dialog class and differ only in the
				' argument passed to Show: 1 here, 0 for Lost.
				dlgNewCus.Show(1)

			Case "mnuReportsCustomersLost"
				Dim dlgLostCust As New NewCustomerReportDlg
				SetFormProperties(dlgLostCust)
				dlgLostCust.Show(0)

			Case "mnuReportsTrends"
				Dim dlgTrends As New TrendsReportDlg
				SetFormProperties(dlgTrends)
				dlgTrends.Show()

			Case "mnuReportsTable"
				DoTableReport()

			Case "mnuReportsCallLog"
				Dim dlgCallsByDay As New CallsByDayReportDlg
				SetFormProperties(dlgCallsByDay)
				dlgCallsByDay.Show()

				'-- HELP -----------------------------------------			
			Case "mnuHelpTopics"
				ShowHelpTOC(Me)

			Case "mnuHelpCheckUpdates"
				Dim frmCheckUpdates As New CheckUpdates
				SetDialogFormProperties(frmCheckUpdates)
				' Unlike the other dialog-styled forms in this handler, Check Updates and About
				' are opened with Show, so the menu handler returns at once.
				frmCheckUpdates.Show()

			Case "mnuHelpAbout"
				Dim frmAbout As New About
				SetDialogFormProperties(frmAbout)
				frmAbout.StartPosition = FormStartPosition.CenterScreen
				frmAbout.Show()

		End Select

	End Sub


	Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick

		Select Case e.Tool.Key
			Case "mnuPopViewReservation"
				EditReservation()

			Case "mnuPopViewCustomer"
				EditCustomer()

			Case "mnuPopAddReservation"
				DoNewReservation()
		End Select

	End Sub


	Private Sub UltraToolbarsManager1_BeforeToolDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolDropdownEventArgs) Handles UltraToolbarsManager1.BeforeToolDropdown
		' View Reservation and View Customer start enabled and are turned off in summary view,
		' when no row is selected, or when the row's reservation id cell is blank or "0". For
		' example, a row whose id cell holds "0" disables both. Add Reservation is always enabled.
		Dim blnViewActive As Boolean = True

		If optSummary.Checked Then blnViewActive = False

		If flxReservations.RowSel >= 0 Then
			If CStr(flxReservations(flxReservations.Row, mintGridReservationIdCol)) = "" Or CStr(flxReservations(flxReservations.Row, mintGridReservationIdCol)) = "0" Then blnViewActive = False
		Else
			blnViewActive = False
		End If

		Dim btViewRes As Infragistics.Win.UltraWinToolbars.ButtonTool = UltraToolbarsManager1.Tools("mnuPopViewReservation")
		btViewRes.SharedProps.Enabled = blnViewActive
		Dim btViewCust As Infragistics.Win.UltraWinToolbars.ButtonTool = UltraToolbarsManager1.Tools("mnuPopViewCustomer")
		btViewCust.SharedProps.Enabled = blnViewActive
		Dim btAddRes As Infragistics.Win.UltraWinToolbars.ButtonTool = UltraToolbarsManager1.Tools("mnuPopAddReservation")
		btAddRes.SharedProps.Enabled = True

	End Sub

	Private Sub mnuMain_BeforeToolbarListDropdown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventArgs) Handles mnuMain.BeforeToolbarListDropdown
		' This hides the customize and lock-toolbars entries from the toolbar list dropdown.
		e.ShowCustomizeMenuItem = False
		e.ShowLockToolbarsMenuItem = False

	End Sub


	Private Sub flxReservations_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxReservations.MouseDown

		If e.Button = Windows.Forms.MouseButtons.Right Then
			Dim h As C1.Win.C1FlexGrid.HitTestInfo
			h = flxReservations.HitTest(e.X, e.Y)
			' Moving Row to the clicked row means the popup's enable check, which reads
			' flxReservations.Row, judges the row under the pointer rather than the previous
			' selection.
			flxReservations.Row = h.Row
		End If

	End Sub
#End Region


#Region "Timer Event Handler----------------------------------------------------------------------------------------------------------------------------"


	Private Sub tmrNewDay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrNewDay.Tick

		'-- Check for a new Day		
		If mdatCurrentDate.Date <> Now.Date Then
			Dim datViewed As Date
			' The viewed reservation date is kept before the display setup runs, so it can be put
			' back afterwards.
			datViewed = mdatCurrentReservationDate
			' The timer is stopped while the modal notice is open, so another tick cannot start
			' the same day-change handling a second time.
			tmrNewDay.Enabled = False
			ShowInformation(910, Format(mdatCurrentDate, "dddd MMMM dd, yyyy"), Format(Now, "dddd MMMM dd, yyyy"))
			' For example, if mdatCurrentDate is the 10th and Now is the 11th, the notice shows
			' both dates and mdatCurrentDate becomes the 11th. This happens before the setup
			' calls, so they see the new day.
			mdatCurrentDate = Now.Date
			setupDisplayDates()
			SetupDateOptionButtons()
			' Setting the date one day ahead and then back makes the control see a real change to
			' datViewed, so its change handling runs even though the date is the same as before.
			cdteReservation.Value = DateAdd(DateInterval.Day, 1, datViewed)
			cdteReservation.Value = datViewed
			tmrNewDay.Enabled = True

		End If

		'-- Check if a backup warning is to be given.
		If mblnBackupPending = False Then
			'-- Check if the Schedule Object is correct.
			If blnScheduleObjectOutOfDate Then
				' The schedule is reloaded only when blnScheduleObjectOutOfDate has been set, and
				' the flag is cleared so the reload happens once.
				mobjScheduleBackup = GetBackupSchedule()
				blnScheduleObjectOutOfDate = False
			End If
			If Not mobjScheduleBackup Is Nothing Then
				If mobjScheduleBackup.UseSchedule Then
					If Now > mobjScheduleBackup.BackupTime Then
						' mblnBackupPending stays True while the modal warning is open, so ticks
						' during it skip this block and no second warning opens. The schedule is
						' reloaded afterwards to pick up a changed BackupTime. If BackupTime is
						' still in the past, the warning appears again on the next tick.
						mblnBackupPending = True
						Dim frmBW As New BackupWarning
						SetDialogFormProperties(frmBW)
						frmBW.ShowDialog()
						mblnBackupPending = False
						mobjScheduleBackup = GetBackupSchedule()
					End If
				End If
			End If
		End If
	End Sub
#End Region

End Class
