<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewCustomerReportDlg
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cdteDatesFrom As C1.Win.C1Input.C1DateEdit
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cnedRightMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cnedLeftMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cnedBottomMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cnedTopMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents optSortPhoneNumber As System.Windows.Forms.RadioButton
    Friend WithEvents chkPhoneNumber As System.Windows.Forms.CheckBox
    Friend WithEvents optSortAreaCode As System.Windows.Forms.RadioButton
    Friend WithEvents optSortVisits As System.Windows.Forms.RadioButton
    Friend WithEvents optNoSort As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblReportTypeLabel As System.Windows.Forms.Label
    Friend WithEvents lblDatePrompt As System.Windows.Forms.Label
    Friend WithEvents chkNumberOfVisits As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkLastName As System.Windows.Forms.CheckBox
    Friend WithEvents chkFirstName As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        resources = New System.Resources.ResourceManager(GetType(NewCustomerReportDlg))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblReportTypeLabel = New System.Windows.Forms.Label()
        Me.cdteDatesFrom = New C1.Win.C1Input.C1DateEdit()
        Me.lblDatePrompt = New System.Windows.Forms.Label()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkPhoneNumber = New System.Windows.Forms.CheckBox()
        Me.chkNumberOfVisits = New System.Windows.Forms.CheckBox()
        Me.chkAddress = New System.Windows.Forms.CheckBox()
        Me.chkLastName = New System.Windows.Forms.CheckBox()
        Me.chkFirstName = New System.Windows.Forms.CheckBox()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.cnedRightMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cnedLeftMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cnedBottomMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cnedTopMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.optSortPhoneNumber = New System.Windows.Forms.RadioButton()
        Me.optSortAreaCode = New System.Windows.Forms.RadioButton()
        Me.optSortVisits = New System.Windows.Forms.RadioButton()
        Me.optNoSort = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.UltraTabPageControl1.SuspendLayout()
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
        Me.UltraTabPageControl1.Controls.Add(Me.lblReportTypeLabel)
        Me.UltraTabPageControl1.Controls.Add(Me.cdteDatesFrom)
        Me.UltraTabPageControl1.Controls.Add(Me.lblDatePrompt)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(424, 314)
        '
        'lblReportTypeLabel
        '
        Me.lblReportTypeLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblReportTypeLabel.Location = New System.Drawing.Point(8, 16)
        Me.lblReportTypeLabel.Name = "lblReportTypeLabel"
        Me.lblReportTypeLabel.Size = New System.Drawing.Size(404, 72)
        Me.lblReportTypeLabel.TabIndex = 85
        Me.lblReportTypeLabel.Text = "This report will allow you to find customers that are new to your restaurant.  Ne" & _
        "w customers are determined to be ones that have been to your restaurant after th" & _
        "e date that you have entered, but have never been there before that date."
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
        Me.cdteDatesFrom.Location = New System.Drawing.Point(164, 96)
        Me.cdteDatesFrom.Name = "cdteDatesFrom"
        Me.cdteDatesFrom.Size = New System.Drawing.Size(104, 20)
        Me.cdteDatesFrom.TabIndex = 1
        Me.cdteDatesFrom.Tag = Nothing
        Me.cdteDatesFrom.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'lblDatePrompt
        '
        Me.lblDatePrompt.BackColor = System.Drawing.Color.Transparent
        Me.lblDatePrompt.Location = New System.Drawing.Point(8, 100)
        Me.lblDatePrompt.Name = "lblDatePrompt"
        Me.lblDatePrompt.Size = New System.Drawing.Size(156, 16)
        Me.lblDatePrompt.TabIndex = 44
        Me.lblDatePrompt.Text = "Find all new customers since:"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Label23)
        Me.UltraTabPageControl2.Controls.Add(Me.chkPhoneNumber)
        Me.UltraTabPageControl2.Controls.Add(Me.chkNumberOfVisits)
        Me.UltraTabPageControl2.Controls.Add(Me.chkAddress)
        Me.UltraTabPageControl2.Controls.Add(Me.chkLastName)
        Me.UltraTabPageControl2.Controls.Add(Me.chkFirstName)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1, 1)
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(8, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 16)
        Me.Label23.TabIndex = 63
        Me.Label23.Text = "Customer Name"
        '
        'chkPhoneNumber
        '
        Me.chkPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.chkPhoneNumber.Location = New System.Drawing.Point(8, 100)
        Me.chkPhoneNumber.Name = "chkPhoneNumber"
        Me.chkPhoneNumber.Size = New System.Drawing.Size(192, 20)
        Me.chkPhoneNumber.TabIndex = 4
        Me.chkPhoneNumber.Text = "Phone Number"
        '
        'chkNumberOfVisits
        '
        Me.chkNumberOfVisits.BackColor = System.Drawing.Color.Transparent
        Me.chkNumberOfVisits.Location = New System.Drawing.Point(8, 124)
        Me.chkNumberOfVisits.Name = "chkNumberOfVisits"
        Me.chkNumberOfVisits.Size = New System.Drawing.Size(192, 20)
        Me.chkNumberOfVisits.TabIndex = 5
        Me.chkNumberOfVisits.Text = "Number of Visits"
        '
        'chkAddress
        '
        Me.chkAddress.BackColor = System.Drawing.Color.Transparent
        Me.chkAddress.Location = New System.Drawing.Point(8, 76)
        Me.chkAddress.Name = "chkAddress"
        Me.chkAddress.Size = New System.Drawing.Size(192, 20)
        Me.chkAddress.TabIndex = 3
        Me.chkAddress.Text = "Address"
        '
        'chkLastName
        '
        Me.chkLastName.BackColor = System.Drawing.Color.Transparent
        Me.chkLastName.Location = New System.Drawing.Point(32, 52)
        Me.chkLastName.Name = "chkLastName"
        Me.chkLastName.Size = New System.Drawing.Size(192, 20)
        Me.chkLastName.TabIndex = 2
        Me.chkLastName.Text = "Last Name"
        '
        'chkFirstName
        '
        Me.chkFirstName.BackColor = System.Drawing.Color.Transparent
        Me.chkFirstName.Location = New System.Drawing.Point(32, 32)
        Me.chkFirstName.Name = "chkFirstName"
        Me.chkFirstName.Size = New System.Drawing.Size(192, 20)
        Me.chkFirstName.TabIndex = 1
        Me.chkFirstName.Text = "First Name"
        '
        'UltraTabPageControl3
        '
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
        Me.UltraTabPageControl3.Controls.Add(Me.optSortPhoneNumber)
        Me.UltraTabPageControl3.Controls.Add(Me.optSortAreaCode)
        Me.UltraTabPageControl3.Controls.Add(Me.optSortVisits)
        Me.UltraTabPageControl3.Controls.Add(Me.optNoSort)
        Me.UltraTabPageControl3.Controls.Add(Me.Label24)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(424, 314)
        '
        'cnedRightMargin
        '
        Me.cnedRightMargin.Location = New System.Drawing.Point(252, 68)
        Me.cnedRightMargin.Name = "cnedRightMargin"
        Me.cnedRightMargin.Size = New System.Drawing.Size(68, 20)
        Me.cnedRightMargin.TabIndex = 3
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
        Me.cnedLeftMargin.TabIndex = 1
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
        Me.cnedBottomMargin.TabIndex = 2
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
        Me.cnedTopMargin.TabIndex = 0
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
        Me.Label26.Location = New System.Drawing.Point(12, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 16)
        Me.Label26.TabIndex = 63
        Me.Label26.Text = "Sorting"
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Location = New System.Drawing.Point(68, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(345, 1)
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
        'optSortPhoneNumber
        '
        Me.optSortPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.optSortPhoneNumber.Location = New System.Drawing.Point(28, 204)
        Me.optSortPhoneNumber.Name = "optSortPhoneNumber"
        Me.optSortPhoneNumber.Size = New System.Drawing.Size(348, 20)
        Me.optSortPhoneNumber.TabIndex = 7
        Me.optSortPhoneNumber.Text = "Sort by Phone Number"
        '
        'optSortAreaCode
        '
        Me.optSortAreaCode.BackColor = System.Drawing.Color.Transparent
        Me.optSortAreaCode.Location = New System.Drawing.Point(28, 180)
        Me.optSortAreaCode.Name = "optSortAreaCode"
        Me.optSortAreaCode.Size = New System.Drawing.Size(348, 20)
        Me.optSortAreaCode.TabIndex = 6
        Me.optSortAreaCode.Text = "Sort by Area Code"
        '
        'optSortVisits
        '
        Me.optSortVisits.BackColor = System.Drawing.Color.Transparent
        Me.optSortVisits.Location = New System.Drawing.Point(28, 156)
        Me.optSortVisits.Name = "optSortVisits"
        Me.optSortVisits.Size = New System.Drawing.Size(348, 20)
        Me.optSortVisits.TabIndex = 5
        Me.optSortVisits.Text = "Sort by Number of Visits"
        '
        'optNoSort
        '
        Me.optNoSort.BackColor = System.Drawing.Color.Transparent
        Me.optNoSort.Location = New System.Drawing.Point(28, 132)
        Me.optNoSort.Name = "optNoSort"
        Me.optNoSort.Size = New System.Drawing.Size(348, 20)
        Me.optNoSort.TabIndex = 4
        Me.optNoSort.Text = "Do not sort"
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Location = New System.Drawing.Point(64, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(345, 1)
        Me.Label24.TabIndex = 56
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Location = New System.Drawing.Point(8, 16)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(428, 340)
        Me.UltraTabControl1.TabIndex = 1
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
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(424, 314)
        '
        'btnGenerate
        '
        Me.btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGenerate.Location = New System.Drawing.Point(272, 368)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.TabIndex = 20
        Me.btnGenerate.Text = "Generate"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(360, 368)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        '
        'NewCustomerReportDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 397)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NewCustomerReportDlg"
        Me.Text = "NewCustomerReportDlg"
        Me.UltraTabPageControl1.ResumeLayout(False)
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
