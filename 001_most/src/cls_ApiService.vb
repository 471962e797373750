' Wraps a SOAP VAT-number lookup service and an HTTPS SMS endpoint. checkVatService sends checkVat
' and checkVatApprox requests through SoapHttpClientProtocol in three styles: blocking calls that
' copy the reply into ByRef arguments, Begin/End pairs, and Async methods whose completion
' callback raises an event carrying one of the two EventArgs classes. In every style the reply
' arrives as an object array whose slot 0 is the request date and whose later slots follow the
' out-parameter order, so the indices in the proxy methods and in the EventArgs properties must
' stay in step. cls_bipkampany sends one message by building a query string, reading the reply and
' reporting any failure through pt.HibaUz.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net

''' <summary>
''' SOAP client for the checkVat binding; the binding attribute supplies the name and namespace the
''' service expects, and each public operation maps onto one Invoke, BeginInvoke or InvokeAsync call
''' on the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Web.Services.WebServiceBindingAttribute(Name:="checkVatBinding", [Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat")>
Public Class checkVatService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Completion delegate for checkVatAsync, bound on first use and reused by every later call.
    ''' </summary>
    Private checkVatOperationCompleted As System.Threading.SendOrPostCallback

    Private checkVatApproxOperationCompleted As System.Threading.SendOrPostCallback

    Public Sub New()
        MyBase.New()
        ' Default endpoint; callers can point the proxy elsewhere by setting Url after
        ' construction.
        Me.Url = "https://ec.europa.eu/taxation_customs/vies/services/checkVatService"
    End Sub

    ''' <summary>
    ''' Raised for each finished checkVatAsync call that has a handler attached when it completes,
    ''' whether it succeeded, failed or was cancelled.
    ''' </summary>
    Public Event checkVatCompleted As checkVatCompletedEventHandler

    Public Event checkVatApproxCompleted As checkVatApproxCompletedEventHandler

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", ResponseNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function checkVat(ByRef countryCode As String, ByRef vatNumber As String, ByRef valid As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByRef name As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByRef address As String) As <System.Xml.Serialization.XmlElementAttribute("requestDate", DataType:="date")> Date
        ' The request carries only countryCode and vatNumber; the reply puts the requestDate
        ' return value in slot 0 and the five ByRef values in slots 1 to 5, so the country code
        ' and number echoed by the service overwrite the caller's variables.
        Dim results() As Object = Me.Invoke("checkVat", New Object() {countryCode, vatNumber})
        countryCode = CType(results(1), String)
        vatNumber = CType(results(2), String)
        valid = CType(results(3), Boolean)
        name = CType(results(4), String)
        address = CType(results(5), String)
        Return CType(results(0), Date)
    End Function

    ''' <summary>
    ''' Starts the same request without blocking; the returned IAsyncResult must later be passed to
    ''' EndcheckVat to get the values.
    ''' </summary>
    Public Function BegincheckVat(ByVal countryCode As String, ByVal vatNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("checkVat", New Object() {countryCode, vatNumber}, callback, asyncState)
    End Function

    Public Function EndcheckVat(ByVal asyncResult As System.IAsyncResult, ByRef countryCode As String, ByRef vatNumber As String, ByRef valid As Boolean, ByRef name As String, ByRef address As String) As Date
        ' EndInvoke waits for the operation started by BegincheckVat if it is still running and
        ' rethrows any failure; the slot layout matches checkVat.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        countryCode = CType(results(1), String)
        vatNumber = CType(results(2), String)
        valid = CType(results(3), Boolean)
        name = CType(results(4), String)
        address = CType(results(5), String)
        Return CType(results(0), Date)
    End Function

    Public Overloads Sub checkVatAsync(ByVal countryCode As String, ByVal vatNumber As String)
        ' Forwards with Nothing as the user state.
        Me.checkVatAsync(countryCode, vatNumber, Nothing)
    End Sub

    Public Overloads Sub checkVatAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal userState As Object)
        ' The delegate is created once and cached in the field, so repeated calls reuse the same
        ' callback.
        If (Me.checkVatOperationCompleted Is Nothing) Then
            Me.checkVatOperationCompleted = AddressOf Me.OncheckVatOperationCompleted
        End If
        ' InvokeAsync returns at once; when the request ends, the base class calls the cached
        ' delegate with an InvokeCompletedEventArgs holding results, error, cancellation flag and
        ' user state.
        Me.InvokeAsync("checkVat", New Object() {countryCode, vatNumber}, Me.checkVatOperationCompleted, userState)
    End Sub

    Private Sub OncheckVatOperationCompleted(ByVal arg As Object)
        ' checkVatCompletedEvent is the backing delegate of the checkVatCompleted event; with no
        ' handler attached, the outcome, including any error, goes unreported.
        If (Not (Me.checkVatCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The untyped completion data is wrapped so handlers can read reply fields by name
            ' instead of by array index.
            RaiseEvent checkVatCompleted(Me, New checkVatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", ResponseNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function checkVatApprox(ByRef countryCode As String, ByRef vatNumber As String, ByRef traderName As String, ByRef traderCompanyType As String, ByRef traderStreet As String, ByRef traderPostcode As String, ByRef traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByRef valid As Boolean, ByRef traderAddress As String, ByRef traderNameMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderNameMatchSpecified As Boolean, ByRef traderCompanyTypeMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderCompanyTypeMatchSpecified As Boolean, ByRef traderStreetMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderStreetMatchSpecified As Boolean, ByRef traderPostcodeMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderPostcodeMatchSpecified As Boolean, ByRef traderCityMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderCityMatchSpecified As Boolean, ByRef requestIdentifier As String) As <System.Xml.Serialization.XmlElementAttribute("requestDate", DataType:="date")> Date
        ' Nine values go out in this order; the two requester values are ByVal, so only the other
        ' seven are overwritten from the reply.
        Dim results() As Object = Me.Invoke("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber})
        countryCode = CType(results(1), String)
        vatNumber = CType(results(2), String)
        traderName = CType(results(3), String)
        traderCompanyType = CType(results(4), String)
        traderStreet = CType(results(5), String)
        traderPostcode = CType(results(6), String)
        traderCity = CType(results(7), String)
        ' Slot 8 holds validity and slot 9 the address; slots 10 to 19 alternate between a match
        ' code and its Specified flag for name, company type, street, postcode and city.
        valid = CType(results(8), Boolean)
        traderAddress = CType(results(9), String)
        traderNameMatch = CType(results(10), matchCode)
        ' XmlSerializer sets a Specified flag only when the matching element was in the reply, so
        ' a match code whose flag is False holds just the enum default.
        traderNameMatchSpecified = CType(results(11), Boolean)
        traderCompanyTypeMatch = CType(results(12), matchCode)
        traderCompanyTypeMatchSpecified = CType(results(13), Boolean)
        traderStreetMatch = CType(results(14), matchCode)
        traderStreetMatchSpecified = CType(results(15), Boolean)
        traderPostcodeMatch = CType(results(16), matchCode)
        traderPostcodeMatchSpecified = CType(results(17), Boolean)
        traderCityMatch = CType(results(18), matchCode)
        traderCityMatchSpecified = CType(results(19), Boolean)
        ' The request identifier is the last slot, 20; the indices here, in EndcheckVatApprox and
        ' in checkVatApproxCompletedEventArgs must all follow the same reply order.
        requestIdentifier = CType(results(20), String)
        Return CType(results(0), Date)
    End Function

    Public Function BegincheckVatApprox(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same nine-value request as checkVatApprox, started without blocking.
        Return Me.BeginInvoke("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber}, callback, asyncState)
    End Function

    Public Function EndcheckVatApprox(ByVal asyncResult As System.IAsyncResult, ByRef countryCode As String, ByRef vatNumber As String, ByRef traderName As String, ByRef traderCompanyType As String, ByRef traderStreet As String, ByRef traderPostcode As String, ByRef traderCity As String, ByRef valid As Boolean, ByRef traderAddress As String, ByRef traderNameMatch As matchCode, ByRef traderNameMatchSpecified As Boolean, ByRef traderCompanyTypeMatch As matchCode, ByRef traderCompanyTypeMatchSpecified As Boolean, ByRef traderStreetMatch As matchCode, ByRef traderStreetMatchSpecified As Boolean, ByRef traderPostcodeMatch As matchCode, ByRef traderPostcodeMatchSpecified As Boolean, ByRef traderCityMatch As matchCode, ByRef traderCityMatchSpecified As Boolean, ByRef requestIdentifier As String) As Date
        ' Unpacks the same 21-slot array as checkVatApprox once the operation begun by
        ' BegincheckVatApprox has finished.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        countryCode = CType(results(1), String)
        vatNumber = CType(results(2), String)
        traderName = CType(results(3), String)
        traderCompanyType = CType(results(4), String)
        traderStreet = CType(results(5), String)
        traderPostcode = CType(results(6), String)
        traderCity = CType(results(7), String)
        valid = CType(results(8), Boolean)
        traderAddress = CType(results(9), String)
        traderNameMatch = CType(results(10), matchCode)
        traderNameMatchSpecified = CType(results(11), Boolean)
        traderCompanyTypeMatch = CType(results(12), matchCode)
        traderCompanyTypeMatchSpecified = CType(results(13), Boolean)
        traderStreetMatch = CType(results(14), matchCode)
        traderStreetMatchSpecified = CType(results(15), Boolean)
        traderPostcodeMatch = CType(results(16), matchCode)
        traderPostcodeMatchSpecified = CType(results(17), Boolean)
        traderCityMatch = CType(results(18), matchCode)
        traderCityMatchSpecified = CType(results(19), Boolean)
        requestIdentifier = CType(results(20), String)
        Return CType(results(0), Date)
    End Function

    Public Overloads Sub checkVatApproxAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String)
        ' Forwards with Nothing as the user state.
        Me.checkVatApproxAsync(countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber, Nothing)
    End Sub

    Public Overloads Sub checkVatApproxAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByVal userState As Object)
        ' Bound lazily and cached the same way as checkVatOperationCompleted.
        If (Me.checkVatApproxOperationCompleted Is Nothing) Then
            Me.checkVatApproxOperationCompleted = AddressOf Me.OncheckVatApproxOperationCompleted
        End If
        Me.InvokeAsync("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber}, Me.checkVatApproxOperationCompleted, userState)
    End Sub

    Private Sub OncheckVatApproxOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing delegate so the typed args are built only when a handler is
        ' attached.
        If (Not (Me.checkVatApproxCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent checkVatApproxCompleted(Me, New checkVatApproxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Makes the base class's cancellation callable through this proxy; the pending Async call
    ''' whose userState matches the argument is the one cancelled.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class checkVatCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply array in the same slot layout as checkVat's.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Date
        Get
            ' RaiseExceptionIfNecessary throws when the operation failed or was cancelled, so
            ' reading any property of such a call raises instead of returning a value.
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Date)
        End Get
    End Property

    Public ReadOnly Property countryCode() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), String)
        End Get
    End Property

    Public ReadOnly Property vatNumber() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(2), String)
        End Get
    End Property

    Public ReadOnly Property valid() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(3), Boolean)
        End Get
    End Property

    Public ReadOnly Property name() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(4), String)
        End Get
    End Property

    Public ReadOnly Property address() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(5), String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class checkVatApproxCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply array in the 21-slot checkVatApprox layout; every property below checks for failure or
    ''' cancellation before indexing it, as in checkVatCompletedEventArgs.
    ''' </summary>
    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Date
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), Date)
        End Get
    End Property

    Public ReadOnly Property countryCode() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), String)
        End Get
    End Property

    Public ReadOnly Property vatNumber() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(2), String)
        End Get
    End Property

    Public ReadOnly Property traderName() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(3), String)
        End Get
    End Property

    Public ReadOnly Property traderCompanyType() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(4), String)
        End Get
    End Property

    Public ReadOnly Property traderStreet() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(5), String)
        End Get
    End Property

    Public ReadOnly Property traderPostcode() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(6), String)
        End Get
    End Property

    Public ReadOnly Property traderCity() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(7), String)
        End Get
    End Property

    Public ReadOnly Property valid() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(8), Boolean)
        End Get
    End Property

    Public ReadOnly Property traderAddress() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(9), String)
        End Get
    End Property

    Public ReadOnly Property traderNameMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(10), matchCode)
        End Get
    End Property

    ''' <summary>
    ''' When False, traderNameMatch was absent from the reply and holds only the enum default.
    ''' </summary>
    Public ReadOnly Property traderNameMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(11), Boolean)
        End Get
    End Property

    Public ReadOnly Property traderCompanyTypeMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(12), matchCode)
        End Get
    End Property

    Public ReadOnly Property traderCompanyTypeMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(13), Boolean)
        End Get
    End Property

    Public ReadOnly Property traderStreetMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(14), matchCode)
        End Get
    End Property

    Public ReadOnly Property traderStreetMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(15), Boolean)
        End Get
    End Property

    Public ReadOnly Property traderPostcodeMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(16), matchCode)
        End Get
    End Property

    Public ReadOnly Property traderPostcodeMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(17), Boolean)
        End Get
    End Property

    Public ReadOnly Property traderCityMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(18), matchCode)
        End Get
    End Property

    Public ReadOnly Property traderCityMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(19), Boolean)
        End Get
    End Property

    ''' <summary>
    ''' Slot 20, the final element of the checkVatApprox reply.
    ''' </summary>
    Public ReadOnly Property requestIdentifier() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(20), String)
        End Get
    End Property
