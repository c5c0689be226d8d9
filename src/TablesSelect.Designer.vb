Partial Class TablesSelect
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
    Friend WithEvents picCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents lblMapName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMapNames As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumSelected As System.Windows.Forms.Label
    Friend WithEvents lblGroupSizeLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblReservationGroupSize As System.Windows.Forms.Label
    Friend WithEvents lblReservationName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReservationTime As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSelectedCapacity As System.Windows.Forms.Label
    Friend WithEvents lblSelectedJoinCapacity As System.Windows.Forms.Label
    Friend WithEvents lblCapacityOnce As System.Windows.Forms.Label
    Friend WithEvents lblCapacityThrice As System.Windows.Forms.Label
    Friend WithEvents lblCapacityTwice As System.Windows.Forms.Label
    Friend WithEvents lblCapacity As System.Windows.Forms.Label
    Friend WithEvents lblInUseColorKey As System.Windows.Forms.Label
    Friend WithEvents lblWithin30ColorKey As System.Windows.Forms.Label
    Friend WithEvents lblWithin60Color As System.Windows.Forms.Label
    Friend WithEvents lblWithin120Color As System.Windows.Forms.Label
    Friend WithEvents lblWithin120ColorKey As System.Windows.Forms.Label
    Friend WithEvents lblWithin90Color As System.Windows.Forms.Label
    Friend WithEvents lblWithin90ColorKey As System.Windows.Forms.Label
    Friend WithEvents lblWithin60ColorKey As System.Windows.Forms.Label
    Friend WithEvents lblWithin30Color As System.Windows.Forms.Label
    Friend WithEvents lblInUseColor As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblMoveableColor As System.Windows.Forms.Label
    Friend WithEvents lblMovableColorKey As System.Windows.Forms.Label
    Friend WithEvents lblFixedColor As System.Windows.Forms.Label
    Friend WithEvents lblFixedColorKey As System.Windows.Forms.Label
    Friend WithEvents lblSelectedColor As System.Windows.Forms.Label
    Friend WithEvents lblSelectedColorKey As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TablesSelect))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblCapacity = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblCapacityTwice = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCapacityThrice = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCapacityOnce = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSelectedJoinCapacity = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblReservationTime = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblReservationName = New System.Windows.Forms.Label()
        Me.lblReservationGroupSize = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblGroupSizeLabel = New System.Windows.Forms.Label()
        Me.lblSelectedCapacity = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNumSelected = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMapNames = New System.Windows.Forms.ComboBox()
        Me.lblMapName = New System.Windows.Forms.Label()
        Me.picCanvas = New System.Windows.Forms.PictureBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblMoveableColor = New System.Windows.Forms.Label()
        Me.lblMovableColorKey = New System.Windows.Forms.Label()
        Me.lblFixedColor = New System.Windows.Forms.Label()
        Me.lblFixedColorKey = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblSelectedColor = New System.Windows.Forms.Label()
        Me.lblSelectedColorKey = New System.Windows.Forms.Label()
        Me.lblWithin120Color = New System.Windows.Forms.Label()
        Me.lblWithin120ColorKey = New System.Windows.Forms.Label()
        Me.lblWithin90Color = New System.Windows.Forms.Label()
        Me.lblWithin90ColorKey = New System.Windows.Forms.Label()
        Me.lblWithin60Color = New System.Windows.Forms.Label()
        Me.lblWithin60ColorKey = New System.Windows.Forms.Label()
        Me.lblWithin30Color = New System.Windows.Forms.Label()
        Me.lblWithin30ColorKey = New System.Windows.Forms.Label()
        Me.lblInUseColor = New System.Windows.Forms.Label()
        Me.lblInUseColorKey = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop.Controls.Add(Me.lblCapacity)
        Me.pnlTop.Controls.Add(Me.Label14)
        Me.pnlTop.Controls.Add(Me.lblCapacityTwice)
        Me.pnlTop.Controls.Add(Me.Label12)
        Me.pnlTop.Controls.Add(Me.lblCapacityThrice)
        Me.pnlTop.Controls.Add(Me.Label10)
        Me.pnlTop.Controls.Add(Me.lblCapacityOnce)
        Me.pnlTop.Controls.Add(Me.Label8)
        Me.pnlTop.Controls.Add(Me.lblSelectedJoinCapacity)
        Me.pnlTop.Controls.Add(Me.Label6)
        Me.pnlTop.Controls.Add(Me.lblReservationTime)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.lblReservationName)
        Me.pnlTop.Controls.Add(Me.lblReservationGroupSize)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.lblGroupSizeLabel)
        Me.pnlTop.Controls.Add(Me.lblSelectedCapacity)
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.lblNumSelected)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.cboMapNames)
        Me.pnlTop.Controls.Add(Me.lblMapName)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(668, 84)
        Me.pnlTop.TabIndex = 0
        '
        'lblCapacity
        '
        Me.lblCapacity.Location = New System.Drawing.Point(60, 36)
        Me.lblCapacity.Name = "lblCapacity"
        Me.lblCapacity.Size = New System.Drawing.Size(24, 16)
        Me.lblCapacity.TabIndex = 27
        Me.lblCapacity.Text = "0"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Capacity:"
        '
        'lblCapacityTwice
        '
        Me.lblCapacityTwice.Location = New System.Drawing.Point(368, 36)
        Me.lblCapacityTwice.Name = "lblCapacityTwice"
        Me.lblCapacityTwice.Size = New System.Drawing.Size(24, 16)
        Me.lblCapacityTwice.TabIndex = 25
        Me.lblCapacityTwice.Text = "0"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(244, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 16)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Capacity Joined Twice:"
        '
        'lblCapacityThrice
        '
        Me.lblCapacityThrice.Location = New System.Drawing.Point(560, 36)
        Me.lblCapacityThrice.Name = "lblCapacityThrice"
        Me.lblCapacityThrice.Size = New System.Drawing.Size(24, 16)
        Me.lblCapacityThrice.TabIndex = 23
        Me.lblCapacityThrice.Text = "0"
        Me.lblCapacityThrice.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(404, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 16)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Capacity Joined Three Times:"
        Me.Label10.Visible = False
        '
        'lblCapacityOnce
        '
        Me.lblCapacityOnce.Location = New System.Drawing.Point(212, 36)
        Me.lblCapacityOnce.Name = "lblCapacityOnce"
        Me.lblCapacityOnce.Size = New System.Drawing.Size(24, 16)
        Me.lblCapacityOnce.TabIndex = 21
        Me.lblCapacityOnce.Text = "0"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(92, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Capacity Joined Once:"
        '
        'lblSelectedJoinCapacity
        '
        Me.lblSelectedJoinCapacity.Location = New System.Drawing.Point(640, 12)
        Me.lblSelectedJoinCapacity.Name = "lblSelectedJoinCapacity"
        Me.lblSelectedJoinCapacity.Size = New System.Drawing.Size(24, 16)
        Me.lblSelectedJoinCapacity.TabIndex = 19
        Me.lblSelectedJoinCapacity.Text = "0"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(516, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Capacity When Joined:"
        '
        'lblReservationTime
        '
        Me.lblReservationTime.Location = New System.Drawing.Point(104, 60)
        Me.lblReservationTime.Name = "lblReservationTime"
        Me.lblReservationTime.Size = New System.Drawing.Size(40, 16)
        Me.lblReservationTime.TabIndex = 17
        Me.lblReservationTime.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Reservation Time:"
        '
        'lblReservationName
        '
        Me.lblReservationName.Location = New System.Drawing.Point(424, 60)
        Me.lblReservationName.Name = "lblReservationName"
        Me.lblReservationName.Size = New System.Drawing.Size(168, 16)
        Me.lblReservationName.TabIndex = 15
        '
        'lblReservationGroupSize
        '
        Me.lblReservationGroupSize.Location = New System.Drawing.Point(280, 60)
        Me.lblReservationGroupSize.Name = "lblReservationGroupSize"
        Me.lblReservationGroupSize.Size = New System.Drawing.Size(32, 16)
        Me.lblReservationGroupSize.TabIndex = 14
        Me.lblReservationGroupSize.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(320, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Reservation Name:"
        '
        'lblGroupSizeLabel
        '
        Me.lblGroupSizeLabel.Location = New System.Drawing.Point(148, 60)
        Me.lblGroupSizeLabel.Name = "lblGroupSizeLabel"
        Me.lblGroupSizeLabel.Size = New System.Drawing.Size(128, 16)
        Me.lblGroupSizeLabel.TabIndex = 12
        Me.lblGroupSizeLabel.Text = "Reservation Group Size:"
        '
        'lblSelectedCapacity
        '
        Me.lblSelectedCapacity.Location = New System.Drawing.Point(484, 12)
        Me.lblSelectedCapacity.Name = "lblSelectedCapacity"
        Me.lblSelectedCapacity.Size = New System.Drawing.Size(24, 16)
        Me.lblSelectedCapacity.TabIndex = 11
        Me.lblSelectedCapacity.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(404, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Max. Capacity:"
        '
        'lblNumSelected
        '
        Me.lblNumSelected.Location = New System.Drawing.Point(364, 12)
        Me.lblNumSelected.Name = "lblNumSelected"
        Me.lblNumSelected.Size = New System.Drawing.Size(32, 16)
        Me.lblNumSelected.TabIndex = 9
        Me.lblNumSelected.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(244, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Num Tables Selected:"
        '
        'cboMapNames
        '
        Me.cboMapNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMapNames.Location = New System.Drawing.Point(80, 8)
        Me.cboMapNames.Name = "cboMapNames"
        Me.cboMapNames.Size = New System.Drawing.Size(156, 21)
        Me.cboMapNames.TabIndex = 7
        '
        'lblMapName
        '
        Me.lblMapName.Location = New System.Drawing.Point(8, 12)
        Me.lblMapName.Name = "lblMapName"
        Me.lblMapName.Size = New System.Drawing.Size(68, 16)
        Me.lblMapName.TabIndex = 4
        Me.lblMapName.Text = "Map Name:"
        '
        'picCanvas
        '
        Me.picCanvas.BackColor = System.Drawing.SystemColors.Control
        Me.picCanvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCanvas.Location = New System.Drawing.Point(0, 84)
        Me.picCanvas.Name = "picCanvas"
        Me.picCanvas.Size = New System.Drawing.Size(668, 522)
        Me.picCanvas.TabIndex = 1
        Me.picCanvas.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.Label17)
        Me.pnlBottom.Controls.Add(Me.lblMoveableColor)
        Me.pnlBottom.Controls.Add(Me.lblMovableColorKey)
        Me.pnlBottom.Controls.Add(Me.lblFixedColor)
        Me.pnlBottom.Controls.Add(Me.lblFixedColorKey)
        Me.pnlBottom.Controls.Add(Me.Label9)
        Me.pnlBottom.Controls.Add(Me.lblSelectedColor)
        Me.pnlBottom.Controls.Add(Me.lblSelectedColorKey)
        Me.pnlBottom.Controls.Add(Me.lblWithin120Color)
        Me.pnlBottom.Controls.Add(Me.lblWithin120ColorKey)
        Me.pnlBottom.Controls.Add(Me.lblWithin90Color)
        Me.pnlBottom.Controls.Add(Me.lblWithin90ColorKey)
        Me.pnlBottom.Controls.Add(Me.lblWithin60Color)
        Me.pnlBottom.Controls.Add(Me.lblWithin60ColorKey)
        Me.pnlBottom.Controls.Add(Me.lblWithin30Color)
        Me.pnlBottom.Controls.Add(Me.lblWithin30ColorKey)
        Me.pnlBottom.Controls.Add(Me.lblInUseColor)
        Me.pnlBottom.Controls.Add(Me.lblInUseColorKey)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 566)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(668, 40)
        Me.pnlBottom.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(464, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(2, 32)
        Me.Label17.TabIndex = 63
        '
        'lblMoveableColor
        '
        Me.lblMoveableColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoveableColor.Location = New System.Drawing.Point(388, 21)
        Me.lblMoveableColor.Name = "lblMoveableColor"
        Me.lblMoveableColor.Size = New System.Drawing.Size(68, 12)
        Me.lblMoveableColor.TabIndex = 62
        Me.lblMoveableColor.Text = "Movable Table"
        '
        'lblMovableColorKey
        '
        Me.lblMovableColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMovableColorKey.Location = New System.Drawing.Point(352, 21)
        Me.lblMovableColorKey.Name = "lblMovableColorKey"
        Me.lblMovableColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblMovableColorKey.TabIndex = 61
        '
        'lblFixedColor
        '
        Me.lblFixedColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedColor.Location = New System.Drawing.Point(388, 5)
        Me.lblFixedColor.Name = "lblFixedColor"
        Me.lblFixedColor.Size = New System.Drawing.Size(68, 12)
        Me.lblFixedColor.TabIndex = 60
        Me.lblFixedColor.Text = "Fixed table"
        '
        'lblFixedColorKey
        '
        Me.lblFixedColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFixedColorKey.Location = New System.Drawing.Point(352, 5)
        Me.lblFixedColorKey.Name = "lblFixedColorKey"
        Me.lblFixedColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblFixedColorKey.TabIndex = 59
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(340, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(2, 32)
        Me.Label9.TabIndex = 58
        '
        'lblSelectedColor
        '
        Me.lblSelectedColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedColor.Location = New System.Drawing.Point(44, 20)
        Me.lblSelectedColor.Name = "lblSelectedColor"
        Me.lblSelectedColor.Size = New System.Drawing.Size(44, 12)
        Me.lblSelectedColor.TabIndex = 57
        Me.lblSelectedColor.Text = "Selected"
        '
        'lblSelectedColorKey
        '
        Me.lblSelectedColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelectedColorKey.Image = CType(resources.GetObject("lblSelectedColorKey.Image"), System.Drawing.Image)
        Me.lblSelectedColorKey.Location = New System.Drawing.Point(8, 20)
        Me.lblSelectedColorKey.Name = "lblSelectedColorKey"
        Me.lblSelectedColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblSelectedColorKey.TabIndex = 56
        '
        'lblWithin120Color
        '
        Me.lblWithin120Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithin120Color.Location = New System.Drawing.Point(268, 20)
        Me.lblWithin120Color.Name = "lblWithin120Color"
        Me.lblWithin120Color.Size = New System.Drawing.Size(68, 12)
        Me.lblWithin120Color.TabIndex = 55
        Me.lblWithin120Color.Text = "Within 2 hours"
        '
        'lblWithin120ColorKey
        '
        Me.lblWithin120ColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin120ColorKey.Location = New System.Drawing.Point(232, 20)
        Me.lblWithin120ColorKey.Name = "lblWithin120ColorKey"
        Me.lblWithin120ColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblWithin120ColorKey.TabIndex = 54
        '
        'lblWithin90Color
        '
        Me.lblWithin90Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithin90Color.Location = New System.Drawing.Point(128, 20)
        Me.lblWithin90Color.Name = "lblWithin90Color"
        Me.lblWithin90Color.Size = New System.Drawing.Size(96, 12)
        Me.lblWithin90Color.TabIndex = 53
        Me.lblWithin90Color.Text = "Within 1 hour 30 min."
        '
        'lblWithin90ColorKey
        '
        Me.lblWithin90ColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin90ColorKey.Location = New System.Drawing.Point(92, 20)
        Me.lblWithin90ColorKey.Name = "lblWithin90ColorKey"
        Me.lblWithin90ColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblWithin90ColorKey.TabIndex = 52
        '
        'lblWithin60Color
        '
        Me.lblWithin60Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithin60Color.Location = New System.Drawing.Point(268, 4)
        Me.lblWithin60Color.Name = "lblWithin60Color"
        Me.lblWithin60Color.Size = New System.Drawing.Size(68, 12)
        Me.lblWithin60Color.TabIndex = 49
        Me.lblWithin60Color.Text = "Within 1 hour"
        '
        'lblWithin60ColorKey
        '
        Me.lblWithin60ColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin60ColorKey.Location = New System.Drawing.Point(232, 4)
        Me.lblWithin60ColorKey.Name = "lblWithin60ColorKey"
        Me.lblWithin60ColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblWithin60ColorKey.TabIndex = 48
        '
        'lblWithin30Color
        '
        Me.lblWithin30Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithin30Color.Location = New System.Drawing.Point(128, 4)
        Me.lblWithin30Color.Name = "lblWithin30Color"
        Me.lblWithin30Color.Size = New System.Drawing.Size(68, 12)
        Me.lblWithin30Color.TabIndex = 47
        Me.lblWithin30Color.Text = "Within 30 min."
        '
        'lblWithin30ColorKey
        '
        Me.lblWithin30ColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWithin30ColorKey.Location = New System.Drawing.Point(92, 4)
        Me.lblWithin30ColorKey.Name = "lblWithin30ColorKey"
        Me.lblWithin30ColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblWithin30ColorKey.TabIndex = 46
        '
        'lblInUseColor
        '
        Me.lblInUseColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInUseColor.Location = New System.Drawing.Point(44, 4)
        Me.lblInUseColor.Name = "lblInUseColor"
        Me.lblInUseColor.Size = New System.Drawing.Size(32, 12)
        Me.lblInUseColor.TabIndex = 45
        Me.lblInUseColor.Text = "In Use"
        '
        'lblInUseColorKey
        '
        Me.lblInUseColorKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInUseColorKey.Location = New System.Drawing.Point(8, 4)
        Me.lblInUseColorKey.Name = "lblInUseColorKey"
        Me.lblInUseColorKey.Size = New System.Drawing.Size(28, 12)
        Me.lblInUseColorKey.TabIndex = 43
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(580, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 42
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(492, 8)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 41
        Me.btnOk.Text = "Ok"
        '
        'TablesSelect
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(668, 606)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.picCanvas)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TablesSelect"
        Me.ShowInTaskbar = False
        Me.Text = "Select Tables"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
