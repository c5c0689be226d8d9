' Wraps a remote SOAP service for menus, customers, carts and orders in one client class, so each
' remote operation becomes an ordinary method call. Every operation comes as a blocking method
' plus a Begin/End pair. All three call the base class's Invoke, BeginInvoke or EndInvoke, which
' serialize the arguments in the order given, post them to the instance's Url, and return an
' object array. The first element of that array is the return value, and the later elements are
' the ByRef values in parameter order. The only state is the Url and the base class settings,
' which every call on the instance shares. Each End method must receive the IAsyncResult returned
' by its own Begin method.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace rcmsMenuWebService
    
    ''' <summary>
    ''' The attributes keep the debugger from stepping into these members, make designers open the
    ''' class as code, and name the SOAP binding. The same namespace string is repeated as the
    ''' request and response namespace on every operation below, so a change to it must be made
    ''' everywhere at once.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="rcmsMenuInterfaceSoap", [Namespace]:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface")>  _
    Public Class rcmsMenuInterface
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the default endpoint. A caller that needs another server assigns Url after
        ''' construction and before the first call, because each Invoke reads the property at call
        ''' time rather than at construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost/rmsSmartClientWS/Menu/rcmsMenuInterface.asmx"
        End Sub
        
        ''' <summary>
        ''' Document/literal with wrapped parameters: the request body is one element named after
        ''' the operation, with one child per argument, and the first string is sent as the
        ''' SOAPAction header. The name passed to Invoke must equal this method's name, because the
        ''' base class finds this attribute and the parameter list through that name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetMenuCustomer", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMenuCustomer(ByVal vintCustomerId As Integer) As MenuCustomers
            ' The argument array is positional and must match the parameter order. results(0)
            ' holds the returned customer object; if the response carries none, CType leaves
            ' Nothing, so callers check before use.
            Dim results() As Object = Me.Invoke("GetMenuCustomer", New Object() {vintCustomerId})
            Return CType(results(0),MenuCustomers)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback runs when the response arrives,
        ''' and asyncState comes back through the IAsyncResult. No attribute is needed here because
        ''' BeginInvoke looks up GetMenuCustomer's attribute by that name.
        ''' </summary>
        Public Function BeginGetMenuCustomer(ByVal vintCustomerId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetMenuCustomer", New Object() {vintCustomerId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the call started by BeginGetMenuCustomer completes. A SOAP fault or
        ''' transport error from that call is thrown here, not from the Begin method.
        ''' </summary>
        Public Function EndGetMenuCustomer(ByVal asyncResult As System.IAsyncResult) As MenuCustomers
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MenuCustomers)
        End Function
        
        ''' <summary>
        ''' The customer id travels both ways. The caller's current value is sent as the fourth
        ''' argument, for example 0, and the server's value then overwrites it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/ValidateCustomerLogon", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateCustomerLogon(ByVal vintRestaurantId As Integer, ByVal vstrLogonId As String, ByVal vstrPassword As String, ByRef rintCustomerId As Integer) As Boolean
            ' The response array has the Boolean at index 0 and the customer id at index 1. For
            ' restaurant 5 with a logon and password, results could be {True, 42}, which leaves
            ' rintCustomerId = 42 and returns True.
            Dim results() As Object = Me.Invoke("ValidateCustomerLogon", New Object() {vintRestaurantId, vstrLogonId, vstrPassword, rintCustomerId})
            ' The ByRef parameter is written before returning, so the caller gets the server's id
            ' even when the result is False. If the id is missing from the response,
            ' CType(Nothing, Integer) gives 0.
            rintCustomerId = CType(results(1),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the customer id ByVal because only its outgoing value is used here. The value
        ''' coming back is delivered through EndValidateCustomerLogon's ByRef parameter.
        ''' </summary>
        Public Function BeginValidateCustomerLogon(ByVal vintRestaurantId As Integer, ByVal vstrLogonId As String, ByVal vstrPassword As String, ByVal rintCustomerId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateCustomerLogon", New Object() {vintRestaurantId, vstrLogonId, vstrPassword, rintCustomerId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the same {result, customer id} array as the blocking version and writes the id
        ''' through the caller's variable.
        ''' </summary>
        Public Function EndValidateCustomerLogon(ByVal asyncResult As System.IAsyncResult, ByRef rintCustomerId As Integer) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rintCustomerId = CType(results(1),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Three-slot response: index 0 is the verdict, 1 the error text and 2 the warnings array.
        ''' Both ByRef arguments are also sent with the request. After the call they hold whatever
        ''' the server returned, which can be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/ValidateCustomerRegistration", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateCustomerRegistration(ByVal objRegistration As MenuCustomers, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            Dim results() As Object = Me.Invoke("ValidateCustomerRegistration", New Object() {objRegistration, rstrErrorString, rstrWarnings})
            rstrErrorString = CType(results(1),String)
            ' The warnings come back as a String array that can be Nothing, so callers test it
            ' before looping over it.
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The error string and warnings are passed ByVal only to fill the request. Their returned
        ''' values arrive through EndValidateCustomerRegistration.
        ''' </summary>
        Public Function BeginValidateCustomerRegistration(ByVal objRegistration As MenuCustomers, ByVal rstrErrorString As String, ByVal rstrWarnings() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateCustomerRegistration", New Object() {objRegistration, rstrErrorString, rstrWarnings}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads the same three slots as the blocking version, in the same order: error text from
        ''' index 1, warnings from index 2, verdict from index 0.
        ''' </summary>
        Public Function EndValidateCustomerRegistration(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String, ByRef rstrWarnings() As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            rstrWarnings = CType(results(2),String())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns an Integer from results(0) and the error text from results(1). A missing integer
        ''' converts to 0, so at this level a returned 0 cannot be told apart from an absent value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/AddCustomerRegistration", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomerRegistration(ByVal objRegistration As MenuCustomers, ByRef rstrErrorString As String) As Integer
            Dim results() As Object = Me.Invoke("AddCustomerRegistration", New Object() {objRegistration, rstrErrorString})
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends the registration and the current error string. The server's error string is read
        ''' back only by EndAddCustomerRegistration.
        ''' </summary>
        Public Function BeginAddCustomerRegistration(ByVal objRegistration As MenuCustomers, ByVal rstrErrorString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddCustomerRegistration", New Object() {objRegistration, rstrErrorString}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Integer result at index 0 and error text at index 1, exactly as in the blocking call.
        ''' </summary>
        Public Function EndAddCustomerRegistration(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Takes the same arguments as AddCustomerRegistration but returns a Boolean instead of an
        ''' Integer, so a caller switching between the two must change how it reads success.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UpdateCustomerRegistration", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateCustomerRegistration(ByVal objRegistration As MenuCustomers, ByRef rstrErrorString As String) As Boolean
            Dim results() As Object = Me.Invoke("UpdateCustomerRegistration", New Object() {objRegistration, rstrErrorString})
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Like the other Begin methods, this only queues the request. Nothing is written to the
        ''' caller's variables until the matching End call.
        ''' </summary>
        Public Function BeginUpdateCustomerRegistration(ByVal objRegistration As MenuCustomers, ByVal rstrErrorString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateCustomerRegistration", New Object() {objRegistration, rstrErrorString}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The error text is written back before the Boolean is returned, mirroring
        ''' UpdateCustomerRegistration.
        ''' </summary>
        Public Function EndUpdateCustomerRegistration(ByVal asyncResult As System.IAsyncResult, ByRef rstrErrorString As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            rstrErrorString = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Keyed by customer id, whereas the menu and category lookups below take a restaurant id.
        ''' The reply is one options object or Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetWebOptions", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWebOptions(ByVal vintCustomerId As Integer) As MenuWebOptions
            Dim results() As Object = Me.Invoke("GetWebOptions", New Object() {vintCustomerId})
            Return CType(results(0),MenuWebOptions)
        End Function
        
        ''' <summary>
        ''' Sends only the customer id. The options object is produced by EndGetWebOptions.
        ''' </summary>
        Public Function BeginGetWebOptions(ByVal vintCustomerId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWebOptions", New Object() {vintCustomerId}, callback, asyncState)
        End Function
        
        Public Function EndGetWebOptions(ByVal asyncResult As System.IAsyncResult) As MenuWebOptions
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MenuWebOptions)
        End Function
        
        ''' <summary>
        ''' Sends the whole options object as the single wrapped child and returns only a Boolean.
        ''' The passed object is not updated from the reply, because the parameter is ByVal and only
        ''' index 0 is read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadWebOptions", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadWebOptions(ByVal objWebOptions As MenuWebOptions) As Boolean
            Dim results() As Object = Me.Invoke("UploadWebOptions", New Object() {objWebOptions})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the upload. Success or failure is known only after EndUploadWebOptions.
        ''' </summary>
        Public Function BeginUploadWebOptions(ByVal objWebOptions As MenuWebOptions, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadWebOptions", New Object() {objWebOptions}, callback, asyncState)
        End Function
        
        Public Function EndUploadWebOptions(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Four arrays are sent in one request, in the order items, choices, choice types and
        ''' categories. The object array must list them in this same order, because each value is
        ''' serialized into the child element of the parameter in that position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadMenuItem", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadMenuItem(ByVal objMenuItem() As MenuItems, ByVal objMenuChoices() As MenuChoices, ByVal objMenuChoiceTypes() As MenuChoiceTypes, ByVal objMenuCategories() As MenuCategories) As Boolean
            ' Only the Boolean comes back, so the result does not say which of the four arrays, if
            ' any, was rejected.
            Dim results() As Object = Me.Invoke("UploadMenuItem", New Object() {objMenuItem, objMenuChoices, objMenuChoiceTypes, objMenuCategories})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the same four arrays in the same order as UploadMenuItem, plus the callback and
        ''' state.
        ''' </summary>
        Public Function BeginUploadMenuItem(ByVal objMenuItem() As MenuItems, ByVal objMenuChoices() As MenuChoices, ByVal objMenuChoiceTypes() As MenuChoiceTypes, ByVal objMenuCategories() As MenuCategories, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadMenuItem", New Object() {objMenuItem, objMenuChoices, objMenuChoiceTypes, objMenuCategories}, callback, asyncState)
        End Function
        
        Public Function EndUploadMenuItem(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns an array of items for one restaurant and category. CType yields Nothing when the
        ''' response holds no array, so callers should accept Nothing as well as a zero-length
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetItemsByCategory", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemsByCategory(ByVal vintRestaurantId As Integer, ByVal vintCategoryId As Integer) As MenuItems()
            Dim results() As Object = Me.Invoke("GetItemsByCategory", New Object() {vintRestaurantId, vintCategoryId})
            Return CType(results(0),MenuItems())
        End Function
        
        ''' <summary>
        ''' The restaurant id goes first and the category id second. Both are Integer, so swapping
        ''' them compiles silently.
        ''' </summary>
        Public Function BeginGetItemsByCategory(ByVal vintRestaurantId As Integer, ByVal vintCategoryId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetItemsByCategory", New Object() {vintRestaurantId, vintCategoryId}, callback, asyncState)
        End Function
        
        Public Function EndGetItemsByCategory(ByVal asyncResult As System.IAsyncResult) As MenuItems()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MenuItems())
        End Function
        
        ''' <summary>
        ''' Needs both the restaurant id and the item id, sent in that order. It returns a single
        ''' item or Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetMenuItem", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMenuItem(ByVal vintRestaurantId As Integer, ByVal vintMenuItemId As Integer) As MenuItems
            Dim results() As Object = Me.Invoke("GetMenuItem", New Object() {vintRestaurantId, vintMenuItemId})
            Return CType(results(0),MenuItems)
        End Function
        
        ''' <summary>
        ''' The argument order matches GetMenuItem, and the result is collected with EndGetMenuItem.
        ''' </summary>
        Public Function BeginGetMenuItem(ByVal vintRestaurantId As Integer, ByVal vintMenuItemId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetMenuItem", New Object() {vintRestaurantId, vintMenuItemId}, callback, asyncState)
        End Function
        
        Public Function EndGetMenuItem(ByVal asyncResult As System.IAsyncResult) As MenuItems
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MenuItems)
        End Function
        
        ''' <summary>
        ''' Uploads one MenuCategories object, while UploadMenuItem sends an array of them and
        ''' GetCategories returns an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadCategories", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadCategories(ByVal objCategories As MenuCategories) As Boolean
            Dim results() As Object = Me.Invoke("UploadCategories", New Object() {objCategories})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginUploadCategories(ByVal objCategories As MenuCategories, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadCategories", New Object() {objCategories}, callback, asyncState)
        End Function
        
        Public Function EndUploadCategories(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns every category the server reports for the restaurant. A missing array converts
        ''' to Nothing rather than to an empty array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetCategories", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCategories(ByVal vintRestaurantId As Integer) As MenuCategories()
            Dim results() As Object = Me.Invoke("GetCategories", New Object() {vintRestaurantId})
            Return CType(results(0),MenuCategories())
        End Function
        
        ''' <summary>
        ''' Only the restaurant id is sent. The array is produced by EndGetCategories.
        ''' </summary>
        Public Function BeginGetCategories(ByVal vintRestaurantId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCategories", New Object() {vintRestaurantId}, callback, asyncState)
        End Function
        
        Public Function EndGetCategories(ByVal asyncResult As System.IAsyncResult) As MenuCategories()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MenuCategories())
        End Function
        
        ''' <summary>
        ''' Uploads a single tax-rate object and returns only the server's Boolean. The object is
        ''' not changed by the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadTaxRates", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadTaxRates(ByVal objTaxRate As MenuTaxRates) As Boolean
            Dim results() As Object = Me.Invoke("UploadTaxRates", New Object() {objTaxRate})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the tax-rate upload. Its outcome is read through EndUploadTaxRates.
        ''' </summary>
        Public Function BeginUploadTaxRates(ByVal objTaxRate As MenuTaxRates, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadTaxRates", New Object() {objTaxRate}, callback, asyncState)
        End Function
        
        Public Function EndUploadTaxRates(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same shape as the other single-object uploads: one wrapped child in the request and one
        ''' Boolean in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadDelivery", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDelivery(ByVal objDelivery As MenuDelivery) As Boolean
            Dim results() As Object = Me.Invoke("UploadDelivery", New Object() {objDelivery})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the delivery upload. EndUploadDelivery returns its Boolean.
        ''' </summary>
        Public Function BeginUploadDelivery(ByVal objDelivery As MenuDelivery, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadDelivery", New Object() {objDelivery}, callback, asyncState)
        End Function
        
        Public Function EndUploadDelivery(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Uploads one pickup object. A missing Boolean in the reply converts to False, which reads
        ''' the same as a failure.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadPickup", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadPickup(ByVal objPickup As MenuPickup) As Boolean
            Dim results() As Object = Me.Invoke("UploadPickup", New Object() {objPickup})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the pickup upload, and EndUploadPickup collects the result.
        ''' </summary>
        Public Function BeginUploadPickup(ByVal objPickup As MenuPickup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadPickup", New Object() {objPickup}, callback, asyncState)
        End Function
        
        Public Function EndUploadPickup(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Uploads one promotions object and returns only the Boolean result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UploadPromotions", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadPromotions(ByVal objPromotion As MenuPromotions) As Boolean
            Dim results() As Object = Me.Invoke("UploadPromotions", New Object() {objPromotion})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the promotions upload. The result is read with EndUploadPromotions.
        ''' </summary>
        Public Function BeginUploadPromotions(ByVal objPromotion As MenuPromotions, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UploadPromotions", New Object() {objPromotion}, callback, asyncState)
        End Function
        
        Public Function EndUploadPromotions(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a restaurant id and returns only a Boolean. No order data comes back from this
        ''' call, unlike DownloadOrders.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetOrd", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrd(ByVal vintRestaurantId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("GetOrd", New Object() {vintRestaurantId})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the call with the restaurant id alone. EndGetOrd returns the Boolean.
        ''' </summary>
        Public Function BeginGetOrd(ByVal vintRestaurantId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOrd", New Object() {vintRestaurantId}, callback, asyncState)
        End Function
        
        Public Function EndGetOrd(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Both arrays are ByRef: they are sent with the request and then replaced by results(1)
        ''' and results(2). For example, a reply of {True, two summaries, five details} leaves
        ''' objOrderSummary with 2 entries and objOrderDetail with 5, whatever arrays the caller
        ''' passed in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/DownloadOrders", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadOrders(ByVal vintRestaurantId As Integer, ByRef objOrderSummary() As MenuOrderSummary, ByRef objOrderDetail() As MenuOrderDetail) As Boolean
            Dim results() As Object = Me.Invoke("DownloadOrders", New Object() {vintRestaurantId, objOrderSummary, objOrderDetail})
            ' These assignments replace the caller's array references outright. Nothing is merged
            ' with the arrays that were passed in.
            objOrderSummary = CType(results(1),MenuOrderSummary())
            objOrderDetail = CType(results(2),MenuOrderDetail())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Both arrays are passed ByVal here only to fill the request. The downloaded arrays are
        ''' delivered through EndDownloadOrders.
        ''' </summary>
        Public Function BeginDownloadOrders(ByVal vintRestaurantId As Integer, ByVal objOrderSummary() As MenuOrderSummary, ByVal objOrderDetail() As MenuOrderDetail, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DownloadOrders", New Object() {vintRestaurantId, objOrderSummary, objOrderDetail}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Writes the summaries from index 1 and the details from index 2 before returning the
        ''' Boolean from index 0, matching the blocking call.
        ''' </summary>
        Public Function EndDownloadOrders(ByVal asyncResult As System.IAsyncResult, ByRef objOrderSummary() As MenuOrderSummary, ByRef objOrderDetail() As MenuOrderDetail) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            objOrderSummary = CType(results(1),MenuOrderSummary())
            objOrderDetail = CType(results(2),MenuOrderDetail())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the restaurant id first and the order id second. Because both are Integer, swapped
        ''' arguments compile without warning, so callers must keep this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/SetOrderAccepted", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetOrderAccepted(ByVal vintRestaurantId As Integer, ByVal vintOrderId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("SetOrderAccepted", New Object() {vintRestaurantId, vintOrderId})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The argument order matches SetOrderAccepted, and the outcome is read through
        ''' EndSetOrderAccepted.
        ''' </summary>
        Public Function BeginSetOrderAccepted(ByVal vintRestaurantId As Integer, ByVal vintOrderId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetOrderAccepted", New Object() {vintRestaurantId, vintOrderId}, callback, asyncState)
        End Function
        
        Public Function EndSetOrderAccepted(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Only objCartItems is ByRef. objMultiCartItems is sent with the request but never
        ''' updated, and results(1) always maps to the cart items. The cart is keyed by a String id,
        ''' while RemoveItemFromCart takes an Integer cart item id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetCartItems", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCartItems(ByVal vstrCartId As String, ByRef objCartItems() As MenuCart, ByVal objMultiCartItems() As MenuCartMultiItems) As Boolean
            ' The request carries three children (cart id, cart items, multi items), but only two
            ' slots are read from results.
            Dim results() As Object = Me.Invoke("GetCartItems", New Object() {vstrCartId, objCartItems, objMultiCartItems})
            objCartItems = CType(results(1),MenuCart())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Both arrays are sent, but EndGetCartItems has no parameter for the multi-item array,
        ''' matching the blocking version.
        ''' </summary>
        Public Function BeginGetCartItems(ByVal vstrCartId As String, ByVal objCartItems() As MenuCart, ByVal objMultiCartItems() As MenuCartMultiItems, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCartItems", New Object() {vstrCartId, objCartItems, objMultiCartItems}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Copies the cart items from index 1 into the caller's variable and returns the Boolean
        ''' from index 0.
        ''' </summary>
        Public Function EndGetCartItems(ByVal asyncResult As System.IAsyncResult, ByRef objCartItems() As MenuCart) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            objCartItems = CType(results(1),MenuCart())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes by cart item id alone. The request carries no cart id or restaurant id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/RemoveItemFromCart", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveItemFromCart(ByVal vintCartItemId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("RemoveItemFromCart", New Object() {vintCartItemId})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Queues the removal. EndRemoveItemFromCart reports whether the server returned True.
        ''' </summary>
        Public Function BeginRemoveItemFromCart(ByVal vintCartItemId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RemoveItemFromCart", New Object() {vintCartItemId}, callback, asyncState)
        End Function
        
        Public Function EndRemoveItemFromCart(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The cart item id is a String here, while RemoveItemFromCart takes an Integer. A caller
        ''' holding an Integer id must convert it, for example 17 to "17", unless its own Option
        ''' Strict setting allows the implicit conversion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/UpdateQuantityInCart", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateQuantityInCart(ByVal vintCartItemId As String, ByVal vintNewQuantity As Integer) As Boolean
            Dim results() As Object = Me.Invoke("UpdateQuantityInCart", New Object() {vintCartItemId, vintNewQuantity})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Uses the same String id and Integer quantity as UpdateQuantityInCart, in the same order.
        ''' </summary>
        Public Function BeginUpdateQuantityInCart(ByVal vintCartItemId As String, ByVal vintNewQuantity As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateQuantityInCart", New Object() {vintCartItemId, vintNewQuantity}, callback, asyncState)
        End Function
        
        Public Function EndUpdateQuantityInCart(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The count comes from results(0). A missing value converts to 0, which looks the same as
        ''' an empty cart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface/GetCartItemCount", RequestNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", ResponseNamespace:="http://tempuri.org/rmsSmartClientWS/rcmsMenuInterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCartItemCount(ByVal vstrCartId As String) As Integer
            Dim results() As Object = Me.Invoke("GetCartItemCount", New Object() {vstrCartId})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends only the cart id. The count is read through EndGetCartItemCount.
        ''' </summary>
        Public Function BeginGetCartItemCount(ByVal vstrCartId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCartItemCount", New Object() {vstrCartId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Integer at index 0 and, like the blocking version, gives 0 when the response
        ''' holds no value.
        ''' </summary>
        Public Function EndGetCartItemCount(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
    End Class
    
End Namespace
