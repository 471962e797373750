' OnlineSzamla_30 – helyi szerver: a NAV Online Számla szervere itt nem érhető el, ezért a kérések
' ezt a folyamaton belüli helyettesítőt érik el. Minden beküldött számlát és érvénytelenítést egy
' helyi mappában (AppSettings.TaroloMappa\eles vagy \teszt) tárol tranzakciónként egy XML fájlban,
' minden beküldéshez új tranzakcióazonosítót ad, és a státusz-, számlaellenőrző-, számlaadat-,
' kivonat- és adózó-lekérdezésekre a tárolt adatokból válaszol (adózót a beküldött számlákból ismer).
' A technikai felhasználót az első bejelentkezéskor jegyzi fel, utána a jelszavát ellenőrzi.
Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Answers NAV Online Számla 3.0 requests inside the process, where the real service would be
''' reached over the network. Feldolgoz parses the request XML and checks the technical user, or
''' records it the first time it appears. It then dispatches on the root element name and wraps the
''' result in a Response element, or in a GeneralErrorResponse built from NavHiba. One lock
''' serialises all requests, and submissions are saved as one XML file per transaction in a test or
''' a live folder. Szamlak rebuilds the live invoices from these files on every query, and
''' submissions are validated at once, so each stored status is final.
''' </summary>
Friend Class NavHiba
    Inherits Exception
    Public ReadOnly Kod As String
    Public Sub New(cKod As String, cUzenet As String)
        MyBase.New(cUzenet)
        Kod = cKod
    End Sub
End Class

''' <summary>Egy élő (be nem fogadott vagy érvénytelenített számlát nem tartalmazó) beküldött számla.</summary>
Friend Class TaroltSzamla
    Public cSzam, cKiallito, cVevo, cTranzakcio, cLogin As String
    Public nIndex As Integer
    Public eMuvelet As ManageInvoiceOperationType
    Public dBeerkezes As Date
    Public adat As Byte()
    Public xml As XElement
    Public ReadOnly Property dKelt As Date
        Get
            Return Date.ParseExact(Ertek(xml, "invoiceIssueDate"), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        End Get
    End Property
End Class

Friend Module HelyiSzerver
    Friend ReadOnly Api As XNamespace = "http://schemas.nav.gov.hu/OSA/3.0/api"
    Private Const nOldalMeret As Integer = 100
    Private ReadOnly zar As New Object
    Private ReadOnly tokenek As New Dictionary(Of String, Tuple(Of String, Date))

    Friend Function E(cNev As String, ParamArray tartalom() As Object) As XElement
        Return New XElement(Api + cNev, tartalom)
    End Function

    ''' <summary>Az útvonal elemeit (helyi név szerint) egymás leszármazottai között keresi; nincs ilyen: Nothing.</summary>
    Friend Function Ertek(x As XElement, ParamArray aUt() As String) As String
        For Each cNev In aUt
            If x Is Nothing Then Return Nothing
            x = x.Descendants().FirstOrDefault(Function(d) d.Name.LocalName = cNev)
        Next
        Return If(x Is Nothing, Nothing, x.Value)
    End Function

    Friend Function Hash(c As String) As String
        Using sha = SHA512.Create()
            Return String.Concat(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(If(c, ""))).Select(Function(b) b.ToString("X2")))
        End Using
    End Function

    Private Function Datum(d As Date) As String
        Return d.ToString("yyyy-MM-ddTHH:mm:ss.fffZ", Globalization.CultureInfo.InvariantCulture)
    End Function

    Friend Function Hiba(cKod As String, cUzenet As String) As XElement
        Return E("GeneralErrorResponse", E("result", E("funcCode", "ERROR"), E("errorCode", cKod), E("message", cUzenet)))
    End Function

    ''' <summary>Feldolgozza a kérés XML-t; a válasz a kérés nevének megfelelő Response elem, hiba esetén GeneralErrorResponse.</summary>
    Friend Function Feldolgoz(cKeres As String, lTeszt As Boolean) As XElement
        Try
            Dim k As XElement
            Try
                k = XDocument.Parse(cKeres).Root
            Catch ex As Exception
                Throw New NavHiba("INVALID_REQUEST", "A kérés nem értelmezhető XML: " & ex.Message)
            End Try
            SyncLock zar
                Dim cMappa = Path.Combine(Utils.beallitas.TaroloMappa, If(lTeszt, "teszt", "eles"))
                Directory.CreateDirectory(Path.Combine(cMappa, "tranzakciok"))
                Dim cAdoszam = Ertek(k, "user", "taxNumber"), cLogin = Ertek(k, "user", "login")
                ' Users are not set up in advance as on the NAV portal: the first request with a
                ' tax number and login stores its password hash, and only later requests are
                ' compared against it. The requestSignature is never checked here, whereas the
                ' real service rejects a wrong signature.
                Felhasznalo(cMappa, cAdoszam, cLogin, Ertek(k, "user", "passwordHash"))
                Dim torzs As Object
                Select Case k.Name.LocalName
                    Case "TokenExchangeRequest"
                        Dim cToken = Guid.NewGuid().ToString("N").ToUpperInvariant()
                        tokenek(cToken) = Tuple.Create(cAdoszam & "|" & cLogin, Date.UtcNow.AddMinutes(5))
                        ' The token is only Base64-encoded, not encrypted with the exchange key as
                        ' on the real service, so the client side decodes it without any key.
                        torzs = {E("encodedExchangeToken", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(cToken))),
                                 E("tokenValidityFrom", Datum(Date.UtcNow)), E("tokenValidityTo", Datum(tokenek(cToken).Item2))}
                    Case "ManageInvoiceRequest", "ManageAnnulmentRequest"
                        torzs = Bekuldes(k, cMappa, cAdoszam, cLogin, k.Name.LocalName = "ManageAnnulmentRequest")
                    Case "QueryTransactionStatusRequest"
                        torzs = Statusz(cMappa, cAdoszam, Ertek(k, "transactionId"))
                    Case "QueryInvoiceCheckRequest"
                        torzs = E("invoiceCheckResult", (Keres(cMappa, cAdoszam, k) IsNot Nothing).ToString().ToLowerInvariant())
                    Case "QueryInvoiceDataRequest"
                        Dim sz = Keres(cMappa, cAdoszam, k)
                        torzs = If(sz Is Nothing, Nothing, E("invoiceDataResult", E("invoiceData", Convert.ToBase64String(sz.adat)),
                            E("auditData", E("insdate", Datum(sz.dBeerkezes)), E("insCusUser", sz.cLogin), E("source", SourceType.XML.ToString()),
                              E("transactionId", sz.cTranzakcio), E("index", sz.nIndex)), E("compressedContentIndicator", "false")))
                    Case "QueryInvoiceDigestRequest"
                        torzs = Kivonat(cMappa, cAdoszam, k)
                    Case "QueryTaxpayerRequest"
                        torzs = Adozo(cMappa, CStr(k.Element(Api + "taxNumber")))
                    Case Else
                        Throw New NavHiba("INVALID_REQUEST", "Ismeretlen kérés: " & k.Name.LocalName)
                End Select
                Return E(k.Name.LocalName.Replace("Request", "Response"),
                         E("header", E("requestId", Ertek(k, "header", "requestId")), E("timestamp", Datum(Date.UtcNow))),
                         E("result", E("funcCode", "OK")), torzs)
            End SyncLock
        Catch ex As NavHiba
            Return Hiba(ex.Kod, ex.Message)
        Catch ex As Exception
            Return Hiba("OPERATION_FAILED", ex.Message)
        End Try
    End Function

    ''' <summary>Ellenőrzi a technikai felhasználót; az ismeretlent (adószám + login) az első belépéskor feljegyzi.</summary>
    Private Sub Felhasznalo(cMappa As String, cAdoszam As String, cLogin As String, cJelszoHash As String)
        If String.IsNullOrEmpty(cLogin) OrElse String.IsNullOrEmpty(cJelszoHash) OrElse cJelszoHash = Hash("") Then
            Throw New NavHiba("INVALID_SECURITY_USER", "Hiányzik a technikai felhasználó neve vagy jelszava.")
        End If
        If cAdoszam Is Nothing OrElse Not Text.RegularExpressions.Regex.IsMatch(cAdoszam, "^[0-9]{8}$") Then
            Throw New NavHiba("INVALID_REQUEST", "A felhasználó adószáma nem 8 számjegy: '" & cAdoszam & "'")
        End If
        Dim cFajl = Path.Combine(cMappa, "felhasznalok.xml")
        Dim x = If(File.Exists(cFajl), XElement.Load(cFajl), New XElement("felhasznalok"))
        Dim f = x.Elements("felhasznalo").FirstOrDefault(Function(e) e.@taxNumber = cAdoszam AndAlso e.@login = cLogin)
        If f Is Nothing Then
            x.Add(New XElement("felhasznalo", New XAttribute("taxNumber", cAdoszam), New XAttribute("login", cLogin), New XAttribute("passwordHash", cJelszoHash)))
            x.Save(cFajl)
        ElseIf f.@passwordHash <> cJelszoHash Then
            Throw New NavHiba("INVALID_SECURITY_USER", "Helytelen authentikációs adatok.")
        End If
    End Sub

    Private Function UjTranzakcioId(cMappa As String) As String
        Const cJelek = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim b(15) As Byte
        Using rng = RandomNumberGenerator.Create()
            Do
                rng.GetBytes(b)
                Dim cId = New String(b.Select(Function(x) cJelek(x Mod cJelek.Length)).ToArray())
                If Not File.Exists(Path.Combine(cMappa, "tranzakciok", cId & ".xml")) Then Return cId
            Loop
        End Using
    End Function

    ''' <summary>Számla vagy érvénytelenítés beküldése: új tranzakció, műveletenként azonnali feldolgozással.</summary>
    Private Function Bekuldes(k As XElement, cMappa As String, cAdoszam As String, cLogin As String, lErvenytelenites As Boolean) As Object
        Dim t As Tuple(Of String, Date) = Nothing
        Dim cToken = Ertek(k, "exchangeToken")
        If cToken Is Nothing OrElse Not tokenek.TryGetValue(cToken, t) OrElse t.Item1 <> cAdoszam & "|" & cLogin OrElse t.Item2 < Date.UtcNow Then
            Throw New NavHiba("INVALID_EXCHANGE_TOKEN", "Az adatcsere token érvénytelen vagy lejárt.")
        End If
        tokenek.Remove(cToken)
        Dim muveletek = k.Descendants(Api + If(lErvenytelenites, "annulmentOperation", "invoiceOperation")).Where(Function(x) x.Element(Api + "index") IsNot Nothing).ToList()
        If muveletek.Count = 0 Then Throw New NavHiba("INVALID_REQUEST", "A kérés nem tartalmaz műveletet.")
        Dim elo = Szamlak(cMappa)
        Dim cId = UjTranzakcioId(cMappa), dMost = Date.UtcNow
        Dim tr As New XElement("tranzakcio", New XAttribute("transactionId", cId), New XAttribute("taxNumber", cAdoszam), New XAttribute("login", cLogin),
                               New XAttribute("insDate", Datum(dMost)), New XAttribute("annulment", lErvenytelenites))
        For Each m In muveletek
            Dim nIndex = CInt(Ertek(m, "index"))
            Dim cMuvelet = Ertek(m, If(lErvenytelenites, "annulmentOperation", "invoiceOperation"))
            Dim adat = Convert.FromBase64String(Ertek(m, If(lErvenytelenites, "invoiceAnnulment", "invoiceData")))
            Dim cSzam As String = "", cKod As String = "", cUzenet As String = ""
            Dim xml As XElement = Nothing
            Try
                xml = XDocument.Load(New MemoryStream(adat)).Root
                cSzam = Ertek(xml, If(lErvenytelenites, "annulmentReference", "invoiceNumber"))
            Catch ex As Exception
                cKod = "SCHEMA_VIOLATION" : cUzenet = ex.Message
            End Try
            If cKod = "" AndAlso lErvenytelenites Then
                Dim sz = elo.FirstOrDefault(Function(s) s.cKiallito = cAdoszam AndAlso s.cSzam = cSzam)
                If sz Is Nothing Then
                    cKod = "ANNULMENT_REFERENCE_NOT_FOUND" : cUzenet = "Nincs érvényes adatszolgáltatás ezzel a számlaszámmal: " & cSzam
                Else
                    ' The annulment takes effect immediately, while on the real service a
                    ' technical annulment only applies after it is approved on the web interface.
                    elo.Remove(sz)
                End If
            ElseIf cKod = "" Then
                ' Schema validation runs only when invoiceData.xsd sits next to the program;
                ' without that file any well-formed XML passes this step, unlike the real service,
                ' which always validates.
                Sema(adat, cKod, cUzenet)
                If cKod = "" AndAlso String.IsNullOrEmpty(cSzam) Then cKod = "SCHEMA_VIOLATION" : cUzenet = "Hiányzik a számla sorszáma (invoiceNumber)."
                If cKod = "" AndAlso Ertek(xml, "supplierInfo", "supplierTaxNumber", "taxpayerId") <> cAdoszam Then
                    cKod = "INVALID_SUPPLIER_TAX_NUMBER" : cUzenet = "A számla kibocsátójának adószáma eltér a bejelentkezett adózóétól (" & cAdoszam & ")."
                End If
                If cKod = "" AndAlso elo.Any(Function(s) s.cKiallito = cAdoszam AndAlso s.cSzam = cSzam) Then
                    cKod = "INVOICE_NUMBER_NOT_UNIQUE" : cUzenet = "Ezzel a sorszámmal már van befogadott számla: " & cSzam
                End If
                If cKod = "" Then elo.Add(New TaroltSzamla With {.cSzam = cSzam, .cKiallito = cAdoszam})
            End If
            ' Each operation gets its final DONE or ABORTED status within this same call, whereas
            ' the real service processes submissions asynchronously and reports intermediate
            ' statuses first.
            tr.Add(New XElement("muvelet", New XAttribute("index", nIndex), New XAttribute("operation", cMuvelet), New XAttribute("invoiceNumber", If(cSzam, "")),
                                New XAttribute("invoiceStatus", If(cKod = "", InvoiceStatusType.DONE, InvoiceStatusType.ABORTED).ToString()),
                                New XAttribute("validationResultCode", If(cKod = "", "", "ERROR")), New XAttribute("validationErrorCode", cKod),
                                New XAttribute("message", cUzenet), Convert.ToBase64String(adat)))
        Next
        tr.Save(Path.Combine(cMappa, "tranzakciok", cId & ".xml"))
        Return E("transactionId", cId)
    End Function

    ''' <summary>Ha a program mappájában ott az invoiceData.xsd, a számla XML-t aszerint is ellenőrzi.</summary>
    Private Sub Sema(adat As Byte(), ByRef cKod As String, ByRef cUzenet As String)
        Dim cXsd = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "invoiceData.xsd")
        If Not File.Exists(cXsd) Then Exit Sub
        Dim cTmp = Path.GetTempFileName()
        Try
            File.WriteAllBytes(cTmp, adat)
            Dim c = Utils.XsdXmlSchemaValidate(cTmp, cXsd)
            If c <> "XML OK" Then cKod = "SCHEMA_VIOLATION" : cUzenet = c
        Finally
            File.Delete(cTmp)
        End Try
    End Sub

    ''' <summary>Az élő számlák a tranzakciók időrendjében: befogadott beküldések, érvénytelenítés nélkül.</summary>
    Private Function Szamlak(cMappa As String) As List(Of TaroltSzamla)
        Dim lista As New List(Of TaroltSzamla)
        Dim trk = Directory.GetFiles(Path.Combine(cMappa, "tranzakciok"), "*.xml").Select(Function(f) XElement.Load(f)).OrderBy(Function(x) x.@insDate)
        For Each tr In trk
            For Each m In tr.Elements("muvelet").Where(Function(x) x.@invoiceStatus = InvoiceStatusType.DONE.ToString())
                If CBool(tr.@annulment) Then
                    lista.RemoveAll(Function(s) s.cKiallito = tr.@taxNumber AndAlso s.cSzam = m.@invoiceNumber)
                Else
                    Dim adat = Convert.FromBase64String(m.Value)
                    Dim xml = XDocument.Load(New MemoryStream(adat)).Root
                    lista.Add(New TaroltSzamla With {.cSzam = m.@invoiceNumber, .cKiallito = tr.@taxNumber,
                        .cVevo = If(Ertek(xml, "customerInfo", "customerTaxNumber", "taxpayerId"), ""),
                        .cTranzakcio = tr.@transactionId, .cLogin = tr.@login, .nIndex = CInt(m.@index),
                        .eMuvelet = [Enum].Parse(GetType(ManageInvoiceOperationType), m.@operation),
                        .dBeerkezes = Date.Parse(tr.@insDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal),
                        .adat = adat, .xml = xml})
                End If
            Next
        Next
        Return lista
    End Function

    Private Function Statusz(cMappa As String, cAdoszam As String, cId As String) As Object
        Dim cFajl = Path.Combine(cMappa, "tranzakciok", If(cId, "") & ".xml")
        Dim tr = If(cId <> "" AndAlso File.Exists(cFajl), XElement.Load(cFajl), Nothing)
        If tr Is Nothing OrElse tr.@taxNumber <> cAdoszam Then Throw New NavHiba("INVALID_REQUEST", "A tranzakció nem található: " & cId)
        Return E("processingResults",
                 tr.Elements("muvelet").Select(Function(m) E("processingResult", E("index", m.@index), E("invoiceNumber", m.@invoiceNumber),
                     E("invoiceStatus", m.@invoiceStatus), E("validationResultCode", m.@validationResultCode),
                     E("validationErrorCode", m.@validationErrorCode), E("message", m.@message))),
                 E("originalRequestVersion", "3.0"))
    End Function

    ''' <summary>Számla keresése sorszám szerint: kimenőnél a kérdező a kibocsátó, bejövőnél a vevő.</summary>
    Private Function Keres(cMappa As String, cAdoszam As String, k As XElement) As TaroltSzamla
        Dim cSzam = Ertek(k, "invoiceNumberQuery", "invoiceNumber")
        Dim lKimeno = Ertek(k, "invoiceNumberQuery", "invoiceDirection") = InvoiceDirectionType.OUTBOUND.ToString()
        Return Szamlak(cMappa).LastOrDefault(Function(s) s.cSzam = cSzam AndAlso If(lKimeno, s.cKiallito, s.cVevo) = cAdoszam)
    End Function

    Private Function Kivonat(cMappa As String, cAdoszam As String, k As XElement) As Object
        Dim lKimeno = Ertek(k, "invoiceDirection") = InvoiceDirectionType.OUTBOUND.ToString()
        Dim dTol = Date.Parse(Ertek(k, "invoiceIssueDate", "dateFrom"), Globalization.CultureInfo.InvariantCulture)
        Dim dIg = Date.Parse(Ertek(k, "invoiceIssueDate", "dateTo"), Globalization.CultureInfo.InvariantCulture)
        Dim cPartner = Ertek(k, "additionalQueryParams", "taxNumber")
        Dim talalat = Szamlak(cMappa).Where(Function(s) If(lKimeno, s.cKiallito, s.cVevo) = cAdoszam AndAlso s.dKelt >= dTol AndAlso s.dKelt <= dIg AndAlso
                                                (String.IsNullOrEmpty(cPartner) OrElse If(lKimeno, s.cVevo, s.cKiallito) = cPartner)).
                                      OrderBy(Function(s) s.dKelt).ThenBy(Function(s) s.cSzam).ToList()
        Dim nOldal = Math.Max(1, CInt(Val(Ertek(k, "page"))))
        Dim nOldalak = CInt(Math.Ceiling(talalat.Count / nOldalMeret))
        Return E("invoiceDigestResult", E("currentPage", nOldal), E("availablePage", nOldalak),
                 talalat.Skip((nOldal - 1) * nOldalMeret).Take(nOldalMeret).Select(Function(s) E("invoiceDigest",
                     E("invoiceNumber", s.cSzam), E("invoiceOperation", s.eMuvelet.ToString()), E("invoiceIssueDate", s.dKelt.ToString("yyyy-MM-dd")),
                     E("supplierTaxNumber", s.cKiallito), E("supplierName", Ertek(s.xml, "supplierName")),
                     E("customerTaxNumber", s.cVevo), E("customerName", Ertek(s.xml, "customerName")),
                     E("currency", Ertek(s.xml, "currencyCode")), E("invoiceNetAmount", If(Ertek(s.xml, "invoiceNetAmount"), "0")),
                     E("invoiceVatAmount", If(Ertek(s.xml, "invoiceVatAmount"), "0")), E("transactionId", s.cTranzakcio), E("insDate", Datum(s.dBeerkezes)))))
    End Function

    ''' <summary>Adózó adatai a legutóbbi olyan élő számlából, amelyen kibocsátóként vagy vevőként szerepel.</summary>
    Private Function Adozo(cMappa As String, cKeresett As String) As Object
        ' Taxpayer data comes only from invoices submitted here, not from the tax register. A tax
        ' number that appears on none of them reports taxpayerValidity false.
        Dim lista = Szamlak(cMappa)
        Dim sz = lista.LastOrDefault(Function(s) s.cKiallito = cKeresett)
        Dim cSzerep = "supplier"
        If sz Is Nothing Then sz = lista.LastOrDefault(Function(s) s.cVevo = cKeresett) : cSzerep = "customer"
        If sz Is Nothing Then Return E("taxpayerValidity", "false")
        Dim cim = sz.xml.Descendants().FirstOrDefault(Function(d) d.Name.LocalName = cSzerep & "Address")
        Dim adoszam = sz.xml.Descendants().FirstOrDefault(Function(d) d.Name.LocalName = cSzerep & "TaxNumber")
        Dim cUtca = If(Ertek(cim, "streetName"), Ertek(cim, "additionalAddressDetail"))
        Return {E("infoDate", Datum(sz.dBeerkezes)), E("taxpayerValidity", "true"),
                E("taxpayerData", E("taxpayerName", Ertek(sz.xml, cSzerep & "Name")),
                  E("taxNumberDetail", E("taxpayerId", cKeresett), E("vatCode", Ertek(adoszam, "vatCode")), E("countyCode", Ertek(adoszam, "countyCode"))),
                  E("taxpayerAddressList", E("taxpayerAddressItem", E("taxpayerAddressType", "HQ"),
                    E("taxpayerAddress", E("countryCode", Ertek(cim, "countryCode")), E("postalCode", Ertek(cim, "postalCode")), E("city", Ertek(cim, "city")),
                      E("streetName", cUtca), E("publicPlaceCategory", Ertek(cim, "publicPlaceCategory")), E("number", Ertek(cim, "number")),
                      E("building", Ertek(cim, "building")), E("door", Ertek(cim, "door"))))))}
    End Function
End Module
