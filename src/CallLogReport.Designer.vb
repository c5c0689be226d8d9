<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallLogReport
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1Report1 As C1.Win.C1Report.C1Report
    Friend WithEvents C1PrintPreview1 As C1.Win.C1PrintPreview.C1PrintPreview

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.C1Report1 = New C1.Win.C1Report.C1Report()
        Me.C1PrintPreview1 = New C1.Win.C1PrintPreview.C1PrintPreview()
        Me.SuspendLayout()
        '
        'C1PrintPreview1
        '
        Me.C1PrintPreview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreview1.Name = "C1PrintPreview1"
        '
        'CallLogReport
        '
        Me.ClientSize = New System.Drawing.Size(900, 700)
        Me.Controls.Add(Me.C1PrintPreview1)
        Me.Name = "CallLogReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Call Log Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

End Class
