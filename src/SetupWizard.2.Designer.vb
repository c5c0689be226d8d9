Partial Class SetupWizard
    Inherits System.Windows.Forms.Form

End Class
