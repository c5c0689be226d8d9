Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace rcmsInterface
    
    ''' <summary>
    ''' A client-side proxy that calls a SOAP web service over HTTP for reservations, scheduling
    ''' options, customers, logon checks, error reports and update checks, along with two data
    ''' classes that travel inside its messages. Each remote operation appears three times: a
    ''' blocking method that carries the SoapDocumentMethod attribute, and a Begin/End pair that
    ''' runs the same operation asynchronously by passing the blocking method's name to BeginInvoke.
    ''' Every call gives the base class an Object array of arguments in declaration order. It gets
    ''' back an Object array whose first slot is the return value and whose later slots are the
    ''' ByRef outputs in order, and casts these back to typed values. The constructor fixes the
    ''' endpoint once, from application settings or a built-in default. Options and Customers are
    ''' plain field bags that the XmlSerializer maps to and from elements in the service namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="rcmsInterfaceSoap", [Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsInterface")>  _
    Public Class rcmsInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the endpoint at construction, so every call made through this instance goes to the
        ''' same URL unless a caller assigns Url afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' AppSettings returns Nothing only when the key is absent, and only then does If()
            ' fall back to the built-in address. Any value present in the configuration file is
            ' used as the endpoint without validation.
            Me.Url = If(System.Configuration.ConfigurationManager.AppSettings("rcmsInterface.Url"), "http://www.reservations.example/rcmsWebService/rcmsInterface.asmx")
        End Sub
        
        ''' <summary>
        ''' Invoke and BeginInvoke find this attribute by looking up the method name passed to them
        ''' on this class. Renaming this method without changing those string arguments therefore
        ''' breaks the blocking call and its Begin/End pair. With wrapped literal style, the
        ''' parameter names become XML element names in the request, so renaming a parameter changes
        ''' what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/GetAllReservationsByDay", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllReservationsByDay(ByVal vblnSummary As Boolean, ByVal vdatDate As Date) As String()
            ' The argument order in this array must match the parameter order of the attributed
            ' method, because the base class pairs values with parameter metadata by position.
            Dim results() As Object = Me.Invoke("GetAllReservationsByDay", New Object() {vblnSummary, vdatDate})
            ' Slot 0 always holds the deserialized return value. If the response carries no array,
            ' the cast yields Nothing instead of an empty array, so callers should check for
            ' Nothing before indexing.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking and returns at once. The callback runs when the
        ''' response arrives, and asyncState is handed back unchanged through the IAsyncResult.
        ''' </summary>
        Public Function BeginGetAllReservationsByDay(ByVal vblnSummary As Boolean, ByVal vdatDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAllReservationsByDay", New Object() {vblnSummary, vdatDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginGetAllReservationsByDay. EndInvoke blocks until
        ''' the call finishes and rethrows any SOAP or transport failure here rather than in the
        ''' Begin call.
        ''' </summary>
        Public Function EndGetAllReservationsByDay(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Takes no arguments, so the request body is only the wrapper element named after the
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/GetOptions", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOptions() As Options
            ' New Object(-1) {} is a zero-length array. Passing it, rather than Nothing, keeps the
            ' base class's argument count consistent with the parameterless method signature.
            Dim results() As Object = Me.Invoke("GetOptions", New Object(-1) {})
            Return CType(results(0),Options)
        End Function
        
        ''' <summary>
        ''' Sends the same empty argument array as GetOptions, and relies on that method's
        ''' attribute, found by name, to build the message.
        ''' </summary>
        Public Function BeginGetOptions(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOptions", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Options instance the serializer built from the response. A field missing
        ''' from the response keeps its .NET default value.
        ''' </summary>
        Public Function EndGetOptions(ByVal asyncResult As System.IAsyncResult) As Options
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Options)
        End Function
        
        ''' <summary>
        ''' Sends one integer identifier and returns a Reservations object deserialized from the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/GetReservation", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReservation(ByVal vintReservationId As Integer) As Reservations
            Dim results() As Object = Me.Invoke("GetReservation", New Object() {vintReservationId})
            Return CType(results(0),Reservations)
        End Function
        
        ''' <summary>
        ''' Begin half of GetReservation. The identifier is packed in the same single-slot array as
        ''' in the blocking call.
        ''' </summary>
        Public Function BeginGetReservation(ByVal vintReservationId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReservation", New Object() {vintReservationId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts the single result slot to Reservations. As with the other End methods, a failed
        ''' call throws here.
        ''' </summary>
        Public Function EndGetReservation(ByVal asyncResult As System.IAsyncResult) As Reservations
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Reservations)
        End Function
        
        ''' <summary>
        ''' Both integers are sent as-is. This proxy does not check the status value, so any range
        ''' rules belong to the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/UpdateReservationStatus", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateReservationStatus(ByVal vintReservationId As Integer, ByVal vintNewStatus As Integer) As Boolean
            ' The order {reservation id, new status} must match the declared parameter order of
            ' this method.
            Dim results() As Object = Me.Invoke("UpdateReservationStatus", New Object() {vintReservationId, vintNewStatus})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginUpdateReservationStatus(ByVal vintReservationId As Integer, ByVal vintNewStatus As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateReservationStatus", New Object() {vintReservationId, vintNewStatus}, callback, asyncState)
        End Function
        
        Public Function EndUpdateReservationStatus(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The ByRef parameters are in-out: their current values go into the request, and the
        ''' server's replies overwrite them. A caller can pass Nothing for both, and on return they
        ''' hold whatever the response contained.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/ValidateFutureReservation", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateFutureReservation(ByVal objReservation As Reservations, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            ' The argument array holds the incoming values of both ByRef strings, so whatever the
            ' caller passed also travels to the server.
            Dim results() As Object = Me.Invoke("ValidateFutureReservation", New Object() {objReservation, rstrErrorString, rstrWarnings})
            ' Output slots follow the return value in parameter order. Slot 1 is the error string
            ' and slot 2 is the warnings array, and shifting them would swap the two.
            rstrErrorString = CType(results(1),String)
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Begin form takes the in-out values ByVal because it only sends them. The updated
        ''' values come back only through the matching End method.
        ''' </summary>
        Public Function BeginValidateFutureReservation(ByVal objReservation As Reservations, ByVal rstrErrorString As String, ByVal rstrWarnings() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateFutureReservation", New Object() {objReservation, rstrErrorString, rstrWarnings}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the updated error string and warnings through its own ByRef parameters, reading
        ''' slots 1 and 2 exactly as the blocking call does.
        ''' </summary>
        Public Function EndValidateFutureReservation(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Has the same three-part contract as ValidateFutureReservation: a Boolean result, and an
        ''' error string and warnings array returned through ByRef parameters that are also sent in
        ''' the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/ValidateWalkinReservation", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateWalkinReservation(ByVal objReservation As Reservations, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            Dim results() As Object = Me.Invoke("ValidateWalkinReservation", New Object() {objReservation, rstrErrorString, rstrWarnings})
            rstrErrorString = CType(results(1),String)
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin half of ValidateWalkinReservation. The error and warnings values passed here go
        ''' out in the request but are never updated by this call.
        ''' </summary>
        Public Function BeginValidateWalkinReservation(ByVal objReservation As Reservations, ByVal rstrErrorString As String, ByVal rstrWarnings() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateWalkinReservation", New Object() {objReservation, rstrErrorString, rstrWarnings}, callback, asyncState)
        End Function
        
        Public Function EndValidateWalkinReservation(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns a Boolean and writes two integers back through ByRef. Both integers are also
        ''' sent in the request, so their values on entry reach the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/ValidateWalkinTime", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateWalkinTime(ByVal vdatReservationDate As Date, ByVal vintWalkinTime As Integer, ByRef rintNewWalkinTime As Integer, ByRef intError As Integer) As Boolean
            ' Argument order is date, walk-in time, new time, error. The two ByRef integers travel
            ' last, matching the declaration.
            Dim results() As Object = Me.Invoke("ValidateWalkinTime", New Object() {vdatReservationDate, vintWalkinTime, rintNewWalkinTime, intError})
            rintNewWalkinTime = CType(results(1),Integer)
            intError = CType(results(2),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The ByRef integers become ByVal inputs here. Read the server's values from
        ''' EndValidateWalkinTime, not from the variables passed in.
        ''' </summary>
        Public Function BeginValidateWalkinTime(ByVal vdatReservationDate As Date, ByVal vintWalkinTime As Integer, ByVal rintNewWalkinTime As Integer, ByVal intError As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateWalkinTime", New Object() {vdatReservationDate, vintWalkinTime, rintNewWalkinTime, intError}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Slot 1 maps to the new walk-in time and slot 2 to the error code, the same layout the
        ''' blocking method uses.
        ''' </summary>
        Public Function EndValidateWalkinTime(ByVal asyncResult As System.IAsyncResult, ByRef rintNewWalkinTime As Integer, ByRef intError As Integer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rintNewWalkinTime = CType(results(1),Integer)
            intError = CType(results(2),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' A parameterless call whose single integer result is read from slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/CalculateWalkinTime", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalculateWalkinTime() As Integer
            ' Sends a zero-length argument array, as GetOptions does.
            Dim results() As Object = Me.Invoke("CalculateWalkinTime", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginCalculateWalkinTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CalculateWalkinTime", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndCalculateWalkinTime(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Returns an integer produced by the server and fills the error string through ByRef. The
        ''' caller's incoming error string is also sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/AddFutureReservation", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddFutureReservation(ByVal objReservation As Reservations, ByRef rstrErrorString As String) As Integer
            ' Slot 0 is the integer result and slot 1 is the returned error string.
            Dim results() As Object = Me.Invoke("AddFutureReservation", New Object() {objReservation, rstrErrorString})
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Begin half of AddFutureReservation. Collect the error string from
        ''' EndAddFutureReservation.
        ''' </summary>
        Public Function BeginAddFutureReservation(ByVal objReservation As Reservations, ByVal rstrErrorString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddFutureReservation", New Object() {objReservation, rstrErrorString}, callback, asyncState)
        End Function
        
        Public Function EndAddFutureReservation(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Mirrors AddFutureReservation but returns a Boolean instead of an integer, with the same
        ''' in-out error string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/UpdateFutureReservation", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateFutureReservation(ByVal objReservation As Reservations, ByRef rstrErrorString As String) As Boolean
            Dim results() As Object = Me.Invoke("UpdateFutureReservation", New Object() {objReservation, rstrErrorString})
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginUpdateFutureReservation(ByVal objReservation As Reservations, ByVal rstrErrorString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateFutureReservation", New Object() {objReservation, rstrErrorString}, callback, asyncState)
        End Function
        
        Public Function EndUpdateFutureReservation(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the area code and phone number as two separate strings in that order. Swapping
        ''' them at the call site would still compile, because both are String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/FindCustomerListBySearch", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindCustomerListBySearch(ByVal vstrAreaCode As String, ByVal vstrPhoneNumber As String) As Customers()
            ' Casts slot 0 to an array of Customers. A response with no array yields Nothing, so
            ' check for Nothing before reading its length.
            Dim results() As Object = Me.Invoke("FindCustomerListBySearch", New Object() {vstrAreaCode, vstrPhoneNumber})
            Return CType(results(0),Customers())
        End Function
        
        Public Function BeginFindCustomerListBySearch(ByVal vstrAreaCode As String, ByVal vstrPhoneNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("FindCustomerListBySearch", New Object() {vstrAreaCode, vstrPhoneNumber}, callback, asyncState)
        End Function
        
        Public Function EndFindCustomerListBySearch(ByVal asyncResult As System.IAsyncResult) As Customers()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Customers())
        End Function
        
        ''' <summary>
        ''' Fetches one customer by integer id and returns the deserialized Customers object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/GetCustomer", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomer(ByVal vintCustomerId As Integer) As Customers
            Dim results() As Object = Me.Invoke("GetCustomer", New Object() {vintCustomerId})
            Return CType(results(0),Customers)
        End Function
        
        Public Function BeginGetCustomer(ByVal vintCustomerId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCustomer", New Object() {vintCustomerId}, callback, asyncState)
        End Function
        
        Public Function EndGetCustomer(ByVal asyncResult As System.IAsyncResult) As Customers
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Customers)
        End Function
        
        ''' <summary>
        ''' Serializes the whole Customers object into the request and returns the integer from the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/AddCustomer", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomer(ByVal objNewCustomer As Customers) As Integer
            Dim results() As Object = Me.Invoke("AddCustomer", New Object() {objNewCustomer})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginAddCustomer(ByVal objNewCustomer As Customers, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddCustomer", New Object() {objNewCustomer}, callback, asyncState)
        End Function
        
        Public Function EndAddCustomer(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends account and password as plain string arguments in the SOAP body, and returns the
        ''' server's message through the ByRef string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/VaidateLogonData", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VaidateLogonData(ByVal strAccount As String, ByVal strPassword As String, ByRef rstrErrorMessage As String) As Boolean
            ' The incoming error message is part of the argument array, so it reaches the server
            ' as well. Slot 1 then replaces it with the server's value.
            Dim results() As Object = Me.Invoke("VaidateLogonData", New Object() {strAccount, strPassword, rstrErrorMessage})
            rstrErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Begin form sends the message string as an input only. Use EndVaidateLogonData to
        ''' receive the server's message.
        ''' </summary>
        Public Function BeginVaidateLogonData(ByVal strAccount As String, ByVal strPassword As String, ByVal rstrErrorMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VaidateLogonData", New Object() {strAccount, strPassword, rstrErrorMessage}, callback, asyncState)
        End Function
        
        Public Function EndVaidateLogonData(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorMessage As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the same two credentials as VaidateLogonData but returns only the Boolean, with no
        ''' message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/VaidateAccount", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VaidateAccount(ByVal strAccount As String, ByVal strPassword As String) As Boolean
            Dim results() As Object = Me.Invoke("VaidateAccount", New Object() {strAccount, strPassword})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginVaidateAccount(ByVal strAccount As String, ByVal strPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VaidateAccount", New Object() {strAccount, strPassword}, callback, asyncState)
        End Function
        
        Public Function EndVaidateAccount(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends four strings in the order error text, email, comment, version, and returns the
        ''' server's Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/SendFatalError", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendFatalError(ByVal strErrorText As String, ByVal strEmail As String, ByVal vstrComment As String, ByVal vstrVersion As String) As Boolean
            Dim results() As Object = Me.Invoke("SendFatalError", New Object() {strErrorText, strEmail, vstrComment, vstrVersion})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSendFatalError(ByVal strErrorText As String, ByVal strEmail As String, ByVal vstrComment As String, ByVal vstrVersion As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendFatalError", New Object() {strErrorText, strEmail, vstrComment, vstrVersion}, callback, asyncState)
        End Function
        
        Public Function EndSendFatalError(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Has four ByRef outputs after the return value. All four are also sent in the request, so
        ''' the values the caller passes in travel to the server too.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsInterface/CheckForUpdates", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForUpdates(ByVal strUserVersion As String, ByVal intUserPatch As Integer, ByRef rblnUpdateAvailable As Boolean, ByRef rstrUpdateWebPage As String, ByRef rintWidth As Integer, ByRef rintHeight As Integer) As Boolean
            ' The six-slot argument array follows the declared parameter order exactly, with the
            ' four in-out values last.
            Dim results() As Object = Me.Invoke("CheckForUpdates", New Object() {strUserVersion, intUserPatch, rblnUpdateAvailable, rstrUpdateWebPage, rintWidth, rintHeight})
            rblnUpdateAvailable = CType(results(1),Boolean)
            rstrUpdateWebPage = CType(results(2),String)
            rintWidth = CType(results(3),Integer)
            rintHeight = CType(results(4),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' All four in-out values are ByVal here and only sent. Their results come back through
        ''' EndCheckForUpdates.
        ''' </summary>
        Public Function BeginCheckForUpdates(ByVal strUserVersion As String, ByVal intUserPatch As Integer, ByVal rblnUpdateAvailable As Boolean, ByVal rstrUpdateWebPage As String, ByVal rintWidth As Integer, ByVal rintHeight As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckForUpdates", New Object() {strUserVersion, intUserPatch, rblnUpdateAvailable, rstrUpdateWebPage, rintWidth, rintHeight}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads slots 1 to 4 into the flag, page string, width and height in that order, then
        ''' returns slot 0.
        ''' </summary>
        Public Function EndCheckForUpdates(ByVal asyncResult As System.IAsyncResult, ByRef rblnUpdateAvailable As Boolean, ByRef rstrUpdateWebPage As String, ByRef rintWidth As Integer, ByRef rintHeight As Integer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rblnUpdateAvailable = CType(results(1),Boolean)
            rstrUpdateWebPage = CType(results(2),String)
            rintWidth = CType(results(3),Integer)
            rintHeight = CType(results(4),Integer)
            Return CType(results(0),Boolean)
        End Function
    End Class

    ''' <summary>
    ''' The XmlSerializer fills this public field set from the GetOptions response. Each field name
    ''' is the XML element name within the service namespace, so renaming a field stops it from
    ''' being read.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsInterface")>  _
    Public Class Options

        ''' <summary>
        ''' A string, unlike the two length fields that follow, which are integers.
        ''' </summary>
        Public DefaultAreaCode As String

        Public DefaultAreaCodeLength As Integer

        Public DefaultTelephoneLength As Integer

        ''' <summary>
        ''' The seven End fields and seven Start fields are plain integers per weekday. This class
        ''' does not relate them to one another or check their ranges.
        ''' </summary>
        Public EndFriday As Integer

        Public EndMonday As Integer

        Public EndSaturday As Integer

        Public EndSunday As Integer

        Public EndThursday As Integer

        Public EndTuesday As Integer

        Public EndWednesday As Integer

        ''' <summary>
        ''' Typed as Integer and filled only from the response. Nothing here uses it.
        ''' </summary>
        Public Granularity As Integer

        Public MaximumOccupancy As Integer

        Public ReservationLength As Integer

        Public StartFriday As Integer

        Public StartMonday As Integer

        Public StartSaturday As Integer

        Public StartSunday As Integer

        Public StartThursday As Integer

        Public StartTuesday As Integer

        Public StartWednesday As Integer

        ''' <summary>
        ''' Held as an opaque string. Nothing in this class parses or compares it.
        ''' </summary>
        Public Timestamp As String
    End Class

    ''' <summary>
    ''' The data class used by GetCustomer, AddCustomer and FindCustomerListBySearch. It is
    ''' serialized field by field, with each field name as the XML element name in the service
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsInterface")>  _
    Public Class Customers

        ''' <summary>
        ''' The only integer field; every other field is a string and is Nothing when absent from
        ''' the response.
        ''' </summary>
        Public CustomerId As Integer

        Public Address1 As String

        Public Address2 As String

        Public AreaCode As String

        Public Country As String

        Public FirstName As String

        Public LastName As String

        Public Notes As String

        Public PhoneNumber As String

        Public PostalZip As String

        ''' <summary>
        ''' A separate string field from Notes. This class does not restrict which of the two is
        ''' sent; both are serialized when set.
        ''' </summary>
        Public PrivateNotes As String

        Public ProvState As String

        ''' <summary>
        ''' An opaque string, like Options.Timestamp. It is sent back as-is whenever a Customers
        ''' instance is serialized.
        ''' </summary>
        Public Timestamp As String

        Public Town As String
    End Class
End Namespace
