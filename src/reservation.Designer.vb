<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class reservation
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctxtAreaCode As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtPhoneNumber As C1.Win.C1Input.C1TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnRelease As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctxtFirstName As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctxtLastName As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cdteReservation As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboReservationHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationAmPm As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctxtGroupSize As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboOccasion As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnTables As System.Windows.Forms.Button
    Friend WithEvents lblTables As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ctxtNotes As C1.Win.C1Input.C1TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ctxtAreaCode = New C1.Win.C1Input.C1TextBox
        Me.ctxtPhoneNumber = New C1.Win.C1Input.C1TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnRelease = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ctxtFirstName = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctxtLastName = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cdteReservation = New C1.Win.C1Input.C1DateEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboReservationHour = New System.Windows.Forms.ComboBox
        Me.cboReservationMinutes = New System.Windows.Forms.ComboBox
        Me.cboReservationAmPm = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ctxtGroupSize = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboOccasion = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnTables = New System.Windows.Forms.Button
        Me.lblTables = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ctxtNotes = New C1.Win.C1Input.C1TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGroupSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "Phone:"
        '
        'ctxtAreaCode
        '
        Me.ctxtAreaCode.Location = New System.Drawing.Point(110, 12)
        Me.ctxtAreaCode.Name = "ctxtAreaCode"
        Me.ctxtAreaCode.Size = New System.Drawing.Size(50, 20)
        Me.ctxtAreaCode.TabIndex = 0
        '
        'ctxtPhoneNumber
        '
        Me.ctxtPhoneNumber.Location = New System.Drawing.Point(165, 12)
        Me.ctxtPhoneNumber.Name = "ctxtPhoneNumber"
        Me.ctxtPhoneNumber.Size = New System.Drawing.Size(110, 20)
        Me.ctxtPhoneNumber.TabIndex = 1
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(285, 10)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(80, 24)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "&Find"
        '
        'btnRelease
        '
        Me.btnRelease.Location = New System.Drawing.Point(370, 10)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(80, 24)
        Me.btnRelease.TabIndex = 3
        Me.btnRelease.Text = "&Release"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "First Name:"
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.Location = New System.Drawing.Point(110, 44)
        Me.ctxtFirstName.Name = "ctxtFirstName"
        Me.ctxtFirstName.Size = New System.Drawing.Size(165, 20)
        Me.ctxtFirstName.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "Last Name:"
        '
        'ctxtLastName
        '
        Me.ctxtLastName.Location = New System.Drawing.Point(110, 76)
        Me.ctxtLastName.Name = "ctxtLastName"
        Me.ctxtLastName.Size = New System.Drawing.Size(165, 20)
        Me.ctxtLastName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Text = "Date:"
        '
        'cdteReservation
        '
        Me.cdteReservation.CustomFormat = "dd MMM yyyy"
        Me.cdteReservation.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteReservation.Location = New System.Drawing.Point(110, 108)
        Me.cdteReservation.Name = "cdteReservation"
        Me.cdteReservation.Size = New System.Drawing.Size(120, 20)
        Me.cdteReservation.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Text = "Time:"
        '
        'cboReservationHour
        '
        Me.cboReservationHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationHour.Location = New System.Drawing.Point(110, 140)
        Me.cboReservationHour.Name = "cboReservationHour"
        Me.cboReservationHour.Size = New System.Drawing.Size(50, 21)
        Me.cboReservationHour.TabIndex = 7
        '
        'cboReservationMinutes
        '
        Me.cboReservationMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationMinutes.Location = New System.Drawing.Point(165, 140)
        Me.cboReservationMinutes.Name = "cboReservationMinutes"
        Me.cboReservationMinutes.Size = New System.Drawing.Size(50, 21)
        Me.cboReservationMinutes.TabIndex = 8
        '
        'cboReservationAmPm
        '
        Me.cboReservationAmPm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationAmPm.Location = New System.Drawing.Point(220, 140)
        Me.cboReservationAmPm.Name = "cboReservationAmPm"
        Me.cboReservationAmPm.Size = New System.Drawing.Size(55, 21)
        Me.cboReservationAmPm.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.Text = "Party Size:"
        '
        'ctxtGroupSize
        '
        Me.ctxtGroupSize.Location = New System.Drawing.Point(110, 172)
        Me.ctxtGroupSize.Name = "ctxtGroupSize"
        Me.ctxtGroupSize.Size = New System.Drawing.Size(50, 20)
        Me.ctxtGroupSize.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 20)
        Me.Label7.Text = "Occasion:"
        '
        'cboOccasion
        '
        Me.cboOccasion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOccasion.Location = New System.Drawing.Point(110, 204)
        Me.cboOccasion.Name = "cboOccasion"
        Me.cboOccasion.Size = New System.Drawing.Size(165, 21)
        Me.cboOccasion.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 239)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 20)
        Me.Label8.Text = "Tables:"
        '
        'btnTables
        '
        Me.btnTables.Location = New System.Drawing.Point(110, 236)
        Me.btnTables.Name = "btnTables"
        Me.btnTables.Size = New System.Drawing.Size(80, 24)
        Me.btnTables.TabIndex = 12
        Me.btnTables.Text = "&Tables..."
        '
        'lblTables
        '
        Me.lblTables.Location = New System.Drawing.Point(200, 239)
        Me.lblTables.Name = "lblTables"
        Me.lblTables.Size = New System.Drawing.Size(250, 20)
        Me.lblTables.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 271)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 20)
        Me.Label9.Text = "Notes:"
        '
        'ctxtNotes
        '
        Me.ctxtNotes.Multiline = True
        Me.ctxtNotes.Location = New System.Drawing.Point(110, 268)
        Me.ctxtNotes.Name = "ctxtNotes"
        Me.ctxtNotes.Size = New System.Drawing.Size(340, 60)
        Me.ctxtNotes.TabIndex = 13
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(290, 345)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 25)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(375, 345)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        '
        'reservation
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 382)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ctxtNotes)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblTables)
        Me.Controls.Add(Me.btnTables)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboOccasion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ctxtGroupSize)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboReservationAmPm)
        Me.Controls.Add(Me.cboReservationMinutes)
        Me.Controls.Add(Me.cboReservationHour)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cdteReservation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ctxtLastName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ctxtFirstName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnRelease)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.ctxtPhoneNumber)
        Me.Controls.Add(Me.ctxtAreaCode)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "reservation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reservation"
        CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGroupSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
