Namespace SystemOptions

    Partial Class options
        Inherits System.Windows.Forms.Form

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Friend WithEvents grpHours As System.Windows.Forms.GroupBox
        Friend WithEvents grpReservations As System.Windows.Forms.GroupBox
        Friend WithEvents grpPhone As System.Windows.Forms.GroupBox
        Friend WithEvents grpBackup As System.Windows.Forms.GroupBox
        Friend WithEvents cboGranularity As System.Windows.Forms.ComboBox
        Friend WithEvents cboReservationLength As System.Windows.Forms.ComboBox
        Friend WithEvents txtMaximumOccupancy As System.Windows.Forms.TextBox
        Friend WithEvents txtDefaultAreaCode As System.Windows.Forms.TextBox
        Friend WithEvents cboAreaCodeLength As System.Windows.Forms.ComboBox
        Friend WithEvents cboPhoneNumLength As System.Windows.Forms.ComboBox
        Friend WithEvents chkUseCallDisplay As System.Windows.Forms.CheckBox
        Friend WithEvents chkUseSchedule As System.Windows.Forms.CheckBox
        Friend WithEvents cboFrequency As System.Windows.Forms.ComboBox
        Friend WithEvents cboBackupDay As System.Windows.Forms.ComboBox
        Friend WithEvents dtpBackupTime As System.Windows.Forms.DateTimePicker
        Friend WithEvents txtBackupDirectory As System.Windows.Forms.TextBox
        Friend WithEvents chkShowSuccessMessage As System.Windows.Forms.CheckBox
        Friend WithEvents btnOk As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
        ' Opening and closing time of each weekday, Sunday first.
        Friend cboStart(6) As System.Windows.Forms.ComboBox
        Friend cboEnd(6) As System.Windows.Forms.ComboBox

        Private Sub InitializeComponent()
            Me.grpHours = New System.Windows.Forms.GroupBox
            Me.grpReservations = New System.Windows.Forms.GroupBox
            Me.grpPhone = New System.Windows.Forms.GroupBox
            Me.grpBackup = New System.Windows.Forms.GroupBox
            Me.cboGranularity = NewCombo(Me.grpReservations, 110, 20, 110)
            Me.cboReservationLength = NewCombo(Me.grpReservations, 110, 50, 110)
            Me.txtMaximumOccupancy = New System.Windows.Forms.TextBox
            Me.txtDefaultAreaCode = New System.Windows.Forms.TextBox
            Me.cboAreaCodeLength = NewCombo(Me.grpPhone, 110, 50, 50)
            Me.cboPhoneNumLength = NewCombo(Me.grpPhone, 110, 80, 50)
            Me.chkUseCallDisplay = New System.Windows.Forms.CheckBox
            Me.chkUseSchedule = New System.Windows.Forms.CheckBox
            Me.cboFrequency = NewCombo(Me.grpBackup, 110, 50, 110)
            Me.cboBackupDay = NewCombo(Me.grpBackup, 110, 80, 110)
            Me.dtpBackupTime = New System.Windows.Forms.DateTimePicker
            Me.txtBackupDirectory = New System.Windows.Forms.TextBox
            Me.chkShowSuccessMessage = New System.Windows.Forms.CheckBox
            Me.btnOk = New System.Windows.Forms.Button
            Me.btnCancel = New System.Windows.Forms.Button
            Me.SuspendLayout()
            '
            'grpHours
            '
            Me.grpHours.Text = "Opening hours"
            Me.grpHours.Location = New System.Drawing.Point(12, 12)
            Me.grpHours.Size = New System.Drawing.Size(290, 265)
            NewLabel(Me.grpHours, "Opens", 100, 20)
            NewLabel(Me.grpHours, "Closes", 195, 20)
            For intDay As Integer = 0 To 6
                NewLabel(Me.grpHours, CType(intDay, DayOfWeek).ToString, 10, 48 + intDay * 30)
                Me.cboStart(intDay) = NewCombo(Me.grpHours, 100, 45 + intDay * 30, 85)
                Me.cboStart(intDay).Name = "cboStart" & CType(intDay, DayOfWeek).ToString
                Me.cboEnd(intDay) = NewCombo(Me.grpHours, 195, 45 + intDay * 30, 85)
                Me.cboEnd(intDay).Name = "cboEnd" & CType(intDay, DayOfWeek).ToString
            Next
            '
            'grpReservations
            '
            Me.grpReservations.Text = "Reservations"
            Me.grpReservations.Location = New System.Drawing.Point(314, 12)
            Me.grpReservations.Size = New System.Drawing.Size(234, 115)
            NewLabel(Me.grpReservations, "Frequency", 10, 23)
            NewLabel(Me.grpReservations, "Length", 10, 53)
            NewLabel(Me.grpReservations, "Max. occupancy", 10, 83)
            Me.txtMaximumOccupancy.Location = New System.Drawing.Point(110, 80)
            Me.txtMaximumOccupancy.Size = New System.Drawing.Size(50, 20)
            Me.txtMaximumOccupancy.MaxLength = 3
            Me.txtMaximumOccupancy.Name = "txtMaximumOccupancy"
            Me.grpReservations.Controls.Add(Me.txtMaximumOccupancy)
            '
            'grpPhone
            '
            Me.grpPhone.Text = "Telephone"
            Me.grpPhone.Location = New System.Drawing.Point(314, 133)
            Me.grpPhone.Size = New System.Drawing.Size(234, 144)
            NewLabel(Me.grpPhone, "Area code", 10, 23)
            NewLabel(Me.grpPhone, "Area code length", 10, 53)
            NewLabel(Me.grpPhone, "Number length", 10, 83)
            Me.txtDefaultAreaCode.Location = New System.Drawing.Point(110, 20)
            Me.txtDefaultAreaCode.Size = New System.Drawing.Size(50, 20)
            Me.txtDefaultAreaCode.MaxLength = 5
            Me.txtDefaultAreaCode.Name = "txtDefaultAreaCode"
            Me.chkUseCallDisplay.Text = "Use call display"
            Me.chkUseCallDisplay.Location = New System.Drawing.Point(10, 110)
            Me.chkUseCallDisplay.Size = New System.Drawing.Size(200, 24)
            Me.chkUseCallDisplay.Name = "chkUseCallDisplay"
            Me.grpPhone.Controls.Add(Me.txtDefaultAreaCode)
            Me.grpPhone.Controls.Add(Me.chkUseCallDisplay)
            '
            'grpBackup
            '
            Me.grpBackup.Text = "Scheduled backup"
            Me.grpBackup.Location = New System.Drawing.Point(12, 283)
            Me.grpBackup.Size = New System.Drawing.Size(536, 140)
            Me.chkUseSchedule.Text = "Back up on a schedule"
            Me.chkUseSchedule.Location = New System.Drawing.Point(10, 20)
            Me.chkUseSchedule.Size = New System.Drawing.Size(200, 24)
            Me.chkUseSchedule.Name = "chkUseSchedule"
            NewLabel(Me.grpBackup, "How often", 10, 53)
            NewLabel(Me.grpBackup, "Day", 10, 83)
            NewLabel(Me.grpBackup, "Time", 10, 113)
            NewLabel(Me.grpBackup, "Folder", 240, 53)
            Me.dtpBackupTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpBackupTime.CustomFormat = "HH:mm"
            Me.dtpBackupTime.ShowUpDown = True
            Me.dtpBackupTime.Location = New System.Drawing.Point(110, 110)
            Me.dtpBackupTime.Size = New System.Drawing.Size(80, 20)
            Me.dtpBackupTime.Name = "dtpBackupTime"
            Me.txtBackupDirectory.Location = New System.Drawing.Point(300, 50)
            Me.txtBackupDirectory.Size = New System.Drawing.Size(225, 20)
            Me.txtBackupDirectory.Name = "txtBackupDirectory"
            Me.chkShowSuccessMessage.Text = "Show a message after each backup"
            Me.chkShowSuccessMessage.Location = New System.Drawing.Point(240, 80)
            Me.chkShowSuccessMessage.Size = New System.Drawing.Size(285, 24)
            Me.chkShowSuccessMessage.Name = "chkShowSuccessMessage"
            Me.grpBackup.Controls.Add(Me.chkUseSchedule)
            Me.grpBackup.Controls.Add(Me.dtpBackupTime)
            Me.grpBackup.Controls.Add(Me.txtBackupDirectory)
            Me.grpBackup.Controls.Add(Me.chkShowSuccessMessage)
            '
            'btnOk, btnCancel
            '
            Me.btnOk.Text = "&OK"
            Me.btnOk.Location = New System.Drawing.Point(392, 432)
            Me.btnOk.Size = New System.Drawing.Size(75, 23)
            Me.btnOk.Name = "btnOk"
            Me.btnCancel.Text = "&Cancel"
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(473, 432)
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.Name = "btnCancel"
            '
            'options
            '
            Me.AcceptButton = Me.btnOk
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(560, 467)
            Me.Controls.Add(Me.grpHours)
            Me.Controls.Add(Me.grpReservations)
            Me.Controls.Add(Me.grpPhone)
            Me.Controls.Add(Me.grpBackup)
            Me.Controls.Add(Me.btnOk)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "options"
            Me.ResumeLayout(False)
        End Sub

        Private Shared Function NewCombo(ByVal objParent As System.Windows.Forms.Control, ByVal x As Integer, ByVal y As Integer, ByVal intWidth As Integer) As System.Windows.Forms.ComboBox
            Dim cbo As New System.Windows.Forms.ComboBox
            cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            cbo.Location = New System.Drawing.Point(x, y)
            cbo.Size = New System.Drawing.Size(intWidth, 21)
            objParent.Controls.Add(cbo)
            Return cbo
        End Function

        Private Shared Sub NewLabel(ByVal objParent As System.Windows.Forms.Control, ByVal strText As String, ByVal x As Integer, ByVal y As Integer)
            Dim lbl As New System.Windows.Forms.Label
            lbl.Text = strText
            lbl.AutoSize = True
            lbl.Location = New System.Drawing.Point(x, y)
            objParent.Controls.Add(lbl)
        End Sub

    End Class

End Namespace
