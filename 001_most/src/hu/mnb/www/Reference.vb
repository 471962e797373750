' Implements a SOAP client proxy and the event-argument types that report its asynchronous
' results. Each operation has three entry points. The blocking method passes the operation name
' and a positional argument array to Invoke and casts element 0 of the reply. The Async overloads
' start the same call through InvokeAsync with a lazily created, reused callback. When that call
' ends, the callback wraps the protocol's InvokeCompletedEventArgs in a typed args object and
' raises the matching event. Each args class rethrows a failure or cancellation before casting its
' stored results. The Url and UseDefaultCredentials properties share a flag so that switching from
' a local to a remote endpoint does not keep default credentials the caller never asked for.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace hu.mnb.www
    
    ''' <summary>
    ''' Carries the outcome of a finished asynchronous GetInfo call, exposing the first reply value
    ''' typed as GetInfoResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values in the order the protocol layer returned them; only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly builds these; the error, cancel flag and
        ''' userState go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetInfoResponseBody
            Get
                ' Throws before any cast when the call failed or was cancelled, so a handler never
                ' reads values from an unsuccessful call; on failure the thrown exception carries
                ' Error as its inner exception.
                Me.RaiseExceptionIfNecessary
                ' If the results array is Nothing or empty this indexing throws instead of
                ' returning Nothing.
                Return CType(Me.results(0),GetInfoResponseBody)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as the GetInfo args, typed for GetCurrenciesResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrenciesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetCurrenciesResponseBody
            Get
                ' Rethrows a stored error or cancellation first, so a failed call never reaches
                ' the cast below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCurrenciesResponseBody)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern, typed for GetCurrentExchangeRatesResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentExchangeRatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetCurrentExchangeRatesResponseBody
            Get
                ' Guard runs on every read of Result, not once, so each access to a failed result
                ' throws again.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCurrentExchangeRatesResponseBody)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern, typed for GetCurrencyUnitsResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrencyUnitsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetCurrencyUnitsResponseBody
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetCurrencyUnitsResponseBody)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern, typed for GetDateIntervalResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDateIntervalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetDateIntervalResponseBody
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetDateIntervalResponseBody)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern, typed for GetExchangeRatesResponseBody.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetExchangeRatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetExchangeRatesResponseBody
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetExchangeRatesResponseBody)
            End Get
        End Property
    End Class
End Namespace

