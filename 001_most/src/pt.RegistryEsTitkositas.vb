Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Module pt

#Region "SQL szöveg"
    ''' <summary>
    ''' Az importálás (frm_F_Import) idejére bekapcsolva az SqlT a szöveg elejéről és végéről
    ''' a " idézőjeleket is levágja.
    ''' </summary>
    Public lSqlT_KezdoEsZaroIdezojeleketVagjaLe As Boolean = False

    ''' <summary>
    ''' Szöveges érték '...' közé illesztéshez: DBNull és Nothing üres szöveg, a szöveg két végéről a
    ''' szóközök lemaradnak, a ' kettőződik. A [ és ] helyett { és } kerül, mert az SqlForm a
    ''' szögletes zárójelet mezőnév-idézőjellé, a kapcsosat szögletessé alakítja, így az adatbázisba
    ''' az eredeti [ ] jut, és az INSERT ... SET átalakítás sem téveszti mezőnévnek.
    ''' </summary>
    ''' <param name="nKezdet">Ettől a karaktertől (1-től számolva) marad meg a szöveg; -1: az elejétől.</param>
    ''' <param name="nMaxHossz">Legfeljebb ennyi karakter marad meg; -1: a teljes szöveg.</param>
    Public Function SqlT(xMit As Object, Optional nKezdet As Integer = -1, Optional nMaxHossz As Integer = -1) As String
        Dim c As String = Strim(xMit)
        If lSqlT_KezdoEsZaroIdezojeleketVagjaLe Then c = Strim(Strim(c, """"))
        If nKezdet > 1 Then c = Mid(c, nKezdet)
        If nMaxHossz >= 0 Then c = SLeft(c, nMaxHossz)
        c = Replace(c, "'", "''")
        c = Replace(c, "[", "{")
        Return Replace(c, "]", "}")
    End Function
#End Region

#Region "Beállítások a Windows regisztrációs adatbázisában"
    ''' <summary>
    ''' A beállítások a "most" alkalmazásnév alatt, a program exe-jének teljes útvonala nevű
    ''' szekcióban vannak; az emlékeztető (002) ugyanígy képzi, így olvassa a program beállításait.
    ''' </summary>
    Private Function RegSzekcio() As String
        Return Path.GetDirectoryName(Application.ExecutablePath) & "\" & Path.GetFileName(Application.ExecutablePath)
    End Function

    Public Function RegRead(cKulcs As String, Optional xAlapertelmezett As Object = "") As String
        On Error GoTo hiba
        Return GetSetting("most", RegSzekcio(), cKulcs, CStr(xAlapertelmezett))
hiba:
        Return CStr(xAlapertelmezett)
    End Function

    Public Sub RegWrite(cKulcs As String, xErtek As Object)
        On Error GoTo hiba
        SaveSetting("most", RegSzekcio(), cKulcs, CStr(xErtek))
        Exit Sub
hiba:
        HibaUz("Beállítás mentése nem sikerült: " & cKulcs, Err.GetException, False, False, False, "")
    End Sub

    ''' <summary>
    ''' A cElotag-gal kezdődő kulcsú beállítások (kulcs, érték) párjai.
    ''' </summary>
    Public Function RegReadAll(cElotag As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        On Error GoTo hiba
        Dim a(,) As String = GetAllSettings("most", RegSzekcio())
        If IsNothing(a) Then Return d
        For i As Integer = 0 To a.GetUpperBound(0)
            If a(i, 0).StartsWith(cElotag) Then d(a(i, 0)) = a(i, 1)
        Next
hiba:
        Return d
    End Function
#End Region

#Region "Beállítások az adatbázisban (pt_x_reg)"
    ' A pt_x_reg sor gazdája ([pt_t_felhasznalo_id]): felhasználóhoz kötött beállításnál a
    ' bejelentkezett felhasználó id-je, mindenkire érvényesnél a beállításcsoport (0 az általános,
    ' pl. a futárszolgálat azonosítója) mínusz előjellel, így a kettő nem keveredhet.
    ' A gyorstár a mindenkire érvényes és a bejelentkezett felhasználó sorait tartja.
    Private dRegGyorstar As Dictionary(Of String, RegRead_AB_gyorstar) = Nothing
    Private nRegGyorstarFelhasznalo As Integer = 0

    Private Function RegAB_Gazda(lMindenki As Boolean, xBeallitasCsoportId As Object) As Integer
        If lMindenki Then Return -CInt(Sval(xBeallitasCsoportId))
        If IsNothing(dtPt_v_t_felhasznalo) OrElse dtPt_v_t_felhasznalo.Rows.Count = 0 Then Return 0
        Return CInt(dtPt_v_t_felhasznalo.Rows(0)("id"))
    End Function

    Private Function RegAB_Gyorstarban(nGazda As Integer) As Boolean
        Return Not IsNothing(dRegGyorstar) AndAlso (nGazda <= 0 OrElse nGazda = nRegGyorstarFelhasznalo)
    End Function

    Public Function RegRead_AB(cKulcs As String, Optional xAlapertelmezett As Object = "", Optional lMindenki As Boolean = True, Optional xBeallitasCsoportId As Object = 0) As String
        On Error GoTo hiba
        Dim nGazda As Integer = RegAB_Gazda(lMindenki, xBeallitasCsoportId)
        If RegAB_Gyorstarban(nGazda) Then
            Dim g As RegRead_AB_gyorstar
            If dRegGyorstar.TryGetValue(nGazda & vbTab & Strim(cKulcs), g) Then Return g.cErtek
            Return CStr(xAlapertelmezett)
        End If
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Érték] FROM pt_x_reg WHERE [pt_t_felhasznalo_id]=? AND [Kulcs]=? ORDER BY [id] DESC LIMIT 1", {nGazda, Strim(cKulcs)}, True)
        If dt.Rows.Count = 0 Then Return CStr(xAlapertelmezett)
        Return Strim(dt.Rows(0)("Érték"))
hiba:
        Return CStr(xAlapertelmezett)
    End Function

    Public Sub RegWrite_AB(cKulcs As String, xErtek As Object, Optional lMindenki As Boolean = True, Optional xBeallitasCsoportId As Object = 0)
        On Error GoTo hiba
        Dim nGazda As Integer = RegAB_Gazda(lMindenki, xBeallitasCsoportId)
        Dim cErtek As String = Strim(xErtek)
        Dim nDb As Integer = 0
        SQL.Sql2ExecuteP("UPDATE pt_x_reg SET [Érték]=? WHERE [pt_t_felhasznalo_id]=? AND [Kulcs]=?", {cErtek, nGazda, Strim(cKulcs)}, True, -1, True, 60, nDb, "", "id")
        If nDb <= 0 Then SQL.Sql2ExecuteP("INSERT INTO pt_x_reg SET [pt_t_felhasznalo_id]=?,[Kulcs]=?,[Érték]=?", {nGazda, Strim(cKulcs), cErtek}, True, -1, True, 60, -1, "", "id")
        If RegAB_Gyorstarban(nGazda) Then
            Dim g As RegRead_AB_gyorstar
            g.cKulcs = Strim(cKulcs) : g.cErtek = cErtek : g.nBeallitasCsoportId = nGazda
            dRegGyorstar(nGazda & vbTab & g.cKulcs) = g
        End If
        Exit Sub
hiba:
        HibaUz("Beállítás mentése nem sikerült: " & cKulcs, Err.GetException, False, False, False, "")
    End Sub

    ''' <summary>
    ''' Egyszerre beolvassa a mindenkire érvényes és a bejelentkezett felhasználó beállításait;
    ''' ezután a RegRead_AB ezekre nem kérdez az adatbázisból.
    ''' </summary>
    Public Sub RegRead_AB_gyorstar_ini()
        On Error GoTo hiba
        nRegGyorstarFelhasznalo = RegAB_Gazda(False, 0)
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [pt_t_felhasznalo_id],[Kulcs],[Érték] FROM pt_x_reg WHERE [pt_t_felhasznalo_id]<=0 OR [pt_t_felhasznalo_id]=? ORDER BY [id]", {nRegGyorstarFelhasznalo}, False)
        If IsNothing(dt) Then GoTo hiba
        Dim d As New Dictionary(Of String, RegRead_AB_gyorstar)
        For Each r As DataRow In dt.Rows
            Dim g As RegRead_AB_gyorstar
            g.nBeallitasCsoportId = CInt(Sval(r("pt_t_felhasznalo_id")))
            g.cKulcs = Strim(r("Kulcs"))
            g.cErtek = Strim(r("Érték"))
            ' A későbbi (nagyobb id-jű) sor felülírja a korábbit, ahogy a RegRead_AB is a legutolsót adja.
            d(g.nBeallitasCsoportId & vbTab & g.cKulcs) = g
        Next
        dRegGyorstar = d
        Exit Sub
hiba:
        dRegGyorstar = Nothing
    End Sub

    Public Sub RegRead_AB_gyorstar_torlese()
        dRegGyorstar = Nothing
    End Sub
#End Region

#Region "Felület"
    ''' <summary>
    ''' A form "dolgozom" állapota: homokóra kurzor rajta. Második paraméter nélkül kikapcsol.
    ''' </summary>
    Public Sub Dolgozom(fForm As Form, Optional lDolgozom As Boolean = False)
        On Error Resume Next
        If IsNothing(fForm) Then Exit Sub
        fForm.UseWaitCursor = lDolgozom
        fForm.Cursor = IIf(lDolgozom, Cursors.WaitCursor, Cursors.Default)
        System.Windows.Forms.Cursor.Current = fForm.Cursor
        If Not lDolgozom Then Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Hibajelzés a vezérlő mellett. Menü- vagy eszköztárelemnél az azt tartalmazó sávon jelenik meg.
    ''' </summary>
    Public Sub SetError(oVezerlo As Object, ep As ErrorProvider, cHibauzenet As Object)
        On Error Resume Next
        Dim c As Control = TryCast(oVezerlo, Control)
        If IsNothing(c) AndAlso TypeOf oVezerlo Is ToolStripItem Then c = CType(oVezerlo, ToolStripItem).GetCurrentParent()
        If IsNothing(c) OrElse IsNothing(ep) Then Exit Sub
        ep.SetError(c, Strim(cHibauzenet))
    End Sub

    ''' <summary>
    ''' True, ha a szövegdoboz üres; ilyenkor a hibajel a szövegdobozon, vagy ha meg van adva, a
    ''' cHibaHelye vezérlőn (pl. a címkéjén) jelenik meg.
    ''' </summary>
    Public Function TextBoxUres(txt As TextBox, ep As ErrorProvider, Optional cHibaHelye As Control = Nothing) As Boolean
        If Strim(txt.Text) <> "" Then Return False
        SetError(IIf(IsNothing(cHibaHelye), txt, cHibaHelye), ep, "Kötelező adat hiányzik.")
        Return True
    End Function

    ''' <summary>
    ''' True, ha nincs kiválasztott elem; lSzovegElfogadhato esetén a beírt szöveg is elég.
    ''' </summary>
    Public Function ComboBoxUres(cmb As ComboBox, ep As ErrorProvider, Optional lSzovegElfogadhato As Boolean = False, Optional lbl As Label = Nothing) As Boolean
        Dim lUres As Boolean = IIf(lSzovegElfogadhato, Strim(cmb.Text) = "", cmb.SelectedIndex < 0)
        If Not lUres Then Return False
        SetError(IIf(IsNothing(lbl), cmb, lbl), ep, "Kötelező adat hiányzik.")
        Return True
    End Function

    ''' <summary>
    ''' Menü-, gomb- vagy címkeszövegből ablakcím: a gyorsbillentyűt jelölő &amp; és a záró ... nélkül.
    ''' </summary>
    Public Function R(cSzoveg As String) As String
        Dim c As String = Replace(Strim(cSzoveg), "&&", vbNullChar)
        c = Replace(Replace(c, "&", ""), vbNullChar, "&")
        Return Trim(Strim(c, "..."))
    End Function

    ''' <summary>
    ''' Üzenet négyzettel (cNegyzetSzovege üres: négyzet nélkül); a gombok feliratai megadhatók.
    ''' Yes vagy No az eredmény, a négyzet állapota a chkAllapot-ba kerül vissza.
    ''' </summary>
    Public Function MsgBoxNegyzettel(cCim As String, cSzoveg As String, cNegyzetSzovege As String, ByRef chkAllapot As CheckState, cIgenGomb As String, cNemGomb As String, lRtf As Boolean) As DialogResult
        Dim f As New frm_x_MsgBoxNegyzettel
        f.Text = cCim
        If lRtf Then f.RichTextBox1.Rtf = cSzoveg Else f.RichTextBox1.Text = cSzoveg
        f.chk_Negyzet.Visible = (cNegyzetSzovege <> "")
        f.chk_Negyzet.Text = cNegyzetSzovege
        f.chk_Negyzet.CheckState = chkAllapot
        If cIgenGomb <> "" Then f.cmd_Igen.Text = cIgenGomb
        If cNemGomb <> "" Then f.cmd_Nem.Text = cNemGomb
        MsgBoxNegyzettel = f.ShowDialog()
        chkAllapot = f.chk_Negyzet.CheckState
        f.Dispose()
    End Function

    ''' <summary>
    ''' Többablakos üzemmódban bezáráskor megjegyzi az ablak helyét, méretét és állapotát.
    ''' </summary>
    Private Sub CommonFormClosing(sender As Object, e As FormClosingEventArgs)
        On Error Resume Next
        Dim f As Form = CType(sender, Form)
        If f.WindowState = FormWindowState.Minimized Then Exit Sub
        Dim r As Rectangle = IIf(f.WindowState = FormWindowState.Normal, f.Bounds, f.RestoreBounds)
        RegWrite("Ablakhelyzet_" & f.Name, CInt(f.WindowState) & ";" & r.X & ";" & r.Y & ";" & r.Width & ";" & r.Height)
    End Sub

    ''' <summary>
    ''' A CommonFormClosing által megjegyzett helyzet visszaállítása, ha az valamelyik képernyőn látszik.
    ''' </summary>
    Private Sub RestoreFormPlacement(f As Form)
        On Error Resume Next
        Dim a() As String = Split(RegRead("Ablakhelyzet_" & f.Name, ""), ";")
        If UBound(a) <> 4 Then Exit Sub
        Dim r As New Rectangle(CInt(a(1)), CInt(a(2)), CInt(a(3)), CInt(a(4)))
        If r.Width < 50 OrElse r.Height < 50 Then Exit Sub
        If Not Screen.FromRectangle(r).WorkingArea.IntersectsWith(r) Then Exit Sub
        f.WindowState = FormWindowState.Normal
        f.Bounds = r
        If CInt(a(0)) = FormWindowState.Maximized Then f.WindowState = FormWindowState.Maximized
    End Sub
#End Region

#Region "Titkosítás"
    ' A tárolt jelszavak és kódok formája; az emlékeztető (002) DecryptData-ja ugyanezt bontja ki
    ' (pl. az SQL_TAVOLIELERESKOD beállítást).
    Private Function TitkositoKulcs(cKulcs As String, nHossz As Integer) As Byte()
        Using sha1 As New SHA1CryptoServiceProvider
            Dim hash() As Byte = sha1.ComputeHash(Encoding.Unicode.GetBytes(cKulcs))
            ReDim Preserve hash(nHossz - 1)
            Return hash
        End Using
    End Function

    Private Function TitkositoDes() As TripleDESCryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        des.Key = TitkositoKulcs("DES_KEY_PLACEHOLDER", des.KeySize \ 8)
        des.IV = TitkositoKulcs("", des.BlockSize \ 8)
        Return des
    End Function

    Public Function EncryptData(cSzoveg As String) As String
        Dim b() As Byte = Encoding.Unicode.GetBytes(If(cSzoveg, ""))
        Using des As TripleDESCryptoServiceProvider = TitkositoDes(), ms As New MemoryStream
            Using cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write)
                cs.Write(b, 0, b.Length)
                cs.FlushFinalBlock()
            End Using
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    ''' <summary>
    ''' Az EncryptData visszafejtése; üres vagy nem ilyen formájú bemenetre üres szöveg.
    ''' </summary>
    Public Function DecryptData(xTitkos As Object) As String
        Dim cTitkos As String = Strim(xTitkos)
        If cTitkos = "" Then Return ""
        Try
            Dim b() As Byte = Convert.FromBase64String(cTitkos)
            Using des As TripleDESCryptoServiceProvider = TitkositoDes(), ms As New MemoryStream
                Using cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Write)
                    cs.Write(b, 0, b.Length)
                    cs.FlushFinalBlock()
                End Using
                Return Encoding.Unicode.GetString(ms.ToArray)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A szöveg (UTF-8) MD5 kivonata kisbetűs hexadecimális alakban.
    ''' </summary>
    Public Function Str2MD5(xSzoveg As Object) As String
        Using md5 As MD5 = MD5.Create()
            Dim sb As New StringBuilder
            For Each b As Byte In md5.ComputeHash(Encoding.UTF8.GetBytes(Strim(xSzoveg)))
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString
        End Using
    End Function
#End Region

#Region "Cégre szabott funkciók"
    ' Ezeknek a cégeknek az adószáma nincs a programban: a cégadatok neve dönt (szóközök nélkül,
    ' kis- és nagybetűtől függetlenül).
    Private Function CegNeveTartalmazza(cNevResz As String) As Boolean
        If IsNothing(drPt_t_cegadatok) Then drPt_t_cegadatok_ini()
        If IsNothing(drPt_t_cegadatok) Then Return False
        Return InStr(Replace(UA(drPt_t_cegadatok("Név")), " ", ""), cNevResz) > 0
    End Function

    Public Function CegPritefen() As Boolean
        Return CegNeveTartalmazza("PRITEFEN")
    End Function

    Public Function CegPribedor() As Boolean
        Return CegNeveTartalmazza("PRIBEDOR")
    End Function

    Public Function CegTruckRepair() As Boolean
        Return CegNeveTartalmazza("TRUCKREPAIR")
    End Function

    Public Function CegHobor() As Boolean
        Return CegNeveTartalmazza("HOBOR")
    End Function

    Public Function CegContextSzeged() As Boolean
        Return CegNeveTartalmazza("CONTEXT") AndAlso UA(drPt_t_cegadatok("Székhely helység")) = "SZEGED"
    End Function

    Public Function CegMobilData() As Boolean
        Return CegNeveTartalmazza("MOBILDATA")
    End Function

    Public Function CegElmeRiaCentrum() As Boolean
        Return CegNeveTartalmazza("ELMERIACENTRUM")
    End Function
#End Region

    ''' <summary>
    ''' A beállításokban bekapcsolt tételazonosító oszlopok listája, mindegyik után vesszővel
    ''' (pl. "[Besorolási szám],[Cikkszám],"), vagy üres szöveg.
    ''' </summary>
    ''' <param name="cCikkszamMezo">Ha a nézetben más a neve: a cikkszám oszlop neve.</param>
    ''' <param name="cVonalkodMezo">Ha a nézetben más a neve: a vonalkód oszlop neve.</param>
    ''' <param name="cBesorolasiSzamMezo">Ha a nézetben más a neve: a besorolási szám oszlop neve.</param>
    ''' <param name="cTablaNeve">Ha meg van adva, minden oszlop elé kerül (tábla.[oszlop]).</param>
    ''' <param name="lKeresztreferenciaCikkszamokIs">Cikkszám használata esetén a keresztreferencia cikkszámok is.</param>
    Public Function OpcionalisTetelMezok(Optional cCikkszamMezo As String = "", Optional cVonalkodMezo As String = "", Optional cBesorolasiSzamMezo As String = "", Optional cTablaNeve As String = "", Optional lKeresztreferenciaCikkszamokIs As Boolean = False) As String
        Dim cElotag As String = IIf(cTablaNeve = "", "", cTablaNeve & ".")
        Dim c As String = ""
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", "")) Then
            c &= cElotag & "[" & IIf(cBesorolasiSzamMezo = "", "Besorolási szám", cBesorolasiSzamMezo) & "],"
        End If
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
            c &= cElotag & "[" & IIf(cCikkszamMezo = "", "Cikkszám", cCikkszamMezo) & "],"
            If lKeresztreferenciaCikkszamokIs Then c &= cElotag & "[Keresztreferencia cikkszámok],"
        End If
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then
            c &= cElotag & "[" & IIf(cVonalkodMezo = "", "Vonalkód", cVonalkodMezo) & "],"
        End If
        Return c
    End Function

End Module
