Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Globalization

Public Enum ActivationTypes
    estActivateLicense = 1
End Enum

Public Enum ActivationResult
    esrActivationCompleted = 0
    esrActivationFailed = 1
    esrInvalidRegistrationInfo = 2
End Enum

''' <summary>
''' The licence check. The licence file (rms.lic beside the program) is written the first time
''' the main window asks (New Activation(True)); its first date starts a timed trial. It also
''' keeps the latest date seen and a check value over its lines. A licence is had only from the
''' licence server (Activate), which confirms it on each check.
''' IsProgramActive: 2 licensed; 4 in the trial; 6 in the grace days; 1 over; 3 not licensed
''' for this program; 5 no licence file, or an edited one.
''' </summary>
Public Class Activation

    Public Const TrialDays As Integer = 60
    Public Const GraceDays As Integer = 7
    Private Const mstrFileName As String = "rms.lic"
    Private Const mstrDateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Private Shared ReadOnly mbytCheckKey As Byte() = Encoding.UTF8.GetBytes("rms licence record 1.4.0")

    Private mobjValues As New Dictionary(Of String, String)
    Private mblnIntact As Boolean

    ''' <summary>With blnStartTrial the licence file is written when there is none yet.</summary>
    Public Sub New(ByVal blnStartTrial As Boolean)
        If LicenceFileExists() Then
            ReadFile()
        ElseIf blnStartTrial Then
            ' The registry keeps the trial's start too, so a deleted file does not start a new trial.
            Dim strFirstRun As String = Nothing
            If Not RegistryInterface.GetRegistry("TrialStart", strFirstRun) Then
                strFirstRun = Now.ToString(mstrDateFormat, CultureInfo.InvariantCulture)
                RegistryInterface.SetRegistry("TrialStart", strFirstRun)
            End If
            mobjValues("FirstRun") = strFirstRun
            mobjValues("LastRun") = Now.ToString(mstrDateFormat, CultureInfo.InvariantCulture)
            mobjValues("RegistrationName") = ""
            mobjValues("SerialNumber") = ""
            mobjValues("Licence") = ""
            WriteFile()
            mblnIntact = True
        End If
    End Sub

    Public Shared ReadOnly Property LicenceFilePath As String
        Get
            Return Path.Combine(Directory.GetCurrentDirectory(), mstrFileName)
        End Get
    End Property

    Public Function LicenceFileExists() As Boolean
        Return File.Exists(LicenceFilePath)
    End Function

    Public Function IsProgramActive(ByVal vintProgram As rmsDefinitions.Activation.ProgramType) As Integer
        Dim intDaysUsed As Integer

        If vintProgram <> rmsDefinitions.Activation.ProgramType.ReservationManagementSystem Then Return 3
        If Not LicenceFileExists() OrElse Not mblnIntact Then Return 5

        ' The latest date seen stands in for a clock that has been turned back.
        mobjValues("LastRun") = GetLatestDate().ToString(mstrDateFormat, CultureInfo.InvariantCulture)
        WriteFile()

        If IsLicensed() Then Return 2
        intDaysUsed = GetDaysUsed()
        If intDaysUsed < TrialDays Then Return 4
        If intDaysUsed < TrialDays + GraceDays Then Return 6
        Return 1
    End Function

    Public Function GetEvalDaysLeft() As Integer
        Return Math.Max(0, TrialDays - GetDaysUsed())
    End Function

    Public Function GetGraceDaysLeft() As Integer
        Return Math.Min(GraceDays, Math.Max(0, TrialDays + GraceDays - GetDaysUsed()))
    End Function

    Public Function GetRegistrationName() As String
        If IsLicensed() Then Return GetValue("RegistrationName")
        Return "Unregistered"
    End Function

    ''' <summary>Asks the licence server for a licence and keeps it in the licence file.</summary>
    Public Function Activate(ByVal vintType As ActivationTypes, ByVal vstrRegistrationName As String, ByVal vstrSerialNumber As String) As ActivationResult
        Dim strLicence As String

        If vstrRegistrationName = "" OrElse vstrSerialNumber = "" OrElse Not mblnIntact Then
            Return ActivationResult.esrInvalidRegistrationInfo
        End If
        strLicence = New LicenceServer.LicenceService().Activate(vstrRegistrationName, vstrSerialNumber)
        If String.IsNullOrEmpty(strLicence) Then Return ActivationResult.esrActivationFailed

        mobjValues("RegistrationName") = vstrRegistrationName
        mobjValues("SerialNumber") = vstrSerialNumber
        mobjValues("Licence") = strLicence
        WriteFile()
        Return ActivationResult.esrActivationCompleted
    End Function

    Private Function IsLicensed() As Boolean
        If Not mblnIntact OrElse GetValue("Licence") = "" Then Return False
        Return New LicenceServer.LicenceService().Confirm(GetValue("RegistrationName"), GetValue("SerialNumber"), GetValue("Licence"))
    End Function

    ' Days from the first run to the later of today and the latest date seen; a first run after
    ' today (the clock was set ahead) counts as over.
    Private Function GetDaysUsed() As Integer
        If Not mblnIntact OrElse ParseDate("FirstRun") > Today() Then Return TrialDays + GraceDays
        Return CInt((GetLatestDate() - ParseDate("FirstRun")).TotalDays)
    End Function

    Private Function GetLatestDate() As Date
        Dim datLast As Date = ParseDate("LastRun")
        If Today() > datLast Then Return Today()
        Return datLast
    End Function

    Private Function ParseDate(ByVal vstrName As String) As Date
        Return Date.ParseExact(GetValue(vstrName), mstrDateFormat, CultureInfo.InvariantCulture).Date
    End Function

    Private Function GetValue(ByVal vstrName As String) As String
        If mobjValues.ContainsKey(vstrName) Then Return mobjValues(vstrName)
        Return ""
    End Function

    Private Sub ReadFile()
        Dim strCheck As String = ""
        Dim intAt As Integer

        mobjValues.Clear()
        For Each strLine As String In File.ReadAllLines(LicenceFilePath)
            intAt = strLine.IndexOf("="c)
            If intAt > 0 Then
                If strLine.Substring(0, intAt) = "Check" Then
                    strCheck = strLine.Substring(intAt + 1)
                Else
                    mobjValues(strLine.Substring(0, intAt)) = strLine.Substring(intAt + 1)
                End If
            End If
        Next
        mblnIntact = strCheck = GetCheck() AndAlso mobjValues.ContainsKey("FirstRun") AndAlso mobjValues.ContainsKey("LastRun")
    End Sub

    Private Sub WriteFile()
        Dim objText As New StringBuilder(Body())
        objText.AppendLine("Check=" & GetCheck())
        File.WriteAllText(LicenceFilePath, objText.ToString)
    End Sub

    Private Function Body() As String
        Dim objText As New StringBuilder
        For Each objPair As KeyValuePair(Of String, String) In mobjValues
            objText.AppendLine(objPair.Key & "=" & objPair.Value)
        Next
        Return objText.ToString
    End Function

    Private Function GetCheck() As String
        Using objHmac As New HMACSHA256(mbytCheckKey)
            Return Convert.ToBase64String(objHmac.ComputeHash(Encoding.UTF8.GetBytes(Body())))
        End Using
    End Function

End Class
