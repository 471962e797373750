' Client proxy and XML-serialized message bodies for an exchange-rate SOAP web service. A caller
' creates the client, fills a GetExchangeRatesRequestBody and passes it to GetExchangeRates, which
' hands it to the framework's Invoke. Invoke serializes the body as the whole SOAP body, posts it
' and deserializes the reply into GetExchangeRatesResponseBody. The useful data comes back as one
' string holding XML, which the caller has to parse itself. The other *ResponseBody classes have
' the same shape, one nullable string result each, but the client class here offers only the
' GetExchangeRates call.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace hu.mnb.www

    ''' <summary>
    ''' SOAP 1.1 client of the MNB exchange-rate service (document/literal, bare message bodies in
    ''' the http://www.mnb.hu/webservices/ namespace). The address comes from application settings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MNBArfolyamServiceSoap", [Namespace]:="http://www.mnb.hu/webservices/")>  _
    Public Class MNBArfolyamServiceSoapImpl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each new instance takes its address from the settings when it is constructed. Changing
        ''' Url afterwards affects only that instance.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.most.My.MySettings.Default.most_hu_mnb_www_MNBArfolyamServiceSoapImpl
        End Sub

        ''' <summary>
        ''' The reply's GetExchangeRatesResult is an XML text: MNBExchangeRates/Day[@date]/Rate[@curr,@unit].
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.mnb.hu/webservices/MNBArfolyamServiceSoap/GetExchangeRates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetExchangeRates(<System.Xml.Serialization.XmlElementAttribute("GetExchangeRates", [Namespace]:="http://www.mnb.hu/webservices/")> ByVal GetExchangeRates1 As GetExchangeRatesRequestBody) As <System.Xml.Serialization.XmlElementAttribute("GetExchangeRatesResponse", [Namespace]:="http://www.mnb.hu/webservices/")> GetExchangeRatesResponseBody
            ' Invoke finds this method's SoapDocumentMethod attribute by the name given, so the
            ' string must match the method name. It throws SoapException for a SOAP fault and
            ' WebException for transport errors.
            Dim results() As Object = Me.Invoke("GetExchangeRates", New Object() {GetExchangeRates1})
            ' With the bare parameter style, the single element of the result array is the whole
            ' response body object.
            Return CType(results(0), GetExchangeRatesResponseBody)
        End Function
    End Class

    ''' <summary>
    ''' Dates are written as yyyy.MM.dd. (or yyyy-MM-dd); currencyNames is a comma separated list
    ''' such as "EUR,USD".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetExchangeRatesRequestBody

        ''' <summary>
        ''' Order fixes the element sequence as startDate, endDate, currencyNames. IsNullable makes
        ''' a Nothing value go out as an xsi:nil element instead of being left out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=0)>  _
        Public Property startDate As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=1)>  _
        Public Property endDate As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)>  _
        Public Property currencyNames As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetExchangeRatesResponseBody
        ''' <summary>
        ''' A nil or missing result element leaves this property Nothing, so check it before parsing
        ''' the XML text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetExchangeRatesResult As String
    End Class

    ''' <summary>
    ''' The reply bodies of the other operations of the service; each result is an XML text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetInfoResponseBody
        ''' <summary>
        ''' Like the other result properties below, the value is kept as text only, and no parsing
        ''' is done during deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetInfoResult As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetCurrenciesResponseBody
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetCurrenciesResult As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetCurrentExchangeRatesResponseBody
        ''' <summary>
        ''' Each of these bodies matches its reply element by its class and property names, because
        ''' the attributes set only the namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetCurrentExchangeRatesResult As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetCurrencyUnitsResponseBody
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetCurrencyUnitsResult As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mnb.hu/webservices/")>  _
    Partial Public Class GetDateIntervalResponseBody
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>  _
        Public Property GetDateIntervalResult As String
    End Class
End Namespace
