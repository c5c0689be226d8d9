' STAND-IN for the maker's licence server (an outside service that can't be had here).
' It refuses every request: it grants no licence and confirms none, so the program stays in
' its timed trial.

''' <summary>The licence server as rmsInterface.Activation asks it.</summary>
Public Class LicenceService

    ''' <summary>Asks for a licence for this registration; Nothing means refused.</summary>
    Public Function Activate(ByVal vstrRegistrationName As String, ByVal vstrSerialNumber As String) As String
        Return Nothing
    End Function

    ''' <summary>Confirms a licence the server granted earlier; False means not valid.</summary>
    Public Function Confirm(ByVal vstrRegistrationName As String, ByVal vstrSerialNumber As String, ByVal vstrLicence As String) As Boolean
        Return False
    End Function

End Class
