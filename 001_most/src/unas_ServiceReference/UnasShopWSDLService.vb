' Wraps the shop's SOAP service as a client. Each operation has a blocking method that passes its
' own name and an ordered argument array to Invoke and returns element 0, plus Async overloads
' that go through InvokeAsync. On the async path, a lazily cached SendOrPostCallback leads to a
' private completion handler, which repackages InvokeCompletedEventArgs and raises a typed event
' only when a handler is attached. The constructor loads the endpoint from application settings
' and turns on default credentials for a localhost endpoint. The shadowed Url and
' UseDefaultCredentials properties share one flag that decides whether a later URL change may turn
' those credentials off.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace unas_ServiceReference
    
    ''' <summary>
    ''' SOAP client for the UnasShopBinding binding. Each operation has a blocking method, two Async
    ''' overloads and a Completed event. The binding name and namespace here must match the service
    ''' description, or calls go to the wrong binding. DebuggerStepThrough makes the debugger step
    ''' over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="UnasShopBinding", [Namespace]:="urn:UnasShopWSDL")>  _
    Public Class UnasShopWSDLService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for getAuthAsync. It stays Nothing until the first async getAuth
        ''' call and is then reused for every later one. Each field below works the same way for its
        ''' own operation.
        ''' </summary>
        Private getAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the getAuth field, this one is written and read only inside its own three-argument
        ''' Async overload; the two-argument overload reaches it only by forwarding there.
        ''' </summary>
        Private getCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProductDBOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStockOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The write operations' callbacks start here. The blocking methods never touch any of
        ''' these fields, because Invoke returns the result directly and needs no callback.
        ''' </summary>
        Private setNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setNewsletterXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setOrderXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setProductDBOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setProductXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setStockOperationCompleted As System.Threading.SendOrPostCallback
        
        Private setStockXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the starting URL is not
        ''' local. While it is False, moving Url away from localhost turns default credentials off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Leaves the instance pointing at the configured endpoint. A caller who needs another
        ''' endpoint assigns Url afterwards, and that assignment passes through the local-to-remote
        ''' credential check in the Url setter.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning here goes through the shadowed Url setter. A settings value that is not an
            ' absolute URI can make System.Uri throw, and then construction fails.
            Me.Url = My.MySettings.Default.most_unas_ServiceReference_UnasShopWSDLService
            ' A localhost endpoint on port 1024 or above gets the current Windows credentials. The
            ' flag stays False so this default can be undone if Url later points elsewhere.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which also sets
                ' useDefaultCredentialsSetExplicitly to True as a side effect.
                Me.UseDefaultCredentials = true
                ' Undoes that side effect. Without this reset, moving Url later from localhost to
                ' a remote host would keep sending the current Windows credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting URL the flag is set, so later Url changes never touch
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the URL can undo the credentials given
        ''' automatically to a local endpoint.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Shadows only hides the base member for code that uses this type. The base
                ' class's own request code keeps reading MyBase.Url, so both accessors work on
                ' MyBase to keep the two views equal.
                Return MyBase.Url
            End Get
            Set
                ' This test runs before MyBase.Url is replaced, so its first part sees the old
                ' URL. Example: the old URL is localhost on port 8080, the flag is False and the
                ' new URL names a remote host, so all three parts hold and default credentials are
                ' switched off. If the old URL were localhost on port 80, the first part would
                ' already fail, since 80 is below 1024, and the credentials would stay as they
                ' are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly. Going through the shadowed setter would
                    ' set the flag to True and record this automatic reset as if a caller had
                    ' chosen it.
                    MyBase.UseDefaultCredentials = false
                End If
                ' AndAlso stops at the first failing part, so the new value is parsed only when
                ' the old URL was local and the flag is False. If System.Uri throws there, this
                ' line is never reached and the old URL stays in place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the choice as explicit. After that, Url
        ''' changes no longer override it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reports the base value, which was last written by the constructor, by this
                ' property's setter or by the Url setter's automatic reset.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Without this line, the Url setter would treat a caller's True as the
                ' constructor's automatic default and could switch it off when the URL moves to a
                ' remote host.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when getAuthAsync finishes. With no handler attached, the outcome is discarded,
        ''' including any error. Every event below is paired with its operation in the same way.
        ''' </summary>
        Public Event getAuthCompleted As getAuthCompletedEventHandler
        
        Public Event getCustomerCompleted As getCustomerCompletedEventHandler
        
        Public Event getNewsletterCompleted As getNewsletterCompletedEventHandler
        
        Public Event getOrderCompleted As getOrderCompletedEventHandler
        
        Public Event getProductCompleted As getProductCompletedEventHandler
        
        Public Event getProductDBCompleted As getProductDBCompletedEventHandler
        
        Public Event getStockCompleted As getStockCompletedEventHandler
        
        ''' <summary>
        ''' The write operations' events start here. Like the read events, each is raised only from
        ''' its own private completion handler and never by the blocking methods.
        ''' </summary>
        Public Event setNewsletterCompleted As setNewsletterCompletedEventHandler
        
        Public Event setNewsletterXMLCompleted As setNewsletterXMLCompletedEventHandler
        
        Public Event setOrderCompleted As setOrderCompletedEventHandler
        
        Public Event setOrderXMLCompleted As setOrderXMLCompletedEventHandler
        
        Public Event setProductCompleted As setProductCompletedEventHandler
        
        Public Event setProductDBCompleted As setProductDBCompletedEventHandler
        
        Public Event setProductXMLCompleted As setProductXMLCompletedEventHandler
        
        Public Event setStockCompleted As setStockCompletedEventHandler
        
        Public Event setStockXMLCompleted As setStockXMLCompletedEventHandler
        
        ''' <summary>
        ''' Every operation shares the SOAPAction urn:UnasShopAction, so the server tells them apart
        ''' by the RPC element name, which is the string passed to Invoke. That string must equal
        ''' this method's name, because Invoke looks up the method's SOAP metadata by that name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getAuth(ByVal auth As Object, ByVal func As String) As <System.Xml.Serialization.SoapElementAttribute("getAuthReturn")> Boolean
            ' Values are matched to the method's parameters by position, so the array order must
            ' follow the parameter list. Transport errors and SOAP faults surface as exceptions
            ' from Invoke, so nothing is returned in those cases.
            Dim results() As Object = Me.Invoke("getAuth", New Object() {auth, func})
            ' The single return value is element 0. If it is Nothing, CType to Boolean gives False
            ' rather than throwing.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the caller keeps no key of its own to hand to
        ''' CancelAsync for this call.
        ''' </summary>
        Public Overloads Sub getAuthAsync(ByVal auth As Object, ByVal func As String)
            Me.getAuthAsync(auth, func, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The outcome arrives through getAuthCompleted on the synchronization
        ''' context that was current when the call started. userState is the key CancelAsync uses,
        ''' and the base class rejects a userState that another pending call still holds.
        ''' </summary>
        Public Overloads Sub getAuthAsync(ByVal auth As Object, ByVal func As String, ByVal userState As Object)
            ' The delegate is created once and kept, so repeated calls do not allocate a new
            ' callback each time.
            If (Me.getAuthOperationCompleted Is Nothing) Then
                ' AddressOf binds to this client instance, so every getAuthAsync completion on
                ' this client runs the same handler. Calls are told apart only by the userState
                ' carried in the event arguments.
                Me.getAuthOperationCompleted = AddressOf Me.OngetAuthOperationCompleted
            End If
            ' The array is built per call, so concurrent async calls share no argument storage.
            ' Its order, auth then func, must match getAuth's parameters, because InvokeAsync
            ' resolves the same SOAP metadata by the name getAuth.
            Me.InvokeAsync("getAuth", New Object() {auth, func}, Me.getAuthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished getAuthAsync call. arg is always the base class's
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OngetAuthOperationCompleted(ByVal arg As Object)
            ' getAuthCompletedEvent is the hidden backing field of the getAuthCompleted event.
            ' Nothing means no handler is attached.
            If (Not (Me.getAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed unchanged into the typed
                ' event arguments. Handlers should check Error and Cancelled before reading the
                ' result.
                RaiseEvent getAuthCompleted(Me, New getAuthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same calling rules as getAuth. Here the reply is a String, and a reply with no value
        ''' comes back as Nothing, not as an empty string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getCustomer(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getCustomerReturn")> String
            ' auth and params are typed Object, so the SOAP serializer writes each with its
            ' runtime type. A value of a type it cannot map makes Invoke throw rather than return.
            Dim results() As Object = Me.Invoke("getCustomer", New Object() {auth, params})
            ' The value is taken from the response element named getCustomerReturn by the
            ' attribute on the return type.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload: all behaviour lives in the three-argument form it forwards to.
        ''' </summary>
        Public Overloads Sub getCustomerAsync(ByVal auth As Object, ByVal params As Object)
            Me.getCustomerAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub getCustomerAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            ' This test is not synchronized. Two threads making their first getCustomerAsync call
            ' together may each assign a delegate, and either one works because both point to the
            ' same handler.
            If (Me.getCustomerOperationCompleted Is Nothing) Then
                Me.getCustomerOperationCompleted = AddressOf Me.OngetCustomerOperationCompleted
            End If
            ' Uses the name getCustomer, the same string as the blocking method, so both paths
            ' send the same operation for the same arguments.
            Me.InvokeAsync("getCustomer", New Object() {auth, params}, Me.getCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCustomerOperationCompleted(ByVal arg As Object)
            ' RaiseEvent would itself skip a missing handler. The explicit test means that the
            ' cast and the allocation of the typed arguments are skipped too when nobody listens.
            If (Not (Me.getCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCustomerCompleted(Me, New getCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Every operation from here on follows the getAuth pattern: the name string in Invoke, the
        ''' argument order, and the single result at index 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getNewsletter(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getNewsletterReturn")> String
            ' Blocks the calling thread until the reply arrives or the base class Timeout elapses.
            ' On timeout Invoke throws, so no partial result is returned.
            Dim results() As Object = Me.Invoke("getNewsletter", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getNewsletterAsync(ByVal auth As Object, ByVal params As Object)
            Me.getNewsletterAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub getNewsletterAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.getNewsletterOperationCompleted Is Nothing) Then
                Me.getNewsletterOperationCompleted = AddressOf Me.OngetNewsletterOperationCompleted
            End If
            Me.InvokeAsync("getNewsletter", New Object() {auth, params}, Me.getNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OngetNewsletterOperationCompleted(ByVal arg As Object)
            ' The backing field is read when the call completes, not when it starts. A handler
            ' attached after getNewsletterAsync was called, but before the reply came back, still
            ' receives the result.
            If (Not (Me.getNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNewsletterCompleted(Me, New getNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getOrder(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getOrderReturn")> String
            ' The request element is written in namespace urn:UnasShopWSDL from RequestNamespace,
            ' and the reply is read against ResponseNamespace, which is the same URN.
            Dim results() As Object = Me.Invoke("getOrder", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getOrderAsync(ByVal auth As Object, ByVal params As Object)
            Me.getOrderAsync(auth, params, Nothing)
        End Sub
        
        ''' <summary>
        ''' Neither argument is checked here. A problem with them surfaces only through the Error of
        ''' the completed event or through the returned string.
        ''' </summary>
        Public Overloads Sub getOrderAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.getOrderOperationCompleted Is Nothing) Then
                Me.getOrderOperationCompleted = AddressOf Me.OngetOrderOperationCompleted
            End If
            Me.InvokeAsync("getOrder", New Object() {auth, params}, Me.getOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OngetOrderOperationCompleted(ByVal arg As Object)
            ' A handler that throws runs on the captured synchronization context, so its exception
            ' surfaces there, not in the code that started getOrderAsync, which has already
            ' returned.
            If (Not (Me.getOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getOrderCompleted(Me, New getOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getProduct(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getProductReturn")> String
            ' The result is whatever getProductReturn holds, converted with CType. This client
            ' does not parse or check the shape of that text.
            Dim results() As Object = Me.Invoke("getProduct", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getProductAsync(ByVal auth As Object, ByVal params As Object)
            Me.getProductAsync(auth, params, Nothing)
        End Sub
        
        ''' <summary>
        ''' Can be called again before an earlier getProductAsync finishes, as long as each call's
        ''' userState differs. Each completion is matched back to its call by that state.
        ''' </summary>
        Public Overloads Sub getProductAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.getProductOperationCompleted Is Nothing) Then
                Me.getProductOperationCompleted = AddressOf Me.OngetProductOperationCompleted
            End If
            Me.InvokeAsync("getProduct", New Object() {auth, params}, Me.getProductOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProductOperationCompleted(ByVal arg As Object)
            ' Runs on the synchronization context that was current when getProductAsync was
            ' called. With no such context, as in a console program, it runs on a thread-pool
            ' thread.
            If (Not (Me.getProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProductCompleted(Me, New getProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getProductDB(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getProductDBReturn")> String
            ' getProductDB and getProduct take the same parameter shape, so arguments meant for
            ' one serialize cleanly for the other. Only the name string passed to Invoke decides
            ' which operation the service runs.
            Dim results() As Object = Me.Invoke("getProductDB", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getProductDBAsync(ByVal auth As Object, ByVal params As Object)
            Me.getProductDBAsync(auth, params, Nothing)
        End Sub
        
        ''' <summary>
        ''' Its cached delegate field is separate from getProduct's, so completions of the two
        ''' product reads never mix, even when both run at once.
        ''' </summary>
        Public Overloads Sub getProductDBAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.getProductDBOperationCompleted Is Nothing) Then
                Me.getProductDBOperationCompleted = AddressOf Me.OngetProductDBOperationCompleted
            End If
            Me.InvokeAsync("getProductDB", New Object() {auth, params}, Me.getProductDBOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProductDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProductDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProductDBCompleted(Me, New getProductDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function getStock(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("getStockReturn")> String
            ' One round trip per call: Invoke sends the request and waits, and the String in
            ' results(0) is the whole reply.
            Dim results() As Object = Me.Invoke("getStock", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getStockAsync(ByVal auth As Object, ByVal params As Object)
            Me.getStockAsync(auth, params, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns before the service has answered, so code that needs the stock data must wait for
        ''' getStockCompleted rather than read anything after this call.
        ''' </summary>
        Public Overloads Sub getStockAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.getStockOperationCompleted Is Nothing) Then
                Me.getStockOperationCompleted = AddressOf Me.OngetStockOperationCompleted
            End If
            Me.InvokeAsync("getStock", New Object() {auth, params}, Me.getStockOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStockOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStockCompleted(Me, New getStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Write counterpart of getNewsletter. It takes the same auth and params pair and returns
        ''' the service reply as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setNewsletter(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("setNewsletterReturn")> String
            ' Writes use the same Invoke path as reads, with no retry. If Invoke throws after the
            ' request went out, whether the service applied the change cannot be told from here.
            Dim results() As Object = Me.Invoke("setNewsletter", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setNewsletterAsync(ByVal auth As Object, ByVal params As Object)
            Me.setNewsletterAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub setNewsletterAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.setNewsletterOperationCompleted Is Nothing) Then
                Me.setNewsletterOperationCompleted = AddressOf Me.OnsetNewsletterOperationCompleted
            End If
            Me.InvokeAsync("setNewsletter", New Object() {auth, params}, Me.setNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetNewsletterOperationCompleted(ByVal arg As Object)
            If (Not (Me.setNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setNewsletterCompleted(Me, New setNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XML variants take the payload as a String. SOAP serialization sends it as escaped
        ''' text, so markup characters reach the service as characters, not as nested elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setNewsletterXML(ByVal auth As Object, ByVal XML As String) As <System.Xml.Serialization.SoapElementAttribute("setNewsletterXMLReturn")> String
            ' The XML string goes second in the array, matching the parameter named XML. Its
            ' content is not checked for well-formedness on this side.
            Dim results() As Object = Me.Invoke("setNewsletterXML", New Object() {auth, XML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setNewsletterXMLAsync(ByVal auth As Object, ByVal XML As String)
            Me.setNewsletterXMLAsync(auth, XML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the setNewsletter naming pattern but has its own callback field and event, so a
        ''' handler on setNewsletterCompleted never sees these results.
        ''' </summary>
        Public Overloads Sub setNewsletterXMLAsync(ByVal auth As Object, ByVal XML As String, ByVal userState As Object)
            If (Me.setNewsletterXMLOperationCompleted Is Nothing) Then
                Me.setNewsletterXMLOperationCompleted = AddressOf Me.OnsetNewsletterXMLOperationCompleted
            End If
            Me.InvokeAsync("setNewsletterXML", New Object() {auth, XML}, Me.setNewsletterXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetNewsletterXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.setNewsletterXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setNewsletterXMLCompleted(Me, New setNewsletterXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as setNewsletter. The XML variant that follows differs only in taking a
        ''' String payload.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setOrder(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("setOrderReturn")> String
            ' The reply string is returned as is; this client applies no check to it.
            Dim results() As Object = Me.Invoke("setOrder", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setOrderAsync(ByVal auth As Object, ByVal params As Object)
            Me.setOrderAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub setOrderAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.setOrderOperationCompleted Is Nothing) Then
                Me.setOrderOperationCompleted = AddressOf Me.OnsetOrderOperationCompleted
            End If
            Me.InvokeAsync("setOrder", New Object() {auth, params}, Me.setOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.setOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setOrderCompleted(Me, New setOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setOrderXML(ByVal auth As Object, ByVal XML As String) As <System.Xml.Serialization.SoapElementAttribute("setOrderXMLReturn")> String
            Dim results() As Object = Me.Invoke("setOrderXML", New Object() {auth, XML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setOrderXMLAsync(ByVal auth As Object, ByVal XML As String)
            Me.setOrderXMLAsync(auth, XML, Nothing)
        End Sub
        
        ''' <summary>
        ''' Differs from setOrderAsync only in the name string and the callback it passes. Swapping
        ''' the two would send the payload to the other operation.
        ''' </summary>
        Public Overloads Sub setOrderXMLAsync(ByVal auth As Object, ByVal XML As String, ByVal userState As Object)
            If (Me.setOrderXMLOperationCompleted Is Nothing) Then
                Me.setOrderXMLOperationCompleted = AddressOf Me.OnsetOrderXMLOperationCompleted
            End If
            Me.InvokeAsync("setOrderXML", New Object() {auth, XML}, Me.setOrderXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetOrderXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.setOrderXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setOrderXMLCompleted(Me, New setOrderXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setProduct(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("setProductReturn")> String
            ' Holds no lock and touches no instance field except through Invoke, so what
            ' concurrent calls on one client do is decided by the base class alone.
            Dim results() As Object = Me.Invoke("setProduct", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setProductAsync(ByVal auth As Object, ByVal params As Object)
            Me.setProductAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub setProductAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.setProductOperationCompleted Is Nothing) Then
                Me.setProductOperationCompleted = AddressOf Me.OnsetProductOperationCompleted
            End If
            Me.InvokeAsync("setProduct", New Object() {auth, params}, Me.setProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetProductOperationCompleted(ByVal arg As Object)
            ' Error in invokeArgs is passed along, not thrown. An async write failure is visible
            ' only to code that reads it in a handler.
            If (Not (Me.setProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setProductCompleted(Me, New setProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setProductDB(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("setProductDBReturn")> String
            Dim results() As Object = Me.Invoke("setProductDB", New Object() {auth, params})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setProductDBAsync(ByVal auth As Object, ByVal params As Object)
            Me.setProductDBAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub setProductDBAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.setProductDBOperationCompleted Is Nothing) Then
                Me.setProductDBOperationCompleted = AddressOf Me.OnsetProductDBOperationCompleted
            End If
            Me.InvokeAsync("setProductDB", New Object() {auth, params}, Me.setProductDBOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetProductDBOperationCompleted(ByVal arg As Object)
            ' Subscribers receive a new typed arguments object built here, never the base
            ' InvokeCompletedEventArgs itself.
            If (Not (Me.setProductDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setProductDBCompleted(Me, New setProductDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setProductXML(ByVal auth As Object, ByVal XML As String) As <System.Xml.Serialization.SoapElementAttribute("setProductXMLReturn")> String
            Dim results() As Object = Me.Invoke("setProductXML", New Object() {auth, XML})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setProductXMLAsync(ByVal auth As Object, ByVal XML As String)
            Me.setProductXMLAsync(auth, XML, Nothing)
        End Sub
        
        ''' <summary>
        ''' The XML payload and userState are captured in this call's own array and argument, so the
        ''' caller may reuse its variables as soon as this returns.
        ''' </summary>
        Public Overloads Sub setProductXMLAsync(ByVal auth As Object, ByVal XML As String, ByVal userState As Object)
            If (Me.setProductXMLOperationCompleted Is Nothing) Then
                Me.setProductXMLOperationCompleted = AddressOf Me.OnsetProductXMLOperationCompleted
            End If
            Me.InvokeAsync("setProductXML", New Object() {auth, XML}, Me.setProductXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetProductXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.setProductXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setProductXMLCompleted(Me, New setProductXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setStock(ByVal auth As Object, ByVal params As Object) As <System.Xml.Serialization.SoapElementAttribute("setStockReturn")> String
            Dim results() As Object = Me.Invoke("setStock", New Object() {auth, params})
            ' A Nothing here means the reply carried no value, not that the call failed, because
            ' failures throw inside Invoke before this line.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setStockAsync(ByVal auth As Object, ByVal params As Object)
            Me.setStockAsync(auth, params, Nothing)
        End Sub
        
        Public Overloads Sub setStockAsync(ByVal auth As Object, ByVal params As Object, ByVal userState As Object)
            If (Me.setStockOperationCompleted Is Nothing) Then
                Me.setStockOperationCompleted = AddressOf Me.OnsetStockOperationCompleted
            End If
            Me.InvokeAsync("setStock", New Object() {auth, params}, Me.setStockOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetStockOperationCompleted(ByVal arg As Object)
            If (Not (Me.setStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setStockCompleted(Me, New setStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:UnasShopAction", RequestNamespace:="urn:UnasShopWSDL", ResponseNamespace:="urn:UnasShopWSDL")>  _
        Public Function setStockXML(ByVal auth As Object, ByVal XML As String) As <System.Xml.Serialization.SoapElementAttribute("setStockXMLReturn")> String
            Dim results() As Object = Me.Invoke("setStockXML", New Object() {auth, XML})
            ' Reaching this line means Invoke returned normally; a SOAP fault or a timeout would
            ' already have thrown inside Invoke.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setStockXMLAsync(ByVal auth As Object, ByVal XML As String)
            Me.setStockXMLAsync(auth, XML, Nothing)
        End Sub
        
        Public Overloads Sub setStockXMLAsync(ByVal auth As Object, ByVal XML As String, ByVal userState As Object)
            If (Me.setStockXMLOperationCompleted Is Nothing) Then
                Me.setStockXMLOperationCompleted = AddressOf Me.OnsetStockXMLOperationCompleted
            End If
            Me.InvokeAsync("setStockXML", New Object() {auth, XML}, Me.setStockXMLOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetStockXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.setStockXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setStockXMLCompleted(Me, New setStockXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call whose userState matches. Shadows only passes the call on
        ''' to the base class.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base method only for callers that use this type. A caller holding
            ' the instance as the base type reaches the same base method, so both routes behave
            ' the same.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Only a host named localhost on port 1024 or above counts as local. A localhost URL with
        ''' no explicit port gets the scheme default, 80 for http, and returns False; the same URL
        ''' on port 8080 returns True.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as non-local and are never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' The constructor and the Url setter both rely on this exit, so an unset URL
                ' counts as remote without reaching System.Uri.
                Return false
            End If
            ' A relative or malformed string makes System.Uri throw here, so callers must pass an
            ' absolute URI.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host is compared as text, ordinally and ignoring case. LOCALHOST therefore
            ' matches, but a loopback IP address or the machine's own name does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
