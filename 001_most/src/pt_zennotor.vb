Module pt_zennotor
    Public lBekapcsolva As Boolean = False ' Faker mód bekapcsolva...
    Public Const cZennotorMezok As String = " [Növény csomagolás],[Növény méret],[Növény szaporító],[Növény formára vágott],[Növény teljes megnevezés] "
    Public Const cNovenyTeljesMegnevezesMezok As String = "trim(pt_t_tetel.[Megnevezés] || ' ' || pt_t_tetel.[Növény méret] || ' ' || pt_t_tetel.[Növény csomagolás] || IIFC(pt_t_tetel.[Növény szaporító],' szap.','') || IIFC(pt_t_tetel.[Növény formára vágott],' vágott','') || ' ' || pt_t_tetel.[Tétel megjegyzés]) AS [Növény teljes megnevezés]"

    Private frmD As frm_X_Dolgozom
    Private cURL As String = ""
    Private cAPI As String = ""

    ''' <summary>
    ''' Every call switches faker mode on and shows its status label, then reloads the stored web
    ''' shop URL and API key.
    ''' </summary>
    Private Sub Ini()
        lBekapcsolva = True
        frm_Main_ref.tsl_ZennotorMod.Visible = lBekapcsolva
        cURL = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyeb_URL", "")
        cAPI = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyeb_API", "")
    End Sub

    ''' <summary>
    ''' An empty test URL means the stored settings are used, which also switches faker mode on.
    ''' With a test URL given, the test API key is used exactly as passed, even if empty.
    ''' </summary>
    Public Function UrlEsApiEllenorzese(Optional ByVal cURL_teszt As String = "", Optional ByVal cAPI_teszt As String = "") As Boolean
        On Error GoTo hiba
        Dim wrGETURL As System.Net.WebRequest
        Dim cValasz As String
        Dim sr As System.IO.StreamReader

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
        ' Success needs a readable response containing "plant_attributes". Any other body returns
        ' False without a message. Network and HTTP errors go to hiba, show a message and return
        ' False.
        If InStr(cValasz, "plant_attributes") > 0 Then
            Return True
        Else
            Return False
        End If
        Exit Function
hiba:
        HibaUz("Az URL és API ellenőrzése közben hiba történt.", Err.GetException)
        Return False
    End Function

    Public Sub Frissites()
        Ini()
    End Sub

End Module
