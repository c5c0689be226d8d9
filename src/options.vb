Imports rmsDefinitions
Imports rmsInterface

' The form sits in its own namespace, which the project imports, so that in the files that import
' rmsDefinitions a plain "Options" still means the data class rmsDefinitions.Options.
Namespace SystemOptions

    ''' <summary>
    ''' The system options (Tools > Options): the opening hours of each weekday, granularity,
    ''' reservation length, maximum occupancy, the telephone defaults, call display and the
    ''' backup schedule. OK saves them all in one transaction.
    ''' </summary>
    Partial Public Class options

        ''' <summary>
        ''' Holds the opening hours, granularity, reservation length, occupancy and telephone
        ''' defaults for the form's lifetime. ObjectToForm and FillTimes read from it and
        ''' FormToObject writes the controls back into it. In Save, an OptionsId of 0 means Add
        ''' instead of Update.
        ''' </summary>
        Private mobjOptions As rmsDefinitions.Options
        Private mobjCallOptions As CallOptions
        ''' <summary>
        ''' Holds the backup schedule. Like the other two objects, Save adds it when BackupsId is 0
        ''' and updates it otherwise.
        ''' </summary>
        Private mobjBackups As Backups
        ''' <summary>
        ''' True while the form loads. Setting the granularity in ObjectToForm raises
        ''' cboGranularity_SelectedIndexChanged, and this flag stops that handler from copying
        ''' controls that are not yet filled back into the objects.
        ''' </summary>
        Private mblnLoading As Boolean

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Private Sub options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            mblnLoading = True
            mobjOptions = optionsInterface.GetOptions()
            ' When no record comes back, a new object with granularity 1 is used, so FillTimes has
            ' a granularity to build its lists from.
            If mobjOptions Is Nothing Then mobjOptions = New rmsDefinitions.Options With {.Granularity = 1}
            mobjCallOptions = CallOptionsInterface.GetOptions()
            If mobjCallOptions Is Nothing Then mobjCallOptions = New CallOptions
            mobjBackups = BackupsInterface.GetBackups()
            If mobjBackups Is Nothing Then mobjBackups = New Backups

            rmsDataAccess.staticInfo.fillCombo(cboGranularity, "RESERVATIONGRANULARITY", "VALUE")
            ' Area code lengths run from 1 to 5 and phone lengths from 1 to 15, both held as
            ' strings. ObjectToForm selects them by ToString and FormToObject reads them back with
            ' CInt of Text.
            For i As Integer = 1 To 15
                If i <= 5 Then cboAreaCodeLength.Items.Add(i.ToString)
                cboPhoneNumLength.Items.Add(i.ToString)
            Next
            ' FormToObject stores index + 1, so Daily is 1 and Weekly is 2. ObjectToForm maps 2
            ' back to Weekly and any other value to Daily.
            cboFrequency.Items.AddRange(New Object() {"Daily", "Weekly"})
            ' The index follows DayOfWeek, so 0 is Sunday and 6 is Saturday, matching the
            ' BackupDay value that is stored and selected.
            For intDay As Integer = 0 To 6
                cboBackupDay.Items.Add(CType(intDay, DayOfWeek).ToString)
            Next

            ObjectToForm()
            Me.Text = "System Options"
            mblnLoading = False
        End Sub

        Private Sub FormHelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
            rmsControls.FormUtils.ShowHelp(Me)
            hlpevent.Handled = True
        End Sub

        ' The hour and length lists follow the granularity; the times chosen stay where the new list has them.
        Private Sub cboGranularity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGranularity.SelectedIndexChanged
            If mblnLoading Then Exit Sub
            ' The current selections, including the times, are copied into mobjOptions first, so
            ' FillTimes can reselect them in the lists rebuilt for the new granularity. Any time
            ' the new list lacks falls back to the first entry.
            FormToObject()
            FillTimes()
        End Sub

        Private Sub Digits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaximumOccupancy.KeyPress, txtDefaultAreaCode.KeyPress
            ' Only digits and Backspace reach the text. Val in FormToObject reads just the leading
            ' number of any other text, so "12a" gives 12.
            If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(Keys.Back)) Then e.Handled = True
        End Sub

        Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
            Dim intErrorCode As Integer
            Dim strWhichDay As String = ""

            ' Without this check, Val would turn an empty occupancy into 0.
            If txtMaximumOccupancy.Text.Trim.Length = 0 Then
                Messages.ShowErrorMessage(731)
                txtMaximumOccupancy.Focus()
                Exit Sub
            End If
            FormToObject()
            ' The hours are validated on the object, not on the controls. On failure the call
            ' supplies an error code and the name of the day at fault for the message.
            If Not optionsInterface.ValidateSetupWizardHours(mobjOptions, intErrorCode, strWhichDay) Then
                Messages.ShowErrorMessage(intErrorCode, strWhichDay)
                Exit Sub
            End If
            ' The next backup time is recalculated from the values just read, and only when
            ' scheduling is on. Otherwise it keeps the loaded value.
            If mobjBackups.UseSchedule Then mobjBackups.NextBackupTime = BackupsInterface.CalculateNextBackupTime(mobjBackups)

            If Save() Then
                Constants.blnScheduleObjectOutOfDate = True
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show("The options could not be saved.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Sub

        Private Function Save() As Boolean
            Dim blnOk As Boolean

            ' All three records are written in one transaction. Each write runs only if the
            ' previous one succeeded, an Add result of -1 counts as failure, and any failure rolls
            ' back all three.
            rmsDataAccess.dbSQLBase.BeginTransaction()
            If mobjOptions.OptionsId = 0 Then
                blnOk = optionsInterface.Add(mobjOptions) <> -1
            Else
                blnOk = optionsInterface.Update(mobjOptions)
            End If
            If blnOk Then
                If mobjCallOptions.CallOptionsId = 0 Then
                    blnOk = CallOptionsInterface.Add(mobjCallOptions) <> -1
                Else
                    blnOk = CallOptionsInterface.Update(mobjCallOptions)
                End If
            End If
            If blnOk Then
                If mobjBackups.BackupsId = 0 Then
                    blnOk = BackupsInterface.Add(mobjBackups) <> -1
                Else
                    blnOk = BackupsInterface.Update(mobjBackups)
                End If
            End If
            If blnOk Then
                rmsDataAccess.dbSQLBase.CommitTransaction()
            Else
                rmsDataAccess.dbSQLBase.RollbackTransaction()
            End If
            Return blnOk
        End Function

        Private Sub ObjectToForm()
            ' A stored granularity of 0 is shown as 1.
            cboGranularity.SelectedValue = If(mobjOptions.Granularity = 0, 1, mobjOptions.Granularity)
            FillTimes()
            txtMaximumOccupancy.Text = mobjOptions.MaximumOccupancy.ToString
            txtDefaultAreaCode.Text = mobjOptions.DefaultAreaCode
            cboAreaCodeLength.SelectedItem = mobjOptions.DefaultAreaCodeLength.ToString
            cboPhoneNumLength.SelectedItem = mobjOptions.DefaultTelephoneLength.ToString
            chkUseCallDisplay.Checked = mobjCallOptions.UseCallDisplay

            chkUseSchedule.Checked = mobjBackups.UseSchedule
            cboFrequency.SelectedIndex = If(mobjBackups.Frequency = 2, 1, 0)
            cboBackupDay.SelectedIndex = mobjBackups.BackupDay
            ' BackupTime is hours * 100 + minutes, as FormToObject writes it. ReturnHours and
            ' ReturnMinutes split it to rebuild the time on today's date, so 1430 shows as 14:30.
            dtpBackupTime.Value = Today.AddHours(CommonUtils.ReturnHours(mobjBackups.BackupTime)).AddMinutes(CommonUtils.ReturnMinutes(mobjBackups.BackupTime))
            txtBackupDirectory.Text = mobjBackups.BackupDirectory
            chkShowSuccessMessage.Checked = mobjBackups.ShowSuccessMessage
        End Sub

        ' Fills the hour and length lists for the granularity and selects the values of mobjOptions.
        Private Sub FillTimes()
            ' The granularity is read from the combo, so both loading and a granularity change use
            ' the selected value.
            Dim intGranularity As Integer = CInt(cboGranularity.SelectedValue)
            Dim strDay As String

            For intDay As Integer = 0 To 6
                strDay = CType(intDay, DayOfWeek).ToString
                ' CallByName reads the properties named Start or End plus the English day name,
                ' such as StartMonday. cboStart is indexed by the DayOfWeek number, so 0 is
                ' Sunday.
                SelectTime(cboStart(intDay), intGranularity, CInt(CallByName(mobjOptions, "Start" & strDay, CallType.Get)))
                SelectTime(cboEnd(intDay), intGranularity, CInt(CallByName(mobjOptions, "End" & strDay, CallType.Get)))
            Next
            ' The length list is rebuilt for the granularity. If the stored length is not in it,
            ' the first entry is selected.
            optionsInterface.LoadReservationLengthList(cboReservationLength, intGranularity)
            cboReservationLength.SelectedValue = mobjOptions.ReservationLength
            If cboReservationLength.SelectedIndex = -1 Then cboReservationLength.SelectedIndex = 0
        End Sub

        ' A time the list does not hold selects "Closed".
        Private Sub SelectTime(ByVal cbo As ComboBox, ByVal intGranularity As Integer, ByVal intTime As Integer)
            CommonUtils.FillHoursCombo(cbo, intGranularity, False, True)
            ' When no item has this value, SelectedIndex is -1 and the next line selects the first
            ' entry.
            cbo.SelectedValue = intTime
            If cbo.SelectedIndex = -1 Then cbo.SelectedIndex = 0
        End Sub

        Private Sub FormToObject()
            Dim strDay As String

            ' Reading the granularity first keeps it in step with the lists that FillTimes built
            ' from the same combo.
            mobjOptions.Granularity = CInt(cboGranularity.SelectedValue)
            For intDay As Integer = 0 To 6
                strDay = CType(intDay, DayOfWeek).ToString
                ' The hours are written through the same property names FillTimes reads, so the
                ' two stay symmetric.
                CallByName(mobjOptions, "Start" & strDay, CallType.Let, CInt(cboStart(intDay).SelectedValue))
                CallByName(mobjOptions, "End" & strDay, CallType.Let, CInt(cboEnd(intDay).SelectedValue))
            Next
            mobjOptions.ReservationLength = CInt(cboReservationLength.SelectedValue)
            mobjOptions.MaximumOccupancy = CInt(Val(txtMaximumOccupancy.Text))
            mobjOptions.DefaultAreaCode = txtDefaultAreaCode.Text.Trim
            mobjOptions.DefaultAreaCodeLength = CInt(cboAreaCodeLength.Text)
            mobjOptions.DefaultTelephoneLength = CInt(cboPhoneNumLength.Text)
            mobjCallOptions.UseCallDisplay = chkUseCallDisplay.Checked

            mobjBackups.UseSchedule = chkUseSchedule.Checked
            mobjBackups.Frequency = cboFrequency.SelectedIndex + 1
            ' With no day selected the index is -1, and Math.Max stores Sunday (0) instead.
            mobjBackups.BackupDay = Math.Max(0, cboBackupDay.SelectedIndex)
            ' For example, 09:05 is stored as 905.
            mobjBackups.BackupTime = dtpBackupTime.Value.Hour * 100 + dtpBackupTime.Value.Minute
            mobjBackups.BackupDirectory = txtBackupDirectory.Text.Trim
            mobjBackups.ShowSuccessMessage = chkShowSuccessMessage.Checked
        End Sub

    End Class

End Namespace
