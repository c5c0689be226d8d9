Partial Class customer
    Inherits rmsMain.baseForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
   Friend WithEvents lblLine As System.Windows.Forms.Label
   Friend WithEvents btnCancel As System.Windows.Forms.Button
   Friend WithEvents flxReservations As C1.Win.C1FlexGrid.C1FlexGrid
   Friend WithEvents ctxtAreaCode As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtAddress1 As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtAddress2 As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtPostal As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtNotes As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtLastName As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtCity As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtPhoneNumber As C1.Win.C1Input.C1TextBox
   Friend WithEvents ctxtFirstName As C1.Win.C1Input.C1TextBox
   Friend WithEvents btnSave As System.Windows.Forms.Button
   Friend WithEvents btnNew As System.Windows.Forms.Button
   Friend WithEvents lblFirstName As System.Windows.Forms.Label
   Friend WithEvents lblAddress As System.Windows.Forms.Label
   Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
   Friend WithEvents lblPostal As System.Windows.Forms.Label
   Friend WithEvents lblNotes As System.Windows.Forms.Label
   Friend WithEvents lblLastName As System.Windows.Forms.Label
   Friend WithEvents lblCity As System.Windows.Forms.Label
   Friend WithEvents lblReservationHistory As System.Windows.Forms.Label

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.lblFirstName = New System.Windows.Forms.Label
      Me.lblAddress = New System.Windows.Forms.Label
      Me.lblPhoneNumber = New System.Windows.Forms.Label
      Me.ctxtFirstName = New C1.Win.C1Input.C1TextBox
      Me.ctxtAreaCode = New C1.Win.C1Input.C1TextBox
      Me.ctxtAddress1 = New C1.Win.C1Input.C1TextBox
      Me.ctxtAddress2 = New C1.Win.C1Input.C1TextBox
      Me.flxReservations = New C1.Win.C1FlexGrid.C1FlexGrid
      Me.lblLine = New System.Windows.Forms.Label
      Me.lblPostal = New System.Windows.Forms.Label
      Me.ctxtPostal = New C1.Win.C1Input.C1TextBox
      Me.btnSave = New System.Windows.Forms.Button
      Me.btnCancel = New System.Windows.Forms.Button
      Me.lblNotes = New System.Windows.Forms.Label
      Me.ctxtNotes = New C1.Win.C1Input.C1TextBox
      Me.ctxtLastName = New C1.Win.C1Input.C1TextBox
      Me.lblLastName = New System.Windows.Forms.Label
      Me.ctxtCity = New C1.Win.C1Input.C1TextBox
      Me.lblCity = New System.Windows.Forms.Label
      Me.ctxtPhoneNumber = New C1.Win.C1Input.C1TextBox
      Me.lblReservationHistory = New System.Windows.Forms.Label
      Me.btnNew = New System.Windows.Forms.Button
      CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtAddress1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtAddress2, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtPostal, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtCity, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'lblFirstName
      '
      Me.lblFirstName.Location = New System.Drawing.Point(16, 16)
      Me.lblFirstName.Name = "lblFirstName"
      Me.lblFirstName.Size = New System.Drawing.Size(80, 16)
      Me.lblFirstName.TabIndex = 0
      Me.lblFirstName.Text = "First Name:"
      '
      'lblAddress
      '
      Me.lblAddress.Location = New System.Drawing.Point(16, 40)
      Me.lblAddress.Name = "lblAddress"
      Me.lblAddress.Size = New System.Drawing.Size(80, 16)
      Me.lblAddress.TabIndex = 1
      Me.lblAddress.Text = "Address:"
      '
      'lblPhoneNumber
      '
      Me.lblPhoneNumber.Location = New System.Drawing.Point(248, 88)
      Me.lblPhoneNumber.Name = "lblPhoneNumber"
      Me.lblPhoneNumber.Size = New System.Drawing.Size(88, 16)
      Me.lblPhoneNumber.TabIndex = 2
      Me.lblPhoneNumber.Text = "Phone Number:"
      '
      'ctxtFirstName
      '
      Me.ctxtFirstName.Location = New System.Drawing.Point(96, 16)
      Me.ctxtFirstName.Name = "ctxtFirstName"
      Me.ctxtFirstName.Size = New System.Drawing.Size(136, 19)
      Me.ctxtFirstName.TabIndex = 0
      Me.ctxtFirstName.Tag = Nothing
      '
      'ctxtAreaCode
      '
      Me.ctxtAreaCode.Location = New System.Drawing.Point(336, 88)
      Me.ctxtAreaCode.Name = "ctxtAreaCode"
      Me.ctxtAreaCode.Size = New System.Drawing.Size(48, 19)
      Me.ctxtAreaCode.TabIndex = 6
      Me.ctxtAreaCode.Tag = Nothing
      '
      'ctxtAddress1
      '
      Me.ctxtAddress1.Location = New System.Drawing.Point(96, 40)
      Me.ctxtAddress1.Name = "ctxtAddress1"
      Me.ctxtAddress1.Size = New System.Drawing.Size(136, 19)
      Me.ctxtAddress1.TabIndex = 2
      Me.ctxtAddress1.Tag = Nothing
      '
      'ctxtAddress2
      '
      Me.ctxtAddress2.Location = New System.Drawing.Point(96, 64)
      Me.ctxtAddress2.Name = "ctxtAddress2"
      Me.ctxtAddress2.Size = New System.Drawing.Size(136, 19)
      Me.ctxtAddress2.TabIndex = 3
      Me.ctxtAddress2.Tag = Nothing
      '
      'flxReservations
      '
      Me.flxReservations.BackColor = System.Drawing.SystemColors.Window
      Me.flxReservations.ColumnInfo = "10,0,0,0,0,85,Columns:"
      Me.flxReservations.Location = New System.Drawing.Point(16, 208)
      Me.flxReservations.Name = "flxReservations"
      Me.flxReservations.Size = New System.Drawing.Size(456, 144)
      Me.flxReservations.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Bot" & _
            "h;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Khaki;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackC" & _
            "olor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{B" & _
            "ackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColo" & _
            "r:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Su" & _
            "btotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Wh" & _
            "ite;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4" & _
            "{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & _
            Global.Microsoft.VisualBasic.ChrW(9))
      Me.flxReservations.TabIndex = 9
      '
      'lblLine
      '
      Me.lblLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.lblLine.Location = New System.Drawing.Point(16, 176)
      Me.lblLine.Name = "lblLine"
      Me.lblLine.Size = New System.Drawing.Size(456, 1)
      Me.lblLine.TabIndex = 8
      '
      'lblPostal
      '
      Me.lblPostal.Location = New System.Drawing.Point(16, 88)
      Me.lblPostal.Name = "lblPostal"
      Me.lblPostal.Size = New System.Drawing.Size(72, 16)
      Me.lblPostal.TabIndex = 9
      Me.lblPostal.Text = "Zip / Postal:"
      '
      'ctxtPostal
      '
      Me.ctxtPostal.Location = New System.Drawing.Point(96, 88)
      Me.ctxtPostal.Name = "ctxtPostal"
      Me.ctxtPostal.Size = New System.Drawing.Size(72, 19)
      Me.ctxtPostal.TabIndex = 5
      Me.ctxtPostal.Tag = Nothing
      '
      'btnSave
      '
      Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.btnSave.Location = New System.Drawing.Point(312, 368)
      Me.btnSave.Name = "btnSave"
      Me.btnSave.TabIndex = 11
      Me.btnSave.Text = "&Save"
      '
      'btnCancel
      '
      Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.btnCancel.Location = New System.Drawing.Point(400, 368)
      Me.btnCancel.Name = "btnCancel"
      Me.btnCancel.TabIndex = 12
      Me.btnCancel.Text = "&Cancel"
      '
      'lblNotes
      '
      Me.lblNotes.Location = New System.Drawing.Point(16, 112)
      Me.lblNotes.Name = "lblNotes"
      Me.lblNotes.Size = New System.Drawing.Size(80, 16)
      Me.lblNotes.TabIndex = 36
      Me.lblNotes.Text = "Notes:"
      '
      'ctxtNotes
      '
      Me.ctxtNotes.Location = New System.Drawing.Point(96, 112)
      Me.ctxtNotes.Multiline = True
      Me.ctxtNotes.Name = "ctxtNotes"
      Me.ctxtNotes.Size = New System.Drawing.Size(376, 56)
      Me.ctxtNotes.TabIndex = 8
      Me.ctxtNotes.Tag = Nothing
      '
      'ctxtLastName
      '
      Me.ctxtLastName.Location = New System.Drawing.Point(336, 16)
      Me.ctxtLastName.Name = "ctxtLastName"
      Me.ctxtLastName.Size = New System.Drawing.Size(136, 19)
      Me.ctxtLastName.TabIndex = 1
      Me.ctxtLastName.Tag = Nothing
      '
      'lblLastName
      '
      Me.lblLastName.Location = New System.Drawing.Point(248, 16)
      Me.lblLastName.Name = "lblLastName"
      Me.lblLastName.Size = New System.Drawing.Size(80, 16)
      Me.lblLastName.TabIndex = 38
      Me.lblLastName.Text = "Last Name:"
      '
      'ctxtCity
      '
      Me.ctxtCity.Location = New System.Drawing.Point(336, 64)
      Me.ctxtCity.Name = "ctxtCity"
      Me.ctxtCity.Size = New System.Drawing.Size(136, 19)
      Me.ctxtCity.TabIndex = 4
      Me.ctxtCity.Tag = Nothing
      '
      'lblCity
      '
      Me.lblCity.Location = New System.Drawing.Point(248, 64)
      Me.lblCity.Name = "lblCity"
      Me.lblCity.Size = New System.Drawing.Size(80, 16)
      Me.lblCity.TabIndex = 40
      Me.lblCity.Text = "City:"
      '
      'ctxtPhoneNumber
      '
      Me.ctxtPhoneNumber.Location = New System.Drawing.Point(392, 88)
      Me.ctxtPhoneNumber.Name = "ctxtPhoneNumber"
      Me.ctxtPhoneNumber.Size = New System.Drawing.Size(80, 19)
      Me.ctxtPhoneNumber.TabIndex = 7
      Me.ctxtPhoneNumber.Tag = Nothing
      '
      'lblReservationHistory
      '
      Me.lblReservationHistory.Location = New System.Drawing.Point(16, 192)
      Me.lblReservationHistory.Name = "lblReservationHistory"
      Me.lblReservationHistory.Size = New System.Drawing.Size(176, 16)
      Me.lblReservationHistory.TabIndex = 43
      Me.lblReservationHistory.Text = "Reservation History"
      '
      'btnNew
      '
      Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.btnNew.Location = New System.Drawing.Point(16, 368)
      Me.btnNew.Name = "btnNew"
      Me.btnNew.TabIndex = 10
      Me.btnNew.Text = "&New"
      '
      'customer
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(488, 397)
      Me.Controls.Add(Me.btnNew)
      Me.Controls.Add(Me.lblReservationHistory)
      Me.Controls.Add(Me.ctxtPhoneNumber)
      Me.Controls.Add(Me.ctxtCity)
      Me.Controls.Add(Me.lblCity)
      Me.Controls.Add(Me.ctxtLastName)
      Me.Controls.Add(Me.lblLastName)
      Me.Controls.Add(Me.ctxtNotes)
      Me.Controls.Add(Me.lblNotes)
      Me.Controls.Add(Me.btnSave)
      Me.Controls.Add(Me.btnCancel)
      Me.Controls.Add(Me.ctxtPostal)
      Me.Controls.Add(Me.lblPostal)
      Me.Controls.Add(Me.lblLine)
      Me.Controls.Add(Me.flxReservations)
      Me.Controls.Add(Me.ctxtAddress2)
      Me.Controls.Add(Me.ctxtAddress1)
      Me.Controls.Add(Me.ctxtAreaCode)
      Me.Controls.Add(Me.ctxtFirstName)
      Me.Controls.Add(Me.lblPhoneNumber)
      Me.Controls.Add(Me.lblAddress)
      Me.Controls.Add(Me.lblFirstName)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Name = "customer"
      Me.ShowInTaskbar = False
      Me.Text = "Customer"
      CType(Me.ctxtFirstName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtAreaCode, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtAddress1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtAddress2, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtPostal, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtNotes, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtLastName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtCity, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ctxtPhoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

End Class
