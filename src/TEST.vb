Public Class TEST
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub TEST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' LoadFile throws if c:\Welcome.rtf is missing or is not valid RTF.
		Me.RichTextBox1.LoadFile("c:\Welcome.rtf", System.Windows.Forms.RichTextBoxStreamType.RichText)
		Me.RichTextBox1.ReadOnly = True
	End Sub

End Class
