''' <summary>
''' Values the program keeps between runs under Software\RCMS of the current user (Mono keeps
''' this registry in ~/.mono/registry).
''' </summary>
Public Class RegistryInterface

    Private Const mstrKey As String = "Software\RCMS"

    ''' <summary>False when the value is not there; vstrValue is then Nothing.</summary>
    Public Shared Function GetRegistry(ByVal vstrName As String, ByRef vstrValue As String) As Boolean
        vstrValue = Nothing
        Using objKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mstrKey)
            If objKey Is Nothing Then Return False
            Dim objValue As Object = objKey.GetValue(vstrName)
            If objValue Is Nothing Then Return False
            vstrValue = CStr(objValue)
            Return True
        End Using
    End Function

    Public Shared Function SetRegistry(ByVal vstrName As String, ByVal vstrValue As String) As Boolean
        Using objKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(mstrKey)
            objKey.SetValue(vstrName, vstrValue)
        End Using
        Return True
    End Function

End Class
