Partial Class TrendsReportDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents chkFriday As System.Windows.Forms.CheckBox
    Friend WithEvents chkThursday As System.Windows.Forms.CheckBox
    Friend WithEvents chkWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonday As System.Windows.Forms.CheckBox
    Friend WithEvents chkSunday As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllDays As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkAllHours As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboToHours As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromHours As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dteToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents dteFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGenerateChart As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkGenerateReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkStayLengths As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaitTimes As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkWalkCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhoneCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkWalkReservations As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhoneReservations As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalReservations As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkChartPhoneReservations As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartWalkReservations As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkChartWalkCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartPhoneCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartTotalCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkLostCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartLostCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartWaitTimes As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartGroupSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartStayLengths As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartTotalReservations As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C1TextBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1TextBox1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDoNotSum As System.Windows.Forms.CheckBox
    Friend WithEvents cboSum As System.Windows.Forms.ComboBox
    Friend WithEvents optGroupFunction As System.Windows.Forms.RadioButton
    Friend WithEvents optGroupTime As System.Windows.Forms.RadioButton
    Friend WithEvents optGroupDate As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowZeros As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartStayLengthsHiLo As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartWaitTimesHiLo As System.Windows.Forms.CheckBox
    Friend WithEvents chkChartGroupSizeHiLo As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TrendsReportDlg))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkDoNotSum = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboSum = New System.Windows.Forms.ComboBox
        Me.chkSaturday = New System.Windows.Forms.CheckBox
        Me.chkFriday = New System.Windows.Forms.CheckBox
        Me.chkThursday = New System.Windows.Forms.CheckBox
        Me.chkWednesday = New System.Windows.Forms.CheckBox
        Me.chkTuesday = New System.Windows.Forms.CheckBox
        Me.chkMonday = New System.Windows.Forms.CheckBox
        Me.chkSunday = New System.Windows.Forms.CheckBox
        Me.chkAllDays = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkAllHours = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboToHours = New System.Windows.Forms.ComboBox
        Me.cboFromHours = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dteToDate = New C1.Win.C1Input.C1DateEdit
        Me.dteFromDate = New C1.Win.C1Input.C1DateEdit
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.chkGenerateReport = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkLostCustomers = New System.Windows.Forms.CheckBox
        Me.chkStayLengths = New System.Windows.Forms.CheckBox
        Me.chkWaitTimes = New System.Windows.Forms.CheckBox
        Me.chkGroupSize = New System.Windows.Forms.CheckBox
        Me.chkWalkCustomers = New System.Windows.Forms.CheckBox
        Me.chkPhoneCustomers = New System.Windows.Forms.CheckBox
        Me.chkTotalCustomers = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkWalkReservations = New System.Windows.Forms.CheckBox
        Me.chkPhoneReservations = New System.Windows.Forms.CheckBox
        Me.chkTotalReservations = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.chkGenerateChart = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkChartLostCustomers = New System.Windows.Forms.CheckBox
        Me.chkChartStayLengthsHiLo = New System.Windows.Forms.CheckBox
        Me.chkChartWaitTimesHiLo = New System.Windows.Forms.CheckBox
        Me.chkChartGroupSizeHiLo = New System.Windows.Forms.CheckBox
        Me.chkChartStayLengths = New System.Windows.Forms.CheckBox
        Me.chkChartWaitTimes = New System.Windows.Forms.CheckBox
        Me.chkChartGroupSize = New System.Windows.Forms.CheckBox
        Me.chkChartWalkCustomers = New System.Windows.Forms.CheckBox
        Me.chkChartPhoneCustomers = New System.Windows.Forms.CheckBox
        Me.chkChartTotalCustomers = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkChartWalkReservations = New System.Windows.Forms.CheckBox
        Me.chkChartPhoneReservations = New System.Windows.Forms.CheckBox
        Me.chkChartTotalReservations = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optGroupFunction = New System.Windows.Forms.RadioButton
        Me.optGroupTime = New System.Windows.Forms.RadioButton
        Me.optGroupDate = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.C1TextBox2 = New C1.Win.C1Input.C1TextBox
        Me.C1TextBox1 = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkShowZeros = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.dteToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.C1TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.Label1)
        Me.UltraTabPageControl1.Controls.Add(Me.chkDoNotSum)
        Me.UltraTabPageControl1.Controls.Add(Me.Label8)
        Me.UltraTabPageControl1.Controls.Add(Me.cboSum)
        Me.UltraTabPageControl1.Controls.Add(Me.chkSaturday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkFriday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkThursday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkWednesday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkTuesday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkMonday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkSunday)
        Me.UltraTabPageControl1.Controls.Add(Me.chkAllDays)
        Me.UltraTabPageControl1.Controls.Add(Me.Label7)
        Me.UltraTabPageControl1.Controls.Add(Me.chkAllHours)
        Me.UltraTabPageControl1.Controls.Add(Me.Label6)
        Me.UltraTabPageControl1.Controls.Add(Me.Label5)
        Me.UltraTabPageControl1.Controls.Add(Me.Label4)
        Me.UltraTabPageControl1.Controls.Add(Me.cboToHours)
        Me.UltraTabPageControl1.Controls.Add(Me.cboFromHours)
        Me.UltraTabPageControl1.Controls.Add(Me.Label2)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.dteToDate)
        Me.UltraTabPageControl1.Controls.Add(Me.dteFromDate)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(372, 290)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(168, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Sum by:"
        '
        'chkDoNotSum
        '
        Me.chkDoNotSum.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotSum.Location = New System.Drawing.Point(16, 112)
        Me.chkDoNotSum.Name = "chkDoNotSum"
        Me.chkDoNotSum.TabIndex = 5
        Me.chkDoNotSum.Text = "Do not sum"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(344, 3)
        Me.Label8.TabIndex = 67
        '
        'cboSum
        '
        Me.cboSum.Location = New System.Drawing.Point(224, 112)
        Me.cboSum.Name = "cboSum"
        Me.cboSum.Size = New System.Drawing.Size(121, 21)
        Me.cboSum.TabIndex = 6
        Me.cboSum.Text = "ComboBox3"
        '
        'chkSaturday
        '
        Me.chkSaturday.BackColor = System.Drawing.Color.Transparent
        Me.chkSaturday.Location = New System.Drawing.Point(160, 220)
        Me.chkSaturday.Name = "chkSaturday"
        Me.chkSaturday.TabIndex = 14
        Me.chkSaturday.Text = "Saturday"
        '
        'chkFriday
        '
        Me.chkFriday.BackColor = System.Drawing.Color.Transparent
        Me.chkFriday.Location = New System.Drawing.Point(160, 200)
        Me.chkFriday.Name = "chkFriday"
        Me.chkFriday.TabIndex = 13
        Me.chkFriday.Text = "Friday"
        '
        'chkThursday
        '
        Me.chkThursday.BackColor = System.Drawing.Color.Transparent
        Me.chkThursday.Location = New System.Drawing.Point(160, 180)
        Me.chkThursday.Name = "chkThursday"
        Me.chkThursday.TabIndex = 12
        Me.chkThursday.Text = "Thursday"
        '
        'chkWednesday
        '
        Me.chkWednesday.BackColor = System.Drawing.Color.Transparent
        Me.chkWednesday.Location = New System.Drawing.Point(40, 240)
        Me.chkWednesday.Name = "chkWednesday"
        Me.chkWednesday.TabIndex = 11
        Me.chkWednesday.Text = "Wednesday"
        '
        'chkTuesday
        '
        Me.chkTuesday.BackColor = System.Drawing.Color.Transparent
        Me.chkTuesday.Location = New System.Drawing.Point(40, 220)
        Me.chkTuesday.Name = "chkTuesday"
        Me.chkTuesday.TabIndex = 10
        Me.chkTuesday.Text = "Tuesday"
        '
        'chkMonday
        '
        Me.chkMonday.BackColor = System.Drawing.Color.Transparent
        Me.chkMonday.Location = New System.Drawing.Point(40, 200)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.TabIndex = 9
        Me.chkMonday.Text = "Monday"
        '
        'chkSunday
        '
        Me.chkSunday.BackColor = System.Drawing.Color.Transparent
        Me.chkSunday.Location = New System.Drawing.Point(40, 180)
        Me.chkSunday.Name = "chkSunday"
        Me.chkSunday.TabIndex = 8
        Me.chkSunday.Text = "Sunday"
        '
        'chkAllDays
        '
        Me.chkAllDays.BackColor = System.Drawing.Color.Transparent
        Me.chkAllDays.Location = New System.Drawing.Point(16, 156)
        Me.chkAllDays.Name = "chkAllDays"
        Me.chkAllDays.TabIndex = 7
        Me.chkAllDays.Text = "All Days"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(192, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "To:"
        '
        'chkAllHours
        '
        Me.chkAllHours.BackColor = System.Drawing.Color.Transparent
        Me.chkAllHours.Location = New System.Drawing.Point(16, 48)
        Me.chkAllHours.Name = "chkAllHours"
        Me.chkAllHours.Size = New System.Drawing.Size(104, 16)
        Me.chkAllHours.TabIndex = 2
        Me.chkAllHours.Text = "Use all hours"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "From:"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(8, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 3)
        Me.Label5.TabIndex = 54
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 3)
        Me.Label4.TabIndex = 53
        '
        'cboToHours
        '
        Me.cboToHours.Location = New System.Drawing.Point(240, 72)
        Me.cboToHours.Name = "cboToHours"
        Me.cboToHours.Size = New System.Drawing.Size(104, 21)
        Me.cboToHours.TabIndex = 4
        Me.cboToHours.Text = "ComboBox2"
        '
        'cboFromHours
        '
        Me.cboFromHours.Location = New System.Drawing.Point(64, 72)
        Me.cboFromHours.Name = "cboFromHours"
        Me.cboFromHours.Size = New System.Drawing.Size(104, 21)
        Me.cboFromHours.TabIndex = 3
        Me.cboFromHours.Text = "ComboBox1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(192, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "To:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "From:"
        '
        'dteToDate
        '
        Me.dteToDate.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.dteToDate.Calendar.ScrollChange = 1
        Me.dteToDate.Calendar.ShowClearButton = False
        Me.dteToDate.Calendar.ShowTodayButton = False
        Me.dteToDate.Calendar.ShowTodayCircle = False
        Me.dteToDate.CustomFormat = "dd MMM yyyy"
        Me.dteToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.dteToDate.Location = New System.Drawing.Point(240, 8)
        Me.dteToDate.Name = "dteToDate"
        Me.dteToDate.Size = New System.Drawing.Size(104, 20)
        Me.dteToDate.TabIndex = 1
        Me.dteToDate.Tag = Nothing
        Me.dteToDate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'dteFromDate
        '
        Me.dteFromDate.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.dteFromDate.Calendar.ScrollChange = 1
        Me.dteFromDate.Calendar.ShowClearButton = False
        Me.dteFromDate.Calendar.ShowTodayButton = False
        Me.dteFromDate.Calendar.ShowTodayCircle = False
        Me.dteFromDate.CustomFormat = "dd MMM yyyy"
        Me.dteFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.dteFromDate.Location = New System.Drawing.Point(64, 8)
        Me.dteFromDate.Name = "dteFromDate"
        Me.dteFromDate.Size = New System.Drawing.Size(104, 20)
        Me.dteFromDate.TabIndex = 0
        Me.dteFromDate.Tag = Nothing
        Me.dteFromDate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.chkGenerateReport)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(372, 290)
        '
        'chkGenerateReport
        '
        Me.chkGenerateReport.BackColor = System.Drawing.Color.Transparent
        Me.chkGenerateReport.Location = New System.Drawing.Point(12, 4)
        Me.chkGenerateReport.Name = "chkGenerateReport"
        Me.chkGenerateReport.Size = New System.Drawing.Size(336, 16)
        Me.chkGenerateReport.TabIndex = 0
        Me.chkGenerateReport.Text = "Generate a Report"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkLostCustomers)
        Me.GroupBox2.Controls.Add(Me.chkStayLengths)
        Me.GroupBox2.Controls.Add(Me.chkWaitTimes)
        Me.GroupBox2.Controls.Add(Me.chkGroupSize)
        Me.GroupBox2.Controls.Add(Me.chkWalkCustomers)
        Me.GroupBox2.Controls.Add(Me.chkPhoneCustomers)
        Me.GroupBox2.Controls.Add(Me.chkTotalCustomers)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.chkWalkReservations)
        Me.GroupBox2.Controls.Add(Me.chkPhoneReservations)
        Me.GroupBox2.Controls.Add(Me.chkTotalReservations)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(356, 260)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'chkLostCustomers
        '
        Me.chkLostCustomers.Location = New System.Drawing.Point(12, 228)
        Me.chkLostCustomers.Name = "chkLostCustomers"
        Me.chkLostCustomers.Size = New System.Drawing.Size(296, 16)
        Me.chkLostCustomers.TabIndex = 10
        Me.chkLostCustomers.Text = "Lost Customers"
        '
        'chkStayLengths
        '
        Me.chkStayLengths.Location = New System.Drawing.Point(12, 204)
        Me.chkStayLengths.Name = "chkStayLengths"
        Me.chkStayLengths.Size = New System.Drawing.Size(296, 16)
        Me.chkStayLengths.TabIndex = 9
        Me.chkStayLengths.Text = "Customer Stay Lengths"
        '
        'chkWaitTimes
        '
        Me.chkWaitTimes.Location = New System.Drawing.Point(12, 180)
        Me.chkWaitTimes.Name = "chkWaitTimes"
        Me.chkWaitTimes.Size = New System.Drawing.Size(296, 16)
        Me.chkWaitTimes.TabIndex = 8
        Me.chkWaitTimes.Text = "Customer Wait Times"
        '
        'chkGroupSize
        '
        Me.chkGroupSize.Location = New System.Drawing.Point(12, 156)
        Me.chkGroupSize.Name = "chkGroupSize"
        Me.chkGroupSize.Size = New System.Drawing.Size(296, 16)
        Me.chkGroupSize.TabIndex = 7
        Me.chkGroupSize.Text = "Group Size"
        '
        'chkWalkCustomers
        '
        Me.chkWalkCustomers.Location = New System.Drawing.Point(42, 124)
        Me.chkWalkCustomers.Name = "chkWalkCustomers"
        Me.chkWalkCustomers.Size = New System.Drawing.Size(288, 16)
        Me.chkWalkCustomers.TabIndex = 6
        Me.chkWalkCustomers.Text = "Include Walk-in Customers"
        '
        'chkPhoneCustomers
        '
        Me.chkPhoneCustomers.Location = New System.Drawing.Point(42, 104)
        Me.chkPhoneCustomers.Name = "chkPhoneCustomers"
        Me.chkPhoneCustomers.Size = New System.Drawing.Size(288, 16)
        Me.chkPhoneCustomers.TabIndex = 5
        Me.chkPhoneCustomers.Text = "Include Telephone Customers"
        '
        'chkTotalCustomers
        '
        Me.chkTotalCustomers.Location = New System.Drawing.Point(10, 84)
        Me.chkTotalCustomers.Name = "chkTotalCustomers"
        Me.chkTotalCustomers.Size = New System.Drawing.Size(296, 16)
        Me.chkTotalCustomers.TabIndex = 4
        Me.chkTotalCustomers.Text = "Number of Customers"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(16, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(322, 3)
        Me.Label12.TabIndex = 48
        '
        'chkWalkReservations
        '
        Me.chkWalkReservations.Location = New System.Drawing.Point(42, 56)
        Me.chkWalkReservations.Name = "chkWalkReservations"
        Me.chkWalkReservations.Size = New System.Drawing.Size(288, 16)
        Me.chkWalkReservations.TabIndex = 3
        Me.chkWalkReservations.Text = "Include Walk-in Reservations"
        '
        'chkPhoneReservations
        '
        Me.chkPhoneReservations.Location = New System.Drawing.Point(42, 36)
        Me.chkPhoneReservations.Name = "chkPhoneReservations"
        Me.chkPhoneReservations.Size = New System.Drawing.Size(288, 16)
        Me.chkPhoneReservations.TabIndex = 2
        Me.chkPhoneReservations.Text = "Include Telephone Reservations"
        '
        'chkTotalReservations
        '
        Me.chkTotalReservations.Location = New System.Drawing.Point(10, 16)
        Me.chkTotalReservations.Name = "chkTotalReservations"
        Me.chkTotalReservations.Size = New System.Drawing.Size(296, 16)
        Me.chkTotalReservations.TabIndex = 1
        Me.chkTotalReservations.Text = "Number of Reservations"
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(16, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(322, 3)
        Me.Label11.TabIndex = 44
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.chkGenerateChart)
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(372, 290)
        '
        'chkGenerateChart
        '
        Me.chkGenerateChart.BackColor = System.Drawing.Color.Transparent
        Me.chkGenerateChart.Location = New System.Drawing.Point(12, 4)
        Me.chkGenerateChart.Name = "chkGenerateChart"
        Me.chkGenerateChart.Size = New System.Drawing.Size(348, 16)
        Me.chkGenerateChart.TabIndex = 0
        Me.chkGenerateChart.Text = "Generate a Chart"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkChartLostCustomers)
        Me.GroupBox1.Controls.Add(Me.chkChartStayLengthsHiLo)
        Me.GroupBox1.Controls.Add(Me.chkChartWaitTimesHiLo)
        Me.GroupBox1.Controls.Add(Me.chkChartGroupSizeHiLo)
        Me.GroupBox1.Controls.Add(Me.chkChartStayLengths)
        Me.GroupBox1.Controls.Add(Me.chkChartWaitTimes)
        Me.GroupBox1.Controls.Add(Me.chkChartGroupSize)
        Me.GroupBox1.Controls.Add(Me.chkChartWalkCustomers)
        Me.GroupBox1.Controls.Add(Me.chkChartPhoneCustomers)
        Me.GroupBox1.Controls.Add(Me.chkChartTotalCustomers)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkChartWalkReservations)
        Me.GroupBox1.Controls.Add(Me.chkChartPhoneReservations)
        Me.GroupBox1.Controls.Add(Me.chkChartTotalReservations)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 260)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkChartLostCustomers
        '
        Me.chkChartLostCustomers.Location = New System.Drawing.Point(10, 156)
        Me.chkChartLostCustomers.Name = "chkChartLostCustomers"
        Me.chkChartLostCustomers.Size = New System.Drawing.Size(296, 16)
        Me.chkChartLostCustomers.TabIndex = 7
        Me.chkChartLostCustomers.Text = "Lost Customers"
        '
        'chkChartStayLengthsHiLo
        '
        Me.chkChartStayLengthsHiLo.Location = New System.Drawing.Point(164, 228)
        Me.chkChartStayLengthsHiLo.Name = "chkChartStayLengthsHiLo"
        Me.chkChartStayLengthsHiLo.Size = New System.Drawing.Size(146, 16)
        Me.chkChartStayLengthsHiLo.TabIndex = 13
        Me.chkChartStayLengthsHiLo.Text = "Use Hi-Lo Chart"
        Me.chkChartStayLengthsHiLo.Visible = False
        '
        'chkChartWaitTimesHiLo
        '
        Me.chkChartWaitTimesHiLo.Location = New System.Drawing.Point(164, 204)
        Me.chkChartWaitTimesHiLo.Name = "chkChartWaitTimesHiLo"
        Me.chkChartWaitTimesHiLo.Size = New System.Drawing.Size(146, 16)
        Me.chkChartWaitTimesHiLo.TabIndex = 11
        Me.chkChartWaitTimesHiLo.Text = "Use Hi-Lo Chart"
        Me.chkChartWaitTimesHiLo.Visible = False
        '
        'chkChartGroupSizeHiLo
        '
        Me.chkChartGroupSizeHiLo.Location = New System.Drawing.Point(164, 180)
        Me.chkChartGroupSizeHiLo.Name = "chkChartGroupSizeHiLo"
        Me.chkChartGroupSizeHiLo.Size = New System.Drawing.Size(146, 16)
        Me.chkChartGroupSizeHiLo.TabIndex = 9
        Me.chkChartGroupSizeHiLo.Text = "Use Hi-Lo Chart"
        Me.chkChartGroupSizeHiLo.Visible = False
        '
        'chkChartStayLengths
        '
        Me.chkChartStayLengths.Location = New System.Drawing.Point(10, 228)
        Me.chkChartStayLengths.Name = "chkChartStayLengths"
        Me.chkChartStayLengths.Size = New System.Drawing.Size(146, 16)
        Me.chkChartStayLengths.TabIndex = 12
        Me.chkChartStayLengths.Text = "Customer Stay Lengths"
        '
        'chkChartWaitTimes
        '
        Me.chkChartWaitTimes.Location = New System.Drawing.Point(10, 204)
        Me.chkChartWaitTimes.Name = "chkChartWaitTimes"
        Me.chkChartWaitTimes.Size = New System.Drawing.Size(146, 16)
        Me.chkChartWaitTimes.TabIndex = 10
        Me.chkChartWaitTimes.Text = "Customer Wait Times"
        '
        'chkChartGroupSize
        '
        Me.chkChartGroupSize.Location = New System.Drawing.Point(10, 180)
        Me.chkChartGroupSize.Name = "chkChartGroupSize"
        Me.chkChartGroupSize.Size = New System.Drawing.Size(146, 16)
        Me.chkChartGroupSize.TabIndex = 8
        Me.chkChartGroupSize.Text = "Group Size"
        '
        'chkChartWalkCustomers
        '
        Me.chkChartWalkCustomers.Location = New System.Drawing.Point(42, 124)
        Me.chkChartWalkCustomers.Name = "chkChartWalkCustomers"
        Me.chkChartWalkCustomers.Size = New System.Drawing.Size(288, 16)
        Me.chkChartWalkCustomers.TabIndex = 6
        Me.chkChartWalkCustomers.Text = "Include Walk-in Customers"
        '
        'chkChartPhoneCustomers
        '
        Me.chkChartPhoneCustomers.Location = New System.Drawing.Point(42, 104)
        Me.chkChartPhoneCustomers.Name = "chkChartPhoneCustomers"
        Me.chkChartPhoneCustomers.Size = New System.Drawing.Size(288, 16)
        Me.chkChartPhoneCustomers.TabIndex = 5
        Me.chkChartPhoneCustomers.Text = "Include Telephone Customers"
        '
        'chkChartTotalCustomers
        '
        Me.chkChartTotalCustomers.Location = New System.Drawing.Point(10, 84)
        Me.chkChartTotalCustomers.Name = "chkChartTotalCustomers"
        Me.chkChartTotalCustomers.Size = New System.Drawing.Size(296, 16)
        Me.chkChartTotalCustomers.TabIndex = 4
        Me.chkChartTotalCustomers.Text = "Number of Customers"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(16, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(322, 3)
        Me.Label9.TabIndex = 60
        '
        'chkChartWalkReservations
        '
        Me.chkChartWalkReservations.Location = New System.Drawing.Point(42, 56)
        Me.chkChartWalkReservations.Name = "chkChartWalkReservations"
        Me.chkChartWalkReservations.Size = New System.Drawing.Size(288, 16)
        Me.chkChartWalkReservations.TabIndex = 3
        Me.chkChartWalkReservations.Text = "Include Walk-in Reservations"
        '
        'chkChartPhoneReservations
        '
        Me.chkChartPhoneReservations.Location = New System.Drawing.Point(42, 36)
        Me.chkChartPhoneReservations.Name = "chkChartPhoneReservations"
        Me.chkChartPhoneReservations.Size = New System.Drawing.Size(288, 16)
        Me.chkChartPhoneReservations.TabIndex = 2
        Me.chkChartPhoneReservations.Text = "Include Telephone Reservations"
        '
        'chkChartTotalReservations
        '
        Me.chkChartTotalReservations.Location = New System.Drawing.Point(10, 16)
        Me.chkChartTotalReservations.Name = "chkChartTotalReservations"
        Me.chkChartTotalReservations.Size = New System.Drawing.Size(296, 16)
        Me.chkChartTotalReservations.TabIndex = 1
        Me.chkChartTotalReservations.Text = "Number of Reservations"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(16, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(322, 3)
        Me.Label10.TabIndex = 56
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl4.Controls.Add(Me.Button1)
        Me.UltraTabPageControl4.Controls.Add(Me.C1TextBox2)
        Me.UltraTabPageControl4.Controls.Add(Me.C1TextBox1)
        Me.UltraTabPageControl4.Controls.Add(Me.Label13)
        Me.UltraTabPageControl4.Controls.Add(Me.chkShowZeros)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(372, 290)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.optGroupFunction)
        Me.GroupBox3.Controls.Add(Me.optGroupTime)
        Me.GroupBox3.Controls.Add(Me.optGroupDate)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 100)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Group Using ..."
        '
        'optGroupFunction
        '
        Me.optGroupFunction.Location = New System.Drawing.Point(10, 68)
        Me.optGroupFunction.Name = "optGroupFunction"
        Me.optGroupFunction.Size = New System.Drawing.Size(324, 20)
        Me.optGroupFunction.TabIndex = 2
        Me.optGroupFunction.Text = "Group By Function"
        '
        'optGroupTime
        '
        Me.optGroupTime.Location = New System.Drawing.Point(10, 44)
        Me.optGroupTime.Name = "optGroupTime"
        Me.optGroupTime.Size = New System.Drawing.Size(324, 20)
        Me.optGroupTime.TabIndex = 1
        Me.optGroupTime.Text = "Group By Time"
        '
        'optGroupDate
        '
        Me.optGroupDate.Checked = True
        Me.optGroupDate.Location = New System.Drawing.Point(10, 20)
        Me.optGroupDate.Name = "optGroupDate"
        Me.optGroupDate.Size = New System.Drawing.Size(324, 20)
        Me.optGroupDate.TabIndex = 0
        Me.optGroupDate.TabStop = True
        Me.optGroupDate.Text = "Group By Date"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(268, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Change"
        Me.Button1.Visible = False
        '
        'C1TextBox2
        '
        Me.C1TextBox2.Location = New System.Drawing.Point(228, 156)
        Me.C1TextBox2.Name = "C1TextBox2"
        Me.C1TextBox2.Size = New System.Drawing.Size(32, 19)
        Me.C1TextBox2.TabIndex = 5
        Me.C1TextBox2.Tag = Nothing
        Me.C1TextBox2.Visible = False
        '
        'C1TextBox1
        '
        Me.C1TextBox1.Location = New System.Drawing.Point(92, 156)
        Me.C1TextBox1.Name = "C1TextBox1"
        Me.C1TextBox1.Size = New System.Drawing.Size(128, 19)
        Me.C1TextBox1.TabIndex = 4
        Me.C1TextBox1.Tag = Nothing
        Me.C1TextBox1.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(20, 156)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Current Font:"
        Me.Label13.Visible = False
        '
        'chkShowZeros
        '
        Me.chkShowZeros.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeros.Location = New System.Drawing.Point(20, 128)
        Me.chkShowZeros.Name = "chkShowZeros"
        Me.chkShowZeros.Size = New System.Drawing.Size(328, 20)
        Me.chkShowZeros.TabIndex = 3
        Me.chkShowZeros.Text = "Show zeros as blanks"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.GroupBox4)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(372, 290)
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(356, 124)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Chart Options"
        '
        'UltraTabControl1
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Me.UltraTabControl1.ActiveTabAppearance = Appearance1
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 16)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(376, 316)
        Me.UltraTabControl1.TabIndex = 1
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Search For"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "What to show"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Charts"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Report Options"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Chart Options"
        UltraTab5.Visible = False
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(372, 290)
        '
        'btnGenerate
        '
        Me.btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGenerate.Location = New System.Drawing.Point(220, 344)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.TabIndex = 20
        Me.btnGenerate.Text = "Generate"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(308, 344)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        '
        'TrendsReportDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 373)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TrendsReportDlg"
        Me.Text = "TrendsReportDlg"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.dteToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.C1TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
