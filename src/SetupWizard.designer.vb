Partial Class SetupWizard
    Inherits System.Windows.Forms.Form

    Private mblnClosing As Boolean
    Private mstrNewDbPath As String
    Private mstrDbName As String
    Private mobjOptions As rmsDefinitions.Options
    Private mobjCallOptions As rmsDefinitions.CallOptions
    Private mintCameFromTab As Integer

    Friend Const DRIVE_UNKNOWN As Integer = 0
    Friend Const DRIVE_NO_ROOT_DIR As Integer = 1
    Friend Const DRIVE_REMOVABLE As Integer = 2
    Friend Const DRIVE_FIXED As Integer = 3
    Friend Const DRIVE_REMOTE As Integer = 4
    Friend Const DRIVE_CDROM As Integer = 5
    Friend Const DRIVE_RAMDISK As Integer = 6

    Private Shared ReadOnly MYCOMPUTER As String = "My Computer"

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnNextWelcome As System.Windows.Forms.Button
    Friend WithEvents btnCancelWelcome As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnNextHours As System.Windows.Forms.Button
    Friend WithEvents btnBackHours As System.Windows.Forms.Button
    Friend WithEvents btnCancelHours As System.Windows.Forms.Button
    Friend WithEvents btnBrowseDbSelect As System.Windows.Forms.Button
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents btnCancelLength As System.Windows.Forms.Button
    Friend WithEvents btnNextLength As System.Windows.Forms.Button
    Friend WithEvents btnBackLength As System.Windows.Forms.Button
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btnNextAreaCode As System.Windows.Forms.Button
    Friend WithEvents btnBackAreaCode As System.Windows.Forms.Button
    Friend WithEvents btnCancelAreaCode As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnBackReview As System.Windows.Forms.Button
    Friend WithEvents btnCancelReview As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNextOccupancy As System.Windows.Forms.Button
    Friend WithEvents btnBackOccupancy As System.Windows.Forms.Button
    Friend WithEvents btnCancelOccupancy As System.Windows.Forms.Button
    Friend WithEvents btnCancelDbLocation As System.Windows.Forms.Button
    Friend WithEvents btnNextDbType As System.Windows.Forms.Button
    Friend WithEvents btnBackDbType As System.Windows.Forms.Button
    Friend WithEvents btnCancelDbType As System.Windows.Forms.Button
    Friend WithEvents btnNextDbLocation As System.Windows.Forms.Button
    Friend WithEvents btnBackDbLocation As System.Windows.Forms.Button
    Friend WithEvents btnNextDbSelect As System.Windows.Forms.Button
    Friend WithEvents btnBackDbSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancelDbSelect As System.Windows.Forms.Button
    Friend WithEvents btnNextFrequency As System.Windows.Forms.Button
    Friend WithEvents btnBackFrequency As System.Windows.Forms.Button
    Friend WithEvents btnCancelFrequency As System.Windows.Forms.Button
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ctxtMaximumOccupancy As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtDefaultAreaCode As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtDbFilename As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtDatabaseName As C1.Win.C1Input.C1TextBox
    Friend WithEvents cboEndSunday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndMonday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndTuesday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndWednesday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndFriday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndSaturday As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndThursday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartSunday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartMonday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartTuesday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartWednesday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartFriday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartSaturday As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartThursday As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationGranularity As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservationLength As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefaultAreaCodeLength As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefaultPhoneNumLength As System.Windows.Forms.ComboBox
    Friend WithEvents tabSetup As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl8 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTree1 As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents optExisting As System.Windows.Forms.RadioButton
    Friend WithEvents optNew As System.Windows.Forms.RadioButton
End Class
