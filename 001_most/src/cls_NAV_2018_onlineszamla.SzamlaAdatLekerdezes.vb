' Fetches an invoice's data from the NAV Online Számla service and checks two invoice XML strings
' for matching key fields. QueryInvoicedata builds a query request, sends it, and returns the
' NAV-side invoice XML and transaction id through its ByRef parameters. On a failed call it
' returns NAV's error code and message instead. KetSzamlaXmlAzonos can then compare the returned
' XML with a locally held invoice XML.
Imports System.Security.Cryptography
Imports System.Web
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Newtonsoft
Imports Newtonsoft.Json
Imports OnlineSzamla
Imports OnlineSzamla.SzlaTools
Imports OnlineSzamla_30

Partial Public Class cls_NAV_2018_onlineszamla

    ''' <summary>
    ''' Returns True only when NAV answered, invoice data came back and, if an audit block is
    ''' present, its transactionId is not empty. Error text is appended to cHibaUzenet, so the
    ''' caller's existing text is kept.
    ''' </summary>
    Function QueryInvoicedata(ByVal cSzamlaSorszama As String, ByRef cNavOldaliSzamlaXml As String, ByRef cNavOldaliTransactionId As String, Optional cBejovoSzamlaEsetenKiallitoAdoszama As String = "-", Optional ByRef cHibaUzenet As String = "") As Boolean
        pt.MainStatusz("Számla adatainak lekérése NAV Online Számla renszeréből: " & cSzamlaSorszama & " ...")
        Dim oInvoiceQuery As OnlineSzamla.SzlaQueryInvoiceDataRequest = New OnlineSzamla.SzlaQueryInvoiceDataRequest()
        oInvoiceQuery.software = oSoftwareType
        Dim lRetVa As Boolean = False
        ' Leaving the issuer tax number at its default "-" queries an outbound invoice; any other
        ' value, even an empty string, queries an inbound one. The value is not otherwise placed
        ' in the request.
        Dim InvoiceDirection As InvoiceDirectionType = If(cBejovoSzamlaEsetenKiallitoAdoszama = "-", InvoiceDirectionType.OUTBOUND, InvoiceDirectionType.INBOUND)

        Utils.SetPropertyEx(oInvoiceQuery, "invoiceNumberQuery.invoiceNumber", cSzamlaSorszama, True)
        Utils.SetPropertyEx(oInvoiceQuery, "invoiceNumberQuery.invoiceDirection", InvoiceDirection, True)

        Dim InvoiceXml As String = oInvoiceQuery.GenXML
        Dim oXmlSend As XDocument = XDocument.Parse(InvoiceXml)
        oInvoiceQuery.Send(InvoiceXml)
        If Not String.IsNullOrEmpty(oInvoiceQuery.response) Then
            lRetVa = True
            Dim oXmlRetVa As XDocument = XDocument.Parse(oInvoiceQuery.response)

            ' Without InvoiceData the result is False and cNavOldaliSzamlaXml keeps whatever the
            ' caller passed in.
            If oInvoiceQuery.InvoiceData IsNot Nothing Then ' Ha nincs adat - most nem tudok rá ellenőrzést csinálni, mert NULL az Idő..
                cNavOldaliSzamlaXml = oInvoiceQuery.invoiceXML

            Else
                lRetVa = False
            End If
            Dim oNavInvoiceDataResult As OnlineSzamla.InvoiceDataResultType = If(oInvoiceQuery.InvoiceData IsNot Nothing, oInvoiceQuery.InvoiceData.invoiceDataResult, Nothing)

            If (oNavInvoiceDataResult IsNot Nothing) Then
                Dim oCB = New CStringItem() {New CStringItem(oNavInvoiceDataResult.auditData.insCusUser),
                            New CStringItem(oNavInvoiceDataResult.auditData.insdate),
                            New CStringItem(oNavInvoiceDataResult.auditData.transactionId),
                            New CStringItem([Enum].GetName(GetType(SourceType), oNavInvoiceDataResult.auditData.source))}
                cNavOldaliTransactionId = oNavInvoiceDataResult.auditData.transactionId
                ' If InvoiceData exists but has no invoiceDataResult, this check is skipped and
                ' the result stays True.
                If cNavOldaliTransactionId = "" Then lRetVa = False

            End If

        Else
            ' Reached when the response is empty; namespaces are removed so plain element names
            ' can be read.
            Dim cXml As String = pt_nav.NameSpaceKidob(oInvoiceQuery.errorresponse)
            cHibaUzenet &= pt.XmlbolEgyErtekKiolvas(cXml, "errorCode") & vbCrLf
            cHibaUzenet &= pt.XmlbolEgyErtekKiolvas(cXml, "message") & vbCrLf


        End If
        pt.MainStatusz("")
        Return lRetVa
    End Function
    Function KetSzamlaXmlAzonos(cXml1 As String, cXml2 As String) As Boolean
        ' An empty string on either side counts as not identical.
        If cXml1 = "" Or cXml2 = "" Then Return False
        Dim MezokListaja() As String = {"invoiceNumber", "invoiceIssueDate", "invoiceGrossAmount", "invoiceNetAmount", "currencyCode"}
        Dim customerVatStatus As String = pt.XmlbolEgyErtekKiolvas(cXml1, "customerVatStatus")
        ' Only the first XML's VAT status decides the field list.
        If customerVatStatus <> "PRIVATE_PERSON" Then
            ' Each ReDim Preserve grows the array by one, from 5 elements to 6, 7 and then 8
            ' fields, and the next line fills the new last slot.
            ReDim Preserve MezokListaja(MezokListaja.Length)
            MezokListaja(MezokListaja.Length - 1) = "customerName"

            ReDim Preserve MezokListaja(MezokListaja.Length)
            MezokListaja(MezokListaja.Length - 1) = "paymentMethod"

            ReDim Preserve MezokListaja(MezokListaja.Length)
            MezokListaja(MezokListaja.Length - 1) = "paymentDate"

        End If
        For Mezo As Integer = 0 To UBound(MezokListaja)
            ' A field that is missing or blank in either XML makes the two invoices count as
            ' different, even if both are blank.
            If pt.Strim(pt.XmlbolEgyErtekKiolvas(cXml1, MezokListaja(Mezo)), "", False) = "" Or pt.Strim(pt.XmlbolEgyErtekKiolvas(cXml2, MezokListaja(Mezo)), "", False) = "" Then Return False
            If pt.UA(pt.XmlbolEgyErtekKiolvas(cXml1, MezokListaja(Mezo)), -1) <> pt.UA(pt.XmlbolEgyErtekKiolvas(cXml2, MezokListaja(Mezo)), -1) Then Return False
        Next
        Return True
    End Function

End Class
