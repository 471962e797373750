Option Strict Off
Option Explicit On

' The handler types and the match code of the VIES checkVatService client in cls_ApiService.vb.

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>
Public Delegate Sub checkVatCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432")>
Public Delegate Sub checkVatApproxCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatApproxCompletedEventArgs)

''' <summary>
''' How a trader detail sent with checkVatApprox compares with the registered one: the service
''' answers "1" (VALID, it matches) or "2" (INVALID, it does not).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types")>
Public Enum matchCode
    <System.Xml.Serialization.XmlEnumAttribute("1")>
    Item1
    <System.Xml.Serialization.XmlEnumAttribute("2")>
    Item2
End Enum
