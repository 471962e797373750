Imports System.Reflection
Imports most

''' <summary>
''' Pénztárgép, pénztár, banki befizetések (J-POS-*) és NAV / VIES (J-NAV-*): a menüpontból a
''' program saját ablakain át, ahogy a felhasználó.
''' </summary>
<Collection("Most")>
Public Class posTests

    Private ReadOnly p As MostProgram
    Private Const cKenyer As String = "5990000000011", cTej As String = "5990000000028"

    Public Sub New(program As MostProgram)
        p = program
        ' Az előző teszt nyitva hagyott ablakai (felülről lefelé) bezárulnak; a nyitott nyugtájú
        ' pénztárgépes eladás a kilépést megerősítteti.
        Dim Nyitott = Function() p.UI(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible).Reverse().ToList())
        p.Indit(Sub() Nyitott().ForEach(Sub(f) f.Close()))
        p.Varj(Function()
                   If p.UI(Function() Nyitott().Any(Function(f) If(MostProgram.UzenetSzovege(f), "").Contains("nyitott bizonylat"))) Then p.Valasz("nyitott bizonylat", DialogResult.Yes)
                   Return Nyitott().Count = 0
               End Function)
    End Sub

#Region "Segédek"
    ' Beállítások (vonalkód használata, POS nyomtató: PDF) és egy pénztárgép a Fájl / Beállítások
    ' ablakban, két vonalkódos tétel és egy vevő; egyszer a tesztadatbázisban.
    Private Sub Penztargep()
        If CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_penztargep")) > 0 Then Return
        p.Menu("BeállításokToolStripMenuItem")
        Dim b = p.Ablak(Of frm_F_Beallitasok)()
        p.UI(Sub()
                 b.set_sql_chk_VonalkodHasznalata.Checked = True
                 b.set_reg_chk_POS_Nyomtato_Bekapcsolva.Checked = True
                 b.set_reg_cmb_POS_Nyomtato.Text = "PDF"
             End Sub)
        p.Indit(Sub() MostProgram.Kattint(b.lnk_PenztargepUj))
        Dim a = p.Ablak(Of frm_F_Beallitasok_PenztargepAdatlap)()
        p.UI(Sub()
                 a.txt_PenztargepNeve.Text = "Pult 1"
                 a.chk_PosNyomtato_AzonostetelekOsszevonasa.Checked = True
                 a.txt_PosNyomtato_Zaroszoveg.Text = "Köszönjük a vásárlást!"
                 a.cmd_Rendben.PerformClick()
             End Sub)
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Vonalkód],[Eladási nettó egységár],[Eladási bruttó egységár],[pt_t_afakulcs_id],[pt_t_mennyisegiegyseg_id],[Pénznem],[Beszerzési nettó egységár]) " &
              "SELECT 'Kenyér',?,400,508,[id],1,'HUF',300 FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 UNION ALL SELECT 'Tej',?,300,381,[id],1,'HUF',200 FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27", cKenyer, cTej)
        p.Sql("UPDATE pt_t_raktarak SET [Negatív készlet megengedett]=TRUE")
        If p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='V001'") Is Nothing Then
            p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Adószám],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Ügyfélkód]) VALUES ('Vevő Bt.','12345676-2-41','1111','Budapest','Fő utca 1.','V001')")
        End If
    End Sub

    ' A pénztárgépes eladás ablaka a menüből; a bemutató üzemmód figyelmeztetését elfogadja.
    Private Function PosAblak() As frm_k_PultosEladasPenztargeppel
        Penztargep()
        p.Sql("DELETE FROM pt_pzt_nyugta WHERE [tmp]=TRUE")   ' egy korábbi teszt nyitva hagyott nyugtája
        p.Menu("PénztárgépesEladásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_k_PultosEladasPenztargeppel)()
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        p.Varj(Function() p.UI(Function() f.lLoaded AndAlso f.Enabled))
        Return f
    End Function

    ' Billentyű a vezérlőn (lenyomás és felengedés), ahogy a felhasználó.
    Private Sub Billentyu(c As Control, k As Keys)
        p.Indit(Sub()
                    GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
                    GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
                End Sub)
    End Sub

    ' Vonalkód beolvasása (mennyiséggel) és Enter; megvárja, hogy a fizetendő összeg frissüljön.
    Private Sub Beolvas(f As frm_k_PultosEladasPenztargeppel, cVonalkod As String, Optional nMennyiseg As Decimal = 1)
        Dim cElozo As String = p.UI(Function() f.lbl_Fizetendo.Text)
        p.UI(Sub()
                 f.nud_PosMennyiseg.Value = nMennyiseg
                 f.txt_PosVonalkod.Text = cVonalkod
             End Sub)
        Billentyu(f.txt_PosVonalkod, Keys.Return)
        p.Varj(Function() p.UI(Function() f.lbl_Fizetendo.Text <> cElozo OrElse f.pnl_Hiba.Visible))
    End Sub

    Private Function Fizetendo(f As frm_k_PultosEladasPenztargeppel) As Decimal
        Return p.UI(Function() pt.Sval(f.lbl_Fizetendo.Text))
    End Function

    ' A nyitott nyugta sorai: tétel → mennyiség.
    Private Function NyitottSorok() As Dictionary(Of String, Decimal)
        Return p.Sql("SELECT [Tétel megnevezés],[Mennyiség] FROM pt_pzt_nyugta WHERE [tmp]=TRUE").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CDec(r(1)))
    End Function

    ' A cups-pdf által a kezdés óta írt PDF (a nyomtatás felhasználójának PDF könyvtárából), amelynek
    ' szövegében a várt részlet szerepel (a sorban más nyomtatások is lehetnek); a PDF szövege.
    Private Shared Function UjPdfSzoveg(dKezdes As Date, cVart As String) As String
        Dim cHome = IO.File.ReadAllLines("/etc/passwd").Select(Function(s) s.Split(":"c)).Where(Function(a) a(0) = Environment.UserName).Select(Function(a) a(5)).FirstOrDefault()
        Dim aKonyvtar = {IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), IO.Path.Combine(If(cHome, "/root"), "PDF")}.Distinct().ToArray()
        Dim dVege = Now.AddSeconds(60)
        Dim Latott As New Dictionary(Of String, String)
        Do
            For Each cFajl In aKonyvtar.Where(Function(k) IO.Directory.Exists(k)).SelectMany(Function(k) IO.Directory.GetFiles(k, "*.pdf")).Where(Function(f) IO.File.GetLastWriteTime(f) >= dKezdes.AddSeconds(-1) AndAlso Not Latott.ContainsKey(f))
                Threading.Thread.Sleep(500)   ' a cups-pdf még írhatja
                Dim ps = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & cFajl & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim c = ps.StandardOutput.ReadToEnd()
                ps.WaitForExit()
                If c.Contains(cVart) Then Return c
                Latott(cFajl) = c
            Next
            Threading.Thread.Sleep(300)
        Loop Until Now > dVege
        Assert.True(False, "Nem készült nyomat (PDF) ezzel a szöveggel: " & cVart)
        Return Nothing
    End Function

    ' Megvárja a nyomtatási képet (PrintPreviewDialog), kinyomtatja (a kép Nyomtatás gombja: a
    ' dokumentum nyomtatása a beállított nyomtatóra), bezárja; a dokumentum nevével tér vissza.
    Private Function NyomtatasiKepNyomtatasa() As String
        Dim d As PrintPreviewDialog = Nothing
        p.Varj(Function()
                   d = p.UI(Function() Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(x) x.Visible))
                   Return d IsNot Nothing
               End Function)
        Dim c = p.UI(Function() d.Document.DocumentName)
        p.UI(Sub() d.Document.Print())
        p.UI(Sub() d.Close())
        p.Varj(Function() p.UI(Function() Not d.Visible))
        Return c
    End Function

    ' Szöveg bekérése (frm_x_SzovegBeker): kitöltés és Rendben; megvárja, hogy bezáruljon.
    Private Sub Beker(cSzoveg As String)
        Dim b = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() b.TextBox1.Text = cSzoveg)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
    End Sub

    ' Bevételi vagy kiadási pénztárbizonylat a menüből a HUF pénztárba; előbb egy nulla összeg, amit
    ' a program visszautasít. A nyomtatási képről kinyomtatott bizonylat szövegével tér vissza.
    Private Function Penztarbizonylat(cMenu As String, cNev As String, cJogcim As String, cOsszeg As String) As String
        If p.SqlErtek("SELECT [id] FROM pt_v_t_hazipenztar_alapadatok_engedelyek WHERE [Pénztár neve]='HUF pénztár'") Is Nothing Then
            p.Sql("INSERT INTO pt_t_hazipenztar_alapadatok_engedelyek ([pt_t_hazipenztar_alapadatok_id],[pt_t_felhasznalo_id]) SELECT h.[id],f.[id] FROM pt_t_hazipenztar_alapadatok h,pt_t_felhasznalo f WHERE h.[Pénztár neve]='HUF pénztár' AND f.[Bejelentkező név]=?", MostProgram.Felhasznalo)
        End If
        p.Menu(cMenu)
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        Assert.Equal("HUF pénztár (HUF)", p.UI(Function() v.ComboBox1.Text))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        Beker(cNev)
        Beker(cJogcim)
        Beker("")
        Beker("0")
        p.Valasz("nullánál nagyobb", DialogResult.OK)
        Beker(cOsszeg)
        Dim dKezdes = Now
        p.Valasz("Rögzítés és nyomtatás?", DialogResult.Yes)
        NyomtatasiKepNyomtatasa()
        p.NincsHiba()
        Return UjPdfSzoveg(dKezdes, cNev)
    End Function

    ' A nyugta sorának kijelölése a táblázatban a tétel neve szerint.
    Private Sub Kijelol(f As frm_k_PultosEladasPenztargeppel, cTetel As String)
        p.UI(Sub()
                 Dim g = f.Usr_datagridview1.DataGridView1
                 Dim r = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells("Tétel megnevezés").Value) = cTetel)
                 g.ClearSelection()
                 g.CurrentCell = r.Cells("Tétel megnevezés")
                 r.Selected = True
             End Sub)
    End Sub

    ' Eladás rögzítése készpénzzel, nyugtával (a bemutató üzemmód figyelmeztetését elfogadja); a nyugta sorszámával tér vissza.
    Private Function Rogzit(f As frm_k_PultosEladasPenztargeppel) As String
        p.Indit(Sub() f.cmd_PosRogzit.PerformClick())
        Dim a = p.Ablak(Of frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap)()
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        Return CStr(p.SqlErtek("SELECT MAX([Nyugta sorszám]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE"))
    End Function
