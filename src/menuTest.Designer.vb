Option Strict Off
Option Explicit On

<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> Partial Public Class menuTest
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents menuTest_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents _menuTest_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _menuTest_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _menuTest_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _menuTest_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
		Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool1")
		Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool2")
		Dim PopupMenuTool1_1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool1")
		Dim LabelTool1_1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool1")
		Dim LabelTool2_1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool2")
		Dim PopupMenuTool2_1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool2")
		Dim LabelTool3_1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool3")
		Dim LabelTool1_2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool1")
		Dim LabelTool2_2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool2")
		Dim LabelTool3_2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("LabelTool3")
		Me.menuTest_Fill_Panel = New System.Windows.Forms.Panel
		Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._menuTest_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._menuTest_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._menuTest_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._menuTest_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.menuTest_Fill_Panel.SuspendLayout()
		CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'menuTest_Fill_Panel
		'
		Me.menuTest_Fill_Panel.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraToolbarsDockArea1, Me.UltraToolbarsDockArea2, Me.UltraToolbarsDockArea3})
		Me.menuTest_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
		Me.menuTest_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.menuTest_Fill_Panel.Location = New System.Drawing.Point(0, 24)
		Me.menuTest_Fill_Panel.Name = "menuTest_Fill_Panel"
		Me.menuTest_Fill_Panel.Size = New System.Drawing.Size(648, 269)
		Me.menuTest_Fill_Panel.TabIndex = 0
		'
		'UltraToolbarsDockArea1
		'
		Me.UltraToolbarsDockArea1.BackColor = System.Drawing.SystemColors.Control
		Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 269)
		Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
		Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(648, 0)
		'
		'UltraToolbarsDockArea2
		'
		Me.UltraToolbarsDockArea2.BackColor = System.Drawing.SystemColors.Control
		Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
		Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(0, 269)
		'
		'UltraToolbarsDockArea3
		'
		Me.UltraToolbarsDockArea3.BackColor = System.Drawing.SystemColors.Control
		Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(648, 0)
		Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
		Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(0, 269)
		'
		'UltraToolbarsManager1
		'
		Me.UltraToolbarsManager1.DockWithinContainer = Me
		Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.IsMainMenuBar = True
		UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Text = "UltraToolbar1"
		UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2})
		Me.UltraToolbarsManager1.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
		PopupMenuTool1_1.SharedProps.Caption = "PopupMenuTool1"
		PopupMenuTool1_1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1_1, LabelTool2_1})
		PopupMenuTool2_1.SharedProps.Caption = "PopupMenuTool2"
		PopupMenuTool2_1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool3_1})
		LabelTool1_2.SharedProps.Caption = "LabelTool1"
		LabelTool2_2.SharedProps.Caption = "LabelTool2"
		LabelTool3_2.SharedProps.Caption = "LabelTool3"
		Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1_1, PopupMenuTool2_1, LabelTool1_2, LabelTool2_2, LabelTool3_2})
		'
		'_menuTest_Toolbars_Dock_Area_Left
		'
		Me._menuTest_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
		Me._menuTest_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._menuTest_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._menuTest_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
		Me._menuTest_Toolbars_Dock_Area_Left.Name = "_menuTest_Toolbars_Dock_Area_Left"
		Me._menuTest_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 269)
		Me._menuTest_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
		'
		'_menuTest_Toolbars_Dock_Area_Right
		'
		Me._menuTest_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
		Me._menuTest_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._menuTest_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._menuTest_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(648, 24)
		Me._menuTest_Toolbars_Dock_Area_Right.Name = "_menuTest_Toolbars_Dock_Area_Right"
		Me._menuTest_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 269)
		Me._menuTest_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
		'
		'_menuTest_Toolbars_Dock_Area_Top
		'
		Me._menuTest_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
		Me._menuTest_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._menuTest_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._menuTest_Toolbars_Dock_Area_Top.Name = "_menuTest_Toolbars_Dock_Area_Top"
		Me._menuTest_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(648, 24)
		Me._menuTest_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
		'
		'_menuTest_Toolbars_Dock_Area_Bottom
		'
		Me._menuTest_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
		Me._menuTest_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._menuTest_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._menuTest_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 293)
		Me._menuTest_Toolbars_Dock_Area_Bottom.Name = "_menuTest_Toolbars_Dock_Area_Bottom"
		Me._menuTest_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(648, 0)
		Me._menuTest_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
		'
		'menuTest
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(648, 293)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.menuTest_Fill_Panel, Me._menuTest_Toolbars_Dock_Area_Left, Me._menuTest_Toolbars_Dock_Area_Right, Me._menuTest_Toolbars_Dock_Area_Top, Me._menuTest_Toolbars_Dock_Area_Bottom})
		Me.Name = "menuTest"
		Me.Text = "menuTest"
		Me.menuTest_Fill_Panel.ResumeLayout(False)
		CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
