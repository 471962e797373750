' OnlineSzamla_30 – kérések: helyettesíti a NAV Online Számla 3.0 kliens könyvtár (OnlineSzamla_30.dll)
' kérésosztályait a program által hívott tagokkal. Minden kérés a GenXML-lel XML-t készít (fejléc,
' technikai felhasználó jelszó-hash-sel és aláírással, szoftveradatok, törzs), a Send elküldi a helyi
' szervernek (HelyiSzerver.vb), és a választ a "response" (hiba esetén az "errorresponse") mezőbe
' teszi, a típusos eredményt pedig a kérés tulajdonságaiba tölti.
Imports System.Globalization

''' <summary>
''' Each request builds its XML in GenXML from a header, a user block with hashes, optional software
''' data and the body returned by its Torzs override. Send passes that text directly to
''' HelyiSzerver.Feldolgoz instead of posting it over HTTPS. A GeneralErrorResponse is stored only
''' in errorresponse. Any other reply is kept in response and handed to ValaszFeldolgoz to fill the
''' typed result fields.
''' </summary>
Public MustInherit Class BasicOnlineInvoiceRequestType
    Public software As SoftwareType
    Public response As String
    Public errorresponse As String

    Protected MustOverride ReadOnly Property KeresNeve As String
    Protected MustOverride Function Torzs() As Object
    Protected MustOverride Sub ValaszFeldolgoz(v As XElement)

    Public Function GenXML() As String
        Dim cId = "RID" & Guid.NewGuid().ToString("N").Substring(0, 27).ToUpperInvariant()
        Dim dMost = Date.UtcNow
        Dim szoftver = If(software Is Nothing, Nothing, E("software", E("softwareId", software.softwareId), E("softwareName", software.softwareName),
            E("softwareOperation", software.softwareOperation.ToString()), E("softwareMainVersion", software.softwareMainVersion),
            E("softwareDevName", software.softwareDevName), E("softwareDevContact", software.softwareDevContact),
            E("softwareDevCountryCode", software.softwareDevCountryCode), E("softwareDevTaxNumber", software.softwareDevTaxNumber)))
        Return E(KeresNeve,
                 E("header", E("requestId", cId), E("timestamp", dMost.ToString("yyyy-MM-ddTHH:mm:ss.fffZ", CultureInfo.InvariantCulture)),
                   E("requestVersion", "3.0"), E("headerVersion", "1.0")),
                 E("user", E("login", Utils.login), E("passwordHash", New XAttribute("cryptoType", "SHA-512"), Hash(Utils.password)),
                   E("taxNumber", Utils.taxNumber),
                   E("requestSignature", New XAttribute("cryptoType", "SHA-512"), Hash(cId & dMost.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) & Utils.signKey))),
                 szoftver, Torzs()).ToString()
    End Function

    Public Sub Send(cXml As String)
        response = Nothing
        errorresponse = Nothing
        Dim v = HelyiSzerver.Feldolgoz(cXml, Utils.tesztUsed)
        If v.Name.LocalName = "GeneralErrorResponse" Then
            errorresponse = v.ToString()
        Else
            response = v.ToString()
            ValaszFeldolgoz(v)
        End If
    End Sub
End Class

Public Class SzlaTokenExchangeRequest
    Inherits BasicOnlineInvoiceRequestType
    Public decodedExchangeToken As String
    Protected Overrides ReadOnly Property KeresNeve As String = "TokenExchangeRequest"
    Protected Overrides Function Torzs() As Object
        Return Nothing
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        ' The token is read by Base64 decoding alone, since the local server does not encrypt it.
        ' Against the real service it would first have to be decrypted with the exchange key.
        decodedExchangeToken = Text.Encoding.UTF8.GetString(Convert.FromBase64String(Ertek(v, "encodedExchangeToken")))
    End Sub
End Class

''' <summary>Közös rész a számla- és az érvénytelenítés-beküldéshez: adatcsere token, műveletek, tranzakció.</summary>
Public MustInherit Class ManageInvoiceRequestType
    Inherits BasicOnlineInvoiceRequestType
    Public exchangeToken As String
    Public Transaction As TransactionResponseType
    Private ReadOnly muveletek As New List(Of KeyValuePair(Of String, Byte()))

    Protected Sub Hozzaad(cMuvelet As String, cFajl As String)
        muveletek.Add(New KeyValuePair(Of String, Byte())(cMuvelet, IO.File.ReadAllBytes(cFajl)))
    End Sub
    Protected Function MuveletekXml(cLista As String, cElem As String, cAdat As String) As Object
        Return {E("exchangeToken", exchangeToken),
                E(cLista, muveletek.Select(Function(m, i) E(cElem, E("index", i + 1), E(cElem, m.Key), E(cAdat, Convert.ToBase64String(m.Value)))))}
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        Transaction = New TransactionResponseType With {.transactionId = Ertek(v, "transactionId")}
    End Sub
