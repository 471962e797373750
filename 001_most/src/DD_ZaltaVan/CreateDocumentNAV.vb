Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DD_ZaltaVan

    ''' <summary>
    ''' SOAP 1.1 client of the e-invoice issuing service (createdocumentnav.asmx, document/literal
    ''' wrapped). The caller sets Url and Credentials from its settings before calling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CreateDocumentNAVSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class CreateDocumentNAV
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            Me.Url = Global.most.My.MySettings.Default.most_DD_ZaltaVan_CreateDocumentNAV
        End Sub

        ''' <summary>
        ''' Sends the NAV invoice XML, its PDF and the attachments (each with its file name at the
        ''' same index); the reply is the issued, signed e-invoice PDF. The arrays travel base64
        ''' encoded; Nothing arrays are left out of the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateInvoice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateInvoice(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal xml() As Byte, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal pdf() As Byte, <System.Xml.Serialization.XmlArrayItemAttribute(DataType:="base64Binary")> ByVal attachments()() As Byte, ByVal fileNames() As String) As <System.Xml.Serialization.XmlElementAttribute("CreateInvoiceResult", DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("CreateInvoice", New Object() {xml, pdf, attachments, fileNames})
            Return CType(results(0), Byte())
        End Function
    End Class
End Namespace
