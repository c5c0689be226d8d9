Imports System.Data.sqlclient
Imports System.Web
Imports System.Diagnostics.EventLog

Partial Public Class SetupWizard
    Inherits System.Windows.Forms.Form

End Class
