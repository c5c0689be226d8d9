Partial Public Class Remind
    Inherits baseForm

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
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblEvalDaysLeft As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblEvalDaysLeft = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnRegister
        '
        Me.btnRegister.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnRegister.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRegister.Location = New System.Drawing.Point(200, 192)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.TabIndex = 1
        Me.btnRegister.Text = "&Register"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 20)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Thank-you for trying RCMS."
        '
        'btnContinue
        '
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnContinue.Location = New System.Drawing.Point(112, 192)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.TabIndex = 0
        Me.btnContinue.Text = "C&ontinue"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(288, 192)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'lblEvalDaysLeft
        '
        Me.lblEvalDaysLeft.Location = New System.Drawing.Point(12, 48)
        Me.lblEvalDaysLeft.Name = "lblEvalDaysLeft"
        Me.lblEvalDaysLeft.Size = New System.Drawing.Size(352, 112)
        Me.lblEvalDaysLeft.TabIndex = 38
        Me.lblEvalDaysLeft.Text = "This is an evaluation version of RCMS.  The trial period will end in x days.  Onc" & _
        "e you purchase a license, this still will no longer appear."
        '
        'Remind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 225)
        Me.Controls.Add(Me.lblEvalDaysLeft)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRegister)
        Me.Name = "Remind"
        Me.Text = "Remind"
        Me.ResumeLayout(False)

    End Sub

End Class
