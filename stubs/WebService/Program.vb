' Stand-in for the maker's web service (rcmsInterface.asmx). It answers the two SOAP 1.1 calls the
' program makes, document/literal wrapped as its proxy (src/rcmsInterface/Reference.vb) sends them:
' SendFatalError stores each report in a file; CheckForUpdates compares the caller's version and
' patch with the newest ones in this program's settings (rcmsWebService.exe.config).
Imports System.Configuration
Imports System.IO
Imports System.Net

Module Program
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Service As XNamespace = "http://tempuri.org/rmsSmartClientWS/rcmsInterface"

    Private Function Setting(key As String) As String
        Return If(ConfigurationManager.AppSettings(key), "")
    End Function

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), Setting("Port"))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("rcmsWebService listening on http://127.0.0.1:" & port & "/")
        Do
            Dim context = listener.GetContext()
            Dim status = 200
            Dim body As XElement
            Try
                Dim request = XDocument.Load(context.Request.InputStream)
                Dim call_ = request.Root.Element(Soap + "Body").Elements().First()
                Console.WriteLine(Now.ToString("s") & " " & call_.Name.LocalName)
                body = Answer(call_)
            Catch ex As Exception
                status = 500
                body = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
            End Try
            Dim envelope As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", body)))
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            Using writer As New StreamWriter(context.Response.OutputStream, New Text.UTF8Encoding(False))
                envelope.Save(writer)
            End Using
        Loop
    End Sub

    ''' <summary>The XxxResponse element for one call: XxxResult, then the ByRef values in order.</summary>
    Private Function Answer(call_ As XElement) As XElement
        If call_.Name.Namespace <> Service Then Throw New InvalidOperationException("Unknown namespace " & call_.Name.NamespaceName)
        Dim arg = Function(element As String) CStr(call_.Element(Service + element))
        Dim values As Object()
        Select Case call_.Name.LocalName
            Case "SendFatalError"
                values = {SendFatalError(arg("strErrorText"), arg("strEmail"), arg("vstrComment"), arg("vstrVersion"))}
            Case "CheckForUpdates"
                values = CheckForUpdates(arg("strUserVersion"), CInt(arg("intUserPatch")))
            Case Else
                Throw New InvalidOperationException("Unknown method " & call_.Name.LocalName)
        End Select
        Dim names = {"Result", "rblnUpdateAvailable", "rstrUpdateWebPage", "rintWidth", "rintHeight"}
        Dim name = call_.Name.LocalName
        Return New XElement(Service + (name & "Response"), values.Select(Function(v, i) New XElement(Service + If(i = 0, name & "Result", names(i)), If(TypeOf v Is Boolean, v.ToString().ToLower(), v))))
    End Function

    Private Function SendFatalError(errorText As String, email As String, comment As String, version As String) As Boolean
        Try
            Dim folder = Setting("ReportFolder")
            Directory.CreateDirectory(folder)
            Dim file = Path.Combine(folder, "report-" & Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
            IO.File.WriteAllText(file, "Version: " & version & vbCrLf & "Email: " & email & vbCrLf & "Comment: " & comment & vbCrLf & vbCrLf & errorText & vbCrLf)
            Console.WriteLine("  stored " & file)
            Return True
        Catch ex As IOException
            Return False
        End Try
    End Function

    ''' <summary>Result, update available, update page, page width and height.</summary>
    Private Function CheckForUpdates(userVersion As String, userPatch As Integer) As Object()
        Dim user As Version = Nothing
        If Not Version.TryParse(userVersion, user) Then Return {False, False, "", 0, 0}
        Dim latest = Version.Parse(Setting("LatestVersion"))
        Dim newer = latest > user OrElse (latest = user AndAlso CInt(Setting("LatestPatch")) > userPatch)
        If Not newer Then Return {True, False, "", 0, 0}
        Return {True, True, Setting("UpdateWebPage"), CInt(Setting("UpdateWidth")), CInt(Setting("UpdateHeight"))}
    End Function
End Module