End Class

Public Class SzlaManageInvoiceRequest
    Inherits ManageInvoiceRequestType
    Protected Overrides ReadOnly Property KeresNeve As String = "ManageInvoiceRequest"
    ''' <summary>A számla XML fájlt a megadott műveletként (CREATE, MODIFY, STORNO) veszi fel a beküldendők közé.</summary>
    Public Sub AddSzamlaXmlfromFile(cFajl As String, eMuvelet As ManageInvoiceOperationType)
        Hozzaad(eMuvelet.ToString(), cFajl)
    End Sub
    Protected Overrides Function Torzs() As Object
        Return MuveletekXml("invoiceOperations", "invoiceOperation", "invoiceData")
    End Function
End Class

Public Class SzlaManageAnnulmentRequest
    Inherits ManageInvoiceRequestType
    Protected Overrides ReadOnly Property KeresNeve As String = "ManageAnnulmentRequest"
    ''' <summary>Az érvénytelenítő (InvoiceAnnulment) XML fájlt veszi fel a beküldendők közé.</summary>
    Public Sub AddSzamlaXmlfromFile(cFajl As String)
        Hozzaad("ANNUL", cFajl)
    End Sub
    Protected Overrides Function Torzs() As Object
        Return MuveletekXml("annulmentOperations", "annulmentOperation", "invoiceAnnulment")
    End Function
End Class

Public Class SzlaQueryTransactionStatus
    Inherits BasicOnlineInvoiceRequestType
    Public returnOriginalRequest As Boolean
    Public InvoiceStatus As QueryTransactionStatusResponseType
    Private cTranzakcio As String
    Protected Overrides ReadOnly Property KeresNeve As String = "QueryTransactionStatusRequest"
    Public Sub SetTransactionID(cId As String)
        cTranzakcio = cId
    End Sub
    Protected Overrides Function Torzs() As Object
        Return {E("transactionId", cTranzakcio), E("returnOriginalRequest", returnOriginalRequest.ToString().ToLowerInvariant())}
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        InvoiceStatus = New QueryTransactionStatusResponseType
        InvoiceStatus.result.funcCode = [Enum].Parse(GetType(FunctionCodeType), Ertek(v, "result", "funcCode"))
        If v.Element(Api + "processingResults") Is Nothing Then Exit Sub
        InvoiceStatus.processingResults = New ProcessingResultListType With {
            .processingResult = v.Descendants(Api + "processingResult").Select(Function(p) New ProcessingResultType With {
                .index = CInt(Ertek(p, "index")), .invoiceNumber = Ertek(p, "invoiceNumber"),
                .invoiceStatus = [Enum].Parse(GetType(InvoiceStatusType), Ertek(p, "invoiceStatus")),
                .validationResultCode = Ertek(p, "validationResultCode"), .validationErrorCode = Ertek(p, "validationErrorCode"),
                .message = Ertek(p, "message")}).ToArray()}
    End Sub
    Public Function getProcessingResultArray() As ProcessingResultType()
        Return InvoiceStatus.processingResults.processingResult
    End Function
End Class

