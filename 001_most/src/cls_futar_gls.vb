' Talks to the GLS ParcelService JSON API for one courier account: it checks that the credentials
' work, and it turns a parcel form plus order, customer and warehouse rows from the database into
' a PrintLabels request. Each public call builds a JObject with the username and a SHA-512 hashed
' password, sends it through PostJson, and then reads the service's error list in the reply. The
' constructor fixes the credentials, the client number and the choice of test or live host, so
' every later request goes to that host. The form's order id, selected warehouse and package grid
' must be filled in before CsomagFeladas builds a parcel from them.
Imports Newtonsoft.Json.Linq

Public Class cls_futar_gls
    ''' <summary>
    ''' Set only in the constructor. The password is kept as given and is hashed again for each
    ''' request by PasswordJArray.
    ''' </summary>
    Private ReadOnly _username, _password As String
    Private ReadOnly _clientnumber As Integer
    Private ReadOnly _urlGetParcelList, _urlPrintLabels As String

    ''' <summary>
    ''' tesztuzemmod switches both endpoints together, so the parcel-list check and label printing
    ''' always reach the same environment.
    ''' </summary>
    Public Sub New(username As String, password As String, clientnumber As String, tesztuzemmod As Boolean)
        _username = username
        _password = password
        _clientnumber = pt.Sval(clientnumber)
        If tesztuzemmod Then
            _urlGetParcelList = "https://api.test.mygls.hu/ParcelService.svc/json/GetParcelList"
            _urlPrintLabels = "https://api.test.mygls.hu/ParcelService.svc/json/PrintLabels"
        Else
            _urlGetParcelList = "https://api.mygls.hu/ParcelService.svc/json/GetParcelList"
            _urlPrintLabels = "https://api.mygls.hu/ParcelService.svc/json/PrintLabels"
        End If
    End Sub

    ''' <summary>
    ''' Checks the credentials by asking for the parcel list and judging only whether the reply
    ''' carries errors; the returned parcels are ignored. lCsendesMod suppresses both the success
    ''' and the error message box, but exceptions still reach the Catch.
    ''' </summary>
    Public Function KapcsolodasTeszt(lCsendesMod As Boolean) As Boolean
        Try
            Dim req As New JObject
            req.Add("Username", _username)
            req.Add("Password", PasswordJArray())
            ' A window from yesterday to today keeps the query small, since only the error list
            ' matters here.
            req.Add("PickupDateFrom", GLSDate(Date.Today.AddDays(-1)))
            req.Add("PickupDateTo", GLSDate(Date.Today))

            Dim Resp As Newtonsoft.Json.Linq.JObject = PostJson(_urlGetParcelList, req)
            ' TryCast gives Nothing when the key is missing or is not an array, and that case
            ' counts as success.
            Dim Err As Newtonsoft.Json.Linq.JArray = TryCast(Resp.Item("GetParcelListErrors"), Newtonsoft.Json.Linq.JArray)
            If Err IsNot Nothing Then
                If Err.Count > 0 Then
                    If lCsendesMod = False Then pt_MsgBox.MsgBox("GLS hiba: " & Err(0).Item("ErrorCode").ToString & " - " & Err(0).Item("ErrorDescription").ToString, MsgBoxStyle.OkOnly, MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
            If lCsendesMod = False Then pt_MsgBox.MsgBox("GLS kapcsolódás rendben!", MsgBoxStyle.Information, Nothing)
            Return True
        Catch ex As Exception
            pt.HibaUz("Váratlan hiba történt a GLS kapcsolat ellenőrzése során.", ex, False, True, False, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends a PrintLabels request with exactly one parcel built from the form and returns the
    ''' whole parsed reply for the caller to read. Unlike KapcsolodasTeszt, nothing is caught, so
    ''' HTTP, database and service errors all reach the caller.
    ''' </summary>
    Public Function CsomagFeladas(f As frm_futar_csomag_adatlap) As Newtonsoft.Json.Linq.JObject
        Dim ParcelList As New JArray
        ParcelList.Add(Form2Parcel(f))
        Dim req As New JObject
        req.Add("Username", _username)
        req.Add("Password", PasswordJArray())
        req.Add("WebshopEngine", "MOST")
        req.Add("ParcelList", ParcelList)
        ' The labels start at position 1, no print dialog is requested, and the printer type is
        ' the label-format combo's visible text sent verbatim.
        req.Add("PrintPosition", 1)
        req.Add("ShowPrintDialog", False)
        req.Add("TypeOfPrinter", f.cmb_CimkeFormatum.Text)
        If pt.Fejlesztes And pt_futar.lTesztUzemmod Then
        End If
        Dim Resp As Newtonsoft.Json.Linq.JObject = PostJson(_urlPrintLabels, req)
        Dim Err As Newtonsoft.Json.Linq.JArray = TryCast(Resp.Item("PrintLabelsErrorList"), Newtonsoft.Json.Linq.JArray)
        If Err IsNot Nothing Then
            If Err.Count > 0 Then
                ' Only the first entry of the error list goes into the message; later entries are
                ' dropped.
                Throw New Exception("GLS hiba: " & Err(0).Item("ErrorCode").ToString & " - " & Err(0).Item("ErrorDescription").ToString)
            End If
        End If
        Return Resp
    End Function

    ''' <summary>
    ''' Uses the same PrintLabels request as CsomagFeladas, so it also returns that reply.
    ''' </summary>
    Public Function CimkeLetrehozas(f As frm_futar_csomag_adatlap) As Newtonsoft.Json.Linq.JObject
        Return CsomagFeladas(f)
    End Function

    ''' <summary>
    ''' Builds one parcel object. Package components come from the grid, the cash-on-delivery amount
    ''' and client reference from the order header, the recipient from the order's shipping address
    ''' or else the customer record, and the sender from the chosen warehouse and company data.
    ''' </summary>
    Private Function Form2Parcel(f As frm_futar_csomag_adatlap) As Newtonsoft.Json.Linq.JObject
        Dim ComponentList As New JArray

        Dim lVanComponent As Boolean = False
        For Each sor As DataGridViewRow In f.dgvCsomagok.Rows
            If sor.IsNewRow Then Continue For
            Dim Tomeg As String = Trim(sor.Cells("Tömeg (kg)").Value & "")
            Dim Hossz As String = Trim(sor.Cells("Hossz (cm)").Value & "")
            Dim Szeleseg As String = Trim(sor.Cells("Szélesség (cm)").Value & "")
            Dim Magassag As String = Trim(sor.Cells("Magasság (cm)").Value & "")
            ' A row whose four measurement cells are all blank is skipped even if it has a
            ' description. A row with only a weight is still sent.
            If Tomeg = "" AndAlso Hossz = "" AndAlso Szeleseg = "" AndAlso Magassag = "" Then Continue For
            Dim Csomag As New Newtonsoft.Json.Linq.JObject
            Csomag.Add("Content", Trim(sor.Cells("Megnevezés").Value & ""))
            Csomag.Add("PackageType", CsomagolasKod(Trim(sor.Cells("Csomagolás módja").Value & "")))
            ' Commas become periods before an invariant-culture parse, so "2,5" and "2.5" both
            ' give 2.5 regardless of the machine's locale.
            If Tomeg <> "" Then Csomag.Add("Weight", Decimal.Parse(Tomeg.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture))
            ' Length, width and height are sent together or not at all. A row with only two of
            ' them filled gets weight alone.
            If Hossz <> "" AndAlso Szeleseg <> "" AndAlso Magassag <> "" Then
                Csomag.Add("Length", CInt(Hossz))
                Csomag.Add("Width", CInt(Szeleseg))
                Csomag.Add("Height", CInt(Magassag))
            End If
            ComponentList.Add(Csomag)
            lVanComponent = True
        Next

        ' Taking Rows(0) assumes the order header exists; an empty result throws here.
        Dim drFej As DataRow = pt.SQL.Sql2DataTable("SELECT * From pt_v_m_bizonylat_fej WHERE [id]=" & f.nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing).Rows(0)
        Dim dtRaktar As DataTable = pt.SQL.Sql2DataTable("SELECT * From pt_v_t_raktarak WHERE [id]=" & f.cmb_CsomagfelvételiPontRaktar.SelectedValue & " LIMIT 1", False, Nothing)

        Dim CODAmount As Double = 0
        Dim CODCurrency As String = pt.Strim(drFej.Item("Pénznem"), "", False)
        ' COD is charged only when the checkbox is ticked and the gross value is positive.
        ' Otherwise 0 is sent, but the header currency is still included.
        If f.chk_AtvetelkorFizetendo.CheckState = CheckState.Checked Then If drFej.Item("Bizonylat bruttó érték") > 0 Then CODAmount = drFej.Item("Bizonylat bruttó érték")

        Dim zip_csc_nev As String = ""
        Dim zip_csc_cim As String = ""
        Dim zip_csc_hely As String = ""
        Dim zip_csc_irsz As String = ""
        Dim zip_csc_orszagkod As String = ""
        Dim zip_csc_ker_nev As String = ""
        Dim zip_csc_tel As String = ""
        Dim zip_csc_emailek As String = ""
        Dim dtUgyfel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & drFej.Item("pt_t_ugyfel_id") & " LIMIT 1", False, Nothing)
        If dtUgyfel.Rows.Count = 0 Then
            ' A missing customer stops the build with error number 1, because the fallbacks below
            ' read from this row.
            Err.Raise(1,, "A GLS futárfeladás nem működik, mert az ügyfél nem található a törzsben. Ügyfél ID=" & drFej.Item("pt_t_ugyfel_id"))
        End If
        Dim dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & f.nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' An order-level shipping address wins only when exactly one row comes back; otherwise the
        ' customer's postal fields are used.
        If dt2.Rows.Count = 1 Then
            zip_csc_nev = pt.Strim(dt2.Rows(0).Item("Név"), "", False)
            zip_csc_cim = dt2.Rows(0).Item("Cím")
            zip_csc_hely = dt2.Rows(0).Item("Helység")
            zip_csc_irsz = dt2.Rows(0).Item("Irányítószám")
            zip_csc_orszagkod = pt.Orszag2Orszagkod(CStr(dt2.Rows(0).Item("Ország")), False, False)
            zip_csc_ker_nev = pt.Strim(dt2.Rows(0).Item("Kapcsolattartó neve"), "", False)
            zip_csc_tel = pt.Strim(dt2.Rows(0).Item("Telefon"), "", False)
            zip_csc_emailek = Trim(pt.Strim(dt2.Rows(0).Item("Email(ek)"), "", False).Split(";"c)(0))
        Else
            zip_csc_nev = pt.Strim(dtUgyfel.Rows(0).Item("Postázási név"), "", False)
            zip_csc_cim = dtUgyfel.Rows(0).Item("Postázási cím")
            zip_csc_hely = dtUgyfel.Rows(0).Item("Postázási település")
            zip_csc_irsz = dtUgyfel.Rows(0).Item("Postázási irányítószám")
            zip_csc_orszagkod = pt.Orszag2Orszagkod(CStr(dtUgyfel.Rows(0).Item("Postázási ország")), False, False)
            zip_csc_ker_nev = pt.Strim(dtUgyfel.Rows(0).Item("Kapcsolattartó neve"), "", False)
            zip_csc_tel = pt.Strim(dtUgyfel.Rows(0).Item("Telefon"), "", False)
            zip_csc_emailek = pt.Strim(dtUgyfel.Rows(0).Item("Email"), "", False)
        End If
        ' Blank country code defaults to "HU".
        If pt.Strim(zip_csc_orszagkod, "", False) = "" Then
            zip_csc_orszagkod = "HU"
        End If
        ' The contact name falls back first to the header's contact. Only after the recipient name
        ' has its own fallback does the contact take the recipient name, so a blank contact can
        ' end up as the header's customer name.
        If pt.Strim(zip_csc_ker_nev, "", False) = "" Then
            zip_csc_ker_nev = pt.Strim(drFej.Item("Kapcsolattartó neve"), "", False)
        End If
        If pt.Strim(zip_csc_nev, "", False) = "" Then
            zip_csc_nev = pt.Strim(drFej.Item("Ügyfél neve"), "", False)
        End If
        If pt.Strim(zip_csc_ker_nev, "", False) = "" Then
            zip_csc_ker_nev = zip_csc_nev
        End If
        ' Phone and email fall back to the customer record. When the shipping address came from
        ' that record, this re-reads the same fields.
        If pt.Strim(zip_csc_tel, "", False) = "" Then
            zip_csc_tel = pt.Strim(dtUgyfel.Rows(0).Item("Telefon"), "", False)
        End If
        If pt.Strim(zip_csc_emailek, "", False) = "" Then
            zip_csc_emailek = pt.Strim(dtUgyfel.Rows(0).Item("Email"), "", False)
        End If

        Dim req As New JObject
        req.Add("ClientNumber", _clientnumber)
        req.Add("ClientReference", pt.Strim(drFej.Item("Bizonylat sorszám"), "", False))
        ' Counts every non-new grid row, including rows left out of ParcelPropertyList because
        ' their measurements were blank.
        req.Add("Count", f.dgvCsomagok.Rows.Cast(Of DataGridViewRow)().Count(Function(x As DataGridViewRow) Not x.IsNewRow))
        req.Add("CODAmount", CODAmount)
        req.Add("CODCurrency", CODCurrency)
        ' The parcel-level content is the first grid row's description.
        req.Add("Content", Trim(f.dgvCsomagok.Rows(0).Cells("Megnevezés").Value & ""))
        req.Add("PickupDate", GLSDate(f.dtp_CsomagFelvetelKertNapja.Value))

        Dim PickupAddress As New JObject
        ' The sender name, phone and email come from the company data. Street, number, city, zip
        ' and country come from the warehouse picked in the pickup-point combo. The contact name
        ' is the first row of the user table.
        PickupAddress.Add("Name", pt.Strim(pt.drPt_t_cegadatok.Item("Név"), "", False))
        PickupAddress.Add("Street", pt.Strim(dtRaktar.Rows(0).Item("Raktár közterület neve"), "", False))
        PickupAddress.Add("HouseNumber", pt.Strim(dtRaktar.Rows(0).Item("Raktár házszám"), "", False))
        PickupAddress.Add("HouseNumberInfo", "")
        PickupAddress.Add("City", pt.Strim(dtRaktar.Rows(0).Item("Raktár helység"), "", False))
        PickupAddress.Add("ZipCode", pt.Strim(dtRaktar.Rows(0).Item("Raktár irányítószám"), "", False))
        PickupAddress.Add("CountryIsoCode", pt.Strim(dtRaktar.Rows(0).Item("Raktár ország ISO Kód2"), "", False))
        PickupAddress.Add("ContactName", pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0).Item("Név"), "", False))
        PickupAddress.Add("ContactPhone", pt.Strim(pt.drPt_t_cegadatok.Item("Telefon"), "", False))
        PickupAddress.Add("ContactEmail", pt.Strim(pt.drPt_t_cegadatok.Item("Email"), "", False))
        req.Add("PickupAddress", PickupAddress)

        Dim DeliveryAddress As New JObject
        DeliveryAddress.Add("Name", zip_csc_nev)
        ' The whole address line goes into Street and HouseNumber is left empty, because the
        ' stored address is not split into parts.
        DeliveryAddress.Add("Street", zip_csc_cim)
        DeliveryAddress.Add("HouseNumber", "")
        DeliveryAddress.Add("HouseNumberInfo", "")
        DeliveryAddress.Add("City", zip_csc_hely)
        DeliveryAddress.Add("ZipCode", zip_csc_irsz)
        DeliveryAddress.Add("CountryIsoCode", zip_csc_orszagkod)
        DeliveryAddress.Add("ContactName", zip_csc_ker_nev)
        DeliveryAddress.Add("ContactPhone", zip_csc_tel)
        DeliveryAddress.Add("ContactEmail", zip_csc_emailek)
        req.Add("DeliveryAddress", DeliveryAddress)

        req.Add("ServiceList", New JArray)
        ' The component list is attached only when at least one row qualified, so a grid of blank
        ' rows sends no ParcelPropertyList key.
        If lVanComponent Then req.Add("ParcelPropertyList", ComponentList)
        Return req
    End Function

    ''' <summary>
    ''' Builds a parcel with fixed literal sender and recipient addresses, zero COD in HUF and
    ''' today's pickup date. Every non-new grid row becomes a component, and Count equals the number
    ''' of components.
    ''' </summary>
    Private Function Form2Parcel_20260701ig(f As frm_futar_csomag_adatlap) As Newtonsoft.Json.Linq.JObject
        Dim ComponentList As New JArray
        For Each sor As DataGridViewRow In f.dgvCsomagok.Rows
            If sor.IsNewRow Then Continue For
            Dim Csomag As New Newtonsoft.Json.Linq.JObject
            Csomag.Add("Content", Trim(sor.Cells("Megnevezés").Value & ""))
            Csomag.Add("PackageType", CsomagolasKod(Trim(sor.Cells("Csomagolás módja").Value & "")))
            If Trim(sor.Cells("Tömeg (kg)").Value & "") <> "" Then Csomag.Add("Weight", Decimal.Parse((sor.Cells("Tömeg (kg)").Value & "").Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture))
            If Trim(sor.Cells("Hossz (cm)").Value & "") <> "" Then
                Csomag.Add("Length", CInt(sor.Cells("Hossz (cm)").Value))
                Csomag.Add("Width", CInt(sor.Cells("Szélesség (cm)").Value))
                Csomag.Add("Height", CInt(sor.Cells("Magasság (cm)").Value))
            End If
            ComponentList.Add(Csomag)
        Next
        Dim req As New JObject
        req.Add("ClientNumber", _clientnumber)
        ' String.Join over the single id value just renders the id as a string.
        req.Add("ClientReference", String.Join(",", f.nPt_m_bizonylat_fej_id))
        req.Add("Count", ComponentList.Count)
        req.Add("CODAmount", 0)
        req.Add("CODCurrency", "HUF")
        req.Add("Content", Trim(f.dgvCsomagok.Rows(0).Cells("Megnevezés").Value & ""))
        req.Add("PickupDate", GLSDate(Date.Today))
        Dim PickupAddress As New JObject
        PickupAddress.Add("Name", "ZaldaVik")
        PickupAddress.Add("Street", "Teszt utca")
        PickupAddress.Add("HouseNumber", "1")
        PickupAddress.Add("HouseNumberInfo", "")
        PickupAddress.Add("City", "Budapest")
        PickupAddress.Add("ZipCode", "1111")
        PickupAddress.Add("CountryIsoCode", "HU")
        PickupAddress.Add("ContactName", "ZaldaVik")
        PickupAddress.Add("ContactPhone", "+36301234567")
        PickupAddress.Add("ContactEmail", _username)
        req.Add("PickupAddress", PickupAddress)
        Dim DeliveryAddress As New JObject
        DeliveryAddress.Add("Name", "Teszt Címzett")
        DeliveryAddress.Add("Street", "Teszt utca")
        DeliveryAddress.Add("HouseNumber", "2")
        DeliveryAddress.Add("HouseNumberInfo", "")
        DeliveryAddress.Add("City", "Budapest")
        DeliveryAddress.Add("ZipCode", "1112")
        DeliveryAddress.Add("CountryIsoCode", "HU")
        DeliveryAddress.Add("ContactName", "Teszt Címzett")
        DeliveryAddress.Add("ContactPhone", "+36301234567")
        DeliveryAddress.Add("ContactEmail", "teszt@zaldavik.hu")
        req.Add("DeliveryAddress", DeliveryAddress)
        req.Add("ServiceList", New JArray)
        req.Add("ParcelPropertyList", ComponentList)
        Return req
    End Function

    ''' <summary>
    ''' Posts the request as compact UTF-8 JSON and returns the parsed reply. Each call first
    ''' overwrites a request log file and then a response log file in the same folder.
    ''' </summary>
    Private Function PostJson(url As String, req As Newtonsoft.Json.Linq.JObject) As Newtonsoft.Json.Linq.JObject
        ' Mono: a "C:\temp" meghajtós út nem létezik; ott a rendszer ideiglenes mappájába naplóz.
        Dim cNaploMappa As String = If(Type.GetType("Mono.Runtime") Is Nothing, "C:\temp", IO.Path.GetTempPath())
        IO.Directory.CreateDirectory(cNaploMappa)
        ' The deep clone lets Password be removed from the logged copy without removing it from
        ' the request that is actually sent.
        Dim naploReq As JObject = CType(req.DeepClone(), JObject)
        naploReq.Remove("Password")
        IO.File.WriteAllText(IO.Path.Combine(cNaploMappa, "gls_request.json"), naploReq.ToString(Newtonsoft.Json.Formatting.Indented), System.Text.Encoding.UTF8)

        Using client As New System.Net.Http.HttpClient
            client.Timeout = TimeSpan.FromSeconds(60)

            Dim content As New System.Net.Http.StringContent(
                req.ToString(Newtonsoft.Json.Formatting.None),
                System.Text.Encoding.UTF8,
                "application/json")

            ' Blocks on the task until the reply arrives or the 60-second timeout throws.
            Dim respMsg = client.PostAsync(url, content).Result
            Dim body = respMsg.Content.ReadAsStringAsync().Result
            ' The body is logged before the status checks, so failed replies stay on disk for
            ' inspection.
            IO.File.WriteAllText(IO.Path.Combine(cNaploMappa, "gls_response.json"), body, System.Text.Encoding.UTF8)

            ' 401 is tested before the general status check so that wrong credentials get their
            ' own message instead of the raw HTTP text.
            If respMsg.StatusCode = System.Net.HttpStatusCode.Unauthorized Then
                Throw New Exception("Hibás GLS felhasználónév vagy jelszó.")
            End If

            If Not respMsg.IsSuccessStatusCode Then
                Throw New Exception("HTTP hiba: " & CInt(respMsg.StatusCode) & " - " & respMsg.ReasonPhrase & vbCrLf & body)
            End If

            ' A 2xx body that is not a JSON object makes Parse throw.
            Return Newtonsoft.Json.Linq.JObject.Parse(body)
        End Using
    End Function


    ''' <summary>
    ''' Produces the password in the form the service expects: the SHA-512 digest of the UTF-8
    ''' password as a JSON array of 64 integers, each from 0 to 255, rather than a hex or Base64
    ''' string.
    ''' </summary>
    Private Function PasswordJArray() As JArray
        Dim lista As New JArray

        ' GLS-nél kötelező a sha512
        Using hasher As System.Security.Cryptography.SHA512 = System.Security.Cryptography.SHA512.Create()
            Dim hashBytes() As Byte = hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(_password))
            For i As Integer = 0 To hashBytes.Length - 1
                lista.Add(CInt(hashBytes(i)))
            Next
        End Using
        Return lista
    End Function


    ''' <summary>
    ''' Formats a date in the service's "/Date(ms)/" style, using milliseconds since the Unix epoch
    ''' in UTC. A Local or Unspecified date is shifted by the machine's offset, so local midnight
    ''' one day after the epoch at UTC+1 gives 86,400,000 − 3,600,000 = "/Date(82800000)/".
    ''' </summary>
    Private Function GLSDate(ertek As Date) As String
        Dim dt As New DateTimeOffset(ertek)
        Dim ms As Long = dt.ToUnixTimeMilliseconds()
        Return "/Date(" & ms.ToString() & ")/"
    End Function


    ''' <summary>
    ''' Maps the grid's packaging names to the service's numeric package types. Any other text,
    ''' including an empty cell, gets 2, the same code as "Doboz".
    ''' </summary>
    Public Function CsomagolasKod(csomagolas As String) As Integer
        Select Case csomagolas
            Case "Colli"
                Return 1
            Case "Doboz"
                Return 2
            Case "Tekercs"
                Return 3
            Case "Kanna"
                Return 4
            Case "Láda"
                Return 5
            Case "Henger"
                Return 6
            Case "Zsák"
                Return 7
            Case Else
                Return 2
        End Select
    End Function

End Class
