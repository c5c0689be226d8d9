Partial Class FatalError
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
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ctxtErrorDesc As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FatalError))
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ctxtErrorDesc = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSend = New System.Windows.Forms.Button
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        CType(Me.ctxtErrorDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(424, 388)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Don't Send"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(496, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "The application will end when you close this window."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(16, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(496, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "A Fatal Error has occurred."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(16, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(496, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Error Description:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(16, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(496, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "If this problem should persist, please contact us for support."
        '
        'ctxtErrorDesc
        '
        Me.ctxtErrorDesc.Location = New System.Drawing.Point(16, 116)
        Me.ctxtErrorDesc.Multiline = True
        Me.ctxtErrorDesc.Name = "ctxtErrorDesc"
        Me.ctxtErrorDesc.ReadOnly = True
        Me.ctxtErrorDesc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ctxtErrorDesc.Size = New System.Drawing.Size(496, 148)
        Me.ctxtErrorDesc.TabIndex = 13
        Me.ctxtErrorDesc.TabStop = False
        Me.ctxtErrorDesc.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 272)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(496, 56)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Please send this error report to PELROZA Systems.  To send this error report click o" & _
        "n the 'Send Report' button.  Informtion sent will be held in confidence.  This " & _
        "error report will only include the Error Description (shown above), the version" & _
        " of the software you are using and, if you wish to include it, a comment and you" & _
        "r email address."
        '
        'btnSend
        '
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSend.Location = New System.Drawing.Point(304, 388)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(100, 23)
        Me.btnSend.TabIndex = 15
        Me.btnSend.Text = "&Send Error Report"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(148, 332)
        Me.txtComment.MaxLength = 1000
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(364, 20)
        Me.txtComment.TabIndex = 16
        Me.txtComment.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 332)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Comment (optional)"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Email address (optional)"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(148, 356)
        Me.txtEmail.MaxLength = 1000
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(364, 20)
        Me.txtEmail.TabIndex = 19
        Me.txtEmail.Text = ""
        '
        'FatalError
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 418)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ctxtErrorDesc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FatalError"
        Me.ShowInTaskbar = False
        Me.Text = "Error"
        CType(Me.ctxtErrorDesc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
