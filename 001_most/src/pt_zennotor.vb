''' <summary>
''' Connects the program to a web shop through a URL and an API key held in settings. Ini loads them
''' and switches the mode on, UrlEsApiEllenorzese probes the shop endpoint, and
''' WebaruhazTeljesKeszletFrissites pushes stock and prices item by item. Called with no arguments,
''' the probe runs Ini, which also refreshes the cURL and cAPI fields that the push loop uses. For
''' that reason the push calls the probe first. The two constants hold SQL fragments: a field list
''' and an expression that builds a full plant name.
''' </summary>
Module pt_zennotor
    Public lBekapcsolva As Boolean = False ' Faker mód bekapcsolva...
    Public Const cZennotorMezok As String = " [Növény csomagolás],[Növény méret],[Növény szaporító],[Növény formára vágott],[Növény teljes megnevezés] "
    ''' <summary>
    ''' The parts are joined with single spaces and the result is trimmed, so empty trailing fields
    ''' leave no outer space; doubled inner spaces can remain.
    ''' </summary>
    Public Const cNovenyTeljesMegnevezesMezok As String = "trim(pt_t_tetel.[Megnevezés] || ' ' || pt_t_tetel.[Növény méret] || ' ' || pt_t_tetel.[Növény csomagolás] || IIFC(pt_t_tetel.[Növény szaporító],' szap.','') || IIFC(pt_t_tetel.[Növény formára vágott],' vágott','') || ' ' || pt_t_tetel.[Tétel megjegyzés]) AS [Növény teljes megnevezés]"

    Private frmD As frm_X_Dolgozom
    Private cURL As String = ""
    Private cAPI As String = ""

    Private Sub Ini()
        ' Every call sets the flag to True and nothing here resets it; the status label follows
        ' the flag.
        lBekapcsolva = True
        frm_Main_ref.tsl_ZennotorMod.Visible = lBekapcsolva
        cURL = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyeb_URL", "")
        cAPI = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyeb_API", "")
    End Sub

    Public Function UrlEsApiEllenorzese(Optional ByVal cURL_teszt As String = "", Optional ByVal cAPI_teszt As String = "") As Boolean
        On Error GoTo hiba
        Dim wrGETURL As System.Net.WebRequest
        Dim cValasz As String
        Dim sr As System.IO.StreamReader

        ' An empty test URL means the stored settings are checked; a given URL is tested with the
        ' given API key exactly as passed.
        If cURL_teszt = "" Then
            Ini()
            cURL_teszt = cURL
            cAPI_teszt = cAPI
        End If
        wrGETURL = System.Net.WebRequest.Create(cURL_teszt & "/adatkozles/?api=" & cAPI_teszt & "&getattributes&overview&ver=zaldavik")
        Dim objstream As System.Net.WebResponse
        objstream = wrGETURL.GetResponse()
        sr = New System.IO.StreamReader(objstream.GetResponseStream())
        cValasz = Strim(sr.ReadToEnd)
        objstream.Close()
        ' The shop counts as reachable only if the reply contains "plant_attributes"; any other
        ' reply gives False with no message.
        If InStr(cValasz, "plant_attributes") > 0 Then
            Return True
        Else
            Return False
        End If
        Exit Function
