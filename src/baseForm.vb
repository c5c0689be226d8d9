''' <summary>
''' The common base of the program's main windows (Main, Remind, customer, accounts, search).
''' </summary>
Public Class baseForm
    Inherits System.Windows.Forms.Form
End Class
