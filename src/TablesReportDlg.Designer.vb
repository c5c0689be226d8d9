Partial Class TablesReportDlg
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
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cdteDatesTo As C1.Win.C1Input.C1DateEdit
    Friend WithEvents cdteDatesFrom As C1.Win.C1Input.C1DateEdit
    Friend WithEvents cboToHours As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromHours As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optDetail As System.Windows.Forms.RadioButton
    Friend WithEvents optSummary As System.Windows.Forms.RadioButton
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cnedRightMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cnedLeftMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cnedBottomMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cnedTopMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkGroupSize As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents optTables As System.Windows.Forms.RadioButton
    Friend WithEvents optTime As System.Windows.Forms.RadioButton
    Friend WithEvents chkJoinCapacity As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaximumCapacity As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TablesReportDlg))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.cdteDatesTo = New C1.Win.C1Input.C1DateEdit
        Me.cdteDatesFrom = New C1.Win.C1Input.C1DateEdit
        Me.cboToHours = New System.Windows.Forms.ComboBox
        Me.cboFromHours = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.optDetail = New System.Windows.Forms.RadioButton
        Me.optSummary = New System.Windows.Forms.RadioButton
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkGroupSize = New System.Windows.Forms.CheckBox
        Me.chkJoinCapacity = New System.Windows.Forms.CheckBox
        Me.chkMaximumCapacity = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.optTime = New System.Windows.Forms.RadioButton
        Me.optTables = New System.Windows.Forms.RadioButton
        Me.cnedRightMargin = New C1.Win.C1Input.C1NumericEdit
        Me.Label31 = New System.Windows.Forms.Label
        Me.cnedLeftMargin = New C1.Win.C1Input.C1NumericEdit
        Me.Label30 = New System.Windows.Forms.Label
        Me.cnedBottomMargin = New C1.Win.C1Input.C1NumericEdit
        Me.Label29 = New System.Windows.Forms.Label
        Me.cnedTopMargin = New C1.Win.C1Input.C1NumericEdit
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.cdteDatesTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cdteDatesFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.cnedRightMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cnedLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cnedBottomMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cnedTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.cdteDatesTo)
        Me.UltraTabPageControl1.Controls.Add(Me.cdteDatesFrom)
        Me.UltraTabPageControl1.Controls.Add(Me.cboToHours)
        Me.UltraTabPageControl1.Controls.Add(Me.cboFromHours)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.Label2)
        Me.UltraTabPageControl1.Controls.Add(Me.Label1)
        Me.UltraTabPageControl1.Controls.Add(Me.optDetail)
        Me.UltraTabPageControl1.Controls.Add(Me.optSummary)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(334, 314)
        '
        'cdteDatesTo
        '
        Me.cdteDatesTo.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.cdteDatesTo.Calendar.ScrollChange = 1
        Me.cdteDatesTo.Calendar.ShowClearButton = False
        Me.cdteDatesTo.Calendar.ShowTodayButton = False
        Me.cdteDatesTo.Calendar.ShowTodayCircle = False
        Me.cdteDatesTo.CustomFormat = "dd MMM yyyy"
        Me.cdteDatesTo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteDatesTo.Location = New System.Drawing.Point(68, 48)
        Me.cdteDatesTo.Name = "cdteDatesTo"
        Me.cdteDatesTo.Size = New System.Drawing.Size(104, 20)
        Me.cdteDatesTo.TabIndex = 85
        Me.cdteDatesTo.Tag = Nothing
        Me.cdteDatesTo.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'cdteDatesFrom
        '
        Me.cdteDatesFrom.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.cdteDatesFrom.Calendar.ScrollChange = 1
        Me.cdteDatesFrom.Calendar.ShowClearButton = False
        Me.cdteDatesFrom.Calendar.ShowTodayButton = False
        Me.cdteDatesFrom.Calendar.ShowTodayCircle = False
        Me.cdteDatesFrom.CustomFormat = "dd MMM yyyy"
        Me.cdteDatesFrom.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteDatesFrom.Location = New System.Drawing.Point(68, 16)
        Me.cdteDatesFrom.Name = "cdteDatesFrom"
        Me.cdteDatesFrom.Size = New System.Drawing.Size(104, 20)
        Me.cdteDatesFrom.TabIndex = 84
        Me.cdteDatesFrom.Tag = Nothing
        Me.cdteDatesFrom.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'cboToHours
        '
        Me.cboToHours.Location = New System.Drawing.Point(188, 48)
        Me.cboToHours.Name = "cboToHours"
        Me.cboToHours.Size = New System.Drawing.Size(80, 21)
        Me.cboToHours.TabIndex = 27
        Me.cboToHours.Text = "ComboBox2"
        '
        'cboFromHours
        '
        Me.cboFromHours.Location = New System.Drawing.Point(188, 16)
        Me.cboFromHours.Name = "cboFromHours"
        Me.cboFromHours.Size = New System.Drawing.Size(80, 21)
        Me.cboFromHours.TabIndex = 26
        Me.cboFromHours.Text = "ComboBox1"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(12, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(310, 1)
        Me.Label3.TabIndex = 25
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(20, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "From:"
        '
        'optDetail
        '
        Me.optDetail.BackColor = System.Drawing.Color.Transparent
        Me.optDetail.Location = New System.Drawing.Point(20, 220)
        Me.optDetail.Name = "optDetail"
        Me.optDetail.Size = New System.Drawing.Size(264, 24)
        Me.optDetail.TabIndex = 20
        Me.optDetail.Text = "Detail - use reservation granularity"
        Me.optDetail.Visible = False
        '
        'optSummary
        '
        Me.optSummary.BackColor = System.Drawing.Color.Transparent
        Me.optSummary.Location = New System.Drawing.Point(20, 196)
        Me.optSummary.Name = "optSummary"
        Me.optSummary.Size = New System.Drawing.Size(264, 24)
        Me.optSummary.TabIndex = 19
        Me.optSummary.Text = "Summary - by day only"
        Me.optSummary.Visible = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Label23)
        Me.UltraTabPageControl2.Controls.Add(Me.chkGroupSize)
        Me.UltraTabPageControl2.Controls.Add(Me.chkJoinCapacity)
        Me.UltraTabPageControl2.Controls.Add(Me.chkMaximumCapacity)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(334, 314)
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(16, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(164, 16)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Table Capacities"
        '
        'chkGroupSize
        '
        Me.chkGroupSize.BackColor = System.Drawing.Color.Transparent
        Me.chkGroupSize.Location = New System.Drawing.Point(16, 268)
        Me.chkGroupSize.Name = "chkGroupSize"
        Me.chkGroupSize.Size = New System.Drawing.Size(192, 20)
        Me.chkGroupSize.TabIndex = 66
        Me.chkGroupSize.Text = "Group Size"
        Me.chkGroupSize.Visible = False
        '
        'chkJoinCapacity
        '
        Me.chkJoinCapacity.BackColor = System.Drawing.Color.Transparent
        Me.chkJoinCapacity.Location = New System.Drawing.Point(40, 56)
        Me.chkJoinCapacity.Name = "chkJoinCapacity"
        Me.chkJoinCapacity.Size = New System.Drawing.Size(192, 20)
        Me.chkJoinCapacity.TabIndex = 65
        Me.chkJoinCapacity.Text = "Joined Capacities"
        '
        'chkMaximumCapacity
        '
        Me.chkMaximumCapacity.BackColor = System.Drawing.Color.Transparent
        Me.chkMaximumCapacity.Location = New System.Drawing.Point(40, 32)
        Me.chkMaximumCapacity.Name = "chkMaximumCapacity"
        Me.chkMaximumCapacity.Size = New System.Drawing.Size(192, 20)
        Me.chkMaximumCapacity.TabIndex = 64
        Me.chkMaximumCapacity.Text = "Maximum Capacity"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.optTime)
        Me.UltraTabPageControl3.Controls.Add(Me.optTables)
        Me.UltraTabPageControl3.Controls.Add(Me.cnedRightMargin)
        Me.UltraTabPageControl3.Controls.Add(Me.Label31)
        Me.UltraTabPageControl3.Controls.Add(Me.cnedLeftMargin)
        Me.UltraTabPageControl3.Controls.Add(Me.Label30)
        Me.UltraTabPageControl3.Controls.Add(Me.cnedBottomMargin)
        Me.UltraTabPageControl3.Controls.Add(Me.Label29)
        Me.UltraTabPageControl3.Controls.Add(Me.cnedTopMargin)
        Me.UltraTabPageControl3.Controls.Add(Me.Label28)
        Me.UltraTabPageControl3.Controls.Add(Me.Label26)
        Me.UltraTabPageControl3.Controls.Add(Me.Label27)
        Me.UltraTabPageControl3.Controls.Add(Me.Label25)
        Me.UltraTabPageControl3.Controls.Add(Me.Label24)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(334, 314)
        '
        'optTime
        '
        Me.optTime.BackColor = System.Drawing.Color.Transparent
        Me.optTime.Location = New System.Drawing.Point(32, 140)
        Me.optTime.Name = "optTime"
        Me.optTime.Size = New System.Drawing.Size(288, 20)
        Me.optTime.TabIndex = 73
        Me.optTime.Text = "Show time accross the top"
        '
        'optTables
        '
        Me.optTables.BackColor = System.Drawing.Color.Transparent
        Me.optTables.Location = New System.Drawing.Point(32, 116)
        Me.optTables.Name = "optTables"
        Me.optTables.Size = New System.Drawing.Size(288, 20)
        Me.optTables.TabIndex = 72
        Me.optTables.Text = "Show tables accross the top"
        '
        'cnedRightMargin
        '
        Me.cnedRightMargin.Location = New System.Drawing.Point(252, 68)
        Me.cnedRightMargin.Name = "cnedRightMargin"
        Me.cnedRightMargin.Size = New System.Drawing.Size(68, 20)
        Me.cnedRightMargin.TabIndex = 71
        Me.cnedRightMargin.Tag = Nothing
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(196, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 16)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "Right:"
        '
        'cnedLeftMargin
        '
        Me.cnedLeftMargin.Location = New System.Drawing.Point(88, 68)
        Me.cnedLeftMargin.Name = "cnedLeftMargin"
        Me.cnedLeftMargin.Size = New System.Drawing.Size(68, 20)
        Me.cnedLeftMargin.TabIndex = 69
        Me.cnedLeftMargin.Tag = Nothing
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(32, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 16)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "Left:"
        '
        'cnedBottomMargin
        '
        Me.cnedBottomMargin.Location = New System.Drawing.Point(252, 40)
        Me.cnedBottomMargin.Name = "cnedBottomMargin"
        Me.cnedBottomMargin.Size = New System.Drawing.Size(68, 20)
        Me.cnedBottomMargin.TabIndex = 67
        Me.cnedBottomMargin.Tag = Nothing
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(196, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 16)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "Bottom:"
        '
        'cnedTopMargin
        '
        Me.cnedTopMargin.Location = New System.Drawing.Point(88, 40)
        Me.cnedTopMargin.Name = "cnedTopMargin"
        Me.cnedTopMargin.Size = New System.Drawing.Size(68, 20)
        Me.cnedTopMargin.TabIndex = 65
        Me.cnedTopMargin.Tag = Nothing
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(32, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 16)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "Top:"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(12, 260)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 16)
        Me.Label26.TabIndex = 63
        Me.Label26.Text = "Sorting"
        Me.Label26.Visible = False
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Location = New System.Drawing.Point(12, 104)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(310, 1)
        Me.Label27.TabIndex = 62
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(8, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "Margins"
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Location = New System.Drawing.Point(64, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(260, 1)
        Me.Label24.TabIndex = 56
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Location = New System.Drawing.Point(12, 12)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(338, 340)
        Me.UltraTabControl1.TabIndex = 33
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Search For"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "What to show on Report"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Options"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(334, 314)
        '
        'btnGenerate
        '
        Me.btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGenerate.Location = New System.Drawing.Point(184, 360)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.TabIndex = 36
        Me.btnGenerate.Text = "Generate"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(272, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "Cancel"
        '
        'TablesReportDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(364, 394)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TablesReportDlg"
        Me.Text = "TablesReportDlg"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.cdteDatesTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cdteDatesFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.cnedRightMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cnedLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cnedBottomMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cnedTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
