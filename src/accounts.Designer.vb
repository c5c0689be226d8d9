Partial Class accounts
    Inherits baseForm

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(accounts))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPrivilege = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.flxAccounts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkDisabled = New System.Windows.Forms.CheckBox
        Me.ctxtAccountName = New C1.Win.C1Input.C1TextBox
        Me.ctxtPassword = New C1.Win.C1Input.C1TextBox
        Me.ctxtPasswordConfirm = New C1.Win.C1Input.C1TextBox
        CType(Me.flxAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPasswordConfirm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Account Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Password"
        '
        'cboPrivilege
        '
        Me.cboPrivilege.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrivilege.Location = New System.Drawing.Point(120, 64)
        Me.cboPrivilege.Name = "cboPrivilege"
        Me.cboPrivilege.Size = New System.Drawing.Size(121, 21)
        Me.cboPrivilege.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Confirm"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Privilege"
        '
        'flxAccounts
        '
        Me.flxAccounts.BackColor = System.Drawing.SystemColors.Window
        Me.flxAccounts.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.flxAccounts.Location = New System.Drawing.Point(16, 104)
        Me.flxAccounts.Name = "flxAccounts"
        Me.flxAccounts.Size = New System.Drawing.Size(392, 120)
        Me.flxAccounts.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Khaki;ForeColor:Black;}" & vbTab & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flxAccounts.TabIndex = 5
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(16, 240)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.TabIndex = 6
        Me.btnNew.Text = "&New"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(336, 240)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(248, 240)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Disabled"
        '
        'chkDisabled
        '
        Me.chkDisabled.Location = New System.Drawing.Point(304, 16)
        Me.chkDisabled.Name = "chkDisabled"
        Me.chkDisabled.Size = New System.Drawing.Size(104, 16)
        Me.chkDisabled.TabIndex = 1
        '
        'ctxtAccountName
        '
        Me.ctxtAccountName.Location = New System.Drawing.Point(120, 16)
        Me.ctxtAccountName.Name = "ctxtAccountName"
        Me.ctxtAccountName.Size = New System.Drawing.Size(104, 20)
        Me.ctxtAccountName.TabIndex = 0
        Me.ctxtAccountName.Tag = Nothing
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(120, 40)
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Size = New System.Drawing.Size(104, 20)
        Me.ctxtPassword.TabIndex = 2
        Me.ctxtPassword.Tag = Nothing
        '
        'ctxtPasswordConfirm
        '
        Me.ctxtPasswordConfirm.Location = New System.Drawing.Point(304, 40)
        Me.ctxtPasswordConfirm.Name = "ctxtPasswordConfirm"
        Me.ctxtPasswordConfirm.Size = New System.Drawing.Size(104, 20)
        Me.ctxtPasswordConfirm.TabIndex = 3
        Me.ctxtPasswordConfirm.Tag = Nothing
        '
        'accounts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 273)
        Me.Controls.Add(Me.ctxtPasswordConfirm)
        Me.Controls.Add(Me.ctxtPassword)
        Me.Controls.Add(Me.ctxtAccountName)
        Me.Controls.Add(Me.chkDisabled)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.flxAccounts)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboPrivilege)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "accounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Accounts"
        CType(Me.flxAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPasswordConfirm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents flxAccounts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPrivilege As System.Windows.Forms.ComboBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkDisabled As System.Windows.Forms.CheckBox
    Friend WithEvents ctxtPassword As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtPasswordConfirm As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtAccountName As C1.Win.C1Input.C1TextBox
#End Region
End Class