' Any failure, such as a bad URL, a network error or an HTTP error status, lands here; the error
' is reported and False is returned.
hiba:
        If objstream IsNot Nothing Then objstream.Close()
        HibaUz("Az URL és API ellenőrzése közben hiba történt.", Err.GetException)
        Return False
    End Function

    Public Sub Frissites()
        Ini()
    End Sub

    ''' <summary>
    ''' A webáruházban megjelenő összes tétel szabad készletét és webes nettó árát (ha az nincs
    ''' megadva, az eladási nettó árat) küldi fel cikkszám szerint a beállított URL/API-n, tételenként
    ''' egy kéréssel, mint a többi webes készletszinkron; a válasz JSON "status" mezője "success", ha
    ''' sikerült. Negatív szabad készlet 0-ként megy.
    ''' </summary>
    Public Sub WebaruhazTeljesKeszletFrissites(f As frm_R_Keszlet)
        If Not UrlEsApiEllenorzese() Then
            pt_MsgBox.MsgBox("A webáruház nem érhető el a beállított URL és API kulccsal (Fájl / Beállítások / Webáruház).", MsgBoxStyle.Exclamation, f.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Text)
            Exit Sub
        End If
        ' Only active items shown on the web with a non-empty article number are sent. Free
        ' quantity sums only warehouses flagged for the web shop and is 0 when none match.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_t_tetel.[Cikkszám],iif(pt_t_tetel.[Eladási nettó egységár weben]<>0,pt_t_tetel.[Eladási nettó egységár weben],pt_t_tetel.[Eladási nettó egységár]) AS [Webár]," &
                                                "COALESCE((SELECT SUM(pt_v_raktar_keszlet.[Szabad mennyiség]) FROM pt_v_raktar_keszlet WHERE pt_v_raktar_keszlet.[pt_t_tetel_id]=pt_t_tetel.[id] AND pt_v_raktar_keszlet.[Webáruház készletén megjelenik]=TRUE),0) AS [Szabad mennyiség] " &
                                                "FROM pt_t_tetel WHERE pt_t_tetel.[Webáruházban megjelenik]=TRUE AND pt_t_tetel.[Aktív]=TRUE AND COALESCE(pt_t_tetel.[Cikkszám],'')<>'' ORDER BY pt_t_tetel.[Cikkszám]", False, Nothing)
        Dolgozom(f, True)
        frm_Main_ref.ProgressBarStart(dt.Rows.Count, f.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Text)
        Dim nSikeres As Integer = 0
        Dim cHibak As String = ""
        Dim Serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
        For Each dr As DataRow In dt.Rows
            frm_Main_ref.ProgressBarLepj()
            ' The price is sent with four decimals in invariant culture, so 1234.5 becomes
            ' 1234.5000 with a dot even on a Hungarian locale. CInt rounds the quantity half to
            ' even, so 2.5 becomes 2.
            Dim cURLTetel As String = cURL & "/adatkozles/?api=" & Uri.EscapeDataString(cAPI) & "&setstock" &
                                      "&model=" & Uri.EscapeDataString(Strim(dr("Cikkszám"), "", False)) &
                                      "&price=" & Math.Round(CDbl(Sval(dr("Webár"))), 4).ToString("0.0000", Globalization.CultureInfo.InvariantCulture) &
                                      "&quantity=" & Math.Max(CInt(Sval(dr("Szabad mennyiség"))), 0) & "&ver=zaldavik"
            Dim cValasz As String = ReadUrl2String(cURLTetel, "", True)
            Dim lOk As Boolean = False
            Try
                ' A reply that is not JSON or has no "status" key throws, and the item counts as
                ' failed.
                lOk = Serializer.Deserialize(Of Dictionary(Of String, Object))(cValasz)("status") = "success"
            Catch ex As Exception
            End Try
            If lOk Then
                nSikeres += 1
            ElseIf cHibak.Length < 500 Then
                cHibak &= vbNewLine & Strim(dr("Cikkszám"), "", False) & ": " & Left(cValasz, 80)
            End If
        Next
        frm_Main_ref.ProgressBarStop()
        Dolgozom(f, False)
        ' The icon is Information only when every item succeeded, which includes the case of no
        ' items at all.
        pt_MsgBox.MsgBox("Kész: " & f.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Text & vbNewLine & vbNewLine &
                         "Webáruházban megjelenő tételek: " & dt.Rows.Count & vbNewLine &
                         "Weben sikeresen frissített tételek: " & nSikeres & IIf(cHibak = "", "", vbNewLine & vbNewLine & "Sikertelen:" & cHibak),
                         IIf(nSikeres = dt.Rows.Count, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), f.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Text)
    End Sub

End Module
