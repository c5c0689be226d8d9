<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableMapDesign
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

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMapName As System.Windows.Forms.TextBox
    Friend WithEvents btnRectangle As System.Windows.Forms.Button
    Friend WithEvents btnStar As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNewMap As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIdentifier As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDrawingType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMaxCapacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudJoinOne As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudJoinTwo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudJoinThree As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFixed As System.Windows.Forms.CheckBox
    Friend WithEvents picCanvas As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMapName = New System.Windows.Forms.TextBox
        Me.btnRectangle = New System.Windows.Forms.Button
        Me.btnStar = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNewMap = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIdentifier = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDrawingType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudMaxCapacity = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudJoinOne = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudJoinTwo = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudJoinThree = New System.Windows.Forms.NumericUpDown
        Me.chkFixed = New System.Windows.Forms.CheckBox
        Me.picCanvas = New System.Windows.Forms.PictureBox
        Me.pnlTop.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(800, 64)
        Me.pnlTop.Name = "pnlTop"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Map Name:"
        '
        'txtMapName
        '
        Me.txtMapName.Location = New System.Drawing.Point(80, 8)
        Me.txtMapName.Name = "txtMapName"
        Me.txtMapName.Size = New System.Drawing.Size(200, 20)
        Me.txtMapName.TabIndex = 0
        '
        'btnRectangle
        '
        Me.btnRectangle.Location = New System.Drawing.Point(8, 34)
        Me.btnRectangle.Name = "btnRectangle"
        Me.btnRectangle.Size = New System.Drawing.Size(80, 24)
        Me.btnRectangle.TabIndex = 1
        Me.btnRectangle.Text = "&Rectangle"
        '
        'btnStar
        '
        Me.btnStar.Location = New System.Drawing.Point(92, 34)
        Me.btnStar.Name = "btnStar"
        Me.btnStar.Size = New System.Drawing.Size(80, 24)
        Me.btnStar.TabIndex = 2
        Me.btnStar.Text = "S&tar"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(176, 34)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "&Delete"
        '
        'btnNewMap
        '
        Me.btnNewMap.Location = New System.Drawing.Point(290, 34)
        Me.btnNewMap.Name = "btnNewMap"
        Me.btnNewMap.Size = New System.Drawing.Size(80, 24)
        Me.btnNewMap.TabIndex = 4
        Me.btnNewMap.Text = "&New Map"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(374, 34)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 24)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(458, 34)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Size = New System.Drawing.Size(200, 536)
        Me.pnlRight.Name = "pnlRight"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Text = "Identifier:"
        '
        'txtIdentifier
        '
        Me.txtIdentifier.Location = New System.Drawing.Point(100, 8)
        Me.txtIdentifier.Name = "txtIdentifier"
        Me.txtIdentifier.Size = New System.Drawing.Size(90, 20)
        Me.txtIdentifier.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "Type:"
        '
        'cboDrawingType
        '
        Me.cboDrawingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrawingType.Location = New System.Drawing.Point(100, 36)
        Me.cboDrawingType.Name = "cboDrawingType"
        Me.cboDrawingType.Size = New System.Drawing.Size(90, 21)
        Me.cboDrawingType.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Text = "Capacity:"
        '
        'nudMaxCapacity
        '
        Me.nudMaxCapacity.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudMaxCapacity.Location = New System.Drawing.Point(100, 64)
        Me.nudMaxCapacity.Name = "nudMaxCapacity"
        Me.nudMaxCapacity.Size = New System.Drawing.Size(60, 20)
        Me.nudMaxCapacity.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Text = "Joined once:"
        '
        'nudJoinOne
        '
        Me.nudJoinOne.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudJoinOne.Location = New System.Drawing.Point(100, 92)
        Me.nudJoinOne.Name = "nudJoinOne"
        Me.nudJoinOne.Size = New System.Drawing.Size(60, 20)
        Me.nudJoinOne.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.Text = "Joined twice:"
        '
        'nudJoinTwo
        '
        Me.nudJoinTwo.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudJoinTwo.Location = New System.Drawing.Point(100, 120)
        Me.nudJoinTwo.Name = "nudJoinTwo"
        Me.nudJoinTwo.Size = New System.Drawing.Size(60, 20)
        Me.nudJoinTwo.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 20)
        Me.Label7.Text = "Joined thrice:"
        '
        'nudJoinThree
        '
        Me.nudJoinThree.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudJoinThree.Location = New System.Drawing.Point(100, 148)
        Me.nudJoinThree.Name = "nudJoinThree"
        Me.nudJoinThree.Size = New System.Drawing.Size(60, 20)
        Me.nudJoinThree.TabIndex = 12
        '
        'chkFixed
        '
        Me.chkFixed.Location = New System.Drawing.Point(8, 178)
        Me.chkFixed.Name = "chkFixed"
        Me.chkFixed.Size = New System.Drawing.Size(120, 20)
        Me.chkFixed.TabIndex = 13
        Me.chkFixed.Text = "Fixed table"
        '
        'picCanvas
        '
        Me.picCanvas.BackColor = System.Drawing.Color.White
        Me.picCanvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCanvas.Name = "picCanvas"
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.txtMapName)
        Me.pnlTop.Controls.Add(Me.btnRectangle)
        Me.pnlTop.Controls.Add(Me.btnStar)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnNewMap)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnClose)
        Me.pnlRight.Controls.Add(Me.Label2)
        Me.pnlRight.Controls.Add(Me.txtIdentifier)
        Me.pnlRight.Controls.Add(Me.Label3)
        Me.pnlRight.Controls.Add(Me.cboDrawingType)
        Me.pnlRight.Controls.Add(Me.Label4)
        Me.pnlRight.Controls.Add(Me.nudMaxCapacity)
        Me.pnlRight.Controls.Add(Me.Label5)
        Me.pnlRight.Controls.Add(Me.nudJoinOne)
        Me.pnlRight.Controls.Add(Me.Label6)
        Me.pnlRight.Controls.Add(Me.nudJoinTwo)
        Me.pnlRight.Controls.Add(Me.Label7)
        Me.pnlRight.Controls.Add(Me.nudJoinThree)
        Me.pnlRight.Controls.Add(Me.chkFixed)
        '
        'TableMapDesign
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.picCanvas)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlTop)
        Me.KeyPreview = True
        Me.Name = "TableMapDesign"
        Me.Text = "Table Map"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
