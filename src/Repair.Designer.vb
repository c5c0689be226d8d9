Partial Class Repair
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
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents btnRepair As System.Windows.Forms.Button
    Friend WithEvents btnCancelDbSelect As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseDbSelect As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDatabaseName = New System.Windows.Forms.Label()
        Me.btnRepair = New System.Windows.Forms.Button()
        Me.btnCancelDbSelect = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBrowseDbSelect = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabaseName.Location = New System.Drawing.Point(12, 44)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(320, 36)
        Me.lblDatabaseName.TabIndex = 28
        '
        'btnRepair
        '
        Me.btnRepair.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRepair.Location = New System.Drawing.Point(244, 104)
        Me.btnRepair.Name = "btnRepair"
        Me.btnRepair.TabIndex = 27
        Me.btnRepair.Text = "&Repair"
        '
        'btnCancelDbSelect
        '
        Me.btnCancelDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancelDbSelect.Location = New System.Drawing.Point(336, 104)
        Me.btnCancelDbSelect.Name = "btnCancelDbSelect"
        Me.btnCancelDbSelect.TabIndex = 26
        Me.btnCancelDbSelect.Text = "&Cancel"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(404, 32)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Select the database that you want to repair and compact by using the ""Browse..."" " & _
        "button and then click on ""Repair""."
        '
        'btnBrowseDbSelect
        '
        Me.btnBrowseDbSelect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseDbSelect.Location = New System.Drawing.Point(336, 44)
        Me.btnBrowseDbSelect.Name = "btnBrowseDbSelect"
        Me.btnBrowseDbSelect.TabIndex = 24
        Me.btnBrowseDbSelect.Text = "Browse..."
        '
        'Repair
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 138)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.btnRepair)
        Me.Controls.Add(Me.btnCancelDbSelect)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnBrowseDbSelect)
        Me.Name = "Repair"
        Me.Text = "Repair / Compact"
        Me.ResumeLayout(False)

    End Sub

End Class
