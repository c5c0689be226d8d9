#Region " Imports "
Imports System.ComponentModel
Imports System.Data.OleDb

#End Region

Partial Public Class SetupWizard
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

  ' Windows Form Designer Support Methods
  ' Do not directly call the following method. 
  ' It is used by the Windows Form Designer.
  ' You may modify it using the Windows Form Designer.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SetupWizard))
    Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
    Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label34 = New System.Windows.Forms.Label
    Me.btnNextWelcome = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.btnCancelWelcome = New System.Windows.Forms.Button
    Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.btnBackDbType = New System.Windows.Forms.Button
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.optNew = New System.Windows.Forms.RadioButton
    Me.optExisting = New System.Windows.Forms.RadioButton
    Me.Label2 = New System.Windows.Forms.Label
    Me.btnNextDbType = New System.Windows.Forms.Button
    Me.btnCancelDbType = New System.Windows.Forms.Button
    Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.btnBrowseDbSelect = New System.Windows.Forms.Button
    Me.ctxtDatabaseName = New C1.Win.C1Input.C1TextBox
    Me.Label29 = New System.Windows.Forms.Label
    Me.btnBackDbSelect = New System.Windows.Forms.Button
    Me.Label7 = New System.Windows.Forms.Label
    Me.btnNextDbSelect = New System.Windows.Forms.Button
    Me.btnCancelDbSelect = New System.Windows.Forms.Button
    Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label37 = New System.Windows.Forms.Label
    Me.Label36 = New System.Windows.Forms.Label
    Me.Label35 = New System.Windows.Forms.Label
    Me.ctxtDbFilename = New C1.Win.C1Input.C1TextBox
    Me.UltraTree1 = New Infragistics.Win.UltraWinTree.UltraTree
    Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.btnBackDbLocation = New System.Windows.Forms.Button
    Me.Label5 = New System.Windows.Forms.Label
    Me.btnNextDbLocation = New System.Windows.Forms.Button
    Me.btnCancelDbLocation = New System.Windows.Forms.Button
    Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.cboReservationGranularity = New System.Windows.Forms.ComboBox
    Me.Label25 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.btnBackFrequency = New System.Windows.Forms.Button
    Me.Label6 = New System.Windows.Forms.Label
    Me.btnNextFrequency = New System.Windows.Forms.Button
    Me.btnCancelFrequency = New System.Windows.Forms.Button
    Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label14 = New System.Windows.Forms.Label
    Me.Label15 = New System.Windows.Forms.Label
    Me.Label16 = New System.Windows.Forms.Label
    Me.Label17 = New System.Windows.Forms.Label
    Me.cboEndThursday = New System.Windows.Forms.ComboBox
    Me.cboEndSaturday = New System.Windows.Forms.ComboBox
    Me.cboEndFriday = New System.Windows.Forms.ComboBox
    Me.cboEndWednesday = New System.Windows.Forms.ComboBox
    Me.cboEndTuesday = New System.Windows.Forms.ComboBox
    Me.cboEndMonday = New System.Windows.Forms.ComboBox
    Me.cboEndSunday = New System.Windows.Forms.ComboBox
    Me.cboStartThursday = New System.Windows.Forms.ComboBox
    Me.Label18 = New System.Windows.Forms.Label
    Me.cboStartSaturday = New System.Windows.Forms.ComboBox
    Me.Label19 = New System.Windows.Forms.Label
    Me.cboStartFriday = New System.Windows.Forms.ComboBox
    Me.Label20 = New System.Windows.Forms.Label
    Me.cboStartWednesday = New System.Windows.Forms.ComboBox
    Me.Label21 = New System.Windows.Forms.Label
    Me.cboStartTuesday = New System.Windows.Forms.ComboBox
    Me.Label22 = New System.Windows.Forms.Label
    Me.cboStartMonday = New System.Windows.Forms.ComboBox
    Me.Label23 = New System.Windows.Forms.Label
    Me.cboStartSunday = New System.Windows.Forms.ComboBox
    Me.Label24 = New System.Windows.Forms.Label
    Me.btnBackHours = New System.Windows.Forms.Button
    Me.Label10 = New System.Windows.Forms.Label
    Me.btnNextHours = New System.Windows.Forms.Button
    Me.btnCancelHours = New System.Windows.Forms.Button
    Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label31 = New System.Windows.Forms.Label
    Me.cboReservationLength = New System.Windows.Forms.ComboBox
    Me.Label26 = New System.Windows.Forms.Label
    Me.btnBackLength = New System.Windows.Forms.Button
    Me.Label8 = New System.Windows.Forms.Label
    Me.btnNextLength = New System.Windows.Forms.Button
    Me.btnCancelLength = New System.Windows.Forms.Button
    Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label32 = New System.Windows.Forms.Label
    Me.ctxtMaximumOccupancy = New C1.Win.C1Input.C1TextBox
    Me.Label27 = New System.Windows.Forms.Label
    Me.btnBackOccupancy = New System.Windows.Forms.Button
    Me.Label11 = New System.Windows.Forms.Label
    Me.btnNextOccupancy = New System.Windows.Forms.Button
    Me.btnCancelOccupancy = New System.Windows.Forms.Button
    Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label41 = New System.Windows.Forms.Label
    Me.cboDefaultPhoneNumLength = New System.Windows.Forms.ComboBox
    Me.Label39 = New System.Windows.Forms.Label
    Me.cboDefaultAreaCodeLength = New System.Windows.Forms.ComboBox
    Me.Label40 = New System.Windows.Forms.Label
    Me.Label33 = New System.Windows.Forms.Label
    Me.ctxtDefaultAreaCode = New C1.Win.C1Input.C1TextBox
    Me.Label30 = New System.Windows.Forms.Label
    Me.btnBackAreaCode = New System.Windows.Forms.Button
    Me.Label28 = New System.Windows.Forms.Label
    Me.btnNextAreaCode = New System.Windows.Forms.Button
    Me.btnCancelAreaCode = New System.Windows.Forms.Button
    Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label38 = New System.Windows.Forms.Label
    Me.btnBackReview = New System.Windows.Forms.Button
    Me.Label12 = New System.Windows.Forms.Label
    Me.btnFinish = New System.Windows.Forms.Button
    Me.btnCancelReview = New System.Windows.Forms.Button
    Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Me.Label13 = New System.Windows.Forms.Label
    Me.btnClose = New System.Windows.Forms.Button
    Me.tabSetup = New Infragistics.Win.UltraWinTabControl.UltraTabControl
    Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Me.UltraTabPageControl1.SuspendLayout()
    Me.UltraTabPageControl2.SuspendLayout()
    Me.UltraTabPageControl3.SuspendLayout()
    CType(Me.ctxtDatabaseName, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UltraTabPageControl4.SuspendLayout()
    CType(Me.ctxtDbFilename, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UltraTree1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UltraTabPageControl5.SuspendLayout()
    Me.UltraTabPageControl6.SuspendLayout()
    Me.UltraTabPageControl7.SuspendLayout()
    Me.UltraTabPageControl8.SuspendLayout()
    CType(Me.ctxtMaximumOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UltraTabPageControl9.SuspendLayout()
    CType(Me.ctxtDefaultAreaCode, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UltraTabPageControl10.SuspendLayout()
    Me.UltraTabPageControl11.SuspendLayout()
    CType(Me.tabSetup, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabSetup.SuspendLayout()
    Me.SuspendLayout()
    '
    'UltraTabPageControl1
    '
    Me.UltraTabPageControl1.Controls.Add(Me.Label34)
    Me.UltraTabPageControl1.Controls.Add(Me.btnNextWelcome)
    Me.UltraTabPageControl1.Controls.Add(Me.Label1)
    Me.UltraTabPageControl1.Controls.Add(Me.btnCancelWelcome)
    Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
    Me.UltraTabPageControl1.Size = New System.Drawing.Size(432, 304)
    '
    'Label34
    '
    Me.Label34.Location = New System.Drawing.Point(8, 40)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(416, 184)
    Me.Label34.TabIndex = 3
    Me.Label34.Text = "This Setup Wizard will help you to setup the Customer Management System.  The sys" & _
    "tem must be setup before you will be able to use it."
    '
    'btnNextWelcome
    '
    Me.btnNextWelcome.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextWelcome.Location = New System.Drawing.Point(344, 280)
    Me.btnNextWelcome.Name = "btnNextWelcome"
    Me.btnNextWelcome.TabIndex = 1
    Me.btnNextWelcome.Text = "Next >>"
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(304, 24)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Welcome to RCMS"
    '
    'btnCancelWelcome
    '
    Me.btnCancelWelcome.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelWelcome.Location = New System.Drawing.Point(248, 280)
    Me.btnCancelWelcome.Name = "btnCancelWelcome"
    Me.btnCancelWelcome.TabIndex = 0
    Me.btnCancelWelcome.Text = "Cancel"
    '
    'UltraTabPageControl2
    '
    Me.UltraTabPageControl2.Controls.Add(Me.btnBackDbType)
    Me.UltraTabPageControl2.Controls.Add(Me.Label4)
    Me.UltraTabPageControl2.Controls.Add(Me.Label3)
    Me.UltraTabPageControl2.Controls.Add(Me.optNew)
    Me.UltraTabPageControl2.Controls.Add(Me.optExisting)
    Me.UltraTabPageControl2.Controls.Add(Me.Label2)
    Me.UltraTabPageControl2.Controls.Add(Me.btnNextDbType)
    Me.UltraTabPageControl2.Controls.Add(Me.btnCancelDbType)
    Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
    Me.UltraTabPageControl2.Size = New System.Drawing.Size(432, 304)
    '
    'btnBackDbType
    '
    Me.btnBackDbType.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackDbType.Location = New System.Drawing.Point(256, 280)
    Me.btnBackDbType.Name = "btnBackDbType"
    Me.btnBackDbType.TabIndex = 3
    Me.btnBackDbType.Text = "<< Back"
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(24, 152)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(392, 64)
    Me.Label4.TabIndex = 9
    Me.Label4.Text = "Use this option if there has never been a database set-up for your restaurant or " & _
    "if you want to start using a new database.  Do not use this option if you only w" & _
    "ant to back-up an existing database.  Use the Back-up function with-in the progr" & _
    "am instead."
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(24, 80)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(392, 32)
    Me.Label3.TabIndex = 8
    Me.Label3.Text = "Use this option if a database has already been set-up for your restaurant."
    '
    'optNew
    '
    Me.optNew.Location = New System.Drawing.Point(24, 128)
    Me.optNew.Name = "optNew"
    Me.optNew.Size = New System.Drawing.Size(392, 24)
    Me.optNew.TabIndex = 1
    Me.optNew.Text = "Create a new database"
    '
    'optExisting
    '
    Me.optExisting.Checked = True
    Me.optExisting.Location = New System.Drawing.Point(24, 56)
    Me.optExisting.Name = "optExisting"
    Me.optExisting.Size = New System.Drawing.Size(392, 24)
    Me.optExisting.TabIndex = 6
    Me.optExisting.TabStop = True
    Me.optExisting.Text = "Use an existing database"
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(16, 8)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(336, 23)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Where is the data?"
    '
    'btnNextDbType
    '
    Me.btnNextDbType.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextDbType.Location = New System.Drawing.Point(344, 280)
    Me.btnNextDbType.Name = "btnNextDbType"
    Me.btnNextDbType.TabIndex = 4
    Me.btnNextDbType.Text = "Next >>"
    '
    'btnCancelDbType
    '
    Me.btnCancelDbType.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelDbType.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelDbType.Name = "btnCancelDbType"
    Me.btnCancelDbType.TabIndex = 2
    Me.btnCancelDbType.Text = "Cancel"
    '
    'UltraTabPageControl3
    '
    Me.UltraTabPageControl3.Controls.Add(Me.btnBrowseDbSelect)
    Me.UltraTabPageControl3.Controls.Add(Me.ctxtDatabaseName)
    Me.UltraTabPageControl3.Controls.Add(Me.Label29)
    Me.UltraTabPageControl3.Controls.Add(Me.btnBackDbSelect)
    Me.UltraTabPageControl3.Controls.Add(Me.Label7)
    Me.UltraTabPageControl3.Controls.Add(Me.btnNextDbSelect)
    Me.UltraTabPageControl3.Controls.Add(Me.btnCancelDbSelect)
    Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
    Me.UltraTabPageControl3.Size = New System.Drawing.Size(432, 304)
    '
    'btnBrowseDbSelect
    '
    Me.btnBrowseDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBrowseDbSelect.Location = New System.Drawing.Point(344, 128)
    Me.btnBrowseDbSelect.Name = "btnBrowseDbSelect"
    Me.btnBrowseDbSelect.TabIndex = 1
    Me.btnBrowseDbSelect.Text = "Browse..."
    '
    'ctxtDatabaseName
    '
    Me.ctxtDatabaseName.Location = New System.Drawing.Point(16, 128)
    Me.ctxtDatabaseName.Name = "ctxtDatabaseName"
    Me.ctxtDatabaseName.Size = New System.Drawing.Size(320, 19)
    Me.ctxtDatabaseName.TabIndex = 0
    Me.ctxtDatabaseName.Tag = Nothing
    '
    'Label29
    '
    Me.Label29.Location = New System.Drawing.Point(16, 40)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(408, 72)
    Me.Label29.TabIndex = 19
    Me.Label29.Text = "Find the location of the existing database that you want to use."
    '
    'btnBackDbSelect
    '
    Me.btnBackDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackDbSelect.Location = New System.Drawing.Point(256, 280)
    Me.btnBackDbSelect.Name = "btnBackDbSelect"
    Me.btnBackDbSelect.TabIndex = 3
    Me.btnBackDbSelect.Text = "<< Back"
    '
    'Label7
    '
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(16, 8)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(336, 23)
    Me.Label7.TabIndex = 13
    Me.Label7.Text = "Select a database..."
    '
    'btnNextDbSelect
    '
    Me.btnNextDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextDbSelect.Location = New System.Drawing.Point(344, 280)
    Me.btnNextDbSelect.Name = "btnNextDbSelect"
    Me.btnNextDbSelect.TabIndex = 4
    Me.btnNextDbSelect.Text = "Next >>"
    '
    'btnCancelDbSelect
    '
    Me.btnCancelDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelDbSelect.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelDbSelect.Name = "btnCancelDbSelect"
    Me.btnCancelDbSelect.TabIndex = 2
    Me.btnCancelDbSelect.Text = "Cancel"
    '
    'UltraTabPageControl4
    '
    Me.UltraTabPageControl4.Controls.Add(Me.Label37)
    Me.UltraTabPageControl4.Controls.Add(Me.Label36)
    Me.UltraTabPageControl4.Controls.Add(Me.Label35)
    Me.UltraTabPageControl4.Controls.Add(Me.ctxtDbFilename)
    Me.UltraTabPageControl4.Controls.Add(Me.UltraTree1)
    Me.UltraTabPageControl4.Controls.Add(Me.btnBackDbLocation)
    Me.UltraTabPageControl4.Controls.Add(Me.Label5)
    Me.UltraTabPageControl4.Controls.Add(Me.btnNextDbLocation)
    Me.UltraTabPageControl4.Controls.Add(Me.btnCancelDbLocation)
    Me.UltraTabPageControl4.Location = New System.Drawing.Point(0, 0)
    Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
    Me.UltraTabPageControl4.Size = New System.Drawing.Size(432, 304)
    '
    'Label37
    '
    Me.Label37.Location = New System.Drawing.Point(16, 72)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(392, 16)
    Me.Label37.TabIndex = 27
    Me.Label37.Text = "Enter only a database filename.  Do not include an extension."
    '
    'Label36
    '
    Me.Label36.Location = New System.Drawing.Point(16, 112)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(152, 24)
    Me.Label36.TabIndex = 26
    Me.Label36.Text = "Where do you want to store the database?"
    '
    'Label35
    '
    Me.Label35.Location = New System.Drawing.Point(16, 48)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(152, 16)
    Me.Label35.TabIndex = 25
    Me.Label35.Text = "Enter the database name."
    '
    'ctxtDbFilename
    '
    Me.ctxtDbFilename.Location = New System.Drawing.Point(176, 40)
    Me.ctxtDbFilename.Name = "ctxtDbFilename"
    Me.ctxtDbFilename.Size = New System.Drawing.Size(240, 19)
    Me.ctxtDbFilename.TabIndex = 0
    Me.ctxtDbFilename.Tag = Nothing
    '
    'UltraTree1
    '
    Me.UltraTree1.ImageList = Me.imageList1
    Me.UltraTree1.Location = New System.Drawing.Point(176, 104)
    Me.UltraTree1.Name = "UltraTree1"
    Me.UltraTree1.Size = New System.Drawing.Size(240, 168)
    Me.UltraTree1.TabIndex = 1
    '
    'imageList1
    '
    Me.imageList1.ImageSize = New System.Drawing.Size(16, 16)
    Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
    '
    'btnBackDbLocation
    '
    Me.btnBackDbLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackDbLocation.Location = New System.Drawing.Point(256, 280)
    Me.btnBackDbLocation.Name = "btnBackDbLocation"
    Me.btnBackDbLocation.TabIndex = 3
    Me.btnBackDbLocation.Text = "<< Back"
    '
    'Label5
    '
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(16, 8)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(336, 23)
    Me.Label5.TabIndex = 21
    Me.Label5.Text = "Select a database location..."
    '
    'btnNextDbLocation
    '
    Me.btnNextDbLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextDbLocation.Location = New System.Drawing.Point(344, 280)
    Me.btnNextDbLocation.Name = "btnNextDbLocation"
    Me.btnNextDbLocation.TabIndex = 4
    Me.btnNextDbLocation.Text = "Next >>"
    '
    'btnCancelDbLocation
    '
    Me.btnCancelDbLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelDbLocation.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelDbLocation.Name = "btnCancelDbLocation"
    Me.btnCancelDbLocation.TabIndex = 2
    Me.btnCancelDbLocation.Text = "Cancel"
    '
    'UltraTabPageControl5
    '
    Me.UltraTabPageControl5.Controls.Add(Me.cboReservationGranularity)
    Me.UltraTabPageControl5.Controls.Add(Me.Label25)
    Me.UltraTabPageControl5.Controls.Add(Me.Label9)
    Me.UltraTabPageControl5.Controls.Add(Me.btnBackFrequency)
    Me.UltraTabPageControl5.Controls.Add(Me.Label6)
    Me.UltraTabPageControl5.Controls.Add(Me.btnNextFrequency)
    Me.UltraTabPageControl5.Controls.Add(Me.btnCancelFrequency)
    Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
    Me.UltraTabPageControl5.Size = New System.Drawing.Size(432, 304)
    '
    'cboReservationGranularity
    '
    Me.cboReservationGranularity.Location = New System.Drawing.Point(152, 152)
    Me.cboReservationGranularity.Name = "cboReservationGranularity"
    Me.cboReservationGranularity.Size = New System.Drawing.Size(128, 21)
    Me.cboReservationGranularity.TabIndex = 0
    Me.cboReservationGranularity.Text = "cboReservationGranularity"
    '
    'Label25
    '
    Me.Label25.Location = New System.Drawing.Point(16, 152)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(128, 16)
    Me.Label25.TabIndex = 34
    Me.Label25.Text = "Reservations allowed:"
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(16, 40)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(408, 96)
    Me.Label9.TabIndex = 33
    Me.Label9.Text = "The system will only allow you make a reservation on one of the allowable times. " & _
    " For example, if you select ""Every 15 minutes"", then you will only be able to ma" & _
    "ke " & _
    "a reservation on the hour, 15 minutes past the hour, half past the hour or 45 " & _
    "minutes past the hour.  Although that can be changed later, it will affect the r" & _
    "eporting functions, so please ensure that you have the value that best suits you" & _
    "r restaurant."
    '
    'btnBackFrequency
    '
    Me.btnBackFrequency.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackFrequency.Location = New System.Drawing.Point(256, 280)
    Me.btnBackFrequency.Name = "btnBackFrequency"
    Me.btnBackFrequency.TabIndex = 2
    Me.btnBackFrequency.Text = "<< Back"
    '
    'Label6
    '
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(16, 8)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(336, 23)
    Me.Label6.TabIndex = 25
    Me.Label6.Text = "How often to do you accept reservations?"
    '
    'btnNextFrequency
    '
    Me.btnNextFrequency.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextFrequency.Location = New System.Drawing.Point(344, 280)
    Me.btnNextFrequency.Name = "btnNextFrequency"
    Me.btnNextFrequency.TabIndex = 3
    Me.btnNextFrequency.Text = "Next >>"
    '
    'btnCancelFrequency
    '
    Me.btnCancelFrequency.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelFrequency.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelFrequency.Name = "btnCancelFrequency"
    Me.btnCancelFrequency.TabIndex = 1
    Me.btnCancelFrequency.Text = "Cancel"
    '
    'UltraTabPageControl6
    '
    Me.UltraTabPageControl6.Controls.Add(Me.Label14)
    Me.UltraTabPageControl6.Controls.Add(Me.Label15)
    Me.UltraTabPageControl6.Controls.Add(Me.Label16)
    Me.UltraTabPageControl6.Controls.Add(Me.Label17)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndThursday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndSaturday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndFriday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndWednesday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndTuesday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndMonday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboEndSunday)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartThursday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label18)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartSaturday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label19)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartFriday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label20)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartWednesday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label21)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartTuesday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label22)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartMonday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label23)
    Me.UltraTabPageControl6.Controls.Add(Me.cboStartSunday)
    Me.UltraTabPageControl6.Controls.Add(Me.Label24)
    Me.UltraTabPageControl6.Controls.Add(Me.btnBackHours)
    Me.UltraTabPageControl6.Controls.Add(Me.Label10)
    Me.UltraTabPageControl6.Controls.Add(Me.btnNextHours)
    Me.UltraTabPageControl6.Controls.Add(Me.btnCancelHours)
    Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
    Me.UltraTabPageControl6.Size = New System.Drawing.Size(432, 304)
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(248, 32)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(88, 16)
    Me.Label14.TabIndex = 62
    Me.Label14.Text = "Reservations"
    '
    'Label15
    '
    Me.Label15.Location = New System.Drawing.Point(136, 32)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(88, 16)
    Me.Label15.TabIndex = 61
    Me.Label15.Text = "Reservations"
    '
    'Label16
    '
    Me.Label16.Location = New System.Drawing.Point(248, 48)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(88, 16)
    Me.Label16.TabIndex = 60
    Me.Label16.Text = "Accepted To:"
    '
    'Label17
    '
    Me.Label17.Location = New System.Drawing.Point(136, 48)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(88, 16)
    Me.Label17.TabIndex = 59
    Me.Label17.Text = "Accepted From:"
    '
    'cboEndThursday
    '
    Me.cboEndThursday.Location = New System.Drawing.Point(248, 160)
    Me.cboEndThursday.Name = "cboEndThursday"
    Me.cboEndThursday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndThursday.TabIndex = 9
    '
    'cboEndSaturday
    '
    Me.cboEndSaturday.Location = New System.Drawing.Point(248, 208)
    Me.cboEndSaturday.Name = "cboEndSaturday"
    Me.cboEndSaturday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndSaturday.TabIndex = 13
    '
    'cboEndFriday
    '
    Me.cboEndFriday.Location = New System.Drawing.Point(248, 184)
    Me.cboEndFriday.Name = "cboEndFriday"
    Me.cboEndFriday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndFriday.TabIndex = 11
    '
    'cboEndWednesday
    '
    Me.cboEndWednesday.Location = New System.Drawing.Point(248, 136)
    Me.cboEndWednesday.Name = "cboEndWednesday"
    Me.cboEndWednesday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndWednesday.TabIndex = 7
    '
    'cboEndTuesday
    '
    Me.cboEndTuesday.Location = New System.Drawing.Point(248, 112)
    Me.cboEndTuesday.Name = "cboEndTuesday"
    Me.cboEndTuesday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndTuesday.TabIndex = 5
    '
    'cboEndMonday
    '
    Me.cboEndMonday.Location = New System.Drawing.Point(248, 88)
    Me.cboEndMonday.Name = "cboEndMonday"
    Me.cboEndMonday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndMonday.TabIndex = 3
    '
    'cboEndSunday
    '
    Me.cboEndSunday.Location = New System.Drawing.Point(248, 64)
    Me.cboEndSunday.Name = "cboEndSunday"
    Me.cboEndSunday.Size = New System.Drawing.Size(96, 21)
    Me.cboEndSunday.TabIndex = 1
    '
    'cboStartThursday
    '
    Me.cboStartThursday.Location = New System.Drawing.Point(136, 160)
    Me.cboStartThursday.Name = "cboStartThursday"
    Me.cboStartThursday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartThursday.TabIndex = 8
    '
    'Label18
    '
    Me.Label18.Location = New System.Drawing.Point(56, 168)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(72, 16)
    Me.Label18.TabIndex = 50
    Me.Label18.Text = "Thursday"
    '
    'cboStartSaturday
    '
    Me.cboStartSaturday.Location = New System.Drawing.Point(136, 208)
    Me.cboStartSaturday.Name = "cboStartSaturday"
    Me.cboStartSaturday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartSaturday.TabIndex = 12
    '
    'Label19
    '
    Me.Label19.Location = New System.Drawing.Point(56, 216)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(72, 16)
    Me.Label19.TabIndex = 48
    Me.Label19.Text = "Saturday"
    '
    'cboStartFriday
    '
    Me.cboStartFriday.Location = New System.Drawing.Point(136, 184)
    Me.cboStartFriday.Name = "cboStartFriday"
    Me.cboStartFriday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartFriday.TabIndex = 10
    '
    'Label20
    '
    Me.Label20.Location = New System.Drawing.Point(56, 192)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(72, 16)
    Me.Label20.TabIndex = 46
    Me.Label20.Text = "Friday"
    '
    'cboStartWednesday
    '
    Me.cboStartWednesday.Location = New System.Drawing.Point(136, 136)
    Me.cboStartWednesday.Name = "cboStartWednesday"
    Me.cboStartWednesday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartWednesday.TabIndex = 6
    '
    'Label21
    '
    Me.Label21.Location = New System.Drawing.Point(56, 144)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(72, 16)
    Me.Label21.TabIndex = 44
    Me.Label21.Text = "Wednesday"
    '
    'cboStartTuesday
    '
    Me.cboStartTuesday.Location = New System.Drawing.Point(136, 112)
    Me.cboStartTuesday.Name = "cboStartTuesday"
    Me.cboStartTuesday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartTuesday.TabIndex = 4
    '
    'Label22
    '
    Me.Label22.Location = New System.Drawing.Point(56, 120)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(72, 16)
    Me.Label22.TabIndex = 42
    Me.Label22.Text = "Tuesday"
    '
    'cboStartMonday
    '
    Me.cboStartMonday.Location = New System.Drawing.Point(136, 88)
    Me.cboStartMonday.Name = "cboStartMonday"
    Me.cboStartMonday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartMonday.TabIndex = 2
    '
    'Label23
    '
    Me.Label23.Location = New System.Drawing.Point(56, 96)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(72, 16)
    Me.Label23.TabIndex = 40
    Me.Label23.Text = "Monday"
    '
    'cboStartSunday
    '
    Me.cboStartSunday.Location = New System.Drawing.Point(136, 64)
    Me.cboStartSunday.Name = "cboStartSunday"
    Me.cboStartSunday.Size = New System.Drawing.Size(96, 21)
    Me.cboStartSunday.TabIndex = 0
    '
    'Label24
    '
    Me.Label24.Location = New System.Drawing.Point(56, 72)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(72, 16)
    Me.Label24.TabIndex = 38
    Me.Label24.Text = "Sunday"
    '
    'btnBackHours
    '
    Me.btnBackHours.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackHours.Location = New System.Drawing.Point(256, 280)
    Me.btnBackHours.Name = "btnBackHours"
    Me.btnBackHours.TabIndex = 15
    Me.btnBackHours.Text = "<< Back"
    '
    'Label10
    '
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(16, 8)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(336, 23)
    Me.Label10.TabIndex = 30
    Me.Label10.Text = "What hours will you accept reservations?"
    '
    'btnNextHours
    '
    Me.btnNextHours.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextHours.Location = New System.Drawing.Point(344, 280)
    Me.btnNextHours.Name = "btnNextHours"
    Me.btnNextHours.TabIndex = 16
    Me.btnNextHours.Text = "Next >>"
    '
    'btnCancelHours
    '
    Me.btnCancelHours.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelHours.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelHours.Name = "btnCancelHours"
    Me.btnCancelHours.TabIndex = 14
    Me.btnCancelHours.Text = "Cancel"
    '
    'UltraTabPageControl7
    '
    Me.UltraTabPageControl7.Controls.Add(Me.Label31)
    Me.UltraTabPageControl7.Controls.Add(Me.cboReservationLength)
    Me.UltraTabPageControl7.Controls.Add(Me.Label26)
    Me.UltraTabPageControl7.Controls.Add(Me.btnBackLength)
    Me.UltraTabPageControl7.Controls.Add(Me.Label8)
    Me.UltraTabPageControl7.Controls.Add(Me.btnNextLength)
    Me.UltraTabPageControl7.Controls.Add(Me.btnCancelLength)
    Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
    Me.UltraTabPageControl7.Size = New System.Drawing.Size(432, 304)
    '
    'Label31
    '
    Me.Label31.Location = New System.Drawing.Point(16, 40)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(408, 56)
    Me.Label31.TabIndex = 38
    Me.Label31.Text = "This information is used to inform you if you may possibly be over-booking your r" & _
    "estaurant.  When you save a reservation, the Reservation Length is used to calcu" & _
    "late the" & _
    " number of people that may be in your restaurant for the duration of this res" & _
    "ervation."
    '
    'cboReservationLength
    '
    Me.cboReservationLength.Location = New System.Drawing.Point(192, 120)
    Me.cboReservationLength.Name = "cboReservationLength"
    Me.cboReservationLength.Size = New System.Drawing.Size(184, 21)
    Me.cboReservationLength.TabIndex = 0
    Me.cboReservationLength.Text = "ComboBox1"
    '
    'Label26
    '
    Me.Label26.Location = New System.Drawing.Point(16, 120)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(168, 16)
    Me.Label26.TabIndex = 36
    Me.Label26.Text = "Average Reservation length:"
    '
    'btnBackLength
    '
    Me.btnBackLength.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackLength.Location = New System.Drawing.Point(256, 280)
    Me.btnBackLength.Name = "btnBackLength"
    Me.btnBackLength.TabIndex = 2
    Me.btnBackLength.Text = "<< Back"
    '
    'Label8
    '
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(16, 8)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(336, 23)
    Me.Label8.TabIndex = 34
    Me.Label8.Text = "What is your average reservation length?"
    '
    'btnNextLength
    '
    Me.btnNextLength.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextLength.Location = New System.Drawing.Point(344, 280)
    Me.btnNextLength.Name = "btnNextLength"
    Me.btnNextLength.TabIndex = 3
    Me.btnNextLength.Text = "Next >>"
    '
    'btnCancelLength
    '
    Me.btnCancelLength.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelLength.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelLength.Name = "btnCancelLength"
    Me.btnCancelLength.TabIndex = 1
    Me.btnCancelLength.Text = "Cancel"
    '
    'UltraTabPageControl8
    '
    Me.UltraTabPageControl8.Controls.Add(Me.Label32)
    Me.UltraTabPageControl8.Controls.Add(Me.ctxtMaximumOccupancy)
    Me.UltraTabPageControl8.Controls.Add(Me.Label27)
    Me.UltraTabPageControl8.Controls.Add(Me.btnBackOccupancy)
    Me.UltraTabPageControl8.Controls.Add(Me.Label11)
    Me.UltraTabPageControl8.Controls.Add(Me.btnNextOccupancy)
    Me.UltraTabPageControl8.Controls.Add(Me.btnCancelOccupancy)
    Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
    Me.UltraTabPageControl8.Size = New System.Drawing.Size(432, 304)
    '
    'Label32
    '
    Me.Label32.Location = New System.Drawing.Point(16, 40)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(408, 72)
    Me.Label32.TabIndex = 42
    Me.Label32.Text = "Used together with the Average Reservation Length, this information is used to in" & _
    "form you if you may be over-booking your restaurant.  If it is determined that n" & _
    "umber of people i" & _
    "n your restaurant will exceed this Maximum Occupancy then a warning message " & _
    "will be displayed and you will be given the choice of saving the reservation or " & _
    "not."
    '
    'ctxtMaximumOccupancy
    '
    Me.ctxtMaximumOccupancy.Location = New System.Drawing.Point(152, 128)
    Me.ctxtMaximumOccupancy.Name = "ctxtMaximumOccupancy"
    Me.ctxtMaximumOccupancy.Size = New System.Drawing.Size(64, 19)
    Me.ctxtMaximumOccupancy.TabIndex = 0
    Me.ctxtMaximumOccupancy.Tag = Nothing
    '
    'Label27
    '
    Me.Label27.Location = New System.Drawing.Point(16, 128)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(136, 16)
    Me.Label27.TabIndex = 40
    Me.Label27.Text = "Maximum occupancy:"
    '
    'btnBackOccupancy
    '
    Me.btnBackOccupancy.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackOccupancy.Location = New System.Drawing.Point(256, 280)
    Me.btnBackOccupancy.Name = "btnBackOccupancy"
    Me.btnBackOccupancy.TabIndex = 2
    Me.btnBackOccupancy.Text = "<< Back"
    '
    'Label11
    '
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.Location = New System.Drawing.Point(16, 8)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(408, 23)
    Me.Label11.TabIndex = 38
    Me.Label11.Text = "What is the maximum occupancy for your resturant?"
    '
    'btnNextOccupancy
    '
    Me.btnNextOccupancy.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextOccupancy.Location = New System.Drawing.Point(344, 280)
    Me.btnNextOccupancy.Name = "btnNextOccupancy"
    Me.btnNextOccupancy.TabIndex = 3
    Me.btnNextOccupancy.Text = "Next >>"
    '
    'btnCancelOccupancy
    '
    Me.btnCancelOccupancy.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelOccupancy.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelOccupancy.Name = "btnCancelOccupancy"
    Me.btnCancelOccupancy.TabIndex = 1
    Me.btnCancelOccupancy.Text = "Cancel"
    '
    'UltraTabPageControl9
    '
    Me.UltraTabPageControl9.Controls.Add(Me.Label41)
    Me.UltraTabPageControl9.Controls.Add(Me.cboDefaultPhoneNumLength)
    Me.UltraTabPageControl9.Controls.Add(Me.Label39)
    Me.UltraTabPageControl9.Controls.Add(Me.cboDefaultAreaCodeLength)
    Me.UltraTabPageControl9.Controls.Add(Me.Label40)
    Me.UltraTabPageControl9.Controls.Add(Me.Label33)
    Me.UltraTabPageControl9.Controls.Add(Me.ctxtDefaultAreaCode)
    Me.UltraTabPageControl9.Controls.Add(Me.Label30)
    Me.UltraTabPageControl9.Controls.Add(Me.btnBackAreaCode)
    Me.UltraTabPageControl9.Controls.Add(Me.Label28)
    Me.UltraTabPageControl9.Controls.Add(Me.btnNextAreaCode)
    Me.UltraTabPageControl9.Controls.Add(Me.btnCancelAreaCode)
    Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
    Me.UltraTabPageControl9.Size = New System.Drawing.Size(432, 304)
    '
    'Label41
    '
    Me.Label41.Location = New System.Drawing.Point(12, 148)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(408, 60)
    Me.Label41.TabIndex = 55
    Me.Label41.Text = "Below, select the number of digits that you want to use for the Area Code and the" & _
    " Phone Number.  When a reservation is created, if the Area Code or Telephone Num" & _
    "ber do not have the sa" & _
    "me number of digits, then a warning will be presented."
    '
    'cboDefaultPhoneNumLength
    '
    Me.cboDefaultPhoneNumLength.Location = New System.Drawing.Point(180, 240)
    Me.cboDefaultPhoneNumLength.Name = "cboDefaultPhoneNumLength"
    Me.cboDefaultPhoneNumLength.Size = New System.Drawing.Size(64, 21)
    Me.cboDefaultPhoneNumLength.TabIndex = 54
    '
    'Label39
    '
    Me.Label39.Location = New System.Drawing.Point(28, 244)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(148, 16)
    Me.Label39.TabIndex = 53
    Me.Label39.Text = "Default Phone Num. Length"
    '
    'cboDefaultAreaCodeLength
    '
    Me.cboDefaultAreaCodeLength.Location = New System.Drawing.Point(180, 212)
    Me.cboDefaultAreaCodeLength.Name = "cboDefaultAreaCodeLength"
    Me.cboDefaultAreaCodeLength.Size = New System.Drawing.Size(64, 21)
    Me.cboDefaultAreaCodeLength.TabIndex = 52
    '
    'Label40
    '
    Me.Label40.Location = New System.Drawing.Point(28, 216)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(140, 16)
    Me.Label40.TabIndex = 51
    Me.Label40.Text = "Default Area Code Length"
    '
    'Label33
    '
    Me.Label33.Location = New System.Drawing.Point(16, 40)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(408, 60)
    Me.Label33.TabIndex = 50
    Me.Label33.Text = "Because a reservation requires a Telephone Number, you can assign a default Area " & _
    "Code to reduce the time to complete a reservation.  The default Area Code can be" & _
    " changed when t" & _
    "he reservation is entered."
    '
    'ctxtDefaultAreaCode
    '
    Me.ctxtDefaultAreaCode.Location = New System.Drawing.Point(180, 112)
    Me.ctxtDefaultAreaCode.Name = "ctxtDefaultAreaCode"
    Me.ctxtDefaultAreaCode.Size = New System.Drawing.Size(64, 19)
    Me.ctxtDefaultAreaCode.TabIndex = 0
    Me.ctxtDefaultAreaCode.Tag = Nothing
    '
    'Label30
    '
    Me.Label30.Location = New System.Drawing.Point(28, 112)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(148, 16)
    Me.Label30.TabIndex = 48
    Me.Label30.Text = "Default Area Code:"
    '
    'btnBackAreaCode
    '
    Me.btnBackAreaCode.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackAreaCode.Location = New System.Drawing.Point(256, 280)
    Me.btnBackAreaCode.Name = "btnBackAreaCode"
    Me.btnBackAreaCode.TabIndex = 2
    Me.btnBackAreaCode.Text = "<< Back"
    '
    'Label28
    '
    Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label28.Location = New System.Drawing.Point(16, 8)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(336, 23)
    Me.Label28.TabIndex = 46
    Me.Label28.Text = "Default Area Code"
    '
    'btnNextAreaCode
    '
    Me.btnNextAreaCode.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnNextAreaCode.Location = New System.Drawing.Point(344, 280)
    Me.btnNextAreaCode.Name = "btnNextAreaCode"
    Me.btnNextAreaCode.TabIndex = 3
    Me.btnNextAreaCode.Text = "Next >>"
    '
    'btnCancelAreaCode
    '
    Me.btnCancelAreaCode.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelAreaCode.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelAreaCode.Name = "btnCancelAreaCode"
    Me.btnCancelAreaCode.TabIndex = 1
    Me.btnCancelAreaCode.Text = "Cancel"
    '
    'UltraTabPageControl10
    '
    Me.UltraTabPageControl10.Controls.Add(Me.Label38)
    Me.UltraTabPageControl10.Controls.Add(Me.btnBackReview)
    Me.UltraTabPageControl10.Controls.Add(Me.Label12)
    Me.UltraTabPageControl10.Controls.Add(Me.btnFinish)
    Me.UltraTabPageControl10.Controls.Add(Me.btnCancelReview)
    Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
    Me.UltraTabPageControl10.Size = New System.Drawing.Size(432, 304)
    '
    'Label38
    '
    Me.Label38.Location = New System.Drawing.Point(16, 40)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(408, 104)
    Me.Label38.TabIndex = 51
    Me.Label38.Text = "The Setup Wizard now has enough information to setup the Customer Management Syste" & _
    "m.  After you have clicked ""Finish"", you will be taken directly into the program." & _
    "  You will ha" & _
    "ve to log into the system using the ‘administrator’ id and password.  This pass" & _
    "word should be changed as soon as you log in.  You can change the password by se" & _
    "lect ""Options"" from the menu and the" & _
    "n select ""Accounts""."
    '
    'btnBackReview
    '
    Me.btnBackReview.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnBackReview.Location = New System.Drawing.Point(256, 280)
    Me.btnBackReview.Name = "btnBackReview"
    Me.btnBackReview.TabIndex = 1
    Me.btnBackReview.Text = "<< Back"
    '
    'Label12
    '
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(16, 8)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(336, 23)
    Me.Label12.TabIndex = 46
    Me.Label12.Text = "Confirm..."
    '
    'btnFinish
    '
    Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnFinish.Location = New System.Drawing.Point(344, 280)
    Me.btnFinish.Name = "btnFinish"
    Me.btnFinish.TabIndex = 2
    Me.btnFinish.Text = "Finish"
    '
    'btnCancelReview
    '
    Me.btnCancelReview.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancelReview.Location = New System.Drawing.Point(160, 280)
    Me.btnCancelReview.Name = "btnCancelReview"
    Me.btnCancelReview.TabIndex = 0
    Me.btnCancelReview.Text = "Cancel"
    '
    'UltraTabPageControl11
    '
    Me.UltraTabPageControl11.Controls.Add(Me.Label13)
    Me.UltraTabPageControl11.Controls.Add(Me.btnClose)
    Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
    Me.UltraTabPageControl11.Size = New System.Drawing.Size(432, 304)
    '
    'Label13
    '
    Me.Label13.Location = New System.Drawing.Point(15, 8)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(336, 23)
    Me.Label13.TabIndex = 48
    Me.Label13.Text = "Review..."
    '
    'btnClose
    '
    Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnClose.Location = New System.Drawing.Point(343, 280)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.TabIndex = 0
    Me.btnClose.Text = "Close"
    '
    'tabSetup
    '
    Me.tabSetup.Controls.Add(Me.UltraTabSharedControlsPage1)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl1)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl2)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl3)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl4)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl5)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl6)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl7)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl8)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl9)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl10)
    Me.tabSetup.Controls.Add(Me.UltraTabPageControl11)
    Me.tabSetup.Location = New System.Drawing.Point(8, 8)
    Me.tabSetup.Name = "tabSetup"
    Me.tabSetup.SharedControlsPage = Me.UltraTabSharedControlsPage1
    Me.tabSetup.Size = New System.Drawing.Size(432, 304)
    Me.tabSetup.Style = CType(8, Infragistics.Win.UltraWinTabControl.UltraTabControlStyle)
    Me.tabSetup.TabIndex = 0
    UltraTab1.TabPage = Me.UltraTabPageControl1
    UltraTab1.Text = "Welcome"
    UltraTab2.TabPage = Me.UltraTabPageControl2
    UltraTab2.Text = "DbType"
    UltraTab5.TabPage = Me.UltraTabPageControl3
    UltraTab5.Text = "Select"
    UltraTab6.TabPage = Me.UltraTabPageControl4
    UltraTab6.Text = "Location"
    UltraTab7.TabPage = Me.UltraTabPageControl5
    UltraTab7.Text = "Granularity"
    UltraTab8.TabPage = Me.UltraTabPageControl6
    UltraTab8.Text = "Accept"
    UltraTab9.TabPage = Me.UltraTabPageControl7
    UltraTab9.Text = "Length"
    UltraTab14.TabPage = Me.UltraTabPageControl8
    UltraTab14.Text = "Occupancy"
    UltraTab15.TabPage = Me.UltraTabPageControl9
    UltraTab15.Text = "Area Code"
    UltraTab3.TabPage = Me.UltraTabPageControl10
    UltraTab3.Text = "Review"
    UltraTab4.TabPage = Me.UltraTabPageControl11
    UltraTab4.Text = "Done"
    Me.tabSetup.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9, UltraTab14, UltraTab15, UltraTab3, UltraTab4})
    '
    'UltraTabSharedControlsPage1
    '
    Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
    Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
    Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(432, 304)
    '
    'SetupWizard
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(448, 320)
    Me.Controls.Add(Me.tabSetup)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "SetupWizard"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Setup"
    Me.UltraTabPageControl1.ResumeLayout(False)
    Me.UltraTabPageControl2.ResumeLayout(False)
    Me.UltraTabPageControl3.ResumeLayout(False)
    CType(Me.ctxtDatabaseName, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UltraTabPageControl4.ResumeLayout(False)
    CType(Me.ctxtDbFilename, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UltraTree1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UltraTabPageControl5.ResumeLayout(False)
    Me.UltraTabPageControl6.ResumeLayout(False)
    Me.UltraTabPageControl7.ResumeLayout(False)
    Me.UltraTabPageControl8.ResumeLayout(False)
    CType(Me.ctxtMaximumOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UltraTabPageControl9.ResumeLayout(False)
    CType(Me.ctxtDefaultAreaCode, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UltraTabPageControl10.ResumeLayout(False)
    Me.UltraTabPageControl11.ResumeLayout(False)
    CType(Me.tabSetup, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabSetup.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
