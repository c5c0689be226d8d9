' Declares a form that adds no members of its own to Form.
Option Strict Off
Option Explicit On

Imports C1.Win.C1Sizer

Public Class menuTest
	Inherits System.Windows.Forms.Form

End Class