End Class

''' <summary>
''' Sends text messages through an HTTPS query-string interface.
''' </summary>
Public Class cls_bipkampany


    ''' <summary>
    ''' Returns True when the decoded reply does not start with result=ERR, and False after any
    ''' failure, including network errors, because On Error sends every exception to the hiba label.
    ''' </summary>
    Public Function SmsKuldes(ByVal cUserName As String, ByVal cPassword As String, ByVal cCimzettTelefonszama As String, ByVal cUzenet As String) As Boolean

        On Error GoTo hiba

        Dim cParameters As String = ""


        ' Spaces and plus signs are stripped because the number goes into the URL unencoded; for
        ' example +1 23 45 becomes 12345, while other characters pass through unchanged.
        cCimzettTelefonszama = Replace(cCimzettTelefonszama, " ", "")
        cCimzettTelefonszama = Replace(cCimzettTelefonszama, "+", "")

        ' Message, user name and password are URL-encoded as UTF-8 so accented text and reserved
        ' characters such as & survive in the query string.
        cParameters = cParameters & "message=" & System.Web.HttpUtility.UrlEncode(cUzenet, System.Text.Encoding.GetEncoding("UTF-8"))
        cParameters = cParameters & "&number=" & cCimzettTelefonszama
        cParameters = cParameters & "&email=" & System.Web.HttpUtility.UrlEncode(cUserName, System.Text.Encoding.GetEncoding("UTF-8"))
        cParameters = cParameters & "&password=" & System.Web.HttpUtility.UrlEncode(cPassword, System.Text.Encoding.GetEncoding("UTF-8"))

        Dim requestString As String = "https://api.bipkampany.hu/sendsms?" & cParameters

        ' Create a web request to submit the message
        Dim myReq As System.Net.WebRequest
        ' WebRequest.Create picks the HTTP handler from the scheme; GetResponse sends a GET and
        ' throws on a non-success status, which also lands at hiba.
        myReq = System.Net.WebRequest.Create(requestString)

        Dim webResponse As System.Net.WebResponse = myReq.GetResponse
        Dim response As IO.Stream = webResponse.GetResponseStream()
        Dim responseReader As New StreamReader(response)

        Dim sResponse As String = responseReader.ReadToEnd.ToString
        responseReader.Close()
        webResponse.Close()
        ' The reply is URL-decoded before the check so encoded characters in an error text become
        ' readable.
        sResponse = System.Web.HttpUtility.UrlDecode(sResponse)

        ' Mid takes the first 10 characters; a shorter reply yields a shorter string and fails the
        ' match, so only a reply starting exactly with result=ERR counts as a failure.
        If Mid(sResponse, 1, 10) = "result=ERR" Then
            ' Jumps to hiba with error number 999 and the reply HTML-encoded as the message; the
            ' handler HTML-decodes it again, so the text shown equals the decoded reply.
            Err.Raise(999,, System.Net.WebUtility.HtmlEncode(sResponse))
        End If

        Return True


' Reached only through an error, since the success path returns just above.
hiba:

        ' Err.GetException turns the current error, whether raised above or thrown by the web
        ' classes, into an Exception whose Message supplies the detail text.
        Dim cHiba As String = System.Net.WebUtility.HtmlDecode(Err.GetException.Message)
        ' The fixed prefix and the error detail are passed to pt.HibaUz before False is returned.
        pt.HibaUz("SMS küldése nem sikerült." & vbCrLf & cHiba, , False, False, False, "")

        Return False


    End Function

End Class