Namespace hu.zaldavik.eszamla2
    
    ''' <summary>
    ''' SOAP client whose operations all go through the base protocol's Invoke and InvokeAsync,
    ''' bound by name and namespace through the binding attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="zaldavik_eszamlaBinding", [Namespace]:="urn:zaldavik_eszamla")>  _
    Public Class zaldavik_eszamla
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation, created on the first asynchronous call and
        ''' reused by later ones.
        ''' </summary>
        Private MukodesEllenorzesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EgyenlegLekerdezesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Pdf2EszamlaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BizonylatSorszam2SidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BizonylatSorszam2LetoltesLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen credentials, or when the constructor saw a non-local
        ''' URL; false only when the constructor itself turned default credentials on for a local
        ''' endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings; a local URL switches default credentials
        ''' on but leaves the flag false, so a later Url change can undo it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.most_hu_zaldavik_eszamla2_zaldavik_eszamla
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Example: built for a localhost URL on port 8080, default credentials are on and the flag
        ''' is false; assigning a remote URL then turns them off before the new URL is stored. If
        ''' the caller set UseDefaultCredentials, the setting is kept.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests are needed: the old URL was local, the caller never chose
                ' credentials, and the new URL is not local.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment, even of the current value, marks the choice as explicit
        ''' and stops the Url setter from changing it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events fire only from the completion callbacks below; with no handler attached,
        ''' the result of an asynchronous call is discarded.
        ''' </summary>
        Public Event MukodesEllenorzesCompleted As MukodesEllenorzesCompletedEventHandler
        
        Public Event EgyenlegLekerdezesCompleted As EgyenlegLekerdezesCompletedEventHandler
        
        Public Event Pdf2EszamlaCompleted As Pdf2EszamlaCompletedEventHandler
        
        Public Event BizonylatSorszam2SidCompleted As BizonylatSorszam2SidCompletedEventHandler
        
        Public Event BizonylatSorszam2LetoltesLinkCompleted As BizonylatSorszam2LetoltesLinkCompletedEventHandler
        
        ''' <summary>
        ''' RPC-style SOAP: the attribute fixes the action and the request and response namespaces,
        ''' and the return element is named "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://eszamla.zaldavik.hu/webservice/index.php/MukodesEllenorzes", RequestNamespace:="urn:MukodesEllenorzes", ResponseNamespace:="urn:MukodesEllenorzes")>  _
        Public Function MukodesEllenorzes() As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            ' No parameters, so an empty array is sent; Invoke serializes the call, waits for the
            ' reply and returns its values, whose element 0 is the return value.
            Dim results() As Object = Me.Invoke("MukodesEllenorzes", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub MukodesEllenorzesAsync()
            ' Convenience overload; passes Nothing as userState.
            Me.MukodesEllenorzesAsync(Nothing)
        End Sub
        
        Public Overloads Sub MukodesEllenorzesAsync(ByVal userState As Object)
            ' Builds the delegate once per instance rather than on each call.
            If (Me.MukodesEllenorzesOperationCompleted Is Nothing) Then
                Me.MukodesEllenorzesOperationCompleted = AddressOf Me.OnMukodesEllenorzesOperationCompleted
            End If
            ' Returns without waiting; the reply is delivered later through the stored callback,
            ' with userState passed back unchanged.
            Me.InvokeAsync("MukodesEllenorzes", New Object(-1) {}, Me.MukodesEllenorzesOperationCompleted, userState)
        End Sub
        
        Private Sub OnMukodesEllenorzesOperationCompleted(ByVal arg As Object)
            ' Reads the event's hidden backing field, so no args object is built when nothing is
            ' listening.
            If (Not (Me.MukodesEllenorzesCompletedEvent) Is Nothing) Then
                ' The protocol layer passes its completion data as Object, so it is cast back
                ' here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MukodesEllenorzesCompleted(Me, New MukodesEllenorzesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string argument and returns the reply as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://eszamla2.zaldavik.hu/webservice/index.php#EgyenlegLekerdezes", RequestNamespace:="urn:EgyenlegLekerdezes", ResponseNamespace:="urn:EgyenlegLekerdezes")>  _
        Public Function EgyenlegLekerdezes(ByVal Adoazonosito As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The argument array holds exactly the parameters, in declaration order.
            Dim results() As Object = Me.Invoke("EgyenlegLekerdezes", New Object() {Adoazonosito})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EgyenlegLekerdezesAsync(ByVal Adoazonosito As String)
            ' Forwards with Nothing as userState.
            Me.EgyenlegLekerdezesAsync(Adoazonosito, Nothing)
        End Sub
        
        Public Overloads Sub EgyenlegLekerdezesAsync(ByVal Adoazonosito As String, ByVal userState As Object)
            ' Lazily creates the shared completion callback.
            If (Me.EgyenlegLekerdezesOperationCompleted Is Nothing) Then
                Me.EgyenlegLekerdezesOperationCompleted = AddressOf Me.OnEgyenlegLekerdezesOperationCompleted
            End If
            Me.InvokeAsync("EgyenlegLekerdezes", New Object() {Adoazonosito}, Me.EgyenlegLekerdezesOperationCompleted, userState)
        End Sub
        
        Private Sub OnEgyenlegLekerdezesOperationCompleted(ByVal arg As Object)
            ' Skips building the args object when no handler is attached.
            If (Not (Me.EgyenlegLekerdezesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EgyenlegLekerdezesCompleted(Me, New EgyenlegLekerdezesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both file arrays are sent as base64Binary, and several parameters carry explicit element
        ''' names, so their names on the wire differ from the VB names. The attachments are a jagged
        ''' array whose inner arrays are each one file, and the reply is a base64 byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://eszamla2.zaldavik.hu/webservice/index.php#Pdf2Eszamla", RequestNamespace:="urn:Pdf2Eszamla", ResponseNamespace:="urn:Pdf2Eszamla")>  _
        Public Function Pdf2Eszamla(<System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal PDF() As Byte, <System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, <System.Xml.Serialization.SoapElementAttribute("Bizonylat sorszÃ¡m")> ByVal BizonylatsorszÃm As String, <System.Xml.Serialization.SoapElementAttribute("FeladÃ³ e-mail,")> ByVal FeladÃemail As String, <System.Xml.Serialization.SoapElementAttribute("CÃ" & ChrW(&HAD) & "mzett e-mail,")> ByVal CÃmzettemail As String, <System.Xml.Serialization.SoapElementAttribute("Ã" & ChrW(&H9C) & "gyfÃ©l neve,")> ByVal ÃgyfÃlneve As String, <System.Xml.Serialization.SoapElementAttribute("PDF_mellÃ©kletek")> ByVal PDF_mellÃkletek()() As Byte) As <System.Xml.Serialization.SoapElementAttribute("return", DataType:="base64Binary")> Byte()
            ' Invoke maps values by position, so this array must keep the exact order of the
            ' method's parameters; reordering it would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("Pdf2Eszamla", New Object() {PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub Pdf2EszamlaAsync(ByVal PDF() As Byte, ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, ByVal BizonylatsorszÃm As String, ByVal FeladÃemail As String, ByVal CÃmzettemail As String, ByVal ÃgyfÃlneve As String, ByVal PDF_mellÃkletek()() As Byte)
            ' Forwards every argument unchanged, adding Nothing as userState.
            Me.Pdf2EszamlaAsync(PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek, Nothing)
        End Sub
        
        Public Overloads Sub Pdf2EszamlaAsync(ByVal PDF() As Byte, ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, ByVal BizonylatsorszÃm As String, ByVal FeladÃemail As String, ByVal CÃmzettemail As String, ByVal ÃgyfÃlneve As String, ByVal PDF_mellÃkletek()() As Byte, ByVal userState As Object)
            ' Lazily creates the shared completion callback.
            If (Me.Pdf2EszamlaOperationCompleted Is Nothing) Then
                Me.Pdf2EszamlaOperationCompleted = AddressOf Me.OnPdf2EszamlaOperationCompleted
            End If
            ' Same positional order as the blocking call.
            Me.InvokeAsync("Pdf2Eszamla", New Object() {PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek}, Me.Pdf2EszamlaOperationCompleted, userState)
        End Sub
        
        Private Sub OnPdf2EszamlaOperationCompleted(ByVal arg As Object)
            ' Skips building the args object when no handler is attached.
            If (Not (Me.Pdf2EszamlaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Pdf2EszamlaCompleted(Me, New Pdf2EszamlaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single parameter goes out under the explicit element name given in its attribute,
        ''' not its VB name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://eszamla2.zaldavik.hu/webservice/index.php#BizonylatSorszam2Sid", RequestNamespace:="urn:BizonylatSorszam2Sid", ResponseNamespace:="urn:BizonylatSorszam2Sid")>  _
        Public Function BizonylatSorszam2Sid(<System.Xml.Serialization.SoapElementAttribute("Bizonylat Sorszam")> ByVal BizonylatSorszam As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Returns the first reply value as a string.
            Dim results() As Object = Me.Invoke("BizonylatSorszam2Sid", New Object() {BizonylatSorszam})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub BizonylatSorszam2SidAsync(ByVal BizonylatSorszam As String)
            ' Forwards with Nothing as userState.
            Me.BizonylatSorszam2SidAsync(BizonylatSorszam, Nothing)
        End Sub
        
        Public Overloads Sub BizonylatSorszam2SidAsync(ByVal BizonylatSorszam As String, ByVal userState As Object)
            ' Lazily creates the shared completion callback.
            If (Me.BizonylatSorszam2SidOperationCompleted Is Nothing) Then
                Me.BizonylatSorszam2SidOperationCompleted = AddressOf Me.OnBizonylatSorszam2SidOperationCompleted
            End If
            Me.InvokeAsync("BizonylatSorszam2Sid", New Object() {BizonylatSorszam}, Me.BizonylatSorszam2SidOperationCompleted, userState)
        End Sub
        
        Private Sub OnBizonylatSorszam2SidOperationCompleted(ByVal arg As Object)
            ' Skips building the args object when no handler is attached.
            If (Not (Me.BizonylatSorszam2SidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BizonylatSorszam2SidCompleted(Me, New BizonylatSorszam2SidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two string arguments, the first sent under its explicit element name; the reply is a
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://eszamla2.zaldavik.hu/webservice/index.php#BizonylatSorszam2LetoltesLink", RequestNamespace:="urn:BizonylatSorszam2LetoltesLink", ResponseNamespace:="urn:BizonylatSorszam2LetoltesLink")>  _
        Public Function BizonylatSorszam2LetoltesLink(<System.Xml.Serialization.SoapElementAttribute("Bizonylat Sorszam")> ByVal BizonylatSorszam As String, ByVal Adoazonosito As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Order here must match the parameter order: document number first, then tax
            ' identifier.
            Dim results() As Object = Me.Invoke("BizonylatSorszam2LetoltesLink", New Object() {BizonylatSorszam, Adoazonosito})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub BizonylatSorszam2LetoltesLinkAsync(ByVal BizonylatSorszam As String, ByVal Adoazonosito As String)
            ' Forwards with Nothing as userState.
            Me.BizonylatSorszam2LetoltesLinkAsync(BizonylatSorszam, Adoazonosito, Nothing)
        End Sub
        
        Public Overloads Sub BizonylatSorszam2LetoltesLinkAsync(ByVal BizonylatSorszam As String, ByVal Adoazonosito As String, ByVal userState As Object)
            ' Lazily creates the shared completion callback.
            If (Me.BizonylatSorszam2LetoltesLinkOperationCompleted Is Nothing) Then
                Me.BizonylatSorszam2LetoltesLinkOperationCompleted = AddressOf Me.OnBizonylatSorszam2LetoltesLinkOperationCompleted
            End If
            Me.InvokeAsync("BizonylatSorszam2LetoltesLink", New Object() {BizonylatSorszam, Adoazonosito}, Me.BizonylatSorszam2LetoltesLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnBizonylatSorszam2LetoltesLinkOperationCompleted(ByVal arg As Object)
            ' Skips building the args object when no handler is attached.
            If (Not (Me.BizonylatSorszam2LetoltesLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BizonylatSorszam2LetoltesLinkCompleted(Me, New BizonylatSorszam2LetoltesLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this userState; its completion then reports
        ''' Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw, which propagates
            ' out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Args for the asynchronous MukodesEllenorzes call; Result is the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MukodesEllenorzesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Unboxing a missing or non-Boolean value here throws rather than returning False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Args for the asynchronous EgyenlegLekerdezes call; Result is the string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EgyenlegLekerdezesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws first on failure or cancellation, as in the other args classes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Args for the asynchronous Pdf2Eszamla call; Result is the returned byte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Pdf2EszamlaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws first on failure or cancellation, as in the other args classes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Args for the asynchronous BizonylatSorszam2Sid call; Result is the string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BizonylatSorszam2SidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws first on failure or cancellation, as in the other args classes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
