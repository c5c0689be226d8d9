Partial Class Backup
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
    Friend WithEvents btnBrowseDbSelect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseDirSelect As System.Windows.Forms.Button
    Friend WithEvents lblSavePathFile As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents lblOverwrite As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnBrowseDbSelect = New System.Windows.Forms.Button
        Me.btnBrowseDirSelect = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnBackup = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblSavePathFile = New System.Windows.Forms.Label
        Me.lblDatabaseName = New System.Windows.Forms.Label
        Me.lblOverwrite = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnBrowseDbSelect
        '
        Me.btnBrowseDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseDbSelect.Location = New System.Drawing.Point(340, 52)
        Me.btnBrowseDbSelect.Name = "btnBrowseDbSelect"
        Me.btnBrowseDbSelect.TabIndex = 3
        Me.btnBrowseDbSelect.Text = "&Database..."
        '
        'btnBrowseDirSelect
        '
        Me.btnBrowseDirSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseDirSelect.Location = New System.Drawing.Point(340, 152)
        Me.btnBrowseDirSelect.Name = "btnBrowseDirSelect"
        Me.btnBrowseDirSelect.TabIndex = 6
        Me.btnBrowseDirSelect.Text = "&Filename..."
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(12, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 3)
        Me.Label1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 32)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Find the database backup file that you wish to backup by clicking on the ""Databas" & _
        "e..."" button directly below."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(404, 40)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Click on the ""Filename..."" button to find the database backup file.  To create " & _
        "a new backup file, type the name in the ""Filename"" box that appears on the file " & _
        "select screen."
        '
        'btnBackup
        '
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBackup.Location = New System.Drawing.Point(248, 220)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.TabIndex = 12
        Me.btnBackup.Text = "&Backup"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(340, 220)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "&Cancel"
        '
        'lblSavePathFile
        '
        Me.lblSavePathFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSavePathFile.Location = New System.Drawing.Point(16, 152)
        Me.lblSavePathFile.Name = "lblSavePathFile"
        Me.lblSavePathFile.Size = New System.Drawing.Size(320, 36)
        Me.lblSavePathFile.TabIndex = 13
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabaseName.Location = New System.Drawing.Point(16, 52)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(320, 36)
        Me.lblDatabaseName.TabIndex = 14
        '
        'lblOverwrite
        '
        Me.lblOverwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverwrite.Location = New System.Drawing.Point(16, 188)
        Me.lblOverwrite.Name = "lblOverwrite"
        Me.lblOverwrite.Size = New System.Drawing.Size(320, 16)
        Me.lblOverwrite.TabIndex = 15
        Me.lblOverwrite.Text = "(Warning: This file already exists and will be overwritten.)"
        Me.lblOverwrite.Visible = False
        '
        'Backup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 254)
        Me.Controls.Add(Me.lblOverwrite)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.lblSavePathFile)
        Me.Controls.Add(Me.btnBackup)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBrowseDirSelect)
        Me.Controls.Add(Me.btnBrowseDbSelect)
        Me.Name = "Backup"
        Me.Text = "Backup Database"
        Me.ResumeLayout(False)

    End Sub

End Class
