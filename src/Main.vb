' Declares one part of a partial Windows Forms class that inherits from baseForm. The constructor
' builds the controls, and Dispose releases them. The fields include toolbar docking areas, a
' reservations grid, date and status radio buttons, a phone control and a timer. Eight constants
' give fixed column positions in the grid, and private fields hold form state such as dates, the
' selected time, a loading counter and flags.
Option Strict Off
Option Explicit On

Imports C1.Win.C1Command
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports C1.C1Zip
Imports Microsoft.Win32
Imports System.Resources
Imports System.Threading

Partial Public Class Main
	Inherits baseForm
	

#Region " Windows Form Designer generated code "

	''' <summary>
	''' MyBase.New must run before InitializeComponent so that the base form exists before child
	''' controls are added. Code that touches controls belongs after InitializeComponent.
	''' </summary>
	Public Sub New()
		MyBase.New()
		
		
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		
		
		' Add any initialization after the InitializeComponent() call
		
	End Sub
	
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' The components container is released only when disposing is True, meaning Dispose was
		' called directly. The Nothing check covers a form whose designer added no components to
		' the container.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base call runs whether disposing is True or False, so baseForm always gets to
		' release its own resources.
		MyBase.Dispose(disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Declaring these fields WithEvents lets handlers in other parts of the class bind to their
	''' events with Handles clauses.
	''' </summary>
	Friend WithEvents Main_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents _Main_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _Main_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _Main_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _Main_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents mnuMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea4 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea5 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea6 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents UltraToolbarsDockArea7 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea8 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents UltraToolbarsDockArea9 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents AxKDPhone1 As AxKDTele.AxKDPhone
	Friend WithEvents cdteReservation As C1.Win.C1Input.C1DateEdit
	''' <summary>
	''' Eleven radio buttons, optToday through optTodayPlus10, hold offsets of zero to ten days from
	''' today.
	''' </summary>
	Friend WithEvents optToday As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus1 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus2 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus3 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus4 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus5 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus6 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus7 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus8 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus9 As System.Windows.Forms.RadioButton
	Friend WithEvents optTodayPlus10 As System.Windows.Forms.RadioButton
	Friend WithEvents lblToday As System.Windows.Forms.Label
	Friend WithEvents lblTodayIs As System.Windows.Forms.Label
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
	
#End Region
	''' <summary>
	''' Grid columns are addressed by these fixed indexes, 0 through 7 with no gaps, so any change
	''' to the grid layout must keep the constants in step.
	''' </summary>
	Const mintGridFormatTimeCol As Integer = 0
	Const mintGridTimeCol As Integer = 1
	Const mintGridReservationIdCol As Integer = 2
	Const mintGridStatusCol As Integer = 3
	Const mintGridStaticDataCol As Integer = 4
	Const mintGridDetailsCol As Integer = 5
	Const mintGridDetailsStatusCol As Integer = 6
	Const mintGridTableCol As Integer = 7
	''' <summary>
	''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update
	''' controls without marshalling.
	''' </summary>
	Friend WithEvents tmrNewDay As System.Windows.Forms.Timer
	Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
	Private mblnPhoneLineInitialized As Boolean
	Private mblnLogout As Boolean
	Private mintPriviledgeLevel As Integer
	Private mintSelectedTime As Integer
	''' <summary>
	''' The reservation date being shown and the current date are stored separately, so the two can
	''' differ.
	''' </summary>
	Private mdatCurrentReservationDate As Date
	Private mdatCurrentDate As Date
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents lblReservationsFor As System.Windows.Forms.Label
	Friend WithEvents lblReservationDate As System.Windows.Forms.Label
	Friend WithEvents optDetail As System.Windows.Forms.RadioButton
	Friend WithEvents optSummary As System.Windows.Forms.RadioButton
	Friend WithEvents flxReservations As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents btnWalkin As System.Windows.Forms.Button
	Friend WithEvents btnEdit As System.Windows.Forms.Button
	Friend WithEvents btnNew As System.Windows.Forms.Button
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	''' <summary>
	''' Five radio buttons, pending, cancelled, completed, seated and arrived, match reservation
	''' statuses.
	''' </summary>
	Friend WithEvents optPending As System.Windows.Forms.RadioButton
	Friend WithEvents optCancelled As System.Windows.Forms.RadioButton
	Friend WithEvents optCompleted As System.Windows.Forms.RadioButton
	Friend WithEvents optSeated As System.Windows.Forms.RadioButton
	Friend WithEvents optArrived As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' An Integer rather than a Boolean, so it can hold more than two states.
    ''' </summary>
    Private mintLoading As Integer
	Private mblnIgnoreEvents As Boolean
	''' <summary>
	''' The type comes from rmsDefinitions. This field is paired with mblnBackupPending below.
	''' </summary>
	Private mobjScheduleBackup As rmsDefinitions.NonDbBackupSchedule
	Private mblnBackupPending As Boolean
End Class
