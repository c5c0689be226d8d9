Partial Public Class TableOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnFixed As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnMovable As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dlgBackColor As System.Windows.Forms.ColorDialog
    Friend WithEvents lblMovableColor As System.Windows.Forms.Label
    Friend WithEvents lblFixedColor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnInUse As System.Windows.Forms.Button
    Friend WithEvents btnWithin30 As System.Windows.Forms.Button
    Friend WithEvents btnWithin60 As System.Windows.Forms.Button
    Friend WithEvents btnWithin90 As System.Windows.Forms.Button
    Friend WithEvents btnWithin120 As System.Windows.Forms.Button
    Friend WithEvents lblInUse As System.Windows.Forms.Label
    Friend WithEvents lblWithin30 As System.Windows.Forms.Label
    Friend WithEvents lblWithin60 As System.Windows.Forms.Label
    Friend WithEvents lblWithin90 As System.Windows.Forms.Label
    Friend WithEvents lblWithin120 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboReservationLength As System.Windows.Forms.ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TableOptions))
        Me.lblFixedColor = New System.Windows.Forms.Label
        Me.btnFixed = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnMovable = New System.Windows.Forms.Button
        Me.lblMovableColor = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnInUse = New System.Windows.Forms.Button
        Me.lblInUse = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnWithin30 = New System.Windows.Forms.Button
        Me.lblWithin30 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnWithin60 = New System.Windows.Forms.Button
        Me.lblWithin60 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnWithin90 = New System.Windows.Forms.Button
        Me.lblWithin90 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnWithin120 = New System.Windows.Forms.Button
        Me.lblWithin120 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.dlgBackColor = New System.Windows.Forms.ColorDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.cboReservationLength = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblFixedColor
        '
        Me.lblFixedColor.BackColor = System.Drawing.Color.Cyan
        Me.lblFixedColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFixedColor.Location = New System.Drawing.Point(272, 56)
        Me.lblFixedColor.Name = "lblFixedColor"
        Me.lblFixedColor.Size = New System.Drawing.Size(44, 20)
        Me.lblFixedColor.TabIndex = 0
        '
        'btnFixed
        '
        Me.btnFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFixed.Location = New System.Drawing.Point(320, 56)
        Me.btnFixed.Name = "btnFixed"
        Me.btnFixed.Size = New System.Drawing.Size(28, 20)
        Me.btnFixed.TabIndex = 1
        Me.btnFixed.Text = "..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Show tables that are fixed with a border color of:"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(340, 2)
        Me.Label3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 28)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Show tables that can be moved with a border color of:"
        '
        'btnMovable
        '
        Me.btnMovable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovable.Location = New System.Drawing.Point(320, 16)
        Me.btnMovable.Name = "btnMovable"
        Me.btnMovable.Size = New System.Drawing.Size(28, 20)
        Me.btnMovable.TabIndex = 5
        Me.btnMovable.Text = "..."
        '
        'lblMovableColor
        '
        Me.lblMovableColor.BackColor = System.Drawing.Color.Cyan
        Me.lblMovableColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMovableColor.Location = New System.Drawing.Point(272, 16)
        Me.lblMovableColor.Name = "lblMovableColor"
        Me.lblMovableColor.Size = New System.Drawing.Size(44, 20)
        Me.lblMovableColor.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(196, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Table In Use:"
        '
        'btnInUse
        '
        Me.btnInUse.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInUse.Location = New System.Drawing.Point(320, 152)
        Me.btnInUse.Name = "btnInUse"
        Me.btnInUse.Size = New System.Drawing.Size(28, 20)
        Me.btnInUse.TabIndex = 8
        Me.btnInUse.Text = "..."
        '
        'lblInUse
        '
        Me.lblInUse.BackColor = System.Drawing.Color.Cyan
        Me.lblInUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInUse.Location = New System.Drawing.Point(272, 152)
        Me.lblInUse.Name = "lblInUse"
        Me.lblInUse.Size = New System.Drawing.Size(44, 20)
        Me.lblInUse.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 216)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Needed within 30 minutes:"
        '
        'btnWithin30
        '
        Me.btnWithin30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWithin30.Location = New System.Drawing.Point(320, 212)
        Me.btnWithin30.Name = "btnWithin30"
        Me.btnWithin30.Size = New System.Drawing.Size(28, 20)
        Me.btnWithin30.TabIndex = 11
        Me.btnWithin30.Text = "..."
        '
        'lblWithin30
        '
        Me.lblWithin30.BackColor = System.Drawing.Color.Cyan
        Me.lblWithin30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin30.Location = New System.Drawing.Point(272, 212)
        Me.lblWithin30.Name = "lblWithin30"
        Me.lblWithin30.Size = New System.Drawing.Size(44, 20)
        Me.lblWithin30.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(196, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Needed within 1 hour:"
        '
        'btnWithin60
        '
        Me.btnWithin60.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWithin60.Location = New System.Drawing.Point(320, 244)
        Me.btnWithin60.Name = "btnWithin60"
        Me.btnWithin60.Size = New System.Drawing.Size(28, 20)
        Me.btnWithin60.TabIndex = 14
        Me.btnWithin60.Text = "..."
        '
        'lblWithin60
        '
        Me.lblWithin60.BackColor = System.Drawing.Color.Cyan
        Me.lblWithin60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin60.Location = New System.Drawing.Point(272, 244)
        Me.lblWithin60.Name = "lblWithin60"
        Me.lblWithin60.Size = New System.Drawing.Size(44, 20)
        Me.lblWithin60.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 276)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(196, 16)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Needed within 1 Hour and 30 minutes:"
        '
        'btnWithin90
        '
        Me.btnWithin90.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWithin90.Location = New System.Drawing.Point(320, 272)
        Me.btnWithin90.Name = "btnWithin90"
        Me.btnWithin90.Size = New System.Drawing.Size(28, 20)
        Me.btnWithin90.TabIndex = 17
        Me.btnWithin90.Text = "..."
        '
        'lblWithin90
        '
        Me.lblWithin90.BackColor = System.Drawing.Color.Cyan
        Me.lblWithin90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin90.Location = New System.Drawing.Point(272, 272)
        Me.lblWithin90.Name = "lblWithin90"
        Me.lblWithin90.Size = New System.Drawing.Size(44, 20)
        Me.lblWithin90.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(196, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Needed within 2 hours:"
        '
        'btnWithin120
        '
        Me.btnWithin120.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWithin120.Location = New System.Drawing.Point(320, 304)
        Me.btnWithin120.Name = "btnWithin120"
        Me.btnWithin120.Size = New System.Drawing.Size(28, 20)
        Me.btnWithin120.TabIndex = 20
        Me.btnWithin120.Text = "..."
        '
        'lblWithin120
        '
        Me.lblWithin120.BackColor = System.Drawing.Color.Cyan
        Me.lblWithin120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin120.Location = New System.Drawing.Point(272, 304)
        Me.lblWithin120.Name = "lblWithin120"
        Me.lblWithin120.Size = New System.Drawing.Size(44, 20)
        Me.lblWithin120.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(8, 332)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(340, 2)
        Me.Label16.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(278, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 8)
        Me.Label1.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(278, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 8)
        Me.Label5.TabIndex = 25
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(184, 348)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 26
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(272, 348)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "&Cancel"
        '
        'btnReset
        '
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReset.Location = New System.Drawing.Point(12, 348)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.TabIndex = 28
        Me.btnReset.Text = "&Reset"
        '
        'cboReservationLength
        '
        Me.cboReservationLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationLength.Location = New System.Drawing.Point(212, 180)
        Me.cboReservationLength.Name = "cboReservationLength"
        Me.cboReservationLength.Size = New System.Drawing.Size(140, 21)
        Me.cboReservationLength.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(344, 44)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Select the colors you want to see on the table map when a reservation is being ma" & _
        "de.  These colors will show you a representation of when each table will be need" & _
        "ed."
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Once reserved, the table is in use for:"
        '
        'TableOptions
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(360, 382)
        Me.Controls.Add(Me.cboReservationLength)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.btnWithin120)
        Me.Controls.Add(Me.lblWithin120)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnWithin90)
        Me.Controls.Add(Me.lblWithin90)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnWithin60)
        Me.Controls.Add(Me.lblWithin60)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnWithin30)
        Me.Controls.Add(Me.lblWithin30)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnInUse)
        Me.Controls.Add(Me.lblInUse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnMovable)
        Me.Controls.Add(Me.lblMovableColor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFixed)
        Me.Controls.Add(Me.lblFixedColor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TableOptions"
        Me.ShowInTaskbar = False
        Me.Text = "Table Options"
        Me.ResumeLayout(False)

    End Sub

End Class
