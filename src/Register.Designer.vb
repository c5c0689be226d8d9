Partial Public Class Register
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
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctxtRegistrationName As C1.Win.C1Input.C1TextBox
    Friend WithEvents ctxtSerialNumber As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ctxtRegistrationName = New C1.Win.C1Input.C1TextBox()
        Me.ctxtSerialNumber = New C1.Win.C1Input.C1TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.ctxtRegistrationName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSerialNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOk.Location = New System.Drawing.Point(200, 252)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(292, 252)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'ctxtRegistrationName
        '
        Me.ctxtRegistrationName.Location = New System.Drawing.Point(120, 188)
        Me.ctxtRegistrationName.Name = "ctxtRegistrationName"
        Me.ctxtRegistrationName.Size = New System.Drawing.Size(248, 19)
        Me.ctxtRegistrationName.TabIndex = 0
        Me.ctxtRegistrationName.Tag = Nothing
        '
        'ctxtSerialNumber
        '
        Me.ctxtSerialNumber.Location = New System.Drawing.Point(120, 212)
        Me.ctxtSerialNumber.Name = "ctxtSerialNumber"
        Me.ctxtSerialNumber.Size = New System.Drawing.Size(112, 19)
        Me.ctxtSerialNumber.TabIndex = 1
        Me.ctxtSerialNumber.Tag = Nothing
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 192)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(100, 16)
        Me.lblName.TabIndex = 38
        Me.lblName.Text = "Name:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Registration #:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(356, 56)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "If you have purchased a license and have received a registration number, then ple" & _
        "ase enter your name and registration number exactly as they appear in the email " & _
        "and then click ""OK""."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(356, 23)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "If you have purchased a license:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(356, 64)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "If you have downloaded the application from a website or received it from another" & _
        " source, and you have not bought a license, you may use the program for Evaluati" & _
        "on purposes for 60 days.  After that time, you must purchase a license if you wa" & _
        "nt to continue using it."
        '
        'Register
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(380, 285)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.ctxtSerialNumber)
        Me.Controls.Add(Me.ctxtRegistrationName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Name = "Register"
        Me.Text = "Register"
        CType(Me.ctxtRegistrationName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSerialNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
