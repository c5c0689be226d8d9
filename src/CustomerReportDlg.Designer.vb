<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerReportDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpShow As System.Windows.Forms.GroupBox
    Friend WithEvents chkFirstName As System.Windows.Forms.CheckBox
    Friend WithEvents chkLastName As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhoneNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumberOfVisits As System.Windows.Forms.CheckBox
    Friend WithEvents grpSort As System.Windows.Forms.GroupBox
    Friend WithEvents optNoSort As System.Windows.Forms.RadioButton
    Friend WithEvents optSortVisits As System.Windows.Forms.RadioButton
    Friend WithEvents optSortAreaCode As System.Windows.Forms.RadioButton
    Friend WithEvents optSortPhoneNumber As System.Windows.Forms.RadioButton
    Friend WithEvents grpMargins As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopMargin As System.Windows.Forms.Label
    Friend WithEvents lblBottomMargin As System.Windows.Forms.Label
    Friend WithEvents lblLeftMargin As System.Windows.Forms.Label
    Friend WithEvents lblRightMargin As System.Windows.Forms.Label
    Friend WithEvents cnedTopMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents cnedBottomMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents cnedLeftMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents cnedRightMargin As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpShow = New System.Windows.Forms.GroupBox()
        Me.chkFirstName = New System.Windows.Forms.CheckBox()
        Me.chkLastName = New System.Windows.Forms.CheckBox()
        Me.chkAddress = New System.Windows.Forms.CheckBox()
        Me.chkPhoneNumber = New System.Windows.Forms.CheckBox()
        Me.chkNumberOfVisits = New System.Windows.Forms.CheckBox()
        Me.grpSort = New System.Windows.Forms.GroupBox()
        Me.optNoSort = New System.Windows.Forms.RadioButton()
        Me.optSortVisits = New System.Windows.Forms.RadioButton()
        Me.optSortAreaCode = New System.Windows.Forms.RadioButton()
        Me.optSortPhoneNumber = New System.Windows.Forms.RadioButton()
        Me.grpMargins = New System.Windows.Forms.GroupBox()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.lblBottomMargin = New System.Windows.Forms.Label()
        Me.lblLeftMargin = New System.Windows.Forms.Label()
        Me.lblRightMargin = New System.Windows.Forms.Label()
        Me.cnedTopMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.cnedBottomMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.cnedLeftMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.cnedRightMargin = New C1.Win.C1Input.C1NumericEdit()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpShow.SuspendLayout()
        Me.grpSort.SuspendLayout()
        Me.grpMargins.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpShow
        '
        Me.grpShow.Controls.Add(Me.chkFirstName)
        Me.grpShow.Controls.Add(Me.chkLastName)
        Me.grpShow.Controls.Add(Me.chkAddress)
        Me.grpShow.Controls.Add(Me.chkPhoneNumber)
        Me.grpShow.Controls.Add(Me.chkNumberOfVisits)
        Me.grpShow.Location = New System.Drawing.Point(8, 8)
        Me.grpShow.Name = "grpShow"
        Me.grpShow.Size = New System.Drawing.Size(180, 150)
        Me.grpShow.Text = "What to show on Report"
        Me.chkFirstName.Location = New System.Drawing.Point(12, 20)
        Me.chkFirstName.Size = New System.Drawing.Size(160, 22)
        Me.chkFirstName.Name = "chkFirstName"
        Me.chkFirstName.Text = "First name"
        Me.chkLastName.Location = New System.Drawing.Point(12, 45)
        Me.chkLastName.Size = New System.Drawing.Size(160, 22)
        Me.chkLastName.Name = "chkLastName"
        Me.chkLastName.Text = "Last name"
        Me.chkAddress.Location = New System.Drawing.Point(12, 70)
        Me.chkAddress.Size = New System.Drawing.Size(160, 22)
        Me.chkAddress.Name = "chkAddress"
        Me.chkAddress.Text = "Address"
        Me.chkPhoneNumber.Location = New System.Drawing.Point(12, 95)
        Me.chkPhoneNumber.Size = New System.Drawing.Size(160, 22)
        Me.chkPhoneNumber.Name = "chkPhoneNumber"
        Me.chkPhoneNumber.Text = "Phone number"
        Me.chkNumberOfVisits.Location = New System.Drawing.Point(12, 120)
        Me.chkNumberOfVisits.Size = New System.Drawing.Size(160, 22)
        Me.chkNumberOfVisits.Name = "chkNumberOfVisits"
        Me.chkNumberOfVisits.Text = "Number of visits"
        '
        'grpSort
        '
        Me.grpSort.Controls.Add(Me.optNoSort)
        Me.grpSort.Controls.Add(Me.optSortVisits)
        Me.grpSort.Controls.Add(Me.optSortAreaCode)
        Me.grpSort.Controls.Add(Me.optSortPhoneNumber)
        Me.grpSort.Location = New System.Drawing.Point(196, 8)
        Me.grpSort.Name = "grpSort"
        Me.grpSort.Size = New System.Drawing.Size(180, 150)
        Me.grpSort.Text = "Sort"
        Me.optNoSort.Location = New System.Drawing.Point(12, 20)
        Me.optNoSort.Size = New System.Drawing.Size(160, 22)
        Me.optNoSort.Name = "optNoSort"
        Me.optNoSort.Text = "By name"
        Me.optSortVisits.Location = New System.Drawing.Point(12, 45)
        Me.optSortVisits.Size = New System.Drawing.Size(160, 22)
        Me.optSortVisits.Name = "optSortVisits"
        Me.optSortVisits.Text = "By number of visits"
        Me.optSortAreaCode.Location = New System.Drawing.Point(12, 70)
        Me.optSortAreaCode.Size = New System.Drawing.Size(160, 22)
        Me.optSortAreaCode.Name = "optSortAreaCode"
        Me.optSortAreaCode.Text = "By area code"
        Me.optSortPhoneNumber.Location = New System.Drawing.Point(12, 95)
        Me.optSortPhoneNumber.Size = New System.Drawing.Size(160, 22)
        Me.optSortPhoneNumber.Name = "optSortPhoneNumber"
        Me.optSortPhoneNumber.Text = "By phone number"
        '
        'grpMargins
        '
        Me.grpMargins.Controls.Add(Me.lblTopMargin)
        Me.grpMargins.Controls.Add(Me.cnedTopMargin)
        Me.grpMargins.Controls.Add(Me.lblBottomMargin)
        Me.grpMargins.Controls.Add(Me.cnedBottomMargin)
        Me.grpMargins.Controls.Add(Me.lblLeftMargin)
        Me.grpMargins.Controls.Add(Me.cnedLeftMargin)
        Me.grpMargins.Controls.Add(Me.lblRightMargin)
        Me.grpMargins.Controls.Add(Me.cnedRightMargin)
        Me.grpMargins.Location = New System.Drawing.Point(8, 164)
        Me.grpMargins.Name = "grpMargins"
        Me.grpMargins.Size = New System.Drawing.Size(368, 80)
        Me.grpMargins.Text = "Margins (inches)"
        Me.lblTopMargin.Location = New System.Drawing.Point(12, 22)
        Me.lblTopMargin.Size = New System.Drawing.Size(60, 20)
        Me.lblTopMargin.Text = "Top"
        Me.cnedTopMargin.Location = New System.Drawing.Point(80, 20)
        Me.cnedTopMargin.Size = New System.Drawing.Size(80, 20)
        Me.cnedTopMargin.Name = "cnedTopMargin"
        Me.lblBottomMargin.Location = New System.Drawing.Point(190, 22)
        Me.lblBottomMargin.Size = New System.Drawing.Size(60, 20)
        Me.lblBottomMargin.Text = "Bottom"
        Me.cnedBottomMargin.Location = New System.Drawing.Point(260, 20)
        Me.cnedBottomMargin.Size = New System.Drawing.Size(80, 20)
        Me.cnedBottomMargin.Name = "cnedBottomMargin"
        Me.lblLeftMargin.Location = New System.Drawing.Point(12, 50)
        Me.lblLeftMargin.Size = New System.Drawing.Size(60, 20)
        Me.lblLeftMargin.Text = "Left"
        Me.cnedLeftMargin.Location = New System.Drawing.Point(80, 48)
        Me.cnedLeftMargin.Size = New System.Drawing.Size(80, 20)
        Me.cnedLeftMargin.Name = "cnedLeftMargin"
        Me.lblRightMargin.Location = New System.Drawing.Point(190, 50)
        Me.lblRightMargin.Size = New System.Drawing.Size(60, 20)
        Me.lblRightMargin.Text = "Right"
        Me.cnedRightMargin.Location = New System.Drawing.Point(260, 48)
        Me.cnedRightMargin.Size = New System.Drawing.Size(80, 20)
        Me.cnedRightMargin.Name = "cnedRightMargin"
        '
        'btnGenerate, btnCancel
        '
        Me.btnGenerate.Location = New System.Drawing.Point(196, 252)
        Me.btnGenerate.Size = New System.Drawing.Size(88, 26)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Text = "&Generate"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(288, 252)
        Me.btnCancel.Size = New System.Drawing.Size(88, 26)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "&Cancel"
        '
        'CustomerReportDlg
        '
        Me.AcceptButton = Me.btnGenerate
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 286)
        Me.Controls.Add(Me.grpShow)
        Me.Controls.Add(Me.grpSort)
        Me.Controls.Add(Me.grpMargins)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomerReportDlg"
        Me.Text = "Customer Report"
        Me.grpShow.ResumeLayout(False)
        Me.grpSort.ResumeLayout(False)
        Me.grpMargins.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
