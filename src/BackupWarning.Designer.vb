Partial Class BackupWarning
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPostpone As System.Windows.Forms.Button
    Friend WithEvents btnNow As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tmrBackup As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BackupWarning))
        Me.tmrBackup = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnPostpone = New System.Windows.Forms.Button()
        Me.btnNow = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tmrBackup
        '
        Me.tmrBackup.Interval = 60000
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Warning: Database backup in 1 minute."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(464, 36)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "RCMS will automatically backup the database in 1 minute.  To do this, the databas" & _
            "e must be closed and you will not be able to do anything until the backup is fin" & _
            "ished."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "--- If you want to postpone the backup, click the ""Postpone 15 minutes"" button."
        '
        'btnPostpone
        '
        Me.btnPostpone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPostpone.Location = New System.Drawing.Point(12, 260)
        Me.btnPostpone.Name = "btnPostpone"
        Me.btnPostpone.Size = New System.Drawing.Size(120, 23)
        Me.btnPostpone.TabIndex = 15
        Me.btnPostpone.Text = "&Postpone 15 minutes"
        '
        'btnNow
        '
        Me.btnNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNow.Location = New System.Drawing.Point(144, 260)
        Me.btnNow.Name = "btnNow"
        Me.btnNow.Size = New System.Drawing.Size(120, 23)
        Me.btnNow.TabIndex = 16
        Me.btnNow.Text = "&Backup Now"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(352, 260)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "&Cancel Backup"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 20)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "--- To start the backup immediately, click the ""Backup Now"" button."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(464, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "--- To cancel the backup entirely, click the ""Cancel Backup"" button."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(464, 20)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "--- If you do nothing the backup will start automatically."
        '
        'BackupWarning
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 302)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNow)
        Me.Controls.Add(Me.btnPostpone)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BackupWarning"
        Me.Text = "BackupWarning"
        Me.ResumeLayout(False)

    End Sub

End Class