Public Class SzlaQueryTaxpayer
    Inherits BasicOnlineInvoiceRequestType
    Public isValidTaxpayer As Boolean
    Public infoDate As Date
    Private cAdoszam As String
    Private adatok As taxPayerDatas
    Protected Overrides ReadOnly Property KeresNeve As String = "QueryTaxpayerRequest"
    Public Sub SetTaxNumber(cTorzsszam As String)
        cAdoszam = cTorzsszam
    End Sub
    Public ReadOnly Property getTaxPayerDatas As taxPayerDatas
        Get
            Return adatok
        End Get
    End Property
    Protected Overrides Function Torzs() As Object
        Return E("taxNumber", cAdoszam)
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        isValidTaxpayer = (Ertek(v, "taxpayerValidity") = "true")
        If Not isValidTaxpayer Then Exit Sub
        infoDate = Date.Parse(Ertek(v, "infoDate"), CultureInfo.InvariantCulture)
        Dim cAfa = Ertek(v, "taxNumberDetail", "vatCode")
        adatok = New taxPayerDatas With {
            .taxpayerName = Ertek(v, "taxpayerName"), .taxpayerShortName = Ertek(v, "taxpayerShortName"),
            .taxPayerTaxNumber = Ertek(v, "taxNumberDetail", "taxpayerId") & If(String.IsNullOrEmpty(cAfa), "", "-" & cAfa & "-" & Ertek(v, "taxNumberDetail", "countyCode")),
            .postalCode = Ertek(v, "taxpayerAddress", "postalCode"), .city = Ertek(v, "taxpayerAddress", "city"),
            .streetName = Ertek(v, "taxpayerAddress", "streetName"), .publicPlaceCategory = Ertek(v, "taxpayerAddress", "publicPlaceCategory"),
            .building = Ertek(v, "taxpayerAddress", "building"), .number = Ertek(v, "taxpayerAddress", "number"), .door = Ertek(v, "taxpayerAddress", "door")}
    End Sub
End Class

Public Class SzlaQueryInvoiceCheckRequest
    Inherits BasicOnlineInvoiceRequestType
    Public invoiceNumberQuery As InvoiceNumberQueryType
    Public isFoundInvoice As Boolean
    Protected Overrides ReadOnly Property KeresNeve As String = "QueryInvoiceCheckRequest"
    Protected Overrides Function Torzs() As Object
        Return SzamQuery(invoiceNumberQuery)
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        isFoundInvoice = (Ertek(v, "invoiceCheckResult") = "true")
    End Sub
    Friend Shared Function SzamQuery(q As InvoiceNumberQueryType) As XElement
        Return E("invoiceNumberQuery", E("invoiceNumber", q.invoiceNumber), E("invoiceDirection", q.invoiceDirection.ToString()))
    End Function
End Class

Public Class SzlaQueryInvoiceDataRequest
    Inherits BasicOnlineInvoiceRequestType
    Public invoiceNumberQuery As InvoiceNumberQueryType
    ''' <summary>A talált számla adatai; Nothing, ha nincs ilyen számla.</summary>
    Public InvoiceData As QueryInvoiceDataResponseType
    ''' <summary>A talált számla XML szövege.</summary>
    Public invoiceXML As String
    Protected Overrides ReadOnly Property KeresNeve As String = "QueryInvoiceDataRequest"
    Protected Overrides Function Torzs() As Object
        Return SzlaQueryInvoiceCheckRequest.SzamQuery(invoiceNumberQuery)
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        InvoiceData = Nothing : invoiceXML = Nothing
        If v.Element(Api + "invoiceDataResult") Is Nothing Then Exit Sub
        Dim r As New InvoiceDataResultType With {.invoiceData = Convert.FromBase64String(Ertek(v, "invoiceData"))}
        r.auditData.insdate = Date.Parse(Ertek(v, "auditData", "insdate"), CultureInfo.InvariantCulture)
        r.auditData.insCusUser = Ertek(v, "auditData", "insCusUser")
        r.auditData.source = [Enum].Parse(GetType(SourceType), Ertek(v, "auditData", "source"))
        r.auditData.transactionId = Ertek(v, "auditData", "transactionId")
        r.auditData.index = CInt(Ertek(v, "auditData", "index"))
        InvoiceData = New QueryInvoiceDataResponseType With {.invoiceDataResult = r}
        Using s As New IO.StreamReader(New IO.MemoryStream(r.invoiceData), Text.Encoding.UTF8, True)
            invoiceXML = s.ReadToEnd()
        End Using
    End Sub
