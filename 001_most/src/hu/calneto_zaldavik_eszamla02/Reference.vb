' A SOAP client proxy that calls a remote service over HTTP using RPC-style messages, with the
' endpoint URL read from application settings. Each of the four remote operations has a blocking
' method and a pair of async overloads. The blocking method calls Invoke and casts the first
' element of the returned array. The async overloads call InvokeAsync with a callback that is
' created once and reused; the callback wraps the outcome in an operation-specific event-args
' class and raises the matching Completed event. The Url and UseDefaultCredentials properties
' shadow the base ones so that default credentials, switched on automatically for a localhost
' endpoint, are switched off again when the URL moves off localhost, unless a caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace hu.calneto_zaldavik_eszamla02
    
    ''' <summary>
    ''' The base SoapHttpClientProtocol does the HTTP transport and the SOAP serialization; the
    ''' binding attribute names the binding and namespace that the calls below are sent under.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="zaldavik_eszamlaBinding", [Namespace]:="urn:zaldavik_eszamla")>  _
    Public Class zaldavik_eszamla
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync for MukodesEllenorzes; it stays Nothing until the first
        ''' async call, which creates it, and later calls reuse that instance.
        ''' </summary>
        Private MukodesEllenorzesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created callback, for Pdf2Eszamla.
        ''' </summary>
        Private Pdf2EszamlaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created callback, for BizonylatSorszam2Sid.
        ''' </summary>
        Private BizonylatSorszam2SidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created callback, for BizonylatSorszam2LetoltesLink.
        ''' </summary>
        Private BizonylatSorszam2LetoltesLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically by the constructor for
        ''' a localhost URL; while false, the Url setter may turn them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, not straight to the base
            ' property.
            Me.Url = My.MySettings.Default.most_hu_zaldavik_eszamla2_zaldavik_eszamla
            ' A localhost URL on port 1024 or above gets default credentials, but the choice is
            ' marked as automatic.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the previous line, because the shadowed UseDefaultCredentials
                ' setter always sets the flag to true.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the flag is true, so later Url changes never touch the
                ' credentials setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can undo the automatic credentials
        ''' choice.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the current URL is local, credentials were set
                ' automatically, and the new URL is not local. For example, replacing a localhost
                ' URL on port 8080 with one on another host turns default credentials off, while
                ' moving to localhost on port 9000 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the check, because the check has to read the
                ' old value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write here, even of the value already set, marks the credentials as explicitly
        ''' chosen, so the Url setter never resets them afterwards.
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
        ''' Raised from the matching OnXxxOperationCompleted callback, and only when at least one
        ''' handler is attached; the same holds for the three events below.
        ''' </summary>
        Public Event MukodesEllenorzesCompleted As MukodesEllenorzesCompletedEventHandler
        
        Public Event Pdf2EszamlaCompleted As Pdf2EszamlaCompletedEventHandler
        
        Public Event BizonylatSorszam2SidCompleted As BizonylatSorszam2SidCompletedEventHandler
        
        Public Event BizonylatSorszam2LetoltesLinkCompleted As BizonylatSorszam2LetoltesLinkCompletedEventHandler
        
        ''' <summary>
        ''' The attribute supplies the SOAP action and the request and response namespaces; the
        ''' Boolean return is read from the element named "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://eszamla.szamlazo.example/webservice/index.php/MukodesEllenorzes", RequestNamespace:="urn:MukodesEllenorzes", ResponseNamespace:="urn:MukodesEllenorzes")>  _
        Public Function MukodesEllenorzes() As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            ' New Object(-1) {} is a zero-length array, because this operation sends no
            ' parameters; results(0) holds the deserialized return value.
            Dim results() As Object = Me.Invoke("MukodesEllenorzes", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub MukodesEllenorzesAsync()
            Me.MukodesEllenorzesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState value comes back as UserState in the completed event args, which lets a
        ''' handler tell concurrent calls apart.
        ''' </summary>
        Public Overloads Sub MukodesEllenorzesAsync(ByVal userState As Object)
            ' The delegate is built on the first async call only and is reused afterwards.
            If (Me.MukodesEllenorzesOperationCompleted Is Nothing) Then
                Me.MukodesEllenorzesOperationCompleted = AddressOf Me.OnMukodesEllenorzesOperationCompleted
            End If
            Me.InvokeAsync("MukodesEllenorzes", New Object(-1) {}, Me.MukodesEllenorzesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs produced by the base InvokeAsync.
        ''' </summary>
        Private Sub OnMukodesEllenorzesOperationCompleted(ByVal arg As Object)
            ' MukodesEllenorzesCompletedEvent is the backing field Visual Basic creates for the
            ' event; when no handler is attached, no event args object is built.
            If (Not (Me.MukodesEllenorzesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancellation and user state are passed on unchanged; the error
                ' surfaces only when the handler reads Result.
                RaiseEvent MukodesEllenorzesCompleted(Me, New MukodesEllenorzesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PDF, XML and the return value travel as base64Binary and are converted to and from Byte
        ''' arrays. Several parameters carry SOAP element names set by attributes, so renaming the
        ''' Visual Basic parameters does not change the message, but editing the attribute strings
        ''' does. The last parameter is an array of byte arrays.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://mentes.szamlazo.example/eszamla02/webservice/index.php#Pdf2Eszamla", RequestNamespace:="urn:Pdf2Eszamla", ResponseNamespace:="urn:Pdf2Eszamla")>  _
        Public Function Pdf2Eszamla(<System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal PDF() As Byte, <System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, <System.Xml.Serialization.SoapElementAttribute("Bizonylat sorszÃ¡m")> ByVal BizonylatsorszÃm As String, <System.Xml.Serialization.SoapElementAttribute("FeladÃ³ e-mail,")> ByVal FeladÃemail As String, <System.Xml.Serialization.SoapElementAttribute("CÃ" & ChrW(&HAD) & "mzett e-mail,")> ByVal CÃmzettemail As String, <System.Xml.Serialization.SoapElementAttribute("Ã" & ChrW(&H9C) & "gyfÃ©l neve,")> ByVal ÃgyfÃlneve As String, <System.Xml.Serialization.SoapElementAttribute("PDF_mellÃ©kletek")> ByVal PDF_mellÃkletek()() As Byte) As <System.Xml.Serialization.SoapElementAttribute("return", DataType:="base64Binary")> Byte()
            ' Invoke maps array elements to the method's parameters by position, so this order
            ' must match the signature.
            Dim results() As Object = Me.Invoke("Pdf2Eszamla", New Object() {PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub Pdf2EszamlaAsync(ByVal PDF() As Byte, ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, ByVal BizonylatsorszÃm As String, ByVal FeladÃemail As String, ByVal CÃmzettemail As String, ByVal ÃgyfÃlneve As String, ByVal PDF_mellÃkletek()() As Byte)
            Me.Pdf2EszamlaAsync(PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same arguments as the blocking Pdf2Eszamla, plus a userState that is echoed
        ''' back in the completed event.
        ''' </summary>
        Public Overloads Sub Pdf2EszamlaAsync(ByVal PDF() As Byte, ByVal XML() As Byte, ByVal Adoazonosito As String, ByVal FileNeve As String, ByVal BizonylatsorszÃm As String, ByVal FeladÃemail As String, ByVal CÃmzettemail As String, ByVal ÃgyfÃlneve As String, ByVal PDF_mellÃkletek()() As Byte, ByVal userState As Object)
            If (Me.Pdf2EszamlaOperationCompleted Is Nothing) Then
                Me.Pdf2EszamlaOperationCompleted = AddressOf Me.OnPdf2EszamlaOperationCompleted
            End If
            ' The argument array repeats the order used by the blocking call; both must stay in
            ' step with the signature.
            Me.InvokeAsync("Pdf2Eszamla", New Object() {PDF, XML, Adoazonosito, FileNeve, BizonylatsorszÃm, FeladÃemail, CÃmzettemail, ÃgyfÃlneve, PDF_mellÃkletek}, Me.Pdf2EszamlaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Fires the completed event only when a handler is attached, as in
        ''' OnMukodesEllenorzesOperationCompleted.
        ''' </summary>
        Private Sub OnPdf2EszamlaOperationCompleted(ByVal arg As Object)
            If (Not (Me.Pdf2EszamlaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reading Result on these args returns the decoded Byte array, or rethrows the
                ' call's error.
                RaiseEvent Pdf2EszamlaCompleted(Me, New Pdf2EszamlaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string under the element name given by the attribute and returns the string
        ''' found in the "return" element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://mentes.szamlazo.example/eszamla02/webservice/index.php#BizonylatSorszam2Sid", RequestNamespace:="urn:BizonylatSorszam2Sid", ResponseNamespace:="urn:BizonylatSorszam2Sid")>  _
        Public Function BizonylatSorszam2Sid(<System.Xml.Serialization.SoapElementAttribute("Bizonylat Sorszam")> ByVal BizonylatSorszam As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' results(0) is cast to String; under Option Strict Off a value of another type is
            ' converted rather than rejected at compile time.
            Dim results() As Object = Me.Invoke("BizonylatSorszam2Sid", New Object() {BizonylatSorszam})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub BizonylatSorszam2SidAsync(ByVal BizonylatSorszam As String)
            Me.BizonylatSorszam2SidAsync(BizonylatSorszam, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created on the first call and reused, as for the other operations.
        ''' </summary>
        Public Overloads Sub BizonylatSorszam2SidAsync(ByVal BizonylatSorszam As String, ByVal userState As Object)
            If (Me.BizonylatSorszam2SidOperationCompleted Is Nothing) Then
                Me.BizonylatSorszam2SidOperationCompleted = AddressOf Me.OnBizonylatSorszam2SidOperationCompleted
            End If
            Me.InvokeAsync("BizonylatSorszam2Sid", New Object() {BizonylatSorszam}, Me.BizonylatSorszam2SidOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds BizonylatSorszam2SidCompletedEventArgs only when a handler is attached.
        ''' </summary>
        Private Sub OnBizonylatSorszam2SidOperationCompleted(ByVal arg As Object)
            If (Not (Me.BizonylatSorszam2SidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BizonylatSorszam2SidCompleted(Me, New BizonylatSorszam2SidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and response shape as BizonylatSorszam2Sid, but with its own SOAP action
        ''' and namespaces.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://mentes.szamlazo.example/eszamla02/webservice/index.php#BizonylatSorszam2LetoltesLink", RequestNamespace:="urn:BizonylatSorszam2LetoltesLink", ResponseNamespace:="urn:BizonylatSorszam2LetoltesLink")>  _
        Public Function BizonylatSorszam2LetoltesLink(<System.Xml.Serialization.SoapElementAttribute("Bizonylat Sorszam")> ByVal BizonylatSorszam As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("BizonylatSorszam2LetoltesLink", New Object() {BizonylatSorszam})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub BizonylatSorszam2LetoltesLinkAsync(ByVal BizonylatSorszam As String)
            Me.BizonylatSorszam2LetoltesLinkAsync(BizonylatSorszam, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState passed here is what the completed event reports as UserState.
        ''' </summary>
        Public Overloads Sub BizonylatSorszam2LetoltesLinkAsync(ByVal BizonylatSorszam As String, ByVal userState As Object)
            If (Me.BizonylatSorszam2LetoltesLinkOperationCompleted Is Nothing) Then
                Me.BizonylatSorszam2LetoltesLinkOperationCompleted = AddressOf Me.OnBizonylatSorszam2LetoltesLinkOperationCompleted
            End If
            Me.InvokeAsync("BizonylatSorszam2LetoltesLink", New Object() {BizonylatSorszam}, Me.BizonylatSorszam2LetoltesLinkOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds BizonylatSorszam2LetoltesLinkCompletedEventArgs only when a handler is attached.
        ''' </summary>
        Private Sub OnBizonylatSorszam2LetoltesLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.BizonylatSorszam2LetoltesLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BizonylatSorszam2LetoltesLinkCompleted(Me, New BizonylatSorszam2LetoltesLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method and simply forwards the userState that identifies the pending
        ''' call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host equals "localhost", ignoring case, and the port is 1024
        ''' or higher. For example, localhost on port 8080 gives True, localhost with no explicit
        ''' port under http has port 80 and gives False, and Nothing gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the System.Uri constructor throw
            ' UriFormatException.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handler signature for MukodesEllenorzesCompleted; the sender is the proxy instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub MukodesEllenorzesCompletedEventHandler(ByVal sender As Object, ByVal e As MukodesEllenorzesCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of an async MukodesEllenorzes call; the base class holds Error,
    ''' Cancelled and UserState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MukodesEllenorzesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results array from InvokeCompletedEventArgs; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, namely the proxy callbacks, creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException if the call was
                ' cancelled, or a TargetInvocationException wrapping Error if it failed, so
                ' element 0 is read only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for Pdf2EszamlaCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Pdf2EszamlaCompletedEventHandler(ByVal sender As Object, ByVal e As Pdf2EszamlaCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of an async Pdf2Eszamla call.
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
        
        ''' <summary>
        ''' Returns the Byte array decoded from the base64Binary response, after rethrowing any
        ''' error or cancellation.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for BizonylatSorszam2SidCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub BizonylatSorszam2SidCompletedEventHandler(ByVal sender As Object, ByVal e As BizonylatSorszam2SidCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of an async BizonylatSorszam2Sid call.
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
        
        ''' <summary>
        ''' Rethrows any error or cancellation first, then returns element 0 as a String.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for BizonylatSorszam2LetoltesLinkCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub BizonylatSorszam2LetoltesLinkCompletedEventHandler(ByVal sender As Object, ByVal e As BizonylatSorszam2LetoltesLinkCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of an async BizonylatSorszam2LetoltesLink call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BizonylatSorszam2LetoltesLinkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard-then-cast pattern as BizonylatSorszam2SidCompletedEventArgs.Result.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
