Option Strict Off
Option Explicit On

Imports C1.Win.C1Command
Imports C1.Win.C1Preview
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Web.Mail
Imports C1.C1Zip
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinChart

Partial Public Class Main
    Inherits baseForm

End Class
