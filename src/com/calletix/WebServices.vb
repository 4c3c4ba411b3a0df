Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.calletix
    
    ''' <summary>
    ''' Wraps a SOAP web service for version checks, license key checks, activation and
    ''' deactivation, a connection test and online account queries, sending every request to the
    ''' address read from application settings. Each operation has three forms over the same wire
    ''' call: a blocking method that calls Invoke and casts the first result, a Begin/End pair that
    ''' must share one IAsyncResult, and an Async method that calls InvokeAsync and later raises a
    ''' matching Completed event through a cached private callback. Url and UseDefaultCredentials
    ''' hide the base members to manage credentials for a local address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServicesSoap", [Namespace]:="http://www.Calletix.com/webservices")>  _
    Public Class WebServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync by VersionCheckAsync; it stays Nothing until the first
        ''' event-based call, then the same delegate is reused for every later call. Each field
        ''' below plays this role for its own operation.
        ''' </summary>
        Private VersionCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private KeyCheckV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateLicenseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateLicenseConfirmV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeActivateLicenseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConnectionTestV3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Reused by CheckKeyAsync in the same way; the blocking and Begin/End forms of CheckKey
        ''' never read it.
        ''' </summary>
        Private CheckKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first SL_IsEmailValidAsync call; the account-related fields that follow are
        ''' filled lazily in the same way by their Async methods.
        ''' </summary>
        Private SL_IsEmailValidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SL_IsLoginValidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SL_GetAccountExpDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SL_IsAccountExpiredOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SL_GetAccountNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SL_SetAccountNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once something has taken charge of UseDefaultCredentials, either a caller through
        ''' the property or the constructor for a non-local address. While it is False, the Url
        ''' setter may turn default credentials off by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Loads the service address from settings and turns on default credentials only when that
        ''' address is local, as IsLocalFileSystemWebService defines it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter, but MyBase.Url is still Nothing here, so
            ' IsLocalFileSystemWebService returns False inside the setter and the credential rule
            ' cannot fire; the address is simply stored.
            Me.Url = My.MySettings.Default.KJ_File_Manager_com_privitrasystems_www_WebServices
            ' Uses the address just stored. A settings value that is not an absolute URI makes the
            ' Uri constructor inside the check throw, so construction fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs through the shadowing setter, which sets the explicit flag
                ' to True. The next line must come after it and reset the flag to False; with the
                ' two lines swapped, the flag would stay True and the Url setter could never undo
                ' these automatic credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address the flag is True from the start, so later Url changes
                ' never alter UseDefaultCredentials; it keeps whatever value the base class or a
                ' caller gives it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a change of address can also reset credentials that were
        ''' turned on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. Example: the current address has host localhost
                ' and port 8080, no caller has set UseDefaultCredentials, and the new address is a
                ' remote host, so credentials are turned off. If a caller had set
                ' UseDefaultCredentials, the flag is True and the value stays as it is.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase rather than the shadowing property, so the explicit
                    ' flag stays False and a later move back to a local address follows the same
                    ' rule again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the check has to read the
                ' old address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that every assignment made through this class is recorded as
        ''' deliberate.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, including False, marks the setting as owned by the caller, and
                ' from then on the Url setter no longer changes it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from OnVersionCheckOperationCompleted after VersionCheckAsync; the blocking
        ''' and Begin/End forms never raise it. InvokeAsync posts completion through the
        ''' synchronization context captured when the call began, so a call started on the Windows
        ''' Forms UI thread raises this event on that thread.
        ''' </summary>
        Public Event VersionCheckCompleted As VersionCheckCompletedEventHandler
        
        Public Event KeyCheckV3Completed As KeyCheckV3CompletedEventHandler
        
        Public Event ActivateLicenseV3Completed As ActivateLicenseV3CompletedEventHandler
        
        Public Event ActivateLicenseConfirmV3Completed As ActivateLicenseConfirmV3CompletedEventHandler
        
        Public Event DeActivateLicenseV3Completed As DeActivateLicenseV3CompletedEventHandler
        
        Public Event ConnectionTestV3Completed As ConnectionTestV3CompletedEventHandler
        
        ''' <summary>
        ''' Like the other Completed events, it fires once for each CheckKeyAsync call, whether the
        ''' call succeeded, failed or was cancelled.
        ''' </summary>
        Public Event CheckKeyCompleted As CheckKeyCompletedEventHandler
        
        Public Event SL_IsEmailValidCompleted As SL_IsEmailValidCompletedEventHandler
        
        Public Event SL_IsLoginValidCompleted As SL_IsLoginValidCompletedEventHandler
        
        Public Event SL_GetAccountExpDateCompleted As SL_GetAccountExpDateCompletedEventHandler
        
        Public Event SL_IsAccountExpiredCompleted As SL_IsAccountExpiredCompletedEventHandler
        
        Public Event SL_GetAccountNameCompleted As SL_GetAccountNameCompletedEventHandler
        
        ''' <summary>
        ''' Last of the per-operation events; each event has exactly one matching
        ''' OnXOperationCompleted method and one callback field.
        ''' </summary>
        Public Event SL_SetAccountNameCompleted As SL_SetAccountNameCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call: Invoke serializes ProductID as the single child of the wrapped request
        ''' element, sends it with the SOAP action in the attribute, waits for the reply and returns
        ''' the deserialized values. A server fault is thrown as SoapException and a transport
        ''' failure as WebException, both to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/VersionCheck", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck(ByVal ProductID As String) As VersionInfo
            ' The string must equal this method's name, because Invoke finds the method by that
            ' name to read its SOAP attribute and its parameter and return mapping.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object() {ProductID})
            ' No ByRef or out parameters exist, so the results array holds one element, the return
            ' value, at index 0.
            Return CType(results(0),VersionInfo)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback runs when the reply arrives, and
        ''' asyncState comes back in IAsyncResult.AsyncState; the reply itself can only be read
        ''' through EndVersionCheck.
        ''' </summary>
        Public Function BeginVersionCheck(ByVal ProductID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VersionCheck", New Object() {ProductID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult that BeginVersionCheck returned on this instance. It waits
        ''' if the call is not finished yet, and it rethrows any fault or transport error instead of
        ''' returning a value.
        ''' </summary>
        Public Function EndVersionCheck(ByVal asyncResult As System.IAsyncResult) As VersionInfo
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),VersionInfo)
        End Function
        
        ''' <summary>
        ''' Shorthand with userState Nothing; such a call cannot be singled out later through
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub VersionCheckAsync(ByVal ProductID As String)
            Me.VersionCheckAsync(ProductID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form: returns at once, and the outcome arrives through
        ''' VersionCheckCompleted.
        ''' </summary>
        Public Overloads Sub VersionCheckAsync(ByVal ProductID As String, ByVal userState As Object)
            ' The delegate is built once and cached in the field, so repeated calls do not
            ' allocate a new callback each time.
            If (Me.VersionCheckOperationCompleted Is Nothing) Then
                Me.VersionCheckOperationCompleted = AddressOf Me.OnVersionCheckOperationCompleted
            End If
            ' userState is passed through to the completed event args and is the key CancelAsync
            ' uses to find this call.
            Me.InvokeAsync("VersionCheck", New Object() {ProductID}, Me.VersionCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the completion callback that InvokeAsync posts, once for each VersionCheckAsync
        ''' call.
        ''' </summary>
        Private Sub OnVersionCheckOperationCompleted(ByVal arg As Object)
            ' VersionCheckCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' event. When no handler is attached, nothing is built and the result is dropped.
            If (Not (Me.VersionCheckCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes an InvokeCompletedEventArgs, so this cast matches what
                ' that base method supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied as InvokeAsync reported them,
                ' so a failure reaches the handler in Error rather than as a thrown exception.
                RaiseEvent VersionCheckCompleted(Me, New VersionCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the whole objActivateLicenseV3 as one serialized parameter and returns the Long
        ''' the service replies with; this class gives that number no meaning of its own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/KeyCheckV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeyCheckV3(ByVal oAL As objActivateLicenseV3) As Long
            Dim results() As Object = Me.Invoke("KeyCheckV3", New Object() {oAL})
            ' Unboxes the deserialized value into a Long; the cast relies on the service's
            ' declared return type matching this signature.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Same request as KeyCheckV3, started without blocking; pair it with EndKeyCheckV3.
        ''' </summary>
        Public Function BeginKeyCheckV3(ByVal oAL As objActivateLicenseV3, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KeyCheckV3", New Object() {oAL}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Long from index 0 of the finished call, or rethrows its error.
        ''' </summary>
        Public Function EndKeyCheckV3(ByVal asyncResult As System.IAsyncResult) As Long
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub KeyCheckV3Async(ByVal oAL As objActivateLicenseV3)
            Me.KeyCheckV3Async(oAL, Nothing)
        End Sub
        
        ''' <summary>
        ''' The oAL object is captured in the argument array when InvokeAsync is called.
        ''' </summary>
        Public Overloads Sub KeyCheckV3Async(ByVal oAL As objActivateLicenseV3, ByVal userState As Object)
            If (Me.KeyCheckV3OperationCompleted Is Nothing) Then
                Me.KeyCheckV3OperationCompleted = AddressOf Me.OnKeyCheckV3OperationCompleted
            End If
            Me.InvokeAsync("KeyCheckV3", New Object() {oAL}, Me.KeyCheckV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnKeyCheckV3OperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler for KeyCheckV3Completed is attached.
            If (Not (Me.KeyCheckV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent KeyCheckV3Completed(Me, New KeyCheckV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same request object as KeyCheckV3, but the reply is deserialized into a
        ''' ReturnMessageV3 object instead of a number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/ActivateLicenseV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicenseV3(ByVal oAL As objActivateLicenseV3) As ReturnMessageV3
            Dim results() As Object = Me.Invoke("ActivateLicenseV3", New Object() {oAL})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of ActivateLicenseV3; the ReturnMessageV3 is available only from
        ''' EndActivateLicenseV3.
        ''' </summary>
        Public Function BeginActivateLicenseV3(ByVal oAL As objActivateLicenseV3, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActivateLicenseV3", New Object() {oAL}, callback, asyncState)
        End Function
        
        Public Function EndActivateLicenseV3(ByVal asyncResult As System.IAsyncResult) As ReturnMessageV3
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ActivateLicenseV3Async(ByVal oAL As objActivateLicenseV3)
            Me.ActivateLicenseV3Async(oAL, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based activation; the ReturnMessageV3 reaches handlers through
        ''' ActivateLicenseV3CompletedEventArgs.
        ''' </summary>
        Public Overloads Sub ActivateLicenseV3Async(ByVal oAL As objActivateLicenseV3, ByVal userState As Object)
            If (Me.ActivateLicenseV3OperationCompleted Is Nothing) Then
                Me.ActivateLicenseV3OperationCompleted = AddressOf Me.OnActivateLicenseV3OperationCompleted
            End If
            Me.InvokeAsync("ActivateLicenseV3", New Object() {oAL}, Me.ActivateLicenseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateLicenseV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateLicenseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateLicenseV3Completed(Me, New ActivateLicenseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends three plain strings rather than an objActivateLicenseV3 and returns a
        ''' ReturnMessageV3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/ActivateLicenseConfirmV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicenseConfirmV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String) As ReturnMessageV3
            ' Invoke matches array entries to the method's parameters by position, so the array
            ' order ProductID, KeyName, ComputerName must stay the same as in the signature.
            Dim results() As Object = Me.Invoke("ActivateLicenseConfirmV3", New Object() {ProductID, KeyName, ComputerName})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        ''' <summary>
        ''' The three strings come first, then callback and asyncState, the same trailing pair every
        ''' Begin method uses.
        ''' </summary>
        Public Function BeginActivateLicenseConfirmV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActivateLicenseConfirmV3", New Object() {ProductID, KeyName, ComputerName}, callback, asyncState)
        End Function
        
        Public Function EndActivateLicenseConfirmV3(ByVal asyncResult As System.IAsyncResult) As ReturnMessageV3
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ActivateLicenseConfirmV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String)
            Me.ActivateLicenseConfirmV3Async(ProductID, KeyName, ComputerName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same positional order applies to the array built for InvokeAsync.
        ''' </summary>
        Public Overloads Sub ActivateLicenseConfirmV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.ActivateLicenseConfirmV3OperationCompleted Is Nothing) Then
                Me.ActivateLicenseConfirmV3OperationCompleted = AddressOf Me.OnActivateLicenseConfirmV3OperationCompleted
            End If
            Me.InvokeAsync("ActivateLicenseConfirmV3", New Object() {ProductID, KeyName, ComputerName}, Me.ActivateLicenseConfirmV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateLicenseConfirmV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateLicenseConfirmV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateLicenseConfirmV3Completed(Me, New ActivateLicenseConfirmV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same three strings in the same order as ActivateLicenseConfirmV3 and also
        ''' returns a ReturnMessageV3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/DeActivateLicenseV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeActivateLicenseV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String) As ReturnMessageV3
            ' Reordering the array would send KeyName or ComputerName under the wrong parameter
            ' without any compile error, because the array is typed as Object.
            Dim results() As Object = Me.Invoke("DeActivateLicenseV3", New Object() {ProductID, KeyName, ComputerName})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Function BeginDeActivateLicenseV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeActivateLicenseV3", New Object() {ProductID, KeyName, ComputerName}, callback, asyncState)
        End Function
        
        Public Function EndDeActivateLicenseV3(ByVal asyncResult As System.IAsyncResult) As ReturnMessageV3
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub DeActivateLicenseV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String)
            Me.DeActivateLicenseV3Async(ProductID, KeyName, ComputerName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based deactivation, reported through DeActivateLicenseV3Completed.
        ''' </summary>
        Public Overloads Sub DeActivateLicenseV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.DeActivateLicenseV3OperationCompleted Is Nothing) Then
                Me.DeActivateLicenseV3OperationCompleted = AddressOf Me.OnDeActivateLicenseV3OperationCompleted
            End If
            Me.InvokeAsync("DeActivateLicenseV3", New Object() {ProductID, KeyName, ComputerName}, Me.DeActivateLicenseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnDeActivateLicenseV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.DeActivateLicenseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeActivateLicenseV3Completed(Me, New DeActivateLicenseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters; the request carries only the empty wrapper element, and the reply
        ''' is a ReturnMessageV3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/ConnectionTestV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConnectionTestV3() As ReturnMessageV3
            ' New Object(-1) {} is a zero-length array (upper bound -1), which matches the empty
            ' parameter list.
            Dim results() As Object = Me.Invoke("ConnectionTestV3", New Object(-1) {})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Function BeginConnectionTestV3(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ConnectionTestV3", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndConnectionTestV3(ByVal asyncResult As System.IAsyncResult) As ReturnMessageV3
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ConnectionTestV3Async()
            Me.ConnectionTestV3Async(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is the only argument, because the operation sends no data.
        ''' </summary>
        Public Overloads Sub ConnectionTestV3Async(ByVal userState As Object)
            If (Me.ConnectionTestV3OperationCompleted Is Nothing) Then
                Me.ConnectionTestV3OperationCompleted = AddressOf Me.OnConnectionTestV3OperationCompleted
            End If
            Me.InvokeAsync("ConnectionTestV3", New Object(-1) {}, Me.ConnectionTestV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConnectionTestV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ConnectionTestV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConnectionTestV3Completed(Me, New ConnectionTestV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three strings named ProductCode, RegName and ComputerName and returns a Long, like
        ''' KeyCheckV3, but it sends separate strings rather than a request object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/CheckKey", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckKey(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String) As Long
            ' The array order must match the parameter order, for the same reason as in the other
            ' multi-argument calls.
            Dim results() As Object = Me.Invoke("CheckKey", New Object() {ProductCode, RegName, ComputerName})
            Return CType(results(0),Long)
        End Function
        
        Public Function BeginCheckKey(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckKey", New Object() {ProductCode, RegName, ComputerName}, callback, asyncState)
        End Function
        
        Public Function EndCheckKey(ByVal asyncResult As System.IAsyncResult) As Long
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub CheckKeyAsync(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String)
            Me.CheckKeyAsync(ProductCode, RegName, ComputerName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based CheckKey; the Long reaches handlers through CheckKeyCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub CheckKeyAsync(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.CheckKeyOperationCompleted Is Nothing) Then
                Me.CheckKeyOperationCompleted = AddressOf Me.OnCheckKeyOperationCompleted
            End If
            Me.InvokeAsync("CheckKey", New Object() {ProductCode, RegName, ComputerName}, Me.CheckKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckKeyCompleted(Me, New CheckKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one Email string and returns the service's Boolean answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsEmailValid", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsEmailValid(ByVal Email As String) As Boolean
            ' CType unboxes the deserialized Boolean at index 0.
            Dim results() As Object = Me.Invoke("SL_IsEmailValid", New Object() {Email})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSL_IsEmailValid(ByVal Email As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_IsEmailValid", New Object() {Email}, callback, asyncState)
        End Function
        
        Public Function EndSL_IsEmailValid(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SL_IsEmailValidAsync(ByVal Email As String)
            Me.SL_IsEmailValidAsync(Email, Nothing)
        End Sub
        
        Public Overloads Sub SL_IsEmailValidAsync(ByVal Email As String, ByVal userState As Object)
            If (Me.SL_IsEmailValidOperationCompleted Is Nothing) Then
                Me.SL_IsEmailValidOperationCompleted = AddressOf Me.OnSL_IsEmailValidOperationCompleted
            End If
            Me.InvokeAsync("SL_IsEmailValid", New Object() {Email}, Me.SL_IsEmailValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnSL_IsEmailValidOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_IsEmailValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_IsEmailValidCompleted(Me, New SL_IsEmailValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This class keeps no login state between calls, so this and every later account operation
        ''' sends Email and Password again as request parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsLoginValid", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsLoginValid(ByVal Email As String, ByVal Password As String) As Boolean
            ' Email comes first and Password second, matching the signature order that Invoke maps
            ' by position.
            Dim results() As Object = Me.Invoke("SL_IsLoginValid", New Object() {Email, Password})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSL_IsLoginValid(ByVal Email As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_IsLoginValid", New Object() {Email, Password}, callback, asyncState)
        End Function
        
        Public Function EndSL_IsLoginValid(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SL_IsLoginValidAsync(ByVal Email As String, ByVal Password As String)
            Me.SL_IsLoginValidAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' The credentials are held in the argument array until the request is serialized.
        ''' </summary>
        Public Overloads Sub SL_IsLoginValidAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.SL_IsLoginValidOperationCompleted Is Nothing) Then
                Me.SL_IsLoginValidOperationCompleted = AddressOf Me.OnSL_IsLoginValidOperationCompleted
            End If
            Me.InvokeAsync("SL_IsLoginValid", New Object() {Email, Password}, Me.SL_IsLoginValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnSL_IsLoginValidOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_IsLoginValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_IsLoginValidCompleted(Me, New SL_IsLoginValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a Date deserialized from the reply; the conversion between the wire format and
        ''' Date is done by the XML serializer, not by this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_GetAccountExpDate", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_GetAccountExpDate(ByVal Email As String, ByVal Password As String) As Date
            Dim results() As Object = Me.Invoke("SL_GetAccountExpDate", New Object() {Email, Password})
            ' Unboxes the deserialized value into a Date.
            Return CType(results(0),Date)
        End Function
        
        Public Function BeginSL_GetAccountExpDate(ByVal Email As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_GetAccountExpDate", New Object() {Email, Password}, callback, asyncState)
        End Function
        
        Public Function EndSL_GetAccountExpDate(ByVal asyncResult As System.IAsyncResult) As Date
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub SL_GetAccountExpDateAsync(ByVal Email As String, ByVal Password As String)
            Me.SL_GetAccountExpDateAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form; the Date reaches handlers through
        ''' SL_GetAccountExpDateCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub SL_GetAccountExpDateAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.SL_GetAccountExpDateOperationCompleted Is Nothing) Then
                Me.SL_GetAccountExpDateOperationCompleted = AddressOf Me.OnSL_GetAccountExpDateOperationCompleted
            End If
            Me.InvokeAsync("SL_GetAccountExpDate", New Object() {Email, Password}, Me.SL_GetAccountExpDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnSL_GetAccountExpDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_GetAccountExpDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_GetAccountExpDateCompleted(Me, New SL_GetAccountExpDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends Email and Password and returns the service's Boolean for the account.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsAccountExpired", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsAccountExpired(ByVal Email As String, ByVal Password As String) As Boolean
            Dim results() As Object = Me.Invoke("SL_IsAccountExpired", New Object() {Email, Password})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSL_IsAccountExpired(ByVal Email As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_IsAccountExpired", New Object() {Email, Password}, callback, asyncState)
        End Function
        
        Public Function EndSL_IsAccountExpired(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SL_IsAccountExpiredAsync(ByVal Email As String, ByVal Password As String)
            Me.SL_IsAccountExpiredAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reported through SL_IsAccountExpiredCompleted once the reply or an error arrives.
        ''' </summary>
        Public Overloads Sub SL_IsAccountExpiredAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.SL_IsAccountExpiredOperationCompleted Is Nothing) Then
                Me.SL_IsAccountExpiredOperationCompleted = AddressOf Me.OnSL_IsAccountExpiredOperationCompleted
            End If
            Me.InvokeAsync("SL_IsAccountExpired", New Object() {Email, Password}, Me.SL_IsAccountExpiredOperationCompleted, userState)
        End Sub
        
        Private Sub OnSL_IsAccountExpiredOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_IsAccountExpiredCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_IsAccountExpiredCompleted(Me, New SL_IsAccountExpiredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the String from the reply; CType on a String value does no conversion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_GetAccountName", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_GetAccountName(ByVal Email As String, ByVal Password As String) As String
            Dim results() As Object = Me.Invoke("SL_GetAccountName", New Object() {Email, Password})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginSL_GetAccountName(ByVal Email As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_GetAccountName", New Object() {Email, Password}, callback, asyncState)
        End Function
        
        Public Function EndSL_GetAccountName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SL_GetAccountNameAsync(ByVal Email As String, ByVal Password As String)
            Me.SL_GetAccountNameAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form; the name reaches handlers through SL_GetAccountNameCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub SL_GetAccountNameAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.SL_GetAccountNameOperationCompleted Is Nothing) Then
                Me.SL_GetAccountNameOperationCompleted = AddressOf Me.OnSL_GetAccountNameOperationCompleted
            End If
            Me.InvokeAsync("SL_GetAccountName", New Object() {Email, Password}, Me.SL_GetAccountNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnSL_GetAccountNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_GetAccountNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_GetAccountNameCompleted(Me, New SL_GetAccountNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only account operation with a third argument; it sends NewAccountName after Email
        ''' and Password and returns the service's Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_SetAccountName", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_SetAccountName(ByVal Email As String, ByVal Password As String, ByVal NewAccountName As String) As Boolean
            ' Three entries in signature order; moving NewAccountName earlier would send it as
            ' Email or Password.
            Dim results() As Object = Me.Invoke("SL_SetAccountName", New Object() {Email, Password, NewAccountName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSL_SetAccountName(ByVal Email As String, ByVal Password As String, ByVal NewAccountName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SL_SetAccountName", New Object() {Email, Password, NewAccountName}, callback, asyncState)
        End Function
        
        Public Function EndSL_SetAccountName(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SL_SetAccountNameAsync(ByVal Email As String, ByVal Password As String, ByVal NewAccountName As String)
            Me.SL_SetAccountNameAsync(Email, Password, NewAccountName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form, reported through SL_SetAccountNameCompleted.
        ''' </summary>
        Public Overloads Sub SL_SetAccountNameAsync(ByVal Email As String, ByVal Password As String, ByVal NewAccountName As String, ByVal userState As Object)
            If (Me.SL_SetAccountNameOperationCompleted Is Nothing) Then
                Me.SL_SetAccountNameOperationCompleted = AddressOf Me.OnSL_SetAccountNameOperationCompleted
            End If
            Me.InvokeAsync("SL_SetAccountName", New Object() {Email, Password, NewAccountName}, Me.SL_SetAccountNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Like every completion method, it runs once for each SL_SetAccountNameAsync call.
        ''' </summary>
        Private Sub OnSL_SetAccountNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.SL_SetAccountNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SL_SetAccountNameCompleted(Me, New SL_SetAccountNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels a pending InvokeAsync call started with this
        ''' userState. Calls made through the blocking or Begin/End forms are not tracked by
        ''' userState, so this cannot reach them.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when its host is localhost, compared without regard to
        ''' case, and its port is 1024 or higher. The constructor and the Url setter use this to
        ''' decide on default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False early for Nothing or an empty string, which the Uri constructor would
            ' otherwise reject with an exception.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other value must be an absolute URI; if it is not, the Uri constructor throws,
            ' and the exception leaves the constructor or the Url setter that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every address that is not caught by the check above counts as non-local, including
            ' localhost on ports below 1024.
            Return false
        End Function
    End Class
    
End Namespace