End Class

Public Class SzlaQueryInvoiceDigestrequest
    Inherits BasicOnlineInvoiceRequestType
    Public page As Integer = 1
    Public invoiceDirection As InvoiceDirectionType
    Public mandatoryQueryParams As MandatoryQueryParamsType
    Public additionalQueryParams As AdditionalQueryParamsType
    Public DigestResult As InvoiceDigestResultType
    ''' <summary>A kivonat eredményének XML szövege.</summary>
    Public invoiceXML As String
    Private ReadOnly parameterek As New List(Of KeyValuePair(Of String, Object))
    Protected Overrides ReadOnly Property KeresNeve As String = "QueryInvoiceDigestRequest"

    ''' <summary>Lekérdezési paraméter pontokkal tagolt útvonallal; a SetParams állítja be őket.</summary>
    Public Sub AddParam(cUtvonal As String, oErtek As Object)
        parameterek.Add(New KeyValuePair(Of String, Object)(cUtvonal, oErtek))
    End Sub
    Public Sub SetParams()
        For Each p In parameterek
            Utils.SetPropertyEx(Me, p.Key, p.Value, True)
        Next
    End Sub
    Protected Overrides Function Torzs() As Object
        Dim d = If(mandatoryQueryParams Is Nothing, Nothing, mandatoryQueryParams.invoiceIssueDate)
        Return {E("page", page), E("invoiceDirection", invoiceDirection.ToString()),
                E("invoiceQueryParams",
                  E("mandatoryQueryParams", If(d Is Nothing, Nothing, E("invoiceIssueDate", E("dateFrom", d.dateFrom.ToString("yyyy-MM-dd")), E("dateTo", d.dateTo.ToString("yyyy-MM-dd"))))),
                  If(additionalQueryParams Is Nothing, Nothing, E("additionalQueryParams", E("taxNumber", additionalQueryParams.taxNumber))))}
    End Function
    Protected Overrides Sub ValaszFeldolgoz(v As XElement)
        Dim x = v.Element(Api + "invoiceDigestResult")
        invoiceXML = x.ToString()
        DigestResult = New InvoiceDigestResultType With {
            .currentPage = CInt(Ertek(x, "currentPage")), .availablePage = CInt(Ertek(x, "availablePage")),
            .invoiceDigest = x.Elements(Api + "invoiceDigest").Select(Function(d) New InvoiceDigestType With {
                .invoiceNumber = Ertek(d, "invoiceNumber"),
                .invoiceOperation = [Enum].Parse(GetType(ManageInvoiceOperationType), Ertek(d, "invoiceOperation")),
                .invoiceIssueDate = Date.Parse(Ertek(d, "invoiceIssueDate"), CultureInfo.InvariantCulture),
                .supplierTaxNumber = Ertek(d, "supplierTaxNumber"), .supplierName = Ertek(d, "supplierName"),
                .customerTaxNumber = Ertek(d, "customerTaxNumber"), .customerName = Ertek(d, "customerName"), .currency = Ertek(d, "currency"),
                .invoiceNetAmount = Decimal.Parse(Ertek(d, "invoiceNetAmount"), CultureInfo.InvariantCulture),
                .invoiceVatAmount = Decimal.Parse(Ertek(d, "invoiceVatAmount"), CultureInfo.InvariantCulture),
                .transactionId = Ertek(d, "transactionId"), .insDate = Date.Parse(Ertek(d, "insDate"), CultureInfo.InvariantCulture)}).ToArray()}
    End Sub
    Public Function getDigestListArray() As InvoiceDigestType()
        Return If(DigestResult Is Nothing, New InvoiceDigestType() {}, DigestResult.invoiceDigest)
    End Function
End Class
