' Connects the desktop ordering system to the ShopRenter web shop's REST API. It reads orders and
' products over HTTP with the stored credentials, parses the XML replies, and writes customers,
' articles and incoming-order documents through the application's SQL helper; it also pushes stock
' and price values back to the shop. Every network call goes through Webeskeres, which counts
' requests in nKeresDb, updates the main status line, can append to a log file, waits one second
' after each successful read and turns failures into a raised error. The import methods rely on
' that raise: their On Error GoTo handlers cancel the open transaction and stop the progress bar.
' Order import opens one transaction per order, while product import wraps every page in a single
' transaction, and the write-back methods first resolve an article number to the shop's product id
' with Cikkszam2SrId and send nothing when it comes back empty.
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports System.Web
Imports Newtonsoft.Json.Linq
Imports System.Runtime.CompilerServices.RuntimeHelpers
Imports Devart.Data.PostgreSql

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters

Public Class cls_ShopRenter

    ''' <summary>
    ''' Running request count for this instance; Webeskeres and WebeskeresPost increment it before
    ''' each call and show it in the status text and the log line, and nothing in this class resets
    ''' it.
    ''' </summary>
    Private nKeresDb As Integer = 0
    Private cApiFelhasznalonev As String
    Private cApiJelszo As String
    Private cApiUrl As String
    Private cLogFileNeve As String
    ''' <summary>
    ''' Gates the per-request log append to cLogFileNeve in both request methods; with the default
    ''' False no file is touched.
    ''' </summary>
    Private lLogFileIrasaBekapcsolva As Boolean = False

    ''' <summary>
    ''' An empty user name is the switch: then user name, password and API URL are all read from the
    ''' stored settings, and any password or URL passed in is ignored; otherwise all three arguments
    ''' are taken as given, even an empty password or URL. cApiUrl is the base that resource paths
    ''' such as /orders are appended to, so a trailing slash on it would put a double slash into
    ''' every request URL.
    ''' </summary>
    Public Sub New(Optional ByVal cFelhasznalonev As String = "", Optional ByVal cJelszo As String = "", Optional ByVal cUrl As String = "")
        If cFelhasznalonev = "" Then
            cApiFelhasznalonev = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazShopRenter_Felhasznalonev")
            cApiJelszo = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazShopRenter_Jelszo")
            cApiUrl = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazShopRenter_ApiUrl")
        Else
            cApiFelhasznalonev = cFelhasznalonev
            cApiJelszo = cJelszo
            cApiUrl = cUrl
        End If

        ' The log path is fixed at construction and points into the folder of the running
        ' executable.
        cLogFileNeve = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\shoprenter_log.txt"


    End Sub


    ''' <summary>
    ''' Uses a GET on the taxRates resource as a credential probe. A transport failure or HTTP error
    ''' status raises from Webeskeres instead of returning, so False here comes only from an empty
    ''' body or a success status other than 200; a caller wanting a plain yes or no has to trap the
    ''' raised error itself.
    ''' </summary>
    Public Function FelhasznaloEsJelszoEllenorzes() As Boolean

        Dim cEredm As String

        cEredm = Webeskeres(cApiUrl & "/taxRates", "GET")

        If cEredm <> "" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the raw XML text of the stock status list, or an empty string on a success status
    ''' other than 200; failures raise through Webeskeres.
    ''' </summary>
    Public Function API_Resource_stockStatuses() As String


        Dim cUrl As String = cApiUrl & "/stockStatuses"
        Dim cEredm As String = Webeskeres(cUrl, "GET")
        Return cEredm

    End Function

    ''' <summary>
    ''' Builds the order-list query from dDatumtol: the date part and the time part are joined with
    ''' a literal T, so a value at 14:05:09 ends in T14:05:09. Only the first page of at most 200
    ''' orders is asked for, cancelled orders and abandoned carts are filtered out by the shop, and
    ''' the caller gets the unparsed XML reply.
    ''' </summary>
    Public Function API_Resource_orders(ByVal dDatumtol As Date) As String

        Dim cDatum As String = Format(dDatumtol, "yyyy-MM-dd") & "T" & Format(dDatumtol, "HH:mm:ss")

        Dim cUrl As String = cApiUrl & "/orders"

        cUrl &= "?createdAtMin=" & cDatum

        cUrl &= "&limit=200"

        cUrl &= "&excludeStorno=1"
        cUrl &= "&excludeAbandonedCart=1"

        Dim cEredm As String = Webeskeres(cUrl, "GET")
        Return cEredm

    End Function

    ''' <summary>
    ''' Same filters and 200-item page as API_Resource_orders, but against the orderExtend resource,
    ''' whose entries carry order totals such as shipping and payment fees.
    ''' </summary>
    Public Function API_Resource_orderextends(ByVal dDatumtol As Date) As String

        Dim cDatum As String = Format(dDatumtol, "yyyy-MM-dd") & "T" & Format(dDatumtol, "HH:mm:ss")

        Dim cUrl As String = cApiUrl & "/orderExtend"
        cUrl &= "?createdAtMin=" & cDatum

        cUrl &= "&limit=200"

        cUrl &= "&excludeStorno=1"
        cUrl &= "&excludeAbandonedCart=1"

        Dim cEredm As String = Webeskeres(cUrl, "GET")
        Return cEredm

    End Function

    ''' <summary>
    ''' Central HTTP helper for every public call in this class. A cMethod other than GET switches
    ''' the request to that verb with a JSON content type; a non-empty cPostData is sent as UTF-8
    ''' bytes with an exact ContentLength. On a 200 reply the whole body is read as text and
    ''' returned after a one-second pause, so a loop of N calls takes at least N seconds. Any
    ''' exception inside the Try is re-raised as error 1 with the URL appended, so callers see a
    ''' raised error rather than an empty string for failures.
    ''' </summary>
    Public Function Webeskeres(ByVal cUrl As String, Optional ByVal cMethod As String = "GET", Optional ByVal cPostData As String = "") As String

        With Me
            ' Incremented before the request is sent, so the count includes calls that later fail.
            nKeresDb += 1
        End With

        MainStatusz("ShopRenter kérés feldolgozása (" & nKeresDb & ") ...")

        ' Each log line is timestamp, request count and URL separated by tabs; the True argument
        ' appends to the file instead of overwriting it.
        If lLogFileIrasaBekapcsolva Then My.Computer.FileSystem.WriteAllText(cLogFileNeve, Format(Now, "yyyy.MM.dd HH.mm.ss") & vbTab & nKeresDb & vbTab & cUrl & vbCrLf, True)

        ' WebRequest.Create picks the handler from the URL scheme, and for http or https the
        ' default verb is GET, which is why the GET case leaves Method untouched below; the
        ' credentials answer the server's Basic authentication challenge with the API user name
        ' and password.
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(cUrl)


        'Basic Authentication használata
        request.Credentials = New System.Net.NetworkCredential(cApiFelhasznalonev, cApiJelszo)

        'GET kérésnél ne állítsuk a tartalmat, csak POST-nál
        If cMethod <> "GET" Then
            ' The verb string is passed through as given, for example POST from the price and
            ' stock write-back methods.
            request.Method = cMethod
            request.ContentType = "application/json"
        End If


        If cPostData <> "" Then

            ' A kérés törzsének megírása (a kívánt adatok)
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(cPostData)
            ' ContentLength must be the byte count, not the character count; in UTF-8 an accented
            ' letter such as é takes two bytes, so each one adds an extra byte over the string
            ' length.
            request.ContentLength = byteArray.Length

            ' Az adatok elküldése
            Dim dataStream As Stream = request.GetRequestStream()
            ' The body is written before the Try, so an exception while opening or writing the
            ' request stream is not wrapped by the Catch below and reaches the caller unchanged,
            ' with the status text still set.
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

        End If

        Try
            ' For HTTP error statuses such as 401 or 404 GetResponse throws a WebException that
            ' lands in the Catch, so the Else branch below is reached only by non-error statuses
            ' other than 200, such as 204.
            Dim response As System.Net.WebResponse = request.GetResponse()

            If CType(response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.OK Then

                Dim responseStream As Stream = response.GetResponseStream()

                ' Olvasás a válaszból
                Dim reader As New StreamReader(responseStream)
                Dim responseText As String = reader.ReadToEnd()

                request = Nothing

                ' The pause comes after the body is read and only on the 200 path; the other paths
                ' return at once.
                System.Threading.Thread.Sleep(1000)


                ' Clears the status text set at the start; each of the three return paths inside
                ' the Try does this.
                MainStatusz("")

                Return responseText

            Else

                MainStatusz("")

                Return ""

            End If


        Catch ex As Exception

            MainStatusz("")

            ' Err.Description holds the caught exception's message here because entering a Catch
            ' fills the Err object; the raise replaces the exception with error number 1 and the
            ' URL in its text, and the Return after it is not reached while the raise propagates.
            Err.Raise(1, , "Shoprenter webes lekérés sikertelen: " & Err.Description & vbCrLf & "URL=" & cUrl)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' POST variant: the verb is forced to POST, and the reply handling mirrors Webeskeres,
    ''' including the counter, the optional log, the one-second pause after a 200 and the re-raise
    ''' as error 1, with a message that does not name ShopRenter.
    ''' </summary>
    Private Function WebeskeresPost(ByVal cUrl As String, Optional ByVal cPostData As String = "") As String

        With Me
            nKeresDb += 1
        End With

        MainStatusz("ShopRenter kérés feldolgozása (" & nKeresDb & ") ...")

        If lLogFileIrasaBekapcsolva Then My.Computer.FileSystem.WriteAllText(cLogFileNeve, Format(Now, "yyyy.MM.dd HH.mm.ss") & vbTab & nKeresDb & vbTab & cUrl & vbCrLf, True)

        ' Create returns a WebRequest; assigning it to HttpWebRequest relies on the URL being http
        ' or https, otherwise the implicit conversion fails at run time.
        Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(cUrl)
        request.Credentials = New System.Net.NetworkCredential(cApiFelhasznalonev, cApiJelszo)

        request.Method = "POST"

        If cPostData <> "" And False Then

            request.Method = "POST"

            ' POST adatok
            Dim postData As String = cPostData
            ' Küldendő adat byte tömbbé alakítása
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(postData)


            request.ContentLength = byteArray.Length
            request.ContentType = "application/x-www-form-urlencoded"

            ' Az adatok elküldése
            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            ' Válasz kérése
            Dim response As System.Net.WebResponse = request.GetResponse()
            Console.WriteLine(CType(response, System.Net.HttpWebResponse).StatusDescription)

            ' Válasz olvasása
            Using dataStream2 As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream2)
                Dim responseText As String = reader.ReadToEnd()
                Console.WriteLine(responseText)
            End Using

            ' Kapcsolat bezárása
            response.Close()

        End If

        'Response feldolgozása
        Try

            Dim response As System.Net.WebResponse = request.GetResponse()

            If CType(response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.OK Then

                Dim responseStream As Stream = response.GetResponseStream()

                ' Olvasás a válaszból
                Dim reader As New StreamReader(responseStream)
                Dim responseText As String = reader.ReadToEnd()

                request = Nothing

                ' Same one-second pause as in Webeskeres, only after a 200 reply.
                System.Threading.Thread.Sleep(1000)

                MainStatusz("")

                Return responseText

            Else

                MainStatusz("")
                Return ""

            End If

        Catch ex As Exception

            MainStatusz("")

            Err.Raise(1, , "Webes lekérés sikertelen: " & Err.Description & vbCrLf & "URL=" & cUrl)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Pushes an on-hand quantity for one article to the shop as the stock1 field. The JSON is
    ''' written with backticks that become double quotes afterwards, so for nMennyiseg 5 the body is
    ''' {"stock1" : "5"} with line breaks, the number travelling as a string. Returns False only for
    ''' a blank article number and True otherwise, whether or not the article exists in the shop; an
    ''' error in the POST itself raises from Webeskeres.
    ''' </summary>
    Public Function TetelMennyisegBeallitasWeben(ByVal cCikkszam As String, ByVal nMennyiseg As Double) As Boolean

        Dim cUrl As String = ""

        cUrl &= cApiUrl
        cUrl &= "/products"

        If Strim(cCikkszam) = "" Then Return False

        Dim cPostData As String = "{" & vbCrLf &
                                "`stock1` :  `" & nMennyiseg & "`" & vbCrLf &
                                "}" & vbCrLf

        cPostData = Replace(cPostData, "`", Chr(34))

        'A cikkszámból keressük ki a termék Shoprenteres ID-jét
        Dim cSrId As String = Cikkszam2SrId(cCikkszam)

        'cSrId csak akkor lesz kitöltve, ha a keresett termék eleve megtalálható volt a webshopban
        'Ha nincs ilyen termék, akkor el sem indít egy POST kérést ez a függvény, mert rendeletlen ID-vel 
        '  nem tud felkerülni az új termék a web-shopba.
        If cSrId <> "" Then

            ' The POST targets the single product by its shop id, /products/ followed by the id
            ' Cikkszam2SrId returned, and the reply text is not inspected.
            cUrl = cApiUrl & "/products/" & cSrId

            Dim cEredm As String = Webeskeres(cUrl, "POST", cPostData)

        End If

        Return True

    End Function

    ''' <summary>
    ''' Imports new web-shop orders as incoming-order documents. With lCsakSzamoljaMeg set it only
    ''' counts orders not yet stored and stops after the eleventh, so a return of 11 means more than
    ''' ten are waiting. With a shop innerId in the second argument the search looks back one month,
    ''' that order is imported even if already stored, the header keeps its temporary tmp serial and
    ''' is not put on the reservation list, and the loop ends after the first order it records. The
    ''' return value is the count of orders that passed the new-or-requested test, or 0 after any
    ''' error.
    ''' </summary>
    Public Function UjWebesRendelesekLetoltese(Optional ByVal lCsakSzamoljaMeg As Boolean = False, Optional ByVal cToltseLeEztRendelestEsTegyeMegkezdettBizonylatba As String = "") As Integer

        ' Every raised error below, including the precondition checks and the failures raised by
        ' Webeskeres, jumps to HiErr, which cancels the current transaction and returns 0.
        On Error GoTo HiErr

        Dim cSql As String
        Dim nUjBejovoMegrendeles As Integer = 0
        Dim cSql2 As String
        Dim nBejovoRendelesSzamlalo As Integer = 0

        Dim dtPt_t_afakulcs As DataTable
        Dim dt_rendelesektombje As DataTable

        ' The default VAT row supplies the rate, read from its ÁFA kulcs column, that Brutto and
        ' Afa use for product lines.
        dtPt_t_afakulcs = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [Alapértelmezett]=TRUE")

        If dtPt_t_afakulcs.Rows.Count = 0 Then Err.Raise(1, , "Nincs alapértelmezett ÁFA kulcs beállítva az ÁFA törszben.")

        'Legyen legalább 1 darab 'Darab' vagy 'Db' mennyiségi egység a törzsben
        Dim dt_mennyisegi_egyseg_tmp As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg WHERE [Mértékegység] ILIKE 'DARAB' OR [Mértékegység] ILIKE 'DB' ORDER BY [id] LIMIT 1")
        ' The first Darab or Db unit by id supplies every line's unit id, while the unit text
        ' written on each line is Darab.
        If dt_mennyisegi_egyseg_tmp.Rows.Count = 0 Then Err.Raise(1, , "Nincs 'Darab' vagy 'Db' mennyiségi egység beállítva a mennyiségi egység törzsben.")

        'Beállítások / Webáttáz / rendelések tömbje legyen beállítva!
        dt_rendelesektombje = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & Biztip.BejovoRendeles & _
            " AND [Tömb elnevezése]='" & (SqlT(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_WebaruhazShopRenter_RendelésekTombje"))) & "'" & _
            " AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY [id] DESC LIMIT 1")

        ' The block is matched by the name chosen in settings and must be an active, unmodified
        ' incoming-order block; if several match, the one with the highest id is used.
        If dt_rendelesektombje.Rows.Count = 0 Then Err.Raise(1, , "Nem található a Fájl / Beállítások / Webáruház fülön beállított bizonylattömb!")

        ' Finds the newest Kelt among non-tmp web orders already stored in this block and uses it
        ' as createdAtMin, so the newest stored order is fetched again and then skipped by the
        ' duplicate check below. Only one page of 200 is requested, so any further orders are
        ' picked up on later runs as this date moves forward.
        Dim dtKelt As DataTable = SQL.Sql2DataTable("SELECT [Kelt] FROM pt_m_bizonylat_fej WHERE [pt_x_bizonylattipus_id]=" & Biztip.BejovoRendeles & " AND [pt_t_bizonylat_tombok_id]=" & dt_rendelesektombje.Rows(0)("id") & " " & _
                                                    "AND [Webes azonosító]<>'' " & _
                                                    "AND [tmp]=FALSE " & _
                                                    "ORDER BY [Kelt] DESC " & _
                                                    "LIMIT 1 ")

        Dim dDtom As Date

        If dtKelt.Rows.Count = 0 Then
            ' With no web order stored in the block yet, the start date comes from the configured
            ' date setting.
            dDtom = EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_dtp_WebaruhazShopRenter_Datumtol")
        Else
            dDtom = dtKelt.Rows(0)("Kelt")
        End If

        If cToltseLeEztRendelestEsTegyeMegkezdettBizonylatba <> "" Then

            ' A one-month look-back from the current time replaces the stored date when a specific
            ' order is requested, so that order has to have been created within the last month to
            ' be found.
            dDtom = Now.AddMonths(-1)

        End If

        Dim cXml As String = API_Resource_orders(dDtom)

        Dim xml As New System.Xml.XmlDocument
        Dim nodeList As System.Xml.XmlNodeList

        ' LoadXml throws on an empty or non-XML reply, such as the empty string returned for a
        ' non-200 success status, and that goes to HiErr.
        xml.LoadXml(cXml)
        ' GetElementsByTagName matches item elements at any depth, and each one needs an href
        ' child that addresses the full order.
        nodeList = xml.GetElementsByTagName("item")

        Dim cXmlOrder As String

        frm_Main_ref.ProgressBarStart(nodeList.Count, "ShopRenter rendelések olvasása.", False)

        For i = 0 To nodeList.Count - 1

            Dim dtLetezik As DataTable
            Dim dRendelesKelt As Date

            Dim xmlOrder As New System.Xml.XmlDocument

            frm_Main_ref.ProgressBarLepj()

            ' full=1 is appended with an ampersand, so each href is expected to carry a query
            ' string already; cXmlOrder keeps the last fetched order so the error handler can show
            ' it.
            cXmlOrder = Webeskeres(nodeList.Item(i)("href").InnerText & "&full=1")
            xmlOrder.LoadXml(cXmlOrder)

            ' An order counts as already imported when a non-tmp incoming order in the same block
            ' has its innerId as Webes azonosító.
            dtLetezik = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]='" & SqlT(xmlOrder.SelectNodes("response/innerId").Item(0).InnerText) & "' AND [pt_t_bizonylat_tombok_id]=" & dt_rendelesektombje.Rows(0)("id") & " " & _
                                                        "AND [pt_x_bizonylattipus_id]=" & Biztip.BejovoRendeles & " " & _
                                                        "AND [tmp]=FALSE " & _
                                                        "LIMIT 1")

            ' Or evaluates both sides, so the innerId lookup runs twice even when the first test
            ' is already true. An order passes when nothing stored matches it or when SqlT of its
            ' innerId equals the requested id; with an id given, the first order that passes,
            ' requested or simply new, is the one recorded before Exit For.
            If dtLetezik.Rows.Count = 0 Or (SqlT(xmlOrder.SelectNodes("response/innerId").Item(0).InnerText) = cToltseLeEztRendelestEsTegyeMegkezdettBizonylatba) Then

                nBejovoRendelesSzamlalo += 1

                If Not lCsakSzamoljaMeg Then


                    'BEGIN TRANSACTION
                    '-----------------
                    SQL.BeginTransaction("Egy rendelés rögzítése.")

                    'Ha az ügyfél új, akkor rögzítenünk kell, egyébként csak frissítjük a fontosabb adatait.
                    Dim cUgyfelEmail As String = xmlOrder.SelectNodes("response/email").Item(0).InnerText

                    ' Customers are matched by exact email; the statements below build one INSERT
                    ' or UPDATE whose SET lists differ only by the Email column on insert and the
                    ' WHERE clause on update.
                    Dim dtUgyfel As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_ugyfel WHERE [Email]='" & SqlT(cUgyfelEmail) & "' LIMIT 1")

                    cSql2 = ""

                    If dtUgyfel.Rows.Count = 0 Then
                        cSql2 &= "INSERT INTO pt_t_ugyfel SET "
                        cSql2 &= "[Email]='" & (SqlT(cUgyfelEmail)) & "',"
                    Else
                        cSql2 &= "UPDATE pt_t_ugyfel SET "
                    End If

                    'Ha nem üres, akkor kerüljön beállításra a cég név is
                    If Strim(xmlOrder.SelectNodes("response/paymentCompany").Item(0).InnerText) <> "" Then
                        ' With a company name present, billing name and tax number come from it;
                        ' otherwise the billing name is first name, a space and last name, and the
                        ' stored tax number is not touched.
                        cSql2 &= "[Számlázási név]='" & (SqlT((xmlOrder.SelectNodes("response/paymentCompany").Item(0)).InnerText)) & "',"
                        cSql2 &= "[Adószám]='" & (SqlT((xmlOrder.SelectNodes("response/taxNumber").Item(0)).InnerText)) & "',"
                    Else
                        cSql2 &= "[Számlázási név]='" & SqlT((xmlOrder.SelectNodes("response/paymentFirstname").Item(0)).InnerText & " " & (xmlOrder.SelectNodes("response/paymentLastname").Item(0).InnerText)) & "',"
                    End If
                    cSql2 &= "[Számlázási település]='" & (SqlT((xmlOrder.SelectNodes("response/paymentCity").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Számlázási irányítószám]='" & (SqlT((xmlOrder.SelectNodes("response/paymentPostcode").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Számlázási ország]='" & (SqlT((xmlOrder.SelectNodes("response/paymentCountryName").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Számlázási cím]='" & SqlT(Strim((xmlOrder.SelectNodes("response/paymentAddress1").Item(0).InnerText)) & " " & (Strim((xmlOrder.SelectNodes("response/paymentAddress2").Item(0)).InnerText))) & "',"

                    cSql2 &= "[Postázási név]='" & SqlT((xmlOrder.SelectNodes("response/shippingFirstname").Item(0)).InnerText & " " & (xmlOrder.SelectNodes("response/shippingLastname").Item(0).InnerText)) & "',"
                    cSql2 &= "[Postázási település]='" & (SqlT((xmlOrder.SelectNodes("response/shippingCity").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Postázási irányítószám]='" & (SqlT((xmlOrder.SelectNodes("response/shippingPostcode").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Postázási ország]='" & (SqlT((xmlOrder.SelectNodes("response/shippingCountryName").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Postázási cím]='" & SqlT(Strim((xmlOrder.SelectNodes("response/shippingAddress1").Item(0).InnerText)) & " " & (Strim((xmlOrder.SelectNodes("response/shippingAddress2").Item(0)).InnerText))) & "',"

                    cSql2 &= "[Telefon]='" & (SqlT((xmlOrder.SelectNodes("response/phone").Item(0)).InnerText)) & "',"
                    cSql2 &= "[Fax]='" & (SqlT((xmlOrder.SelectNodes("response/fax").Item(0)).InnerText)) & "',"

                    cSql2 &= "[Webes regisztráció]=TRUE,"

                    ' The last SET item ends with a space and no comma, so the optional WHERE can
                    ' be appended directly.
                    cSql2 &= "[Utolsó módosítás időpontja]=NOW() "
                    If dtUgyfel.Rows.Count <> 0 Then
                        cSql2 += "WHERE [id]=" & (dtUgyfel.Rows(0)("id"))
                    End If

                    ' The customer statement is run through Sql2Execute, while the document rows
                    ' below are queued with Add2Transaction.
                    SQL.Sql2Execute(cSql2)

                    ' Re-read inside the transaction so a just-inserted customer yields its new id
                    ' and the columns the header copies below, such as billing name, tax number
                    ' and contact name.
                    dtUgyfel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_ugyfel WHERE [Email]='" & SqlT(cUgyfelEmail) & "' LIMIT 1")

                    'Termékek lekérdezése
                    cXml = Webeskeres(xmlOrder.SelectNodes("response/orderProducts/href").Item(0).InnerText & ("&full=1"))

                    Dim xml2 As New System.Xml.XmlDocument
                    Dim nodeList2 As System.Xml.XmlNodeList

                    xml2.LoadXml(cXml)
                    nodeList2 = xml2.GetElementsByTagName("item")


                    'Fejrekek feldolgozása
                    '---------------------
                    cSql = ""
                    ' nBizonylatFejId starts at 0 and is handed to Add2Transaction when the header
                    ' is queued; every line row below uses it as its header id, so that call is
                    ' relied on to supply the new header's id.
                    Dim nBizonylatFejId As Integer = 0

                    cSql &= "INSERT INTO pt_m_bizonylat_fej SET "
                    cSql &= "[pt_x_bizonylattipus_id]=" & Biztip.BejovoRendeles & ","

                    ' Date.Parse uses the current culture, so the shop's dateCreated text has to
                    ' be in a form that culture accepts; the same value becomes both Kelt and the
                    ' customer order date.
                    dRendelesKelt = Date.Parse(xmlOrder.SelectNodes("response/dateCreated").Item(0).InnerText)
                    cSql &= "[Kelt]='" & SQL.SqlDatum(dRendelesKelt, False, True) & "',"
                    cSql &= "[Bizonylat megjegyzés]='" & (SqlT(xmlOrder.SelectNodes("response/comment").Item(0).InnerText)) & "',"
                    cSql &= "[pt_t_ugyfel_id]=" & (dtUgyfel.Rows(0)("id")) & ","
                    cSql &= "[Ügyfél neve]='" & (SqlT(dtUgyfel.Rows(0)("Számlázási név"))) & "',"
                    cSql &= "[Ügyfél címe]='" & (UgyfelcimeOrszaganakMegfeleloen(dtUgyfel.Rows(0)("id"))) & "',"
                    cSql &= "[Pénznem]='HUF',"

                    Dim nBruttoErtek As Double = 0
                    Dim nAFaErtek As Double = 0
                    Dim nNettoErtek As Double = 0

                    Dim dtPt_t_fizetesimod As DataTable

                    ' The payment method is matched case-insensitively either by its exact name or
                    ' as a substring of the note column, so a variant name can be mapped by
                    ' listing it in the note of an existing method; an unknown name aborts the
                    ' order.
                    If Strim(xmlOrder.SelectNodes("response/paymentMethodName").Item(0).InnerText) <> "" Then
                        'Ilyen fórmákban mentette az utalással fizetés kifejezést:
                        '  Átutalás 
                        '  Átutalás (6% kedvezménnyel)
                        dtPt_t_fizetesimod = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '" & SqlT((xmlOrder.SelectNodes("response/paymentMethodName").Item(0)).InnerText) & "' OR [Megjegyzés] ILIKE '%" & SqlT((xmlOrder.SelectNodes("response/paymentMethodName").Item(0)).InnerText) & "%' LIMIT 1")
                        If dtPt_t_fizetesimod.Rows.Count = 0 Then Err.Raise(1, , "A webről érkező fizetési (paymentMethodName) mód nem található a Törzsadatok / Fizetési módok törzsben: '" & xmlOrder.SelectNodes("response/paymentMethodName").Item(0).InnerText & "'")

                    Else
                        ' An empty payment method falls back to the default one, and the order
                        ' aborts when none is marked as default.
                        dtPt_t_fizetesimod = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Alapértelmezett]=TRUE LIMIT 1")
                        If dtPt_t_fizetesimod.Rows.Count = 0 Then Err.Raise(1, , "A webről érkező fizetési (paymentMethodName) mód üres és nincs alapértelmezett fizetési mód sem a Törzsadatok / Fizetési módok törzsben: '" & xmlOrder.SelectNodes("response/paymentMethodName").Item(0).InnerText & "'")

                    End If

                    cSql &= "[Fizetési mód]='" & SqlT(dtPt_t_fizetesimod.Rows(0)("Fizetési mód")) & "',"
                    cSql &= "[pt_t_fizetesimod_id]=" & (dtPt_t_fizetesimod.Rows(0)("id")) & ","

                    cSql &= "[Csomagolás csomagok száma]=1,"
                    cSql &= "[Nyelv1]='HUN',"
                    cSql &= "[Nyelv2]='',"
                    cSql &= "[pt_t_bizonylat_tombok_id]=" & dt_rendelesektombje.Rows(0)("id") & ","
                    ' The header starts with a temporary tmp serial; for a normal import
                    ' KovetkezoBizonylatSorszamKiirasa later gets the block id and this header's
                    ' id, while a requested re-import keeps the temporary serial.
                    cSql &= "[Bizonylat sorszám]='tmp" & TmpSorszam() & "',"
                    ' The first row of dtPt_v_t_felhasznalo and drPt_t_cegadatok supply the user
                    ' and company ids, so both have to be filled before this method is called.
                    cSql &= "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ","

                    cSql &= "[Fizetési mód elsődleges]='" & SqlT(dtPt_t_fizetesimod.Rows(0)("Fizetési mód")) & "',"
                    cSql &= "[Fizetési mód másodlagos]='" & SqlT(dtPt_t_fizetesimod.Rows(0)("Fizetési mód")) & "',"
                    cSql &= "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & ","

                    cSql &= "[Ügyfél adószám]='" & SqlT(dtUgyfel.Rows(0)("Adószám")) & "',"
                    cSql &= "[Kapcsolattartó neve]='" & SqlT(dtUgyfel.Rows(0)("Kapcsolattartó neve")) & "',"

                    Dim cTargy As String = "Megrendelés a " & cApiUrl & " oldalról."

                    cSql &= "[Bizonylat tárgya]='" & Rtf2Sql(Txt2Rtf(cTargy, True)) & "',"
                    cSql &= "[Bizonylat tárgya szöveg]='" & SqlT(cTargy) & "',"

                    ' The deadline is seven days after the moment of import, not after the order
                    ' date.
                    cSql &= "[Határidő]='" & SQL.SqlDatum(Now.AddDays(7), False, False) & "',"

                    cSql &= "[Ügyfél település]='" & SqlT(dtUgyfel.Rows(0)("Számlázási település")) & "',"
                    cSql &= "[Ügyfél irányítószám]='" & SqlT(dtUgyfel.Rows(0)("Számlázási irányítószám")) & "',"
                    cSql &= "[Webes azonosító]='" & SqlT(xmlOrder.SelectNodes("response/innerId").Item(0).InnerText) & "',"
                    cSql &= "[Vevői rendelés sorszáma]='" & (SqlT(xmlOrder.SelectNodes("response/innerId").Item(0).InnerText)) & "',"
                    cSql &= "[Vevői rendelés dátuma]='" & SQL.SqlDatum(dRendelesKelt, False, True) & "',"
                    cSql &= "[Ügyfél ország]='" & SqlT(dtUgyfel.Rows(0)("Számlázási ország")) & "',"
                    cSql &= "[Ügyfél email]='" & SqlT(dtUgyfel.Rows(0)("Email")) & "',"
                    cSql &= "[Ügyfél telefon]='" & SqlT(dtUgyfel.Rows(0)("Telefon")) & "',"
                    cSql &= "[Ügyfél cím]='" & SqlT(dtUgyfel.Rows(0)("Számlázási cím"), -1, 100) & "' "

                    'FEJ RÖGZÍTÉSE
                    '-------------
                    SQL.Add2Transaction(cSql, nBizonylatFejId)

                    Dim drTetel As DataTable
                    Dim nMinta As Integer

                    ' One line row per product item of the order; the same item element also feeds
                    ' a new article record when its sku is unknown.
                    For i2 = 0 To nodeList2.Count - 1

                        ' LIKE treats % and _ in the sku as wildcards, so such characters widen
                        ' the match.
                        drTetel = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] LIKE '" & SqlT(nodeList2.Item(i2)("sku").InnerText) & "' LIMIT 1")

                        cSql = ""

                        If drTetel.Rows.Count = 0 Then

                            cSql &= "INSERT INTO pt_t_tetel SET "
                            cSql &= "[Cikkszám]='" & SqlT(nodeList2.Item(i2)("sku").InnerText) & "',"

                        Else
                            cSql &= "UPDATE pt_t_tetel SET "
                        End If

                        cSql &= "[Megnevezés]='" & SqlT(nodeList2.Item(i2)("name").InnerText) & "',"
                        cSql &= "[Szolgáltatás]=FALSE,"
                        cSql &= "[Pénznem]='HUF',"
                        cSql &= "[pt_t_mennyisegiegyseg_id]=" & dt_mennyisegi_egyseg_tmp.Rows(0)("id") & ","
                        cSql &= "[pt_t_afakulcs_id]=" & dtPt_t_afakulcs.Rows(0)("id") & " "

                        If drTetel.Rows.Count <> 0 Then
                            cSql += "WHERE [id]=" & (drTetel.Rows(0)("id"))
                        End If

                        ' Only an unknown sku leads to a write here; for a known article the
                        ' UPDATE text is dropped, so its stored name, unit and VAT stay as they
                        ' are and the line copies them.
                        If (drTetel.Rows.Count = 0) Then
                            SQL.Add2Transaction(cSql)
                        End If

                        ' Re-read inside the transaction so a freshly queued article is visible
                        ' and its id, name and note can be copied into the line.
                        drTetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [Cikkszám] LIKE '" & SqlT(nodeList2.Item(i2)("sku").InnerText) & "' LIMIT 1")

                        cSql = ""
                        cSql &= "INSERT INTO pt_m_bizonylat_tetel SET "
                        cSql &= "[pt_m_bizonylat_fej_id]=" & nBizonylatFejId & ","
                        cSql &= "[pt_t_tetel_id]=" & (drTetel.Rows(0)("id")) & ","
                        cSql &= "[Tétel megnevezés]='" & (SqlT(drTetel.Rows(0)("Megnevezés"))) & "',"
                        cSql &= "[Megjegyzés]='" & (SqlT(Strim(drTetel.Rows(0)("Tétel megjegyzés"), "", False))) & "',"
                        cSql &= "[Cikkszám]='" & (SqlT(nodeList2.Item(i2)("sku").InnerText)) & "',"
                        cSql &= "[Tétel megnevezés elsődleges]='" & (SqlT(drTetel.Rows(0)("Megnevezés"))) & "',"
                        cSql &= "[Tétel megnevezés másodlagos]='" & (SqlT(drTetel.Rows(0)("Megnevezés"))) & "',"
                        cSql &= "[Mértékegység]='Darab',"
                        cSql &= "[Mértékegység elsődleges]='Darab',"
                        cSql &= "[Mértékegység másodlagos]='Darab',"

                        Dim nTetelNettoEgysegar As Double
                        Dim nTetelBruttoEgysegar As Double

                        ' The shop price is taken as the net unit price and grossed up with the
                        ' current VAT row's rate.
                        nTetelNettoEgysegar = Convert.ToDouble(Sval((nodeList2.Item(i2)("price").InnerText)))
                        nTetelBruttoEgysegar = Brutto(nTetelNettoEgysegar, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))

                        Dim nRendeltDarabszam As Double

                        ' The ordered quantity is the sum of the four stock fields; stock1 2 and
                        ' stock2 1 with the others 0 gives 3.
                        nRendeltDarabszam = Convert.ToDouble(Sval((nodeList2.Item(i2)("stock1").InnerText)))
                        nRendeltDarabszam += Convert.ToDouble(Sval((nodeList2.Item(i2)("stock2").InnerText)))
                        nRendeltDarabszam += Convert.ToDouble(Sval((nodeList2.Item(i2)("stock3").InnerText)))
                        nRendeltDarabszam += Convert.ToDouble(Sval((nodeList2.Item(i2)("stock4").InnerText)))

                        cSql &= "[Mennyiség]=" & SqlSzam(nRendeltDarabszam) & ","
                        cSql &= "[Tétel nettó egységár]=" & SqlSzam(nTetelNettoEgysegar) & ","
                        cSql &= "[Tétel bruttó egységár]=" & SqlSzam(nTetelBruttoEgysegar) & ","

                        Dim nTetelNetto As Double
                        Dim nTetelAfa As Double
                        Dim nTetelBrutto As Double

                        ' With 3 pieces at a net unit price of 1000 and a 27 percent rate, the net
                        ' value is 3000 and, if Afa returns that rate's share, the VAT is 810 and
                        ' the gross 3810.
                        nTetelNetto = nRendeltDarabszam * nTetelNettoEgysegar
                        nTetelAfa = Afa(nTetelNetto, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))
                        nTetelBrutto = nTetelNetto + nTetelAfa

                        cSql &= "[Tétel nettó érték]=" & SqlSzam(nTetelNetto) & ","
                        cSql &= "[Tétel ÁFA érték]=" & SqlSzam(nTetelAfa) & ","
                        cSql &= "[Tétel bruttó érték]=" & SqlSzam(nTetelBrutto) & ","
                        cSql &= "[ÁFA kulcs]=" & SqlSzam(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs")) & ","
                        cSql &= "[ÁFA neve]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                        cSql &= "[ÁFA neve elsődleges]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                        cSql &= "[ÁFA neve másodlagos]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"

                        ' Product lines are numbered from 1 in reply order, and fee lines continue
                        ' after them.
                        cSql &= "[Sorrend]=" & SqlSzam(i2 + 1) & ","
                        cSql &= "[pt_t_mennyisegiegyseg_id]=" & dt_mennyisegi_egyseg_tmp.Rows(0)("id") & ","
                        cSql &= "[pt_t_afakulcs_id]=" & dtPt_t_afakulcs.Rows(0)("id") & ""

                        Dim nBizonylatTetelId As Integer = 0
                        SQL.Add2Transaction(cSql, nBizonylatTetelId)

                    Next

                    'Szállítási m(ó)dok rögzítése
                    '----------------------------
                    'Ebben a XML-ben van konkrétan a szállítási költség bruttó értéke
                    Dim cWebResp2 As String = Webeskeres(cApiUrl & "/orderExtend/" & xmlOrder("response")("id").InnerText)

                    ' The orderExtend entry is addressed by the order's id element, not innerId,
                    ' and its orderTotals elements carry the type, name and value of each fee.
                    Dim xml3 As New System.Xml.XmlDocument
                    Dim nodeList3 As System.Xml.XmlNodeList

                    xml3.LoadXml(cWebResp2)
                    nodeList3 = xml3.GetElementsByTagName("orderTotals")

                    ' Fee lines continue the Sorrend numbering: with 3 products the first fee line
                    ' is 4 and the next 5.
                    nMinta = nodeList2.Count + 1

                    For i3 = 0 To nodeList3.Count - 1
                        ' Only SHIPPING and PAYMENT totals create lines, each adding one line; any
                        ' other total type is skipped.
                        If (nodeList3(i3)("type").InnerText = "SHIPPING") Then

                            Dim cTetelMegnevezes As String = "Webes rendelés szállítás"

                            ' The line note is the total's name with colons removed.
                            Dim cTetelMegjegyzes As String = Strim(Replace(nodeList3(i3)("name").InnerText, ":", ""), "", False)

                            ' The shop value is treated as a gross amount and rounded to whole
                            ' units before the net is derived from it.
                            Dim nTetelBruttoEgysegar As Double = Convert.ToDouble(Round(Sval((nodeList3(i3)("value").InnerText)), 0))
                            ' The shipping line is tied to the article found by the fixed name
                            ' Webes rendelés szállítás; if none exists the whole order aborts.
                            Dim dtPt_t_tetel = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [Megnevezés] ILIKE '" & SqlT(cTetelMegnevezes) & "' LIMIT 1")

                            If (dtPt_t_tetel.Rows.Count = 0) Then Err.Raise(1, , "A tétel és szolgáltatás törzsben nem található ilyen szállítási mód: " & cTetelMegnevezes)

                            ' The VAT row now comes from the fee article. This is the same
                            ' variable the product lines read, so later orders in the same run
                            ' compute their product lines with this rate rather than the default
                            ' loaded at the start.
                            dtPt_t_afakulcs = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & (dtPt_t_tetel.Rows(0)("pt_t_afakulcs_id")))


                            cSql = ""
                            cSql &= "INSERT INTO pt_m_bizonylat_tetel SET "
                            cSql &= "[pt_m_bizonylat_fej_id]=" & nBizonylatFejId & ","
                            cSql &= "[pt_t_tetel_id]=" & (dtPt_t_tetel.Rows(0)("id")) & ","
                            cSql &= "[Tétel megnevezés]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Megjegyzés]='" & (SqlT(cTetelMegjegyzes)) & "',"
                            cSql &= "[Cikkszám]='" & (SqlT(dtPt_t_tetel.Rows(0)("Cikkszám"))) & "',"
                            cSql &= "[Tétel megnevezés elsődleges]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Tétel megnevezés másodlagos]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Mértékegység]='Darab',"
                            cSql &= "[Mértékegység elsődleges]='Darab',"
                            cSql &= "[Mértékegység másodlagos]='Darab',"

                            ' The net unit price is derived back from the rounded gross with the
                            ' fee article's rate.
                            Dim nTetelNettoEgysegar = Netto(nTetelBruttoEgysegar, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))

                            Dim nRendeltDarabszam As Double = 1

                            cSql &= "[Mennyiség]=" & SqlSzam(nRendeltDarabszam) & ","
                            cSql &= "[Tétel nettó egységár]=" & SqlSzam(nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel bruttó egységár]=" & SqlSzam(nTetelBruttoEgysegar) & ","

                            Dim nTetelNetto As Double
                            Dim nTetelAfa As Double
                            Dim nTetelBrutto As Double

                            nTetelNetto = nRendeltDarabszam * nTetelNettoEgysegar
                            nTetelAfa = Afa(nTetelNetto, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))
                            nTetelBrutto = nTetelNetto + nTetelAfa

                            ' With quantity 1 the stored values come straight from the unit prices
                            ' and VAT is gross minus net; a gross of 1270 at 27 percent gives a
                            ' net of 1000 and VAT of 270 if Netto divides by 1.27.
                            cSql &= "[Tétel nettó érték]=" & SqlSzam(nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel ÁFA érték]=" & SqlSzam(nTetelBruttoEgysegar - nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel bruttó érték]=" & SqlSzam(nTetelBruttoEgysegar) & ","
                            cSql &= "[ÁFA kulcs]=" & SqlSzam(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs")) & ","
                            cSql &= "[ÁFA neve]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                            cSql &= "[ÁFA neve elsődleges]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                            cSql &= "[ÁFA neve másodlagos]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"

                            cSql &= "[Sorrend]=" & SqlSzam(nMinta) & ","
                            cSql &= "[pt_t_mennyisegiegyseg_id]=" & dt_mennyisegi_egyseg_tmp.Rows(0)("id") & ","
                            cSql &= "[pt_t_afakulcs_id]=" & dtPt_t_afakulcs.Rows(0)("id") & ""

                            SQL.Add2Transaction(cSql)

                            nMinta += 1

                        ElseIf (nodeList3(i3)("type").InnerText = "PAYMENT") Then

                            ' Payment fees follow the same steps as shipping but use the fixed
                            ' article name Fizetési mód költsége, and a missing article aborts the
                            ' order the same way.
                            Dim cTetelMegnevezes As String = "Fizetési mód költsége"
                            Dim cTetelMegjegyzes As String = Strim(Replace(nodeList3(i3)("name").InnerText, ":", ""), "", False)

                            Dim nTetelBruttoEgysegar As Double = Convert.ToDouble(Round(Sval((nodeList3(i3)("value").InnerText)), 0))
                            Dim dtPt_t_tetel = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [Megnevezés] ILIKE '" & SqlT(cTetelMegnevezes) & "' LIMIT 1")

                            If (dtPt_t_tetel.Rows.Count = 0) Then Err.Raise(1, , "A tétel és szolgáltatás törzsben nem található ilyen tétel: " & cTetelMegnevezes)

                            dtPt_t_afakulcs = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & (dtPt_t_tetel.Rows(0)("pt_t_afakulcs_id")))

                            cSql = ""
                            cSql &= "INSERT INTO pt_m_bizonylat_tetel SET "
                            cSql &= "[pt_m_bizonylat_fej_id]=" & nBizonylatFejId & ","
                            cSql &= "[pt_t_tetel_id]=" & (dtPt_t_tetel.Rows(0)("id")) & ","
                            cSql &= "[Tétel megnevezés]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Megjegyzés]='" & (SqlT(cTetelMegjegyzes)) & "',"
                            cSql &= "[Cikkszám]='" & (SqlT(dtPt_t_tetel.Rows(0)("Cikkszám"))) & "',"
                            cSql &= "[Tétel megnevezés elsődleges]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Tétel megnevezés másodlagos]='" & (SqlT(dtPt_t_tetel.Rows(0)("Megnevezés"))) & "',"
                            cSql &= "[Mértékegység]='Darab',"
                            cSql &= "[Mértékegység elsődleges]='Darab',"
                            cSql &= "[Mértékegység másodlagos]='Darab',"

                            Dim nTetelNettoEgysegar = Netto(nTetelBruttoEgysegar, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))

                            Dim nRendeltDarabszam As Double = 1

                            cSql &= "[Mennyiség]=" & SqlSzam(nRendeltDarabszam) & ","
                            cSql &= "[Tétel nettó egységár]=" & SqlSzam(nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel bruttó egységár]=" & SqlSzam(nTetelBruttoEgysegar) & ","

                            Dim nTetelNetto As Double
                            Dim nTetelAfa As Double
                            Dim nTetelBrutto As Double

                            nTetelNetto = nRendeltDarabszam * nTetelNettoEgysegar
                            nTetelAfa = Afa(nTetelNetto, CType(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), Double))
                            nTetelBrutto = nTetelNetto + nTetelAfa

                            cSql &= "[Tétel nettó érték]=" & SqlSzam(nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel ÁFA érték]=" & SqlSzam(nTetelBruttoEgysegar - nTetelNettoEgysegar) & ","
                            cSql &= "[Tétel bruttó érték]=" & SqlSzam(nTetelBruttoEgysegar) & ","
                            cSql &= "[ÁFA kulcs]=" & SqlSzam(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs")) & ","
                            cSql &= "[ÁFA neve]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                            cSql &= "[ÁFA neve elsődleges]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"
                            cSql &= "[ÁFA neve másodlagos]='" & (SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"))) & "',"

                            cSql &= "[Sorrend]=" & SqlSzam(nMinta) & ","
                            cSql &= "[pt_t_mennyisegiegyseg_id]=" & dt_mennyisegi_egyseg_tmp.Rows(0)("id") & ","
                            cSql &= "[pt_t_afakulcs_id]=" & dtPt_t_afakulcs.Rows(0)("id") & ""

                            SQL.Add2Transaction(cSql)

                            nMinta += 1

                        End If
                    Next


                    ' Runs after every line of this order is queued, inside the open transaction.
                    Call BizonylatNettoAfaBruttoErteke(nBizonylatFejId, 0, 0, 0, True)


                    If cToltseLeEztRendelestEsTegyeMegkezdettBizonylatba = "" Then

                        KovetkezoBizonylatSorszamKiirasa(CType(dt_rendelesektombje.Rows(0)("id"), Integer), nBizonylatFejId)

                        'Rátesszük az előfoglalási listára.
                        pt_raktar.UjBizonylat2Foglalas(nBizonylatFejId, False, 0)

                    End If

                    ' Only a committed transaction raises the count shown in the final message.
                    If SQL.EndTransaction Then nUjBejovoMegrendeles += 1

                    If cToltseLeEztRendelestEsTegyeMegkezdettBizonylatba <> "" Then

                        Exit For

                    End If

                Else
                    ' Count-only mode still spends one full-order request per candidate, and the
                    ' loop stops once more than ten new orders are found, so 11 is the largest
                    ' count it returns.
                    If nBejovoRendelesSzamlalo > 10 Then
                        Exit For
                    End If

                End If

            End If


        Next

        frm_Main_ref.ProgressBarStop("")

        ' The summary shows committed orders, whereas the return value counts orders that passed
        ' the new-or-requested test.
        If Not lCsakSzamoljaMeg Then MsgBox("ShopRenter rendelések beolvasása kész." & vbCrLf & "Új rögzített rendelések száma: " & nUjBejovoMegrendeles, MsgBoxStyle.Information)

        Return nBejovoRendelesSzamlalo


HiErr:
        ' cXmlOrder shows the last order fetched, which is empty if the failure came before the
        ' first order was read.
        HibaUz("Shoprenter rendelések beolvasása közben hiba történt. Beolvasott rendelések száma: " & nBejovoRendelesSzamlalo & "." & vbCrLf & vbCrLf & _
               "XmlOrder:" & vbCrLf & cXmlOrder, Err.GetException, False, True, False, "")

        ' Cancels only the order being written; orders committed in earlier iterations stay
        ' stored.
        SQL.CancelTransaction()
        frm_Main_ref.ProgressBarStop("")

        Return 0


    End Function

    Public Function TetelekSzamaShoprenterben() As Integer

        Dim nDb As Integer = 0
        Dim cUrl As String = ""

        cUrl &= cApiUrl
        cUrl &= "/products/"

        cUrl &= "?limit=200"

        Dim cEredm As String = Webeskeres(cUrl)

        Return nDb

    End Function


    ''' <summary>
    ''' Imports articles from the shop page by page inside one transaction. Pages are zero-based:
    ''' the first request asks for page 0 and also yields pageCount, then j from 1 to pageCount
    ''' requests page j-1, so a pageCount of 3 reads pages 0, 1 and 2. New skus are inserted with
    ''' net and gross web and sale prices at 27 percent, while known ones are left unchanged.
    ''' Returns the number of inserted articles, or -1 when a precondition fails or an error cancels
    ''' the whole transaction.
    ''' </summary>
    Public Function TetelekLetolteseWewshopbol() As Integer

        On Error GoTo HiErr

        Dim cUrl As String = ""
        Dim nTetelSzamlalo As Integer = 0

        cUrl &= cApiUrl
        cUrl &= "/products/"

        cUrl &= "?limit=" & 200
        cUrl &= "&page=0"
        cUrl &= "&full=1"

        'Kell egy darab mint alapértelmezett mértékegység
        Dim nMennyisegiEgyseg As Integer = Megnevezes2Id("Darab", "pt_t_mennyisegiegyseg", "Mértékegység", "id")
        ' Megnevezes2Id is taken to return 0 or less when no unit row is named Darab.
        If nMennyisegiEgyseg <= 0 Then
            HibaUz("A tételek letöltése webről nem lehetséges mert nincs a mennyiségi egység törzsben Darab mértékegység.")
            Return -1
        End If

        'Kell legalább egy 27%-os ÁFA kulcs
        Dim dt_afakulcs_tmp As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 AND [Aktív]=TRUE LIMIT 1")

        If dt_afakulcs_tmp.Rows.Count = 0 Then
            HibaUz("A tételek letöltése webről nem lehetséges mert 27% ÁFA kulcs a törzsben.")
            Return -1
        End If

        Dim cWebResp = Webeskeres(cUrl, "GET", "")

        Dim xml As New System.Xml.XmlDocument
        Dim nodeList As System.Xml.XmlNodeList

        xml.LoadXml(cWebResp)
        nodeList = xml.GetElementsByTagName("item")

        ' pageCount is converted implicitly from the element text; if the reply has no pageCount
        ' element the expression throws and goes to HiErr.
        Dim nPageCount As Integer = xml("response")("pageCount").InnerText

        ' The bar maximum is the first page's item count times the page count, so a shorter last
        ' page leaves the bar short of full.
        frm_Main_ref.ProgressBarStart(nodeList.Count * nPageCount, "ShopRenter tételek olvasása.")
        ' One transaction covers all pages, so an error on any page cancels every insert queued
        ' before it.
        SQL.BeginTransaction("ShopRenter tételek olvasása.")

        For j = 1 To nPageCount

            If j > 1 Then

                cUrl = ""
                cUrl &= cApiUrl
                cUrl &= "/products/"

                cUrl &= "?limit=" & 200
                cUrl &= "&page=" & (j - 1)

                cUrl &= "&full=1"

                cWebResp = Webeskeres(cUrl)

                xml = New System.Xml.XmlDocument
                xml.LoadXml(cWebResp)
                nodeList = xml.GetElementsByTagName("item")

            End If


            For i = 0 To nodeList.Count - 1

                frm_Main_ref.ProgressBarLepj()

                Dim cXml2 As String
                Dim xml2 As New System.Xml.XmlDocument

                ' Each list item's href returns its full record, which supplies sku and price; the
                ' list node itself is used for the product class check.
                Dim cUrlTetel As String = nodeList.Item(i)("href").InnerText

                Dim cSr2Wp As String

                cXml2 = Webeskeres(cUrlTetel)
                xml2.LoadXml(cXml2)

                'Ha nincs hozzárendelve termékosztály, akkor nem szállítjuk le, mert árprobléma lesz.
                If Not IsNothing(nodeList.Item(i)("productClass")("href")) Then

                    ' Items without a product class link are skipped. The stored article name is
                    ' the product class's name from a further request, so each kept item costs two
                    ' requests beyond the page.
                    Dim cClass As String = nodeList.Item(i)("productClass")("href").InnerText
                    Dim cClassRes As String = Webeskeres(cClass)

                    Dim xmlClass As New System.Xml.XmlDocument

                    xmlClass.LoadXml(cClassRes)

                    cSr2Wp = xml2("response")("sku").InnerText
                    Dim cRog As String = ""

                    'Ha a cikkszámmal már szerepel a törzsben, akkor nem kell rögzíteni
                    Dim drT As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] ILIKE '" & SqlT(cSr2Wp) & "' LIMIT 1")

                    'Így a bruttó eladási árat adjuk a plusz ÁFA-val.
                    Dim nPrice As Double = Convert.ToDouble(Sval((xml2("response")("price").InnerText)))
                    ' The shop price is stored as the net price and grossed up at 27 percent; 1000
                    ' net gives 1270 gross if Brutto adds that rate.
                    Dim nBrutto As Double = Brutto(nPrice, CType(dt_afakulcs_tmp.Rows(0)("ÁFA kulcs"), Double))

                    cRog = ""

                    ' Prices are written only when the sku is new.
                    If drT.Rows.Count = 0 Then

                        cRog &= "INSERT INTO pt_t_tetel SET "
                        cRog &= "[Cikkszám]='" & SqlT(cSr2Wp) & "',"
                        cRog &= "[Pénznem]='HUF',"

                        cRog &= "[Eladási nettó egységár weben]=" & SqlSzam(nPrice) & ","
                        cRog &= "[Eladási bruttó egységár weben]=" & SqlSzam(nBrutto) & ","

                        cRog &= "[Eladási nettó egységár]=" & SqlSzam(nPrice) & ","
                        cRog &= "[Eladási bruttó egységár]=" & SqlSzam(nBrutto) & ","

                    Else
                        cRog &= "UPDATE pt_t_tetel SET "
                    End If

                    cRog &= "[Megnevezés]='" & SqlT((xmlClass("response")("name").InnerText)) & "',"
                    cRog &= "[pt_t_mennyisegiegyseg_id]=" & nMennyisegiEgyseg & ","
                    cRog &= "[Szolgáltatás]=FALSE,"
                    cRog &= "[Utolsó módosítás időpontja]=NOW(),"
                    cRog &= "[pt_t_afakulcs_id]=" & (dt_afakulcs_tmp.Rows(0)("id")) & ","
                    cRog &= "[Webáruházban megjelenik]=TRUE "

                    ' The lookup uses LIMIT 1, so the count is 0 or 1 and this test covers every
                    ' existing article.
                    If drT.Rows.Count = 1 Then
                        cRog += "WHERE [id]=" & (drT.Rows(0)("id")) & " "
                    End If

                    ' Only new articles are queued and counted; for an existing one the UPDATE
                    ' text is built but not run.
                    If drT.Rows.Count = 0 Then
                        nTetelSzamlalo += 1
                        SQL.Add2Transaction(cRog)
                    End If

                End If

            Next

        Next

        ' Commits the inserts from all pages together.
        SQL.EndTransaction()

        frm_Main_ref.ProgressBarStop("")
        Return nTetelSzamlalo

HiErr:
        HibaUz("ShopRenter tételek olvasása közben hiba történt.", Err.GetException, False, True, False, "")

        SQL.CancelTransaction()
        frm_Main_ref.ProgressBarStop("")

        Return -1

    End Function

    ''' <summary>
    ''' Resolves an article number to the shop product id by listing products filtered by sku and
    ''' taking the first item's href. The id is the text after the last slash, so an href ending in
    ''' /products/ followed by an id yields just that id. No match, a request error and an XML parse
    ''' error all give an empty string, so callers cannot tell them apart and simply send nothing.
    ''' </summary>
    Public Function Cikkszam2SrId(ByVal cCikkszam As String) As String

        On Error GoTo HiErr

        Dim cSrId As String = ""
        Dim cUrl As String = cApiUrl & "/products?sku=" & cCikkszam
        Dim cWebResp As String = Webeskeres(cUrl)
        Dim xml As New System.Xml.XmlDocument
        xml.LoadXml(cWebResp)

        ' The element indexer returns Nothing for a missing child, which is checked for the item;
        ' a missing response or items element throws instead, and the handler returns an empty
        ' string.
        If Not IsNothing(xml("response")("items")("item")) Then

            cSrId = xml("response")("items")("item")("href").InnerText
            cSrId = Mid(cSrId, InStrRev(cSrId, "/") + 1)

        End If

        Return cSrId

HiErr:
        Return ""

    End Function

    ''' <summary>
    ''' Sends a new net unit price for one article as the price field. No return type is declared,
    ''' so it returns an Object holding False for a blank article number and True otherwise, whether
    ''' or not the product was found. The Single is turned to text with the current culture and any
    ''' comma swapped for a dot, so 1234,5 under a comma-decimal culture is sent as "1234.5", still
    ''' inside quotes.
    ''' </summary>
    Public Function TetelArBeallitasWeben(ByVal cCikkszam As String, ByVal nNettoEgysegar As Single)

        Dim cUrl As String = ""

        cUrl &= cApiUrl
        cUrl &= "/products"

        If Strim(cCikkszam) = "" Then Return False

        Dim cPostData As String = "{" & vbCrLf &
                                "`price` :  `" & Replace(nNettoEgysegar.ToString, ",", ".") & "`" & vbCrLf &
                                "}" & vbCrLf

        cPostData = Replace(cPostData, "`", Chr(34))

        'A cikkszámból keressük ki a termék Shoprenteres ID-jét
        Dim cSrId As String = Cikkszam2SrId(cCikkszam)

        'cSrId csak akkor lesz kitöltve, ha a keresett termék eleve megtalálható volt a webshopban
        'Ha nincs ilyen termék, akkor el sem indít egy POST kérést ez a függvény, mert rendeletlen ID-vel 
        '  nem tud felkerülni az új termék a web-shopba.
        If cSrId <> "" Then

            ' Same per-product POST target as the stock update; the reply is not checked, and a
            ' request error raises from Webeskeres.
            cUrl = cApiUrl & "/products/" & cSrId

            Dim cEredm As String = Webeskeres(cUrl, "POST", cPostData)

        End If

        Return True

    End Function

End Class