#End Region

    <Fact>
    Public Sub J_POS_01_02_04_Penztargepes_eladas_vonalkoddal_rogzites_es_nyugta()
        Dim f = PosAblak()
        Beolvas(f, cKenyer)
        Beolvas(f, cTej, 2)
        Beolvas(f, cKenyer)          ' azonos sorok összevonása: a kenyér sora 2 db lesz
        Assert.Equal(2 * 508D + 2 * 381D, Fizetendo(f))
        Dim d = NyitottSorok()
        Assert.Equal(2D, d("Kenyér"))
        Assert.Equal(2D, d("Tej"))
        ' Ismeretlen vonalkód: hibapanel, Esc-re folytatható, a nyugta nem változik.
        Beolvas(f, "1234567890")
        Assert.True(p.UI(Function() f.pnl_Hiba.Visible))
        Billentyu(f, Keys.Escape)
        p.Varj(Function() p.UI(Function() f.pnl_Munkaterulet.Enabled))
        Assert.Equal(1778D, Fizetendo(f))

        ' Rögzítés készpénzzel, nyugtával: a sorok lezárulnak, készletmozgás és nyugta készül.
        Dim nKiadva = CDec(If(p.SqlErtek("SELECT SUM([Bizonylat bruttó érték]) FROM pt_raktar_mozgas_fej WHERE [Irány]=-1"), 0D))
        Dim dKezdes = Now
        p.Indit(Sub() f.cmd_PosRogzit.PerformClick())
        Dim a = p.Ablak(Of frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap)()
        Assert.Equal("1 778 HUF", p.UI(Function() a.lbl_Fizetendo.Text))
        Assert.True(p.UI(Function() a.rdo_Keszpenz.Checked AndAlso a.rdo_Nyugta.Checked))
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        Dim r = p.Sql("SELECT [Nyugta sorszám],SUM([Bruttó érték]),MAX([pt_t_fizetesimod_id]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE GROUP BY 1 ORDER BY 1 DESC").Rows(0)
        Dim cSorszam = CStr(r(0))
        Assert.Equal(1778D, CDec(r(1)))
        Assert.Equal("Készpénz", CStr(p.SqlErtek("SELECT [Fizetési mód] FROM pt_t_fizetesimod WHERE [id]=?", r(2))))
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_pzt_nyugta WHERE [tmp]=TRUE")))
        Assert.Equal(0D, Fizetendo(f))
        Assert.Equal(nKiadva + 1778D, CDec(p.SqlErtek("SELECT SUM([Bizonylat bruttó érték]) FROM pt_raktar_mozgas_fej WHERE [Irány]=-1")))
        Dim cPdf = UjPdfSzoveg(dKezdes, cSorszam)
        Assert.Contains("1 778", cPdf)
        Assert.Contains("Köszönjük a vásárlást!", cPdf)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub


    <Fact>
    Public Sub J_POS_09_10_11_Penztarbizonylatok_es_penztarjelentes()
        Dim cBe = Penztarbizonylat("BevételiPénztárbizonylatRögzítéseToolStripMenuItem", "Nagy Anna", "pénzfelvétel bankból", "25000")
        Assert.Contains("BEVÉTELI PÉNZTÁRBIZONYLAT", cBe)
        Assert.Contains("Nagy Anna", cBe)
        Dim cKi = Penztarbizonylat("KiadásiPénztárbizonylatKészítéseToolStripMenuItem", "Kiss Péter", "áruvásárlás", "15000")
        Assert.Contains("KIADÁSI PÉNZTÁRBIZONYLAT", cKi)
        Dim dt = p.Sql("SELECT f.[Irány],f.[Be/Ki fizető neve],t.[Készpénzforgalmi jogcím],t.[Összeg] FROM pt_penztarbizonylat_fejlec f JOIN pt_penztarbizonylat_tetel t ON t.[pt_penztarbizonylat_fejlec_id]=f.[id] ORDER BY f.[id]")
        Assert.Equal({"1 Nagy Anna pénzfelvétel bankból 25000", "-1 Kiss Péter áruvásárlás 15000"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & CDec(r(3)).ToString("0")).ToArray())

        ' Bizonylatok megtekintése: a HUF pénztár forgalma és záró készlete (nyitó 100 000 + 25 000 - 15 000).
        p.Menu("BizonylatokMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_P_BizonylatokMegtekintese)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.Usr_datagridview1.DataGridView1.Rows.Count >= 2))
        Assert.Equal(25000D, p.UI(Function() pt.Sval(f.txt_OsszesBevetelezes.Text)))
        Assert.Equal(15000D, p.UI(Function() pt.Sval(f.txt_OsszesKiadas.Text)))
        Assert.Equal(110000D, p.UI(Function() pt.Sval(f.txt_ZaroPenzkeszlet.Text)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub


    <Fact>
    Public Sub J_POS_03_Armodositas_tetel_torlese_es_kedvezmeny()
        Dim f = PosAblak()
        Beolvas(f, cKenyer)
        Beolvas(f, cTej, 2)
        ' Ár módosítása a kijelölt soron: a bruttó egységár bekérése (az üres válasz nem változtat).
        Kijelol(f, "Tej")
        p.Indit(Sub() f.cmd_ArModositas.PerformClick())
        Dim b As Form = Nothing
        p.Varj(Function()
                   b = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text = "Ár módosít"))
                   Return b IsNot Nothing
               End Function)
        Assert.Equal(381D, p.UI(Function() pt.Sval(b.Controls.OfType(Of TextBox)().Single().Text)))
        p.UI(Sub() b.Controls.OfType(Of TextBox)().Single().Text = "350")
        p.Indit(Sub() b.Controls.OfType(Of Button)().First(Function(x) x.DialogResult = DialogResult.OK).PerformClick())
        p.Varj(Function() Fizetendo(f) = 508 + 700)
        Assert.Equal(700D, CDec(p.SqlErtek("SELECT [Bruttó érték] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Tej'")))
        Assert.Equal(551.18D, CDec(p.SqlErtek("SELECT ROUND([Nettó érték],2) FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Tej'")))
        ' Egy tétel törlése.
        Kijelol(f, "Kenyér")
        p.UI(Sub() f.cmd_EgyTetelTorlese.PerformClick())
        p.Varj(Function() Fizetendo(f) = 700)
        Assert.False(NyitottSorok().ContainsKey("Kenyér"))
        ' 10% kedvezmény a következő beolvasásra: 400 nettó → 360, bruttó 457,20.
        p.UI(Sub() f.nud_KedvezmenySzazalek.Value = 10)
        Beolvas(f, cKenyer)
        Assert.Equal(457.2D, CDec(p.SqlErtek("SELECT [Bruttó egységár] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Kenyér'")))
        Assert.Equal(40D, CDec(p.SqlErtek("SELECT [Levont kedvezmény nettó] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Kenyér'")))
        ' Kilépés nyitott nyugtával: megerősítést kér.
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Valasz("nyitott bizonylat", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_06_Penztargep_forgalom_lekerdezese()
        Dim f = PosAblak()
        Beolvas(f, cKenyer, 2)
        Dim cSorszam = Rogzit(f)
        p.UI(Sub() f.Close())
        p.Menu("PénztárgépForgalomLekérdezéseToolStripMenuItem")
        Dim l = p.Ablak(Of frm_pzt_ForgalomLekerdezes)()
        p.Varj(Function() p.UI(Function() Not l.tmr_Load.Enabled AndAlso l.UsrGrd_Teteles.DataGridView1.Rows.Count > 0))
        Assert.True(p.UI(Function() l.UsrGrd_Teteles.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells("Nyugta sorszám").Value) = cSorszam AndAlso CDec(r.Cells("Bruttó érték").Value) = 1016)))
        ' Eladás és beszerzés összesen (a mai nyugták), haszon = eladás - beszerzés.
        Dim r0 = p.Sql("SELECT SUM([Bruttó egységár]*[Mennyiség]),SUM([Beszerzési bruttó egységár KV]*[Mennyiség]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE AND [Nyugta kelt]>=CURRENT_DATE").Rows(0)
        Assert.Equal(Math.Round(CDec(r0(0))), p.UI(Function() pt.Sval(l.txt_EladBrutto.Text)))
        Assert.Equal(Math.Round(CDec(r0(0))) - Math.Round(CDec(r0(1))), p.UI(Function() pt.Sval(l.txt_HaszonBrutto.Text)))
        Assert.True(CDec(r0(1)) > 0)
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

End Class
