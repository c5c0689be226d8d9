Option Strict Off
Option Explicit On

<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> Partial Public Class NoShows
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnContinue As System.Windows.Forms.Button
	Friend WithEvents lblMessage As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblMessage = New System.Windows.Forms.Label
		Me.btnCancel = New System.Windows.Forms.Button
		Me.btnContinue = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblMessage
		'
		Me.lblMessage.Location = New System.Drawing.Point(8, 16)
		Me.lblMessage.Name = "lblMessage"
		Me.lblMessage.Size = New System.Drawing.Size(336, 80)
		Me.lblMessage.TabIndex = 0
		Me.lblMessage.Text = "Clicking ""Continue"" will update the status of all 'Pending' reservations that are" & _
		" more than 4 hours overdue to the status of 'No Show'.  This change cannot be un" & _
		"done and it is advised that you backup the database before you do this."
		'
		'btnCancel
		'
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCancel.Location = New System.Drawing.Point(264, 196)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.TabIndex = 85
		Me.btnCancel.Text = "&Cancel"
		'
		'btnContinue
		'
		Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnContinue.Location = New System.Drawing.Point(139, 116)
		Me.btnContinue.Name = "btnContinue"
		Me.btnContinue.TabIndex = 84
		Me.btnContinue.Text = "C&ontinue"
		'
		'NoShows
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(352, 230)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnContinue)
		Me.Controls.Add(Me.lblMessage)
		Me.Name = "NoShows"
		Me.Text = "NoShows"
		Me.ResumeLayout(False)

	End Sub
#End Region

End Class
