Partial Class Restore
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

    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents lblSavePathFile As System.Windows.Forms.Label
    Friend WithEvents btnCancelDbSelect As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseDirSelect As System.Windows.Forms.Button
    Friend WithEvents btnBrowseDbSelect As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblOverwrite As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDatabaseName = New System.Windows.Forms.Label
        Me.lblSavePathFile = New System.Windows.Forms.Label
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnCancelDbSelect = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBrowseDirSelect = New System.Windows.Forms.Button
        Me.btnBrowseDbSelect = New System.Windows.Forms.Button
        Me.lblOverwrite = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabaseName.Location = New System.Drawing.Point(16, 160)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(320, 36)
        Me.lblDatabaseName.TabIndex = 23
        '
        'lblSavePathFile
        '
        Me.lblSavePathFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSavePathFile.Location = New System.Drawing.Point(16, 52)
        Me.lblSavePathFile.Name = "lblSavePathFile"
        Me.lblSavePathFile.Size = New System.Drawing.Size(320, 36)
        Me.lblSavePathFile.TabIndex = 22
        '
        'btnRestore
        '
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRestore.Location = New System.Drawing.Point(248, 228)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.TabIndex = 21
        Me.btnRestore.Text = "&Restore"
        '
        'btnCancelDbSelect
        '
        Me.btnCancelDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancelDbSelect.Location = New System.Drawing.Point(340, 228)
        Me.btnCancelDbSelect.Name = "btnCancelDbSelect"
        Me.btnCancelDbSelect.TabIndex = 20
        Me.btnCancelDbSelect.Text = "&Cancel"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(404, 40)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Click on the ""Database..."" button to find the database that you wish to overwri" & _
        "te.  To restore the data to a new database, type the name in the ""Filename"" box th" & _
        "at appears on the file select screen."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 32)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Find the database backup file that you wish to restore by clicking on the ""File" & _
        "name..."" button directly below."
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(12, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 3)
        Me.Label1.TabIndex = 17
        '
        'btnBrowseDirSelect
        '
        Me.btnBrowseDirSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseDirSelect.Location = New System.Drawing.Point(340, 52)
        Me.btnBrowseDirSelect.Name = "btnBrowseDirSelect"
        Me.btnBrowseDirSelect.TabIndex = 16
        Me.btnBrowseDirSelect.Text = "&Filename..."
        '
        'btnBrowseDbSelect
        '
        Me.btnBrowseDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseDbSelect.Location = New System.Drawing.Point(340, 160)
        Me.btnBrowseDbSelect.Name = "btnBrowseDbSelect"
        Me.btnBrowseDbSelect.TabIndex = 15
        Me.btnBrowseDbSelect.Text = "&Database..."
        '
        'lblOverwrite
        '
        Me.lblOverwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverwrite.Location = New System.Drawing.Point(16, 196)
        Me.lblOverwrite.Name = "lblOverwrite"
        Me.lblOverwrite.Size = New System.Drawing.Size(320, 16)
        Me.lblOverwrite.TabIndex = 24
        Me.lblOverwrite.Text = "(Warning: This file already exists and will be overwritten.)"
        Me.lblOverwrite.Visible = False
        '
        'Restore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 262)
        Me.Controls.Add(Me.lblOverwrite)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.lblSavePathFile)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnCancelDbSelect)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBrowseDirSelect)
        Me.Controls.Add(Me.btnBrowseDbSelect)
        Me.Name = "Restore"
        Me.Text = "Restore"
        Me.ResumeLayout(False)

    End Sub

End Class
