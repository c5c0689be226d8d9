Partial Class TEST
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

	Friend WithEvents TEST_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents TEST_Fill_Panel_1 As System.Windows.Forms.Panel
	Friend WithEvents _TEST_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _TEST_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _TEST_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _TEST_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Private components As System.ComponentModel.IContainer
	Friend WithEvents chkDisabled As System.Windows.Forms.CheckBox
	Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("StateButtonTool1", "")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("ComboBoxTool1")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool1")
        Dim TextBoxTool1 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("TextBoxTool1")
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("StateButtonTool1", "")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TEST))
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("ComboBoxTool1")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool1")
        Dim TextBoxTool2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("TextBoxTool1")
        Me.TEST_Fill_Panel = New System.Windows.Forms.Panel()
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.TEST_Fill_Panel_1 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me._TEST_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._TEST_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._TEST_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._TEST_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.chkDisabled = New System.Windows.Forms.CheckBox()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TEST_Fill_Panel_1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TEST_Fill_Panel
        '
        Me.TEST_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TEST_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TEST_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.TEST_Fill_Panel.Name = "TEST_Fill_Panel"
        Me.TEST_Fill_Panel.Size = New System.Drawing.Size(560, 32)
        Me.TEST_Fill_Panel.TabIndex = 0
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        UltraToolbar1.Text = "UltraToolbar1"
        StateButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ComboBoxTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool1, ButtonTool1, ComboBoxTool1, ButtonTool2, ButtonTool3, LabelTool1, TextBoxTool1})
        Me.UltraToolbarsManager1.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        StateButtonTool2.SharedProps.AppearancesSmall.Appearance = Appearance1
        StateButtonTool2.SharedProps.ToolTipText = "Select"
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool4.SharedProps.Caption = "ButtonTool1"
        ButtonTool4.SharedProps.ToolTipText = "Delete"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ComboBoxTool2.SharedProps.AppearancesSmall.Appearance = Appearance3
        ComboBoxTool2.SharedProps.Caption = "ComboBoxTool1"
        ComboBoxTool2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ComboBoxTool2.SharedProps.MaxWidth = 40
        ComboBoxTool2.SharedProps.MinWidth = 40
        ComboBoxTool2.SharedProps.Width = 40
        ValueList1.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DataValueAndPicture
        ValueList1.DropDownListMinWidth = 0
        ValueList1.DropDownListWidth = 100
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ValueListItem1.Appearance = Appearance4
        ValueListItem1.DataValue = "ValueListItem0"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ValueListItem2.Appearance = Appearance5
        ValueListItem2.DataValue = "ValueListItem1"
        ValueList1.ValueListItems.Add(ValueListItem1)
        ValueList1.ValueListItems.Add(ValueListItem2)
        ComboBoxTool2.ValueList = ValueList1
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool5.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool5.SharedProps.Caption = "ButtonTool2"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool6.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool6.SharedProps.Caption = "ButtonTool3"
        LabelTool2.SharedProps.Caption = "LabelTool1"
        TextBoxTool2.SharedProps.Caption = "TextBoxTool1"
        Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool2, ButtonTool4, ComboBoxTool2, ButtonTool5, ButtonTool6, LabelTool2, TextBoxTool2})
        '
        'TEST_Fill_Panel_1
        '
        Me.TEST_Fill_Panel_1.Controls.Add(Me.RichTextBox1)
        Me.TEST_Fill_Panel_1.Controls.Add(Me.TEST_Fill_Panel)
        Me.TEST_Fill_Panel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TEST_Fill_Panel_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TEST_Fill_Panel_1.Location = New System.Drawing.Point(0, 24)
        Me.TEST_Fill_Panel_1.Name = "TEST_Fill_Panel_1"
        Me.TEST_Fill_Panel_1.Size = New System.Drawing.Size(560, 486)
        Me.TEST_Fill_Panel_1.TabIndex = 0
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(536, 396)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        '_TEST_Toolbars_Dock_Area_Left
        '
        Me._TEST_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._TEST_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._TEST_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._TEST_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TEST_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._TEST_Toolbars_Dock_Area_Left.Name = "_TEST_Toolbars_Dock_Area_Left"
        Me._TEST_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 486)
        Me._TEST_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_TEST_Toolbars_Dock_Area_Right
        '
        Me._TEST_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._TEST_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._TEST_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._TEST_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TEST_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(560, 24)
        Me._TEST_Toolbars_Dock_Area_Right.Name = "_TEST_Toolbars_Dock_Area_Right"
        Me._TEST_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 486)
        Me._TEST_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_TEST_Toolbars_Dock_Area_Top
        '
        Me._TEST_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._TEST_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._TEST_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._TEST_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TEST_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._TEST_Toolbars_Dock_Area_Top.Name = "_TEST_Toolbars_Dock_Area_Top"
        Me._TEST_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(560, 24)
        Me._TEST_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_TEST_Toolbars_Dock_Area_Bottom
        '
        Me._TEST_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._TEST_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._TEST_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._TEST_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._TEST_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 510)
        Me._TEST_Toolbars_Dock_Area_Bottom.Name = "_TEST_Toolbars_Dock_Area_Bottom"
        Me._TEST_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(560, 0)
        Me._TEST_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'chkDisabled
        '
        Me.chkDisabled.BackColor = System.Drawing.Color.Transparent
        Me.chkDisabled.Location = New System.Drawing.Point(736, 4)
        Me.chkDisabled.Name = "chkDisabled"
        Me.chkDisabled.Size = New System.Drawing.Size(148, 20)
        Me.chkDisabled.TabIndex = 45
        Me.chkDisabled.Text = "Disabled for Reservation"
        '
        'chkDefault
        '
        Me.chkDefault.BackColor = System.Drawing.Color.Transparent
        Me.chkDefault.Location = New System.Drawing.Point(-10000, -10000)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(499, 21)
        Me.chkDefault.TabIndex = 44
        Me.chkDefault.Text = "Set as default"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(608, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(104, 20)
        Me.CheckBox1.TabIndex = 46
        Me.CheckBox1.Text = "Set as default"
        '
        'TEST
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(560, 510)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.chkDisabled)
        Me.Controls.Add(Me.chkDefault)
        Me.Controls.Add(Me.TEST_Fill_Panel_1)
        Me.Controls.Add(Me._TEST_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._TEST_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._TEST_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._TEST_Toolbars_Dock_Area_Bottom)
        Me.Name = "TEST"
        Me.Text = "TEST"
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TEST_Fill_Panel_1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
