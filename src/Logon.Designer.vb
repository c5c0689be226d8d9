<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Logon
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

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents ctxtPassword As C1.Win.C1Input.C1TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents ctxtLoginId As C1.Win.C1Input.C1TextBox
    Friend WithEvents lblId As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnLogin = New System.Windows.Forms.Button
        Me.ctxtPassword = New C1.Win.C1Input.C1TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.ctxtLoginId = New C1.Win.C1Input.C1TextBox
        Me.lblId = New System.Windows.Forms.Label
        CType(Me.ctxtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLoginId, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(72, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'btnLogin
        '
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogin.Location = New System.Drawing.Point(160, 144)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.TabIndex = 3
        Me.btnLogin.Text = "&Logon"
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(132, 80)
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.TabIndex = 1
        Me.ctxtPassword.Tag = Nothing
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(20, 88)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(100, 16)
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "Password"
        '
        'ctxtLoginId
        '
        Me.ctxtLoginId.Location = New System.Drawing.Point(132, 48)
        Me.ctxtLoginId.Name = "ctxtLoginId"
        Me.ctxtLoginId.TabIndex = 0
        Me.ctxtLoginId.Tag = Nothing
        '
        'lblId
        '
        Me.lblId.Location = New System.Drawing.Point(20, 56)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(100, 16)
        Me.lblId.TabIndex = 6
        Me.lblId.Text = "Logon Id"
        '
        'Logon
        '
        Me.AcceptButton = Me.btnLogin
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(250, 175)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.ctxtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.ctxtLoginId)
        Me.Controls.Add(Me.lblId)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Logon"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logon"
        CType(Me.ctxtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLoginId, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
