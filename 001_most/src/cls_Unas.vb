' Wraps the UNAS webshop web service: each method builds an XML request string, sends it through
' UnasShopWSDLService together with the shared cAuth block, and reads the XML reply with LINQ to
' XML. The constructor must run first, because it picks one pt_t_webaruhaz settings row and builds
' cAuth from its credential columns. Orders come in through Szamlaz, which maps one order into an
' EgeszBizonylat with a VAT lookup, and through UjWebesRendelesekLetoltese, which feeds it the
' keys of orders that can be invoiced. Stock, prices, names and order or invoice status go back
' out through setStock, setProduct and setOrder. The product catalogue download fetches pages of
' 100 products and writes each page to pt_t_tetel in one transaction, with dicTetelIds shared
' between the two methods.
Imports most.unas_ServiceReference

Public Class cls_Unas


      ' 2. Változat
    Public lOk As Boolean = False
    ''' <summary>
    ''' The Auth XML block that every web service call in this class sends as its first argument. It
    ''' is built once in New and never changed afterwards.
    ''' </summary>
    Dim cAuth As String = ""  ' XML-ben benne a webáruház kulcsa
    ''' <summary>
    ''' The selected settings row, kept after construction because SzamlazhatoRendelesekSorszamai
    ''' later reads its "Induló dátum" column from row 0.
    ''' </summary>
    Dim dtPt_t_webaruhaz As DataTable
    ''' <summary>
    ''' Maps SKU to pt_t_tetel id. TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból rebuilds it
    ''' case-insensitively and UnasTetelTorzsValaszXmlFeldolgozasa adds newly inserted ids to it, so
    ''' that method relies on the download method having filled it first.
    ''' </summary>
    Dim dicTetelIds As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' An id of 0 selects the row flagged as default, and any other value selects that id. The four
    ''' UNAS columns of the first returned row are then placed into cAuth.
    ''' </summary>
    Public Sub New(Optional nPt_t_webaruhaz_id As Integer = 0)
        cAuth += "<?xml version='1.0' encoding='UTF-8' ?>"
        cAuth += "<Auth>"
        If nPt_t_webaruhaz_id = 0 Then
            ' LIMIT 1 means that when several rows are flagged as default, only the first one
            ' returned is used.
            dtPt_t_webaruhaz = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_webaruhaz WHERE [Alapértelmezett]=TRUE LIMIT 1")
            If dtPt_t_webaruhaz.Rows.Count = 0 Then
                pt.HibaUz("Nincs beállítva alapértelmezett webáruház a Fájl / Beállítások / Webáruház / UNAS... táblázatban.")
                lOk = False
                ' The early exit leaves cAuth holding only the XML header and the opening Auth
                ' tag, and lOk is False.
                Exit Sub
            End If
            lOk = True
        Else
            dtPt_t_webaruhaz = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_webaruhaz WHERE [id]=" & nPt_t_webaruhaz_id & " LIMIT 1")
            lOk = True
        End If
        With dtPt_t_webaruhaz.Rows(0)
            cAuth += "<Username>" & .Item("UNAS Username") & "</Username>"
            cAuth += "<PasswordCrypt>" & .Item("UNAS PasswordCrypt") & "</PasswordCrypt>"
            cAuth += "<ShopId>" & .Item("UNAS ShopId") & "</ShopId>"
            cAuth += "<AuthCode>" & .Item("UNAS AuthCode") & "</AuthCode>"
        End With
        cAuth += "</Auth>"
    End Sub

    ''' <summary>
    ''' Fetches one order by its key with getOrder and copies the customer, addresses, currency,
    ''' payment method and items into an EgeszBizonylat. It returns Nothing when the order is not
    ''' found, or when any step fails, because On Error jumps to Hiba, which reports the exception.
    ''' </summary>
    Public Function Szamlaz(ByVal cKey As String) As cls_WebesAdatatvetel.EgeszBizonylat
        On Error GoTo Hiba


        Dim EgeszBizonylat As cls_WebesAdatatvetel.EgeszBizonylat

        Dim WS As New UnasShopWSDLService,
            cXmlMessage As String = ""

        cXmlMessage += "<?xml version='1.0' encoding='UTF-8' ?>"
        cXmlMessage += "<Params>"
        cXmlMessage += "<Key>" & cKey & "</Key>"
        cXmlMessage += "</Params>"
        Dim cValasz As String = WS.getOrder(cAuth, cXmlMessage)
        Dim xDok As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(cValasz)

        ' An empty Orders list in the reply means the key matched no order.
        If xDok.Element("Orders").Elements("Order").Count = 0 Then
            pt.HibaUz("A megadott rendelésszámot nem találta: " & cKey, , , False)
            Return Nothing
        End If

        With EgeszBizonylat
            ' The document type is the invoice value of cls_pt_t_bizonylatfej.te, converted to its
            ' string form.
            .SzamlaParameterek.cBizonylatTipusa = CType(cls_pt_t_bizonylatfej.te.szamla, String)
            With .Vevo.EgyebVevoAdatok
                .cEmail = xDok.Element("Orders").Element("Order").Element("Customer").Element("Email").Value.ToString
                ' These paths are read without Nothing checks, so a missing Email or TaxNumber
                ' element raises an error and control ends at Hiba.
                .cAdoszam = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("TaxNumber").Value.ToString

                ' The mobile number is preferred. If it is blank after trimming, the trimmed Phone
                ' value is used instead. For example, Mobile "  " with Phone "123" gives cTel
                ' "123".
                If Strim(xDok.Element("Orders").Element("Order").Element("Customer").Element("Contact").Element("Mobile").Value.ToString, , False) <> "" Then
                    .cTel = xDok.Element("Orders").Element("Order").Element("Customer").Element("Contact").Element("Mobile").Value.ToString
                Else
                    .cTel = Strim(xDok.Element("Orders").Element("Order").Element("Customer").Element("Contact").Element("Phone").Value.ToString)
                End If

                ' Customer Id is optional here. When it is absent, cUgyfelkod keeps whatever value
                ' it already had.
                If Not IsNothing(xDok.Element("Orders").Element("Order").Element("Customer").Element("Id")) Then
                    .cUgyfelkod = Strim(xDok.Element("Orders").Element("Order").Element("Customer").Element("Id").Value.ToString)
                End If

            End With
            With .SzamlaParameterek
                .cRendelesSorszama = cKey
                .cWebesAzonosito = cKey
                .cPenznem = xDok.Element("Orders").Element("Order").Element("Currency").Value.ToString
                .cFizetesiMod = xDok.Element("Orders").Element("Order").Element("Payment").Element("Name").Value.ToString
                .cElsodlegesNyelv = "HUN"
                .cMasodlagosNyelv = ""
                ' Closing text on the document, for example "Rendelés sorszáma: " followed by the
                ' key passed in.
                .cBizonylatZaroSzoveg = "Rendelés sorszáma: " & cKey
            End With
            With .Vevo.SzamlazasiCim
                ' Each XElement assigned to a string field is converted implicitly to its text
                ' content. The billing block reads Invoice and the postal block below reads
                ' Shipping.
                .cCim = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("Street")
                .cIrszam = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("ZIP")
                .cNev = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("Name")
                .cOrszag = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("Country")
                .cTelepules = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Invoice").Element("City")
            End With
            With .Vevo.PostazasiCim
                .cCim = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Shipping").Element("Street")
                .cIrszam = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Shipping").Element("ZIP")
                .cNev = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Shipping").Element("Name")
                .cOrszag = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Shipping").Element("Country")
                .cTelepules = xDok.Element("Orders").Element("Order").Element("Customer").Element("Addresses").Element("Shipping").Element("City")
            End With

            ' Sizes the item array to the number of Item elements. With zero items the bound is
            ' -1, which gives an empty array, and the loop below does not run.
            ReDim .Tetelek(xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").Count - 1)

            ' Only active VAT rows can be matched. The table is read once and reused for every
            ' item.
            Dim Afakulcsok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [Aktív]=TRUE")

            For i = 0 To xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").Count - 1
                With .Tetelek(i)
                    .cAfaKulcs = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Vat").Value.ToString
                    .cCikkszam = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Sku")
                    ' The SKU is stored in upper case whatever case UNAS sent.
                    .cCikkszam = UCase(.cCikkszam)
                    .cMegjegyzes = ""
                    .cMegnevezes = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Name")

                    ' The unit "db" is renamed to "Darab". Every other unit text is copied
                    ' unchanged.
                    If xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Unit") = "db" Then
                        .cMertekegyseg = "Darab"
                    Else
                        .cMertekegyseg = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Unit")
                    End If

                    ' When CegMobilData() is true, the text "27%" is shortened to "27" before the
                    ' VAT name comparison below.
                    If CegMobilData() Then
                        If pt.Strim(.cAfaKulcs) = "27%" Then .cAfaKulcs = "27"
                    End If

                    ' ÁFA kulcs beállítása, és nettó ár számítása
                    Dim lOk As Boolean = False
                    ' This local lOk hides the class field. After Exit For, j still points at the
                    ' matching row. For example, with names "5","18","27" and cAfaKulcs "27", j
                    ' ends at 2.
                    Dim j As Integer
                    For j = 0 To Afakulcsok.Rows.Count - 1
                        If pt.Strim(Afakulcsok.Rows(j).Item("ÁFA neve")) = pt.Strim(.cAfaKulcs) Then
                            lOk = True
                            Exit For
                        End If
                    Next

                    ' A matched rate turns the gross unit price into a net price using that row's
                    ' "ÁFA kulcs". With no matching active VAT name, the net unit price is 0.
                    If lOk Then
                        ' PriceGross is converted implicitly from the element text to Single.
                        Dim nBruttoEgysegar As Single = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("PriceGross")
                        .nEgysegarNetto = Netto(nBruttoEgysegar, Afakulcsok.Rows(j).Item("ÁFA kulcs"))
                    Else
                        .nEgysegarNetto = 0
                    End If

                    ' When VanIlyenModul(40) is true, the issuing warehouse name is set to "*".
                    ' Otherwise it is left as it was.
                    If VanIlyenModul(40) Then
                        .cRaktarNeveKiadashoz = "*"
                    End If
                    .nMennyiseg = xDok.Element("Orders").Element("Order").Element("Items").Elements("Item").ElementAt(i).Element("Quantity")
                End With
            Next

            ' The normal path returns here, so the Hiba label below is reached only through On
            ' Error.
            Return EgeszBizonylat

        End With
Hiba:
        pt.HibaUz("UNAS adatok lekérése közben hiba történt.", Err.GetException)
        Return Nothing
    End Function

    Private Sub SrIni()
    End Sub

    ''' <summary>
    ''' Sends one "modify" Product per SKU, each with a single Stock quantity, in one setStock call.
    ''' The two arrays are paired by index, so aMennyiség needs at least as many entries as
    ''' aCikkszam.
    ''' </summary>
    Public Function KeszletBeallitasa(aCikkszam() As String, aMennyiség() As Integer) As Boolean
        Dim WS As New UnasShopWSDLService,
            cUzenet As String

        cUzenet = ""
        cUzenet += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
        cUzenet += "<Products>"
        ' Empty arrays send an empty Products element. A reply with no Product elements then
        ' returns True.
        For i = 0 To aCikkszam.Count - 1
            cUzenet += "<Product>"
            cUzenet += "<Action>modify</Action>"
            cUzenet += "<Sku>" + aCikkszam(i) + "</Sku>"
            cUzenet += "<Stocks>"
            cUzenet += "<Stock>"
            cUzenet += "<Qty>" & aMennyiség(i) & "</Qty>"
            cUzenet += "</Stock>"
            cUzenet += "</Stocks>"
            cUzenet += "</Product>"
        Next
        cUzenet += "</Products>"

        Dim cValasz As String = WS.setStock(cAuth, cUzenet)
        Dim xValasz As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(cValasz)

        For Each xProduct In xValasz.Elements("Products").Elements("Product")
            ' Value on the Elements sequence gives the first match's text, or Nothing when Status
            ' is missing. Nothing compares equal to an empty string, so a missing Status is also
            ' treated as a failure.
            Dim cStatusz As String = xProduct.Elements("Status").Value
            If cStatusz <> "ok" Then
                Dim cSKU As String = xProduct.Elements("Sku").Value
                Dim cMessage As String = xProduct.Elements("Error").Value
                ' Only the first failing product is reported, with its SKU, its Error text and the
                ' full raw reply. The method then returns False without checking the rest.
                pt.HibaUz("Első hibás SKU: " & cSKU & vbCrLf & cMessage,, False, False, , cValasz)
                Return False
            End If
        Next

        Return True
    End Function


    ''' <summary>
    ''' Asks getStock for up to 999999 rows, then resizes both ByRef arrays to the product count and
    ''' fills them by index.
    ''' </summary>
    Public Sub KeszletLekerese(ByRef aCikkszam() As String, ByRef aMennyiseg() As Double)
        Dim WS As New UnasShopWSDLService,
            cUzenet As String

        cUzenet = ""
        cUzenet += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
        cUzenet += "<Params>"
        cUzenet += "<LimitNum>999999</LimitNum>"
        cUzenet += "</Params>"

        Dim cValasz As String = WS.getStock(cAuth, cUzenet)
        Dim xValasz As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(cValasz)
        Dim nTetelekSzama As Integer = xValasz.Element("Products").Elements("Product").Count

        ' With zero products both arrays are resized to bound -1, which leaves them empty.
        ReDim aCikkszam(nTetelekSzama - 1)
        ReDim aMennyiseg(nTetelekSzama - 1)

        For i = 0 To nTetelekSzama - 1
            ' The index runs over all child elements of Products, while the count covers only
            ' Product elements. The two line up only when Products contains nothing but Product
            ' children. Qty is converted implicitly to Double.
            aMennyiseg(i) = xValasz.Element("Products").Elements().ElementAt(i).Element("Stocks").Element("Stock").Element("Qty").Value
            aCikkszam(i) = xValasz.Element("Products").Elements().ElementAt(i).Element("Sku").Value
        Next
    End Sub

    ''' <summary>
    ''' First a "minimal" getProduct call counts the products. Then "full" pages of 100 are
    ''' requested with LimitStart and LimitNum, and each page goes to
    ''' UnasTetelTorzsValaszXmlFeldolgozasa. The method returns the total processed, 0 when the shop
    ''' lists nothing, or -1 when a page's transaction fails.
    ''' </summary>
    Public Function TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból(Optional dDateStart As Date = Nothing) As Integer
        Dim WS As New UnasShopWSDLService

        ' Builds the SKU-to-id map case-insensitively. If several rows share a SKU, the first id
        ' read is kept.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id],[Cikkszám] FROM pt_t_tetel")
        dicTetelIds = New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For Each dr As DataRow In dt.Rows
            Dim k = dr("Cikkszám").ToString()
            If Not dicTetelIds.ContainsKey(k) Then dicTetelIds.Add(k, CType(dr("id"), Integer))
        Next

        Dim cMessage As String = ""
        cMessage += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
        cMessage += "<Params>"
        cMessage += "   <ContentType>minimal</ContentType>"
        ' An omitted date is Date's default in year 1, so only a date after year 1 adds the
        ' DateStart filter, written in yyyy.MM.dd form.
        If Not IsNothing(dDateStart) Then
            If dDateStart.Year > 1 Then
                cMessage += "   <DateStart>" & Format(dDateStart, "yyyy.MM.dd") & "</DateStart>" ' Where only items created/modified from this date will be searched
            End If
        End If
        cMessage += "</Params>"
        Dim cValasz As String = WS.getProduct(cAuth, cMessage)
        Dim xValasz As System.Xml.Linq.XDocument
        Dim nOsszesTetel As Integer, nFeldolgozottTetel As Integer, nKuldendoTetel As Integer = 100, nKuldottTetelek As Integer = 0

        xValasz = System.Xml.Linq.XDocument.Parse(cValasz)
        ' The count from the minimal listing sets both the loop bound and the progress bar
        ' maximum.
        nOsszesTetel = xValasz.Element("Products").Elements("Product").Count
        If nOsszesTetel = 0 Then Return 0

        nFeldolgozottTetel = 0
        pt.frm_Main_ref.ProgressBarStart(nOsszesTetel, "UNAS tételek letöltése.", False)
        ' Example: with 250 products, pages start at 0, 100 and 200, the counts returned are 100,
        ' 100 and 50, and the loop stops at 250. A page that returns 0 ends the loop early.
        While nKuldottTetelek < nOsszesTetel
            cMessage = ""
            cMessage += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
            cMessage += "<Params>"
            cMessage += "   <ContentType>full</ContentType>"
            cMessage += "   <LimitNum>" & nKuldendoTetel & "</LimitNum>"
            cMessage += "   <LimitStart>" & nKuldottTetelek & "</LimitStart>"
            If Not IsNothing(dDateStart) Then
                If dDateStart.Year > 1 Then
                    cMessage += "   <DateStart>" & Format(dDateStart, "yyyy.MM.dd") & "</DateStart>" ' Where only items created/modified from this date will be searched
                End If
            End If
            cMessage += "</Params>"
            cValasz = WS.getProduct(cAuth, cMessage)
            ' The returned count includes products skipped as not live, so the offset moves
            ' forward by the full page even when few rows are written.
            Dim nHibaKod As Integer = UnasTetelTorzsValaszXmlFeldolgozasa(cValasz)
            If nHibaKod < 0 Then
                Return -1
            ElseIf nHibaKod = 0 Then
                Exit While
            End If
            nFeldolgozottTetel += nHibaKod
            nKuldottTetelek += nHibaKod
        End While
        pt.frm_Main_ref.ProgressBarStop()
        Return nFeldolgozottTetel
    End Function

    ''' <summary>
    ''' Writes one reply page to pt_t_tetel inside a single transaction. Only products in the "live"
    ''' state are imported. Each one is inserted or updated by SKU, and its sale price rows are
    ''' replaced. It returns the number of products seen, or -1 when EndTransaction fails.
    ''' </summary>
    Public Function UnasTetelTorzsValaszXmlFeldolgozasa(ByVal cXml As String) As Integer
        Dim xValasz As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(cXml)
        Dim nFeldolgozottTetel As Integer = 0

        ' Every statement queued with Add2Transaction below is committed together at
        ' EndTransaction.
        pt.SQL.BeginTransaction("UNAS tételek letöltése", Data.IsolationLevel.ReadCommitted)
        Dim Afakulcsok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [Aktív]=TRUE")
        For i = 0 To xValasz.Element("Products").Elements("Product").Count - 1
            Dim cCikkszam As String = "", cMegnevezes As String = "", cAfakulcs As String = "", nNettoAr As Single = 0, nAkcio_NettoAr As Single = 0,
                cAkcio_Kezdet As String = "", cAkcio_Vege As String = "", cTételcsoport As String = "", nKeszletMinimum As Single = 0, cVonalkód_XMLbol As String = "",
                cTermékLeírás_Short As String = "", cMertekegys As String = "", nSuly As Single = 0
            Dim dAkcio_Kezdet As Date, dAkcio_Vege As Date
            ' The progress bar advances once for every product, including skipped ones.
            pt.frm_Main_ref.ProgressBarLepj()

            ' Duplikált rekordok végett csak "live" verziókat veszünk
            If xValasz.Element("Products").Elements("Product").ElementAt(i).Element("State") = "live" Then
                cCikkszam = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Sku")
                cMegnevezes = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Name")
                cMertekegys = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Unit")
                ' MinimumQty is converted without a check. Weight is optional and stays 0 when
                ' missing.
                nKeszletMinimum = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("MinimumQty")
                If Not IsNothing(xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Weight")) Then
                    nSuly = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Weight")
                End If
                If IsNothing(xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Description")) Then
                    cTermékLeírás_Short = ""
                Else
                    ' The null-conditional chain gives Nothing when Description has no Short
                    ' child.
                    cTermékLeírás_Short = xValasz.Element("Products")?.Elements("Product")?.ElementAt(i)?.Element("Description")?.Element("Short")?.Value
                End If

                cAfakulcs = xValasz.Element("Products").Elements("Product").ElementAt(i).Element("Prices").Element("Vat")

                ' If several "normal" prices exist, the last one wins. A "sale" price sets the
                ' sale net price and its dates.
                For j = 0 To xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").Count - 1
                    Dim cPriceType As String = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").ElementAt(j).Element("Type")
                    If cPriceType = "normal" Then
                        nNettoAr = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").ElementAt(j).Element("Net")
                    ElseIf cPriceType = "sale" Then
                        nAkcio_NettoAr = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").ElementAt(j).Element("Net")
                        cAkcio_Kezdet = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").ElementAt(j).Element("Start")
                        cAkcio_Vege = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Prices").Elements("Price").ElementAt(j).Element("End")
                        ' A missing or empty Start or End gives an empty string. The sale then
                        ' runs from 2000-01-01, or up to 9998-12-31, which makes it open-ended.
                        If cAkcio_Kezdet = "" Then
                            dAkcio_Kezdet = New Date(2000, 1, 1)
                        Else
                            dAkcio_Kezdet = Str2DateTime(cAkcio_Kezdet)
                        End If

                        If cAkcio_Vege = "" Then
                            dAkcio_Vege = New Date(9998, 12, 31)
                        Else
                            dAkcio_Vege = Str2DateTime(cAkcio_Vege)
                        End If
                    End If
                Next

                ' The name of the last category with Type "base" becomes the item group.
                For j As Integer = 0 To xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Categories").Elements("Category").Count - 1
                    If xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Categories").Elements("Category").ElementAt(j).Element("Type") = "base" Then
                        cTételcsoport = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Categories").Elements("Category").ElementAt(j).Element("Name")
                    End If
                Next

                cVonalkód_XMLbol = ""
                ' Only the first parameter named "Vonalkód" is taken as the barcode.
                For j As Integer = 0 To xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Params").Elements("Param").Count - 1
                    If xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Params").Elements("Param").ElementAt(j).Element("Name").Value = "Vonalkód" Then
                        cVonalkód_XMLbol = xValasz.Element("Products").Elements("Product").ElementAt(i).Elements("Params").Elements("Param").ElementAt(j).Element("Value").Value
                        Exit For
                    End If
                Next j
            End If

            ' Products that are not live, or are live but have an empty SKU, are counted as
            ' processed without any database write.
            If cCikkszam = "" Then
                nFeldolgozottTetel += 1
                Continue For
            End If

            Dim cSQL As String = ""
            ' The lookup uses whatever comparer the map was built with. In the download method
            ' that comparer ignores case.
            Dim nTetelId As Integer = 0, lTalált As Boolean = dicTetelIds.TryGetValue(cCikkszam, nTetelId)

            ' The same SET list is used for the insert and the update. Only the update gets a
            ' WHERE clause, added below.
            If Not lTalált Then
                cSQL += "INSERT INTO pt_t_tetel SET "
            Else
                cSQL += "UPDATE pt_t_tetel SET "
            End If
            cSQL += "[Megnevezés]='" & SqlT(cMegnevezes) & "',"
            cSQL += "[pt_t_mennyisegiegyseg_id]=" & Megnevezes2Id(cMertekegys, "pt_t_mennyisegiegyseg", "Mértékegység", , True) & ","
            cSQL += "[Utolsó módosítás időpontja]=NOW(),"
            cSQL += "[Szolgáltatás]=FALSE,"
            cSQL += "[Cikkszám]='" & SqlT(cCikkszam) & "',"
            ' The barcode is written only when UNAS supplied one, so an update keeps an existing
            ' barcode otherwise.
            If cVonalkód_XMLbol <> "" Then
                cSQL += "[Vonalkód]='" & SqlT(cVonalkód_XMLbol) & "',"
            End If
            cSQL += "[Eladási nettó egységár]=" & SqlSzam(nNettoAr) & ","

            ' Matches the product's VAT name against the active rates after applying UA to both
            ' sides. nAfaSor keeps the index of the matched row.
            Dim lOK As Boolean = False, nAfaSor As Integer
            For nAfaSor = 0 To Afakulcsok.Rows.Count - 1
                If UA(Afakulcsok.Rows(nAfaSor).Item("ÁFA neve")) = UA(cAfakulcs) Then
                    lOK = True
                    Exit For
                End If
            Next

            ' The default rate is a fallback only when UNAS sent no VAT at all. A non-empty name
            ' that matches nothing still leads to the error below.
            If Not lOK AndAlso cAfakulcs = "" Then
                For nAfaSor = 0 To Afakulcsok.Rows.Count - 1
                    If CBool(Afakulcsok.Rows(nAfaSor).Item("Alapértelmezett")) Then
                        lOK = True
                        Exit For
                    End If
                Next
            End If

            ' Cancels the whole page, stops the progress bar and raises error 1. The message names
            ' the missing VAT, or the SKU when no VAT was given. The error propagates to the
            ' caller.
            If Not lOK Then
                pt.SQL.CancelTransaction()
                pt.frm_Main_ref.ProgressBarStop()
                Err.Raise(1, ,
                        "ÁFA kulcs hiányzik a Törzsadatok / ÁFA kulcsok menüpont alatt. " &
                        IIf(cAfakulcs <> "", "Keresett ÁFA neve: " & cAfakulcs, "A weben nincs megadva a " & cCikkszam & " tétel ÁFA kódja és alapértelmezett ÁFA sincs beállítva a MOST-ban."))
            End If
            ' The gross price is derived from the net price and the matched row's rate. The same
            ' row supplies the VAT id.
            cSQL += "[Eladási bruttó egységár]=" & SqlSzam(Brutto(nNettoAr, Afakulcsok.Rows(nAfaSor).Item("ÁFA kulcs"))) & ","
            cSQL += "[pt_t_afakulcs_id]=" & Afakulcsok.Rows(nAfaSor).Item("id") & ","

            ' The currency is always set to HUF, whatever UNAS sent.
            cSQL += "[Pénznem]='HUF',"
            cSQL += "[Készlet minimum]=" & SqlSzam(nKeszletMinimum) & ","
            cSQL += "[pt_t_tetel_csoport_id]=" & Megnevezes2Id(cTételcsoport, "pt_t_tetel_csoport", "Tétel csoport", , True) & ","
            cSQL += "[Egységsúly]=" & SqlSzam(nSuly) & ","
            cSQL += "[Termék részletes leírása]='" & SqlT(cTermékLeírás_Short) & "',"
            cSQL += "[Webáruházban megjelenik]=true "
            If lTalált Then
                cSQL += "WHERE [id]=" & nTetelId & " "
            End If

            Dim nInsertedTetelId As Integer
            ' For an insert, Add2Transaction supplies the new id. For an update, the known id
            ' replaces it, so the sale statements always target the right row.
            pt.SQL.Add2Transaction(cSQL, nInsertedTetelId)
            If lTalált Then
                nInsertedTetelId = nTetelId
            Else
                ' Adding the new SKU means a later duplicate in this run, or on a later page, is
                ' treated as an update rather than a second insert.
                dicTetelIds.Add(cCikkszam, nInsertedTetelId)
            End If

            ' Akció törlése
            pt.SQL.Add2Transaction("DELETE FROM pt_t_tetel_akciosar WHERE pt_t_tetel_id=" & nInsertedTetelId)
            ' Old sale rows are always deleted first. A new row is written only when the sale net
            ' price is above 0, so a product with no sale in UNAS loses its stored sale price.
            If nAkcio_NettoAr > 0 Then
                pt.SQL.Add2Transaction("INSERT INTO pt_t_tetel_akciosar SET [pt_t_tetel_id]=" & nInsertedTetelId _
                                           & ",[Megjegyzés]='UNAS-ban beállított akció alapján'" _
                                           & ",[Kezdő időpont]='" & pt.SQL.SqlDatum(dAkcio_Kezdet) _
                                           & "',[Befejező időpont]='" & pt.SQL.SqlDatum(dAkcio_Vege) _
                                           & "',[Akciós ár nettó]=" & SqlSzam(nAkcio_NettoAr) _
                                           & ",[Akciós ár bruttó]=" & SqlSzam(Brutto(nAkcio_NettoAr, Afakulcsok.Rows(nAfaSor).Item("ÁFA kulcs"))) & " ")
            End If

            nFeldolgozottTetel += 1

        Next i

        ' A failed commit returns -1, which makes the download loop stop and return -1.
        If pt.SQL.EndTransaction Then
            Return nFeldolgozottTetel
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Sends getStock with empty filter elements and only shows the raw reply in a message box. The
    ''' ByRef arrays are left untouched.
    ''' </summary>
    Public Sub KeszletKorrekcioKesziteseWebaruhazKeszletAlapjan(ByRef aPt_t_tetel_id() As Integer, ByRef aKeszletenMennyiseg() As Double)
        Dim WS As New UnasShopWSDLService

        Dim cMessage As String = ""

        cMessage += "<?xml version=""1.0"" encoding=""UTF-8""?>"
        cMessage += "<Params>"
        cMessage += "<Id></Id>"
        cMessage += "<Sku></Sku>"
        cMessage += "<Variant1></Variant1>"
        cMessage += "<Variant2></Variant2>"
        cMessage += "<Variant3></Variant3>"
        cMessage += "<LimitStart></LimitStart>"
        cMessage += "<LimitNum></LimitNum>"
        cMessage += "</Params>"
        Dim cResult As String = WS.getStock(cAuth, cMessage)

        MsgBox(cResult)


    End Sub


    ''' <summary>
    ''' Sets the normal net and gross price for one SKU. It also adds a sale price when the first
    ''' pt_v_t_tetel_akciosar row for that SKU exists. It returns False only when setProduct throws,
    ''' and the reply content is not examined.
    ''' </summary>
    Public Function TetelArBeallitasWeben(cCikkszam As String, nNettoEgysegar As Double, nAfaKulcs As Integer) As Boolean
        Dim WS As New unasShopWSDLService
        Dim cMessage As String = ""

        cMessage += "<?xml version=""1.0"" encoding=""UTF-8""?>"
        cMessage += "<Products>"
        cMessage += "<Product>"
        cMessage += "<Sku>" & cCikkszam & "</Sku>"
        cMessage += "<Action>modify</Action>"
        cMessage += "<Prices>"
        cMessage += "<Price>"
        cMessage += "<Type>normal</Type>"
        cMessage += "<Net>" & XmlSzam(nNettoEgysegar) & "</Net>"
        ' The gross price is derived from the net price and the whole-number rate with Brutto, and
        ' both are written through XmlSzam.
        cMessage += "<Gross>" & XmlSzam(Brutto(nNettoEgysegar, nAfaKulcs)) & "</Gross>"
        cMessage += "</Price>"

        ' LIKE without added wildcards matches the SKU exactly, unless the SKU itself contains %
        ' or _.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Kezdő időpont],[Befejező időpont],[Akciós ár nettó] FROM pt_v_t_tetel_akciosar WHERE [Cikkszám] LIKE '" & SqlT(cCikkszam) & "' LIMIT 1")
        If dt.Rows.Count = 1 Then
            Dim nAkciosNetto As Double = dt.Rows(0).Item("Akciós ár nettó")
            cMessage += "<Price>"
            cMessage += "<Type>sale</Type>"
            ' Sale dates use the same yyyy.MM.dd form as the DateStart filters elsewhere in this
            ' class.
            cMessage += "<Start>" & Format(dt.Rows(0).Item("Kezdő időpont"), "yyyy.MM.dd") & "</Start>"
            cMessage += "<End>" & Format(dt.Rows(0).Item("Befejező időpont"), "yyyy.MM.dd") & "</End>"
            cMessage += "<Net>" & XmlSzam(nAkciosNetto) & "</Net>"
            cMessage += "<Gross>" & XmlSzam(Brutto(nAkciosNetto, nAfaKulcs)) & "</Gross>"
            cMessage += "</Price>"
        End If

        cMessage += "</Prices>"
        cMessage += "</Product>"
        cMessage += "</Products>"


        Try
            Dim cResult As String = WS.setProduct(cAuth, cMessage)
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Renames one product, optionally for one language. Every value is escaped with
    ''' SecurityElement.Escape before it goes into the XML. It returns True unless the call throws.
    ''' </summary>
    Public Function TetelMegnevezesBeallitasWeben(cCikkszam As String, cUjMegnevezes As String, Optional cLang As String = Nothing) As Boolean
        Dim WS As New UnasShopWSDLService

        Try
            Dim sb As New System.Text.StringBuilder()
            sb.Append("<?xml version=""1.0"" encoding=""UTF-8""?>")
            sb.Append("<Products>")
            sb.Append("<Product>")
            If Not String.IsNullOrEmpty(cLang) Then sb.Append("<Lang>").Append(System.Security.SecurityElement.Escape(cLang)).Append("</Lang>")
            sb.Append("<Sku>").Append(System.Security.SecurityElement.Escape(cCikkszam)).Append("</Sku>")
            sb.Append("<Action>modify</Action>")
            sb.Append("<Name>").Append(System.Security.SecurityElement.Escape(cUjMegnevezes)).Append("</Name>")
            sb.Append("</Product>")
            sb.Append("</Products>")

            Dim cResult As String = WS.setProduct(cAuth, sb.ToString())
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Enum UnasOrderTypes
        open_normal
        close_ok
        close_fault
    End Enum

    ''' <summary>
    ''' Maps the enum to the Hungarian status text listed above and sends it in a CDATA section.
    ''' Case Else covers close_ok. With no As clause, the Boolean result is returned as Object.
    ''' </summary>
    Public Function setOrderType(cMegrendelesSzama As String, eUnasOrderTypes As UnasOrderTypes)

        '(K) <Status>
        '(K)  < ![CDATA[open_normal]]></Status>           Beérkezett új megrendelés
        '(O)  < ![CDATA[close_ok]]></Status>              Megrendelés lezárva
        '(O)  < ![CDATA[close_fault]]></Status>           Megrendelés kiesett

        Dim cStatusz As String
        Select Case eUnasOrderTypes
            Case UnasOrderTypes.open_normal
                cStatusz = "Beérkezett új megrendelés"
            Case UnasOrderTypes.close_fault
                cStatusz = "Megrendelés kiesett"
            Case Else
                cStatusz = "Megrendelés lezárva"
        End Select

        ' A blank order key returns False before any service call is made.
        If Strim(cMegrendelesSzama) = "" Then Return False

        Dim WS As New UnasShopWSDLService
        Dim cMessage As String = ""


        cMessage = ""
        cMessage += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
        cMessage += "<Orders>"
        cMessage += "   <Order>"
        cMessage += "      <Key>" & cMegrendelesSzama & "</Key>"
        cMessage += "      <Action>modify</Action>"
        cMessage += "      <Status><![CDATA[" & cStatusz & "]]></Status>"
        cMessage += "    </Order>"
        cMessage += "</Orders>"

        Try
            Dim cResult As String = WS.setOrder(cAuth, cMessage)
            ' The raw reply is shown only when Fejlesztes() is true.
            If Fejlesztes() Then
                MsgBox("Eredmény: " & cResult)
            End If
        Catch ex As Exception
            pt.HibaUz("UNAS setOrderType futása közben hiba történt. A kérés XML tartalma az egyéb adat fülön.", ex,,,, cMessage)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' CInt of these members gives 0, 1 and 2, and that number is sent as the invoice Status code.
    ''' </summary>
    Public Enum UnasInvoiceStatus
        NemSzamlazhato
        Szamlazhato
        Szamlazva
    End Enum

    Private Function UnasInvoiceStatusSzovegesen(eUnasInvoiceStatus As UnasInvoiceStatus) As String
        Select Case eUnasInvoiceStatus
            Case UnasInvoiceStatus.NemSzamlazhato
                Return "Nem számlázható"
            Case UnasInvoiceStatus.Szamlazhato
                Return "Számlázható"
            Case UnasInvoiceStatus.Szamlazva
                Return "Számlázva"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Updates an order's invoice status and text. For a normal invoice, a non-empty number goes
    ''' inside Invoice. For a storno, the number goes into a separate Storno element instead. For
    ''' example, Szamlazva with number "A1" and no storno sends Status 2 and Number A1 inside
    ''' Invoice.
    ''' </summary>
    Public Function setOrder(cMegrendelesSzama As String, eInvoiceStatus As UnasInvoiceStatus,
       Optional cSzamlaSorszama As String = "", Optional lStornoSzamla As Boolean = False)

        If Strim(cMegrendelesSzama) = "" Then Return False

        Dim WS As New UnasShopWSDLService
        Dim cMessage As String = ""

        cMessage = ""
        cMessage += "<?xml version=""1.0"" encoding=""UTF-8"" ?>"
        cMessage += "<Orders>"
        cMessage += "<Order>"
        cMessage += "<Key>" & cMegrendelesSzama & "</Key>"
        cMessage += "<Action>modify</Action>"
        cMessage += "<Invoice>"
        cMessage += "	<Status>" & CInt(eInvoiceStatus) & "</Status>"
        cMessage += "	<StatusText><![CDATA[" & UnasInvoiceStatusSzovegesen(eInvoiceStatus) & "]]></StatusText>"

        ' And evaluates both sides. The number is added here only when it is non-empty and the
        ' call is not a storno.
        If cSzamlaSorszama <> "" And Not lStornoSzamla Then
            cMessage += "	<Number><![CDATA[" & cSzamlaSorszama & "]]></Number>"
        End If

        cMessage += "</Invoice>"

        If lStornoSzamla Then
            cMessage += "<Storno>"
            cMessage += "	<Number><![CDATA[" & cSzamlaSorszama & "]]></Number>"
            cMessage += "</Storno>"
        End If
        cMessage += "</Order>"
        cMessage += "</Orders>"

        Try
            Dim cResult As String = WS.setOrder(cAuth, cMessage)

        Catch ex As Exception
            pt.HibaUz("UNAS setOrderStatus futása közben hiba történt. A kérés XML tartalma ez volt:" & vbCrLf & cMessage, ex)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lists the keys of orders whose invoice status is Szamlazhato (code 1). DateStart is DMax of
    ''' the configured start date and the date one month before now.
    ''' </summary>
    Public Function SzamlazhatoRendelesekSorszamai() As String()
        Dim WS As New UnasShopWSDLService, cMessage As String = ""

        cMessage += "<?xml version='1.0' encoding='UTF-8' ?>"
        cMessage += "<Params>"
        cMessage += "<InvoiceStatus>" & CInt(UnasInvoiceStatus.Szamlazhato) & "</InvoiceStatus>"
        Dim dInduloDatum As Date = dtPt_t_webaruhaz.Rows(0).Item("Induló dátum")
        dInduloDatum = DMax(dInduloDatum, Now.AddMonths(-1))
        cMessage += "<DateStart>" & Format(dInduloDatum, "yyyy.MM.dd") & "</DateStart>"
        cMessage += "</Params>"

        Dim cResult As String = WS.getOrder(cAuth, cMessage)
        Dim xValasz As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Parse(cResult)

        ' Assigning to the function name sets the return value: one Key text per Order in the
        ' reply.
        SzamlazhatoRendelesekSorszamai = xValasz.Element("Orders").Elements("Order").Select(Function(order) (order.Element("Key").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Fetches every invoiceable order key and runs Szamlaz on each. The returned documents are not
    ''' kept here. It returns True once the loop finishes, even when some Szamlaz calls returned
    ''' Nothing after reporting their own errors.
    ''' </summary>
    Public Function UjWebesRendelesekLetoltese() As Boolean
        On Error GoTo Hiba

        Dim RendelesSzamok() As String = SzamlazhatoRendelesekSorszamai()

        ' A non-negative SUBound drives the loop. Otherwise an information message is shown and
        ' the method returns False.
        If SUBound(RendelesSzamok) >= 0 Then
            For i = 0 To SUBound(RendelesSzamok)
                Dim EgeszBizonylat As cls_WebesAdatatvetel.EgeszBizonylat = Szamlaz(RendelesSzamok(i))
            Next
            Return True
        Else
            MsgBox("Nincs SZÁMLÁZHATÓ státuszú rendelés az UNAS rendszerében.", vbInformation)
            Return False
        End If

Hiba:
        pt.HibaUz("Rendelések Unasról letöltés közben biba történt.", Err.GetException)
        Return False
    End Function

    ''' <summary>
    ''' Returns the unparsed getOrder reply for one key. Building Params with XElement escapes the
    ''' key text. Using disposes the service client afterwards.
    ''' </summary>
    Public Function RendelesNyersValasza(cKey As String) As String
        Dim cMessage As String = ("<?xml version='1.0' encoding='UTF-8' ?>" & New XElement("Params", New XElement("Key", cKey)).ToString())

        Using WS As New UnasShopWSDLService
            Return WS.getOrder(cAuth, cMessage)
        End Using
    End Function

End Class
