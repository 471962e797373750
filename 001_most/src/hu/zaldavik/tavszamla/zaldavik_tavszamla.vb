' Acts as a SOAP client for a remote service. Each remote operation has a blocking method that
' sends its arguments through Invoke and casts the first returned element. Each also has a pair of
' Async overloads that start the same call through InvokeAsync and report back through a matching
' Completed event. The constructor reads the endpoint from application settings. The shadowed Url
' and UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag to decide
' whether the process's default credentials are sent. For each operation, a lazily cached
' SendOrPostCallback routes the async result to a private handler, which repackages it into the
' operation's own event args and raises the event only when a handler is attached.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace hu.zaldavik.tavszamla
    
    ''' <summary>
    ''' One instance holds a single endpoint Url and credential setting that all seven operations
    ''' use, while the SOAP transport and serialization come from SoapHttpClientProtocol.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="zaldavik_tavszamlaBinding", [Namespace]:="urn:zaldavik_tavszamla")>  _
    Public Class zaldavik_tavszamla
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these completion delegates stays Nothing until its operation's Async overload
        ''' first runs. It is then created once and reused for every later async call of that
        ''' operation.
        ''' </summary>
        Private MukodesEllenorzesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TavszamlaKuldesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ErtesitoEmailKuldeseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TavszamlaNyomtatasTiltasaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TavszamlaKiNyomtatvaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetTavszamlaKiNyomtatvaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint. Any assignment through the public UseDefaultCredentials property sets it True,
        ''' and after that Url changes never adjust credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter rather than MyBase.Url. A relative or malformed
            ' setting makes the local-endpoint check below throw from the Uri constructor.
            Me.Url = Global.most.My.MySettings.Default.most_hu_zaldavik_tavszamla_zaldavik_tavszamla
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The order of these two lines matters. The shadowed setter here marks credentials
                ' as explicitly chosen, so the next line clears the flag to record that the choice
                ' was automatic and may be undone by a later Url change.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credential setting counts as fixed, so later Url
                ' changes leave UseDefaultCredentials alone, even when they point at a local
                ' service.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Only reverts an automatic local setting. Moving from host localhost on port 8080
                ' to another host turns default credentials off. Moving from localhost port 8080
                ' to localhost port 9090 keeps them. The write goes to MyBase so the explicit flag
                ' stays False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base value changes only after the check, because the check must look at the
                ' previous URL.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, even of the current value, hands the choice to the caller. From
                ' then on the Url setter stops adjusting it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event MukodesEllenorzesCompleted As MukodesEllenorzesCompletedEventHandler
        
        '''<remarks/>
        Public Event TavszamlaKuldesCompleted As TavszamlaKuldesCompletedEventHandler
        
        '''<remarks/>
        Public Event ErtesitoEmailKuldeseCompleted As ErtesitoEmailKuldeseCompletedEventHandler
        
        '''<remarks/>
        Public Event TavszamlaNyomtatasTiltasaCompleted As TavszamlaNyomtatasTiltasaCompletedEventHandler
        
        '''<remarks/>
        Public Event TavszamlaKiNyomtatvaCompleted As TavszamlaKiNyomtatvaCompletedEventHandler
        
        '''<remarks/>
        Public Event SetTavszamlaKiNyomtatvaCompleted As SetTavszamlaKiNyomtatvaCompletedEventHandler
        
        '''<remarks/>
        Public Event TavszamlaNyomtatasiDatumanakLekerdezeseCompleted As TavszamlaNyomtatasiDatumanakLekerdezeseCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tavszamla.zaldavik.hu/webservice/index.php/MukodesEllenorzes", RequestNamespace:="urn:MukodesEllenorzes", ResponseNamespace:="urn:MukodesEllenorzes")>  _
        Public Function MukodesEllenorzes() As <System.Xml.Serialization.SoapElementAttribute("return")> Boolean
            ' Invoke finds the SOAP metadata by this method name, so the string must match the
            ' method's own name. The empty array matches the parameterless signature, and
            ' results(0) holds the return element. Transport or SOAP faults surface as exceptions
            ' from Invoke. If results(0) is Nothing, the cast yields False rather than throwing.
            Dim results() As Object = Me.Invoke("MukodesEllenorzes", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MukodesEllenorzesAsync()
            ' Every call made through this overload carries the Nothing state, so its completions
            ' cannot be told apart by UserState.
            Me.MukodesEllenorzesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MukodesEllenorzesAsync(ByVal userState As Object)
            If (Me.MukodesEllenorzesOperationCompleted Is Nothing) Then
                Me.MukodesEllenorzesOperationCompleted = AddressOf Me.OnMukodesEllenorzesOperationCompleted
            End If
            ' Returns at once, and the result or error later arrives at the cached callback. The
            ' library requires each pending call given a non-Nothing userState to use a distinct
            ' one.
            Me.InvokeAsync("MukodesEllenorzes", New Object(-1) {}, Me.MukodesEllenorzesOperationCompleted, userState)
        End Sub
        
        Private Sub OnMukodesEllenorzesOperationCompleted(ByVal arg As Object)
            ' MukodesEllenorzesCompletedEvent is the backing field VB creates for the event, so
            ' this test skips building event args when no handler is attached. Results, Error,
            ' Cancelled and UserState are passed through unchanged.
            If (Not (Me.MukodesEllenorzesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MukodesEllenorzesCompleted(Me, New MukodesEllenorzesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#TavszamlaKuldes", RequestNamespace:="urn:TavszamlaKuldes", ResponseNamespace:="urn:TavszamlaKuldes")>  _
        Public Function TavszamlaKuldes(<System.Xml.Serialization.SoapElementAttribute(DataType:="base64Binary")> ByVal SzamlakepPDF() As Byte, ByVal EmailSzovege As String, ByVal KuldoEmail As String, ByVal KuldoNeve As String, ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String, ByVal FogadoEmail As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The array order must follow the declared parameter order, because Invoke maps
            ' elements to the signature by position. SzamlakepPDF travels as base64Binary, as its
            ' attribute states. The returned string is passed back without parsing.
            Dim results() As Object = Me.Invoke("TavszamlaKuldes", New Object() {SzamlakepPDF, EmailSzovege, KuldoEmail, KuldoNeve, KuldoAdoszam, SzamlaSorszama, FogadoEmail})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TavszamlaKuldesAsync(ByVal SzamlakepPDF() As Byte, ByVal EmailSzovege As String, ByVal KuldoEmail As String, ByVal KuldoNeve As String, ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String, ByVal FogadoEmail As String)
            ' Forwards with a Nothing userState, so concurrent calls from this overload share that
            ' state.
            Me.TavszamlaKuldesAsync(SzamlakepPDF, EmailSzovege, KuldoEmail, KuldoNeve, KuldoAdoszam, SzamlaSorszama, FogadoEmail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TavszamlaKuldesAsync(ByVal SzamlakepPDF() As Byte, ByVal EmailSzovege As String, ByVal KuldoEmail As String, ByVal KuldoNeve As String, ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String, ByVal FogadoEmail As String, ByVal userState As Object)
            ' Binds the delegate only on first use, the same way as for every other operation in
            ' this class.
            If (Me.TavszamlaKuldesOperationCompleted Is Nothing) Then
                Me.TavszamlaKuldesOperationCompleted = AddressOf Me.OnTavszamlaKuldesOperationCompleted
            End If
            ' Uses the same name and argument order as the synchronous call, so both paths
            ' serialize identically.
            Me.InvokeAsync("TavszamlaKuldes", New Object() {SzamlakepPDF, EmailSzovege, KuldoEmail, KuldoNeve, KuldoAdoszam, SzamlaSorszama, FogadoEmail}, Me.TavszamlaKuldesOperationCompleted, userState)
        End Sub
        
        Private Sub OnTavszamlaKuldesOperationCompleted(ByVal arg As Object)
            ' When the call failed, invokeArgs.Error carries the exception instead of it being
            ' thrown. Reading Results then is left to the event args type.
            If (Not (Me.TavszamlaKuldesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TavszamlaKuldesCompleted(Me, New TavszamlaKuldesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#ErtesitoEmailKuldese", RequestNamespace:="urn:ErtesitoEmailKuldese", ResponseNamespace:="urn:ErtesitoEmailKuldese")>  _
        Public Function ErtesitoEmailKuldese(ByVal SID As String, ByVal KuldoNeve As String, ByVal KuldoEmail As String, ByVal FogadoEmail As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The four strings are sent in declared order. Swapping KuldoEmail and FogadoEmail
            ' here would silently exchange them on the wire, because both are strings.
            Dim results() As Object = Me.Invoke("ErtesitoEmailKuldese", New Object() {SID, KuldoNeve, KuldoEmail, FogadoEmail})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ErtesitoEmailKuldeseAsync(ByVal SID As String, ByVal KuldoNeve As String, ByVal KuldoEmail As String, ByVal FogadoEmail As String)
            Me.ErtesitoEmailKuldeseAsync(SID, KuldoNeve, KuldoEmail, FogadoEmail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ErtesitoEmailKuldeseAsync(ByVal SID As String, ByVal KuldoNeve As String, ByVal KuldoEmail As String, ByVal FogadoEmail As String, ByVal userState As Object)
            If (Me.ErtesitoEmailKuldeseOperationCompleted Is Nothing) Then
                Me.ErtesitoEmailKuldeseOperationCompleted = AddressOf Me.OnErtesitoEmailKuldeseOperationCompleted
            End If
            ' Completion is reported only through ErtesitoEmailKuldeseCompleted. A caller that
            ' never subscribes gets no result or error from this path.
            Me.InvokeAsync("ErtesitoEmailKuldese", New Object() {SID, KuldoNeve, KuldoEmail, FogadoEmail}, Me.ErtesitoEmailKuldeseOperationCompleted, userState)
        End Sub
        
        Private Sub OnErtesitoEmailKuldeseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ErtesitoEmailKuldeseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ErtesitoEmailKuldeseCompleted(Me, New ErtesitoEmailKuldeseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#TavszamlaNyomtatasTiltasa", RequestNamespace:="urn:TavszamlaNyomtatasTiltasa", ResponseNamespace:="urn:TavszamlaNyomtatasTiltasa")>  _
        Public Function TavszamlaNyomtatasTiltasa(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Takes the same two strings as TavszamlaKiNyomtatva, in the same order, and returns
            ' results(0) cast to String.
            Dim results() As Object = Me.Invoke("TavszamlaNyomtatasTiltasa", New Object() {KuldoAdoszam, SzamlaSorszama})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TavszamlaNyomtatasTiltasaAsync(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String)
            Me.TavszamlaNyomtatasTiltasaAsync(KuldoAdoszam, SzamlaSorszama, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TavszamlaNyomtatasTiltasaAsync(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String, ByVal userState As Object)
            If (Me.TavszamlaNyomtatasTiltasaOperationCompleted Is Nothing) Then
                Me.TavszamlaNyomtatasTiltasaOperationCompleted = AddressOf Me.OnTavszamlaNyomtatasTiltasaOperationCompleted
            End If
            ' The userState given here comes back as UserState in the Completed event, which lets
            ' a caller match replies to requests.
            Me.InvokeAsync("TavszamlaNyomtatasTiltasa", New Object() {KuldoAdoszam, SzamlaSorszama}, Me.TavszamlaNyomtatasTiltasaOperationCompleted, userState)
        End Sub
        
        Private Sub OnTavszamlaNyomtatasTiltasaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TavszamlaNyomtatasTiltasaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Runs on the context captured when InvokeAsync started, through the
                ' SendOrPostCallback, so handlers may touch objects owned by that context.
                RaiseEvent TavszamlaNyomtatasTiltasaCompleted(Me, New TavszamlaNyomtatasTiltasaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#TavszamlaKiNyomtatva", RequestNamespace:="urn:TavszamlaKiNyomtatva", ResponseNamespace:="urn:TavszamlaKiNyomtatva")>  _
        Public Function TavszamlaKiNyomtatva(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Same shape as TavszamlaNyomtatasTiltasa. Only the operation name and SOAP action
            ' differ, so the name string must match this method exactly.
            Dim results() As Object = Me.Invoke("TavszamlaKiNyomtatva", New Object() {KuldoAdoszam, SzamlaSorszama})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TavszamlaKiNyomtatvaAsync(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String)
            Me.TavszamlaKiNyomtatvaAsync(KuldoAdoszam, SzamlaSorszama, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TavszamlaKiNyomtatvaAsync(ByVal KuldoAdoszam As String, ByVal SzamlaSorszama As String, ByVal userState As Object)
            If (Me.TavszamlaKiNyomtatvaOperationCompleted Is Nothing) Then
                Me.TavszamlaKiNyomtatvaOperationCompleted = AddressOf Me.OnTavszamlaKiNyomtatvaOperationCompleted
            End If
            ' Starts the async variant of TavszamlaKiNyomtatva, and its result arrives in
            ' TavszamlaKiNyomtatvaCompleted.
            Me.InvokeAsync("TavszamlaKiNyomtatva", New Object() {KuldoAdoszam, SzamlaSorszama}, Me.TavszamlaKiNyomtatvaOperationCompleted, userState)
        End Sub
        
        Private Sub OnTavszamlaKiNyomtatvaOperationCompleted(ByVal arg As Object)
            If (Not (Me.TavszamlaKiNyomtatvaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TavszamlaKiNyomtatvaCompleted(Me, New TavszamlaKiNyomtatvaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#SetTavszamlaKiNyomtatva", RequestNamespace:="urn:SetTavszamlaKiNyomtatva", ResponseNamespace:="urn:SetTavszamlaKiNyomtatva")>  _
        Public Function SetTavszamlaKiNyomtatva(ByVal SID As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Sends a single SID string. If results(0) is Nothing, the cast returns Nothing rather
            ' than throwing.
            Dim results() As Object = Me.Invoke("SetTavszamlaKiNyomtatva", New Object() {SID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetTavszamlaKiNyomtatvaAsync(ByVal SID As String)
            Me.SetTavszamlaKiNyomtatvaAsync(SID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetTavszamlaKiNyomtatvaAsync(ByVal SID As String, ByVal userState As Object)
            If (Me.SetTavszamlaKiNyomtatvaOperationCompleted Is Nothing) Then
                Me.SetTavszamlaKiNyomtatvaOperationCompleted = AddressOf Me.OnSetTavszamlaKiNyomtatvaOperationCompleted
            End If
            ' A one-element array that matches the single SID parameter of
            ' SetTavszamlaKiNyomtatva.
            Me.InvokeAsync("SetTavszamlaKiNyomtatva", New Object() {SID}, Me.SetTavszamlaKiNyomtatvaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetTavszamlaKiNyomtatvaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetTavszamlaKiNyomtatvaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetTavszamlaKiNyomtatvaCompleted(Me, New SetTavszamlaKiNyomtatvaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:http://tavszamla.zaldavik.hu/index.php#TavszamlaNyomtatasiDatumanakLekerdezese", RequestNamespace:="urn:TavszamlaNyomtatasiDatumanakLekerdezese", ResponseNamespace:="urn:TavszamlaNyomtatasiDatumanakLekerdezese")>  _
        Public Function TavszamlaNyomtatasiDatumanakLekerdezese(ByVal SID As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Returns the reply as a plain String. Any conversion to a date is left to the caller.
            Dim results() As Object = Me.Invoke("TavszamlaNyomtatasiDatumanakLekerdezese", New Object() {SID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TavszamlaNyomtatasiDatumanakLekerdezeseAsync(ByVal SID As String)
            Me.TavszamlaNyomtatasiDatumanakLekerdezeseAsync(SID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TavszamlaNyomtatasiDatumanakLekerdezeseAsync(ByVal SID As String, ByVal userState As Object)
            If (Me.TavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted Is Nothing) Then
                Me.TavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted = AddressOf Me.OnTavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted
            End If
            ' Shares no state with other operations except the instance's Url and credentials, so
            ' different operations may be pending at once.
            Me.InvokeAsync("TavszamlaNyomtatasiDatumanakLekerdezese", New Object() {SID}, Me.TavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted, userState)
        End Sub
        
        Private Sub OnTavszamlaNyomtatasiDatumanakLekerdezeseOperationCompleted(ByVal arg As Object)
            If (Not (Me.TavszamlaNyomtatasiDatumanakLekerdezeseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last of the seven completion handlers. Each one follows the same
                ' null-check-then-raise pattern.
                RaiseEvent TavszamlaNyomtatasiDatumanakLekerdezeseCompleted(Me, New TavszamlaNyomtatasiDatumanakLekerdezeseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels pending async calls that were started with this userState. Shadows only
            ' exposes the base method under this class.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as a local service only when its host is localhost in any letter case and
        ''' its port is 1024 or higher. For example, host localhost on port 8080 gives True, while
        ''' localhost with no port uses the scheme default of 80 and gives False. A loopback IP
        ''' address also gives False, because only the host name is compared.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for Nothing and for the String.Empty instance before the Uri
            ' constructor runs, since the constructor would throw on them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here, and the exception
            ' propagates to the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold, so a high port on any other host name still returns
            ' False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
