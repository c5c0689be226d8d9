Partial Class PastReservations
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnRelease As System.Windows.Forms.Button
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents ctxtPhoneNumber As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtAreaCode As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctxtLastName As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctxtFirstName As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ctxtNotes As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctxtGroupSize As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboReservationAmPm As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboArrivalAmPm As System.Windows.Forms.ComboBox
    Friend WithEvents cboArrivalHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeatingAmPm As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeatingHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboDepartureAmPm As System.Windows.Forms.ComboBox
    Friend WithEvents cboDepartureHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents cboArrivalMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeatingMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents cboDepartureMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents chkWalkin As System.Windows.Forms.CheckBox
    Friend WithEvents cdteReservation As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRelease = New System.Windows.Forms.Button
        Me.lblLine = New System.Windows.Forms.Label
        Me.btnFind = New System.Windows.Forms.Button
        Me.ctxtPhoneNumber = New C1.Win.C1Input.C1TextBox
        Me.ctxtAreaCode = New C1.Win.C1Input.C1TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ctxtLastName = New C1.Win.C1Input.C1TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctxtFirstName = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ctxtNotes = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ctxtGroupSize = New C1.Win.C1Input.C1TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboReservationAmPm = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboReservationMinutes = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboReservationHour = New System.Windows.Forms.ComboBox
        Me.cboArrivalAmPm = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboArrivalMinutes = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboArrivalHour = New System.Windows.Forms.ComboBox
        Me.cboSeatingAmPm = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboSeatingMinutes = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboSeatingHour = New System.Windows.Forms.ComboBox
        Me.cboDepartureAmPm = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboDepartureMinutes = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboDepartureHour = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkWalkin = New System.Windows.Forms.CheckBox
        Me.cdteReservation = New C1.Win.C1Input.C1DateEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboStatus = New System.Windows.Forms.ComboBox
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGroupSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRelease
        '
        Me.btnRelease.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRelease.Location = New System.Drawing.Point(204, 36)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(112, 23)
        Me.btnRelease.TabIndex = 3
        Me.btnRelease.Text = "&Release Customer"
        '
        'lblLine
        '
        Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLine.Location = New System.Drawing.Point(12, 108)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(456, 1)
        Me.lblLine.TabIndex = 61
        '
        'btnFind
        '
        Me.btnFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFind.Location = New System.Drawing.Point(100, 36)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(96, 23)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "&Find Customer"
        '
        'ctxtPhoneNumber
        '
        Me.ctxtPhoneNumber.Location = New System.Drawing.Point(156, 12)
        Me.ctxtPhoneNumber.Name = "ctxtPhoneNumber"
        Me.ctxtPhoneNumber.Size = New System.Drawing.Size(80, 19)
        Me.ctxtPhoneNumber.TabIndex = 1
        Me.ctxtPhoneNumber.Tag = Nothing
        '
        'ctxtAreaCode
        '
        Me.ctxtAreaCode.Location = New System.Drawing.Point(100, 12)
        Me.ctxtAreaCode.Name = "ctxtAreaCode"
        Me.ctxtAreaCode.Size = New System.Drawing.Size(48, 19)
        Me.ctxtAreaCode.TabIndex = 0
        Me.ctxtAreaCode.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Phone Number:"
        '
        'ctxtLastName
        '
        Me.ctxtLastName.Location = New System.Drawing.Point(340, 76)
        Me.ctxtLastName.Name = "ctxtLastName"
        Me.ctxtLastName.Size = New System.Drawing.Size(136, 19)
        Me.ctxtLastName.TabIndex = 5
        Me.ctxtLastName.Tag = Nothing
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(260, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Last Name:"
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.Location = New System.Drawing.Point(100, 76)
        Me.ctxtFirstName.Name = "ctxtFirstName"
        Me.ctxtFirstName.Size = New System.Drawing.Size(136, 19)
        Me.ctxtFirstName.TabIndex = 4
        Me.ctxtFirstName.Tag = Nothing
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "First Name:"
        '
        'ctxtNotes
        '
        Me.ctxtNotes.Location = New System.Drawing.Point(100, 148)
        Me.ctxtNotes.Multiline = True
        Me.ctxtNotes.Name = "ctxtNotes"
        Me.ctxtNotes.Size = New System.Drawing.Size(376, 56)
        Me.ctxtNotes.TabIndex = 8
        Me.ctxtNotes.Tag = Nothing
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Notes"
        '
        'ctxtGroupSize
        '
        Me.ctxtGroupSize.Location = New System.Drawing.Point(100, 124)
        Me.ctxtGroupSize.Name = "ctxtGroupSize"
        Me.ctxtGroupSize.Size = New System.Drawing.Size(40, 19)
        Me.ctxtGroupSize.TabIndex = 6
        Me.ctxtGroupSize.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Group Size"
        '
        'cboReservationAmPm
        '
        Me.cboReservationAmPm.Location = New System.Drawing.Point(404, 244)
        Me.cboReservationAmPm.Name = "cboReservationAmPm"
        Me.cboReservationAmPm.Size = New System.Drawing.Size(72, 21)
        Me.cboReservationAmPm.TabIndex = 13
        Me.cboReservationAmPm.Text = "cboReservationAmPm"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(252, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Minutes"
        '
        'cboReservationMinutes
        '
        Me.cboReservationMinutes.Location = New System.Drawing.Point(308, 244)
        Me.cboReservationMinutes.Name = "cboReservationMinutes"
        Me.cboReservationMinutes.Size = New System.Drawing.Size(72, 21)
        Me.cboReservationMinutes.TabIndex = 12
        Me.cboReservationMinutes.Text = "cboReservationMinute"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Reservation Time: Hour"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboReservationHour
        '
        Me.cboReservationHour.Location = New System.Drawing.Point(152, 244)
        Me.cboReservationHour.Name = "cboReservationHour"
        Me.cboReservationHour.Size = New System.Drawing.Size(80, 21)
        Me.cboReservationHour.TabIndex = 11
        Me.cboReservationHour.Text = "cboReservationHour"
        '
        'cboArrivalAmPm
        '
        Me.cboArrivalAmPm.Location = New System.Drawing.Point(404, 276)
        Me.cboArrivalAmPm.Name = "cboArrivalAmPm"
        Me.cboArrivalAmPm.Size = New System.Drawing.Size(72, 21)
        Me.cboArrivalAmPm.TabIndex = 16
        Me.cboArrivalAmPm.Text = "cboArrivalAmPm"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(252, 284)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Minutes"
        '
        'cboArrivalMinutes
        '
        Me.cboArrivalMinutes.Location = New System.Drawing.Point(308, 276)
        Me.cboArrivalMinutes.Name = "cboArrivalMinutes"
        Me.cboArrivalMinutes.Size = New System.Drawing.Size(72, 21)
        Me.cboArrivalMinutes.TabIndex = 15
        Me.cboArrivalMinutes.Text = "cboArrivalMinute"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 284)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 16)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Arrival Time: Hour"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboArrivalHour
        '
        Me.cboArrivalHour.Location = New System.Drawing.Point(152, 276)
        Me.cboArrivalHour.Name = "cboArrivalHour"
        Me.cboArrivalHour.Size = New System.Drawing.Size(80, 21)
        Me.cboArrivalHour.TabIndex = 14
        Me.cboArrivalHour.Text = "cboArrivalHour"
        '
        'cboSeatingAmPm
        '
        Me.cboSeatingAmPm.Location = New System.Drawing.Point(404, 308)
        Me.cboSeatingAmPm.Name = "cboSeatingAmPm"
        Me.cboSeatingAmPm.Size = New System.Drawing.Size(72, 21)
        Me.cboSeatingAmPm.TabIndex = 19
        Me.cboSeatingAmPm.Text = "cboSeatingAmPm"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(252, 316)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Minutes"
        '
        'cboSeatingMinutes
        '
        Me.cboSeatingMinutes.Location = New System.Drawing.Point(308, 308)
        Me.cboSeatingMinutes.Name = "cboSeatingMinutes"
        Me.cboSeatingMinutes.Size = New System.Drawing.Size(72, 21)
        Me.cboSeatingMinutes.TabIndex = 18
        Me.cboSeatingMinutes.Text = "cboSeatingMinute"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 316)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Seating Time: Hour"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboSeatingHour
        '
        Me.cboSeatingHour.Location = New System.Drawing.Point(152, 308)
        Me.cboSeatingHour.Name = "cboSeatingHour"
        Me.cboSeatingHour.Size = New System.Drawing.Size(80, 21)
        Me.cboSeatingHour.TabIndex = 17
        Me.cboSeatingHour.Text = "cboSeatingHour"
        '
        'cboDepartureAmPm
        '
        Me.cboDepartureAmPm.Location = New System.Drawing.Point(404, 340)
        Me.cboDepartureAmPm.Name = "cboDepartureAmPm"
        Me.cboDepartureAmPm.Size = New System.Drawing.Size(72, 21)
        Me.cboDepartureAmPm.TabIndex = 22
        Me.cboDepartureAmPm.Text = "cboDepartureAmPm"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(252, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "Minutes"
        '
        'cboDepartureMinutes
        '
        Me.cboDepartureMinutes.Location = New System.Drawing.Point(308, 340)
        Me.cboDepartureMinutes.Name = "cboDepartureMinutes"
        Me.cboDepartureMinutes.Size = New System.Drawing.Size(72, 21)
        Me.cboDepartureMinutes.TabIndex = 21
        Me.cboDepartureMinutes.Text = "cboDepartureMinute"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 348)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 16)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Departure Time: Hour"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDepartureHour
        '
        Me.cboDepartureHour.Location = New System.Drawing.Point(152, 340)
        Me.cboDepartureHour.Name = "cboDepartureHour"
        Me.cboDepartureHour.Size = New System.Drawing.Size(80, 21)
        Me.cboDepartureHour.TabIndex = 20
        Me.cboDepartureHour.Text = "cboDepartureHour"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(400, 380)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "&Cancel"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(312, 380)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "&Save"
        '
        'chkWalkin
        '
        Me.chkWalkin.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWalkin.Location = New System.Drawing.Point(332, 124)
        Me.chkWalkin.Name = "chkWalkin"
        Me.chkWalkin.Size = New System.Drawing.Size(144, 20)
        Me.chkWalkin.TabIndex = 7
        Me.chkWalkin.Text = "Walkin Reservation"
        Me.chkWalkin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cdteReservation
        '
        Me.cdteReservation.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.cdteReservation.Calendar.ScrollChange = 1
        Me.cdteReservation.Calendar.ShowClearButton = False
        Me.cdteReservation.Calendar.ShowTodayButton = False
        Me.cdteReservation.Calendar.ShowTodayCircle = False
        Me.cdteReservation.CustomFormat = "dd MMM yyyy"
        Me.cdteReservation.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteReservation.Location = New System.Drawing.Point(152, 216)
        Me.cdteReservation.Name = "cdteReservation"
        Me.cdteReservation.Size = New System.Drawing.Size(96, 20)
        Me.cdteReservation.TabIndex = 9
        Me.cdteReservation.Tag = Nothing
        Me.cdteReservation.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(20, 220)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 16)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "Reservation Date:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(20, 380)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.TabIndex = 23
        Me.btnNew.Text = "&New"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(308, 220)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Status"
        '
        'cboStatus
        '
        Me.cboStatus.Location = New System.Drawing.Point(372, 216)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(104, 21)
        Me.cboStatus.TabIndex = 10
        Me.cboStatus.Text = "cboReservationMinute"
        '
        'PastReservations
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(488, 414)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cdteReservation)
        Me.Controls.Add(Me.chkWalkin)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboDepartureAmPm)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cboDepartureMinutes)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboDepartureHour)
        Me.Controls.Add(Me.cboSeatingAmPm)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboSeatingMinutes)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboSeatingHour)
        Me.Controls.Add(Me.cboArrivalAmPm)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboArrivalMinutes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboArrivalHour)
        Me.Controls.Add(Me.cboReservationAmPm)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboReservationMinutes)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboReservationHour)
        Me.Controls.Add(Me.btnRelease)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.ctxtPhoneNumber)
        Me.Controls.Add(Me.ctxtAreaCode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ctxtLastName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ctxtFirstName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ctxtNotes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ctxtGroupSize)
        Me.Controls.Add(Me.Label2)
        Me.Name = "PastReservations"
        Me.Text = "Past Reservations"
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGroupSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
