' Drives the running program through its own menus and windows to check cash-register sales, cash
' vouchers, bank payment import, VIES checks and NAV data supply, asserting on both the windows
' and the database. Tests open windows with p.Menu, set controls inside p.UI calls and poll with
' p.Varj for the state that should follow, while prompts are answered with p.Valasz by a fragment
' of their text. The private helpers build on each other: Penztargep seeds the database once,
' PosAblak opens the sale window on that seed, Beolvas, Kijelol and Rogzit work on that window,
' and SzamlaNyugtabol turns the latest receipt into an invoice. The constructor closes windows
' left by an earlier test, so a test starts from the main window.
Imports most

''' <summary>
''' Pénztárgép, pénztár, banki befizetések (J-POS-*) és NAV / VIES (J-NAV-*): a menüpontból a
''' program saját ablakain át, ahogy a felhasználó.
''' </summary>
<Collection("Most")>
Public Class posTests

    ''' <summary>
    ''' Shared program instance injected by the "Most" collection fixture; all UI, SQL and waiting
    ''' goes through it.
    ''' </summary>
    Private ReadOnly p As MostProgram
    ''' <summary>
    ''' Barcodes of the two seeded items: Kenyér (net 400, gross 508) and Tej (net 300, gross 381),
    ''' both at 27% VAT.
    ''' </summary>
    Private Const cKenyer As String = "5990000000011", cTej As String = "5990000000028"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this cleanup runs before every test in the
    ''' class.
    ''' </summary>
    Public Sub New(program As MostProgram)
        p = program
        ' Az előző teszt nyitva hagyott ablakai (felülről lefelé) bezárulnak; a nyitott nyugtájú
        ' pénztárgépes eladás a kilépést megerősítteti.
        Dim Nyitott = Function() p.UI(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible).Reverse().ToList())
        ' The close loop runs through p.Indit, while the wait below answers the confirmation that
        ' a form with an open receipt raises on closing.
        p.Indit(Sub() Nyitott().ForEach(Sub(f) f.Close()))
        p.Varj(Function()
                   ' Only a window whose message text holds "nyitott bizonylat" gets the Yes
                   ' answer; the If guards against forms with no message text.
                   If p.UI(Function() Nyitott().Any(Function(f) If(MostProgram.UzenetSzovege(f), "").Contains("nyitott bizonylat"))) Then p.Valasz("nyitott bizonylat", DialogResult.Yes)
                   ' The wait ends only when no counted window is left, so a window that refuses
                   ' to close keeps the constructor waiting.
                   Return Nyitott().Count = 0
               End Function)
    End Sub

#Region "Segédek"
    ' Beállítások (vonalkód használata, POS nyomtató: PDF) és egy pénztárgép a Fájl / Beállítások
    ' ablakban, két vonalkódos tétel és egy vevő; egyszer a tesztadatbázisban.
    Private Sub Penztargep()
        ' The seed runs once per database: any existing cash register skips the whole method,
        ' including the item and customer inserts further down.
        If CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_penztargep")) > 0 Then Return
        ' Settings are changed through the settings window rather than by SQL, so the program
        ' itself stores the barcode and POS printer options.
        p.Menu("BeállításokToolStripMenuItem")
        Dim b = p.Ablak(Of frm_F_Beallitasok)()
        p.UI(Sub()
                 b.set_sql_chk_VonalkodHasznalata.Checked = True
                 b.set_reg_chk_POS_Nyomtato_Bekapcsolva.Checked = True
                 b.set_reg_cmb_POS_Nyomtato.Text = "PDF"
             End Sub)
        ' The new-register link opens a child form on top of the settings form, so the settings
        ' form must stay open until the child closes.
        p.Indit(Sub() MostProgram.Kattint(b.lnk_PenztargepUj))
        Dim a = p.Ablak(Of frm_F_Beallitasok_PenztargepAdatlap)()
        p.UI(Sub()
                 a.txt_PenztargepNeve.Text = "Pult 1"
                 ' Merging identical lines is what lets a second scan of the same barcode raise
                 ' the quantity of the existing line instead of adding a row.
                 a.chk_PosNyomtato_AzonostetelekOsszevonasa.Checked = True
                 a.txt_PosNyomtato_Zaroszoveg.Text = "Köszönjük a vásárlást!"
                 a.cmd_Rendben.PerformClick()
             End Sub)
        ' The settings form is confirmed only after the register form has gone, otherwise its OK
        ' would save without the new register.
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        ' Both items take the id of the 27% VAT rate; without such a rate row the SELECTs return
        ' nothing and no item is inserted. Gross prices are net times 1.27: 400 → 508 and 300 →
        ' 381.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Vonalkód],[Eladási nettó egységár],[Eladási bruttó egységár],[pt_t_afakulcs_id],[pt_t_mennyisegiegyseg_id],[Pénznem],[Beszerzési nettó egységár]) " &
              "SELECT 'Kenyér',?,400,508,[id],1,'HUF',300 FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 UNION ALL SELECT 'Tej',?,300,381,[id],1,'HUF',200 FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27", cKenyer, cTej)
        ' Lets sales go through without any stock having been received first.
        p.Sql("UPDATE pt_t_raktarak SET [Negatív készlet megengedett]=TRUE")
        ' Customer V001 is added only if missing, so rerunning the seed against a partly filled
        ' database adds no duplicate.
        If p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='V001'") Is Nothing Then
            p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Adószám],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Ügyfélkód]) VALUES ('Vevő Bt.','12345676-2-41','1111','Budapest','Fő utca 1.','V001')")
        End If
    End Sub

    ' A pénztárgépes eladás ablaka a menüből; a bemutató üzemmód figyelmeztetését elfogadja.
    Private Function PosAblak() As frm_k_PultosEladasPenztargeppel
        Penztargep()
        ' Rows with tmp=TRUE form the open receipt; clearing them stops an earlier test's lines
        ' from adding to this test's totals.
        p.Sql("DELETE FROM pt_pzt_nyugta WHERE [tmp]=TRUE")   ' egy korábbi teszt nyitva hagyott nyugtája
        p.Menu("PénztárgépesEladásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_k_PultosEladasPenztargeppel)()
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        ' Scanning is safe only after the form reports it has loaded and is enabled again after
        ' the demo-mode message.
        p.Varj(Function() p.UI(Function() f.lLoaded AndAlso f.Enabled))
        Return f
    End Function

    ' Vonalkód beolvasása (mennyiséggel) és Enter; megvárja, hogy a fizetendő összeg frissüljön.
    Private Sub Beolvas(f As frm_k_PultosEladasPenztargeppel, cVonalkod As String, Optional nMennyiseg As Decimal = 1)
        ' The previous payable text is captured so the wait below can tell that this scan was
        ' processed.
        Dim cElozo As String = p.UI(Function() f.lbl_Fizetendo.Text)
        p.UI(Sub()
                 ' The quantity is set before the barcode because pressing Enter in the barcode
                 ' box takes the quantity in effect at that moment.
                 f.nud_PosMennyiseg.Value = nMennyiseg
                 f.txt_PosVonalkod.Text = cVonalkod
             End Sub)
        p.Billentyu(f.txt_PosVonalkod, Keys.Return)
        ' The wait also ends when the error panel shows, since an unknown barcode leaves the
        ' payable amount unchanged.
        p.Varj(Function() p.UI(Function() f.lbl_Fizetendo.Text <> cElozo OrElse f.pnl_Hiba.Visible))
    End Sub

    Private Function Fizetendo(f As frm_k_PultosEladasPenztargeppel) As Decimal
        ' Reads the payable label on the UI thread and turns its formatted text into a number
        ' through pt.Sval.
        Return p.UI(Function() pt.Sval(f.lbl_Fizetendo.Text))
    End Function

    ' A nyitott nyugta sorai: tétel → mennyiség.
    Private Function NyitottSorok() As Dictionary(Of String, Decimal)
        ' ToDictionary throws if one item name appears on two open rows, so this helper relies on
        ' identical lines having been merged.
        Return p.Sql("SELECT [Tétel megnevezés],[Mennyiség] FROM pt_pzt_nyugta WHERE [tmp]=TRUE").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CDec(r(1)))
    End Function

    ' Megvárja a nyomtatási képet (PrintPreviewDialog), bezárja; a nyomtatandó dokumentum nevével tér vissza.
    Private Function NyomtatasiKep() As String
        Dim d As PrintPreviewDialog = Nothing
        p.Varj(Function()
                   ' Polls the open forms until a visible print preview appears; d keeps the found
                   ' dialog for the steps after the wait.
                   d = p.UI(Function() Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(x) x.Visible))
                   Return d IsNot Nothing
               End Function)
        ' The document name is read before closing, since the test compares it with the voucher
        ' number afterwards.
        Dim c = p.UI(Function() d.Document.DocumentName)
        p.UI(Sub() d.Close())
        p.Varj(Function() p.UI(Function() Not d.Visible))
        Return c
    End Function

    ' Szöveg bekérése (frm_x_SzovegBeker): kitöltés és Rendben; megvárja, hogy bezáruljon.
    Private Sub Beker(cSzoveg As String)
        ' Each call handles one prompt: fill, confirm, then wait until it closes so the next Beker
        ' finds the following prompt and not this one.
        Dim b = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() b.TextBox1.Text = cSzoveg)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
    End Sub

    ' Bevételi vagy kiadási pénztárbizonylat a menüből a HUF pénztárba; előbb egy nulla összeg, amit
    ' a program visszautasít. A nyomtatási kép dokumentumának nevével tér vissza.
    Private Function Penztarbizonylat(cMenu As String, cNev As String, cJogcim As String, cOsszeg As String) As String
        ' The user is granted the HUF cash desk only if the view shows no permitted desk of that
        ' name; without the grant the desk would not be offered in the chooser.
        If p.SqlErtek("SELECT [id] FROM pt_v_t_hazipenztar_alapadatok_engedelyek WHERE [Pénztár neve]='HUF pénztár'") Is Nothing Then
            p.Sql("INSERT INTO pt_t_hazipenztar_alapadatok_engedelyek ([pt_t_hazipenztar_alapadatok_id],[pt_t_felhasznalo_id]) SELECT h.[id],f.[id] FROM pt_t_hazipenztar_alapadatok h,pt_t_felhasznalo f WHERE h.[Pénztár neve]='HUF pénztár' AND f.[Bejelentkező név]=?", MostProgram.Felhasznalo)
        End If
        p.Menu(cMenu)
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        ' The chooser must already show the HUF desk, as the test confirms it without selecting
        ' anything.
        Assert.Equal("HUF pénztár (HUF)", p.UI(Function() v.ComboBox1.Text))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        Beker(cNev)
        Beker(cJogcim)
        ' The third prompt is left empty; the fourth receives zero so that the rejection message
        ' can be checked before the real amount is entered.
        Beker("")
        Beker("0")
        p.Valasz("nullánál nagyobb", DialogResult.OK)
        ' After the rejection the amount prompt appears again, so the real amount goes into a new
        ' prompt.
        Beker(cOsszeg)
        p.Valasz("Rögzítés és nyomtatás?", DialogResult.Yes)
        Return NyomtatasiKep()
    End Function

    ' A nyugta sorának kijelölése a táblázatban a tétel neve szerint.
    Private Sub Kijelol(f As frm_k_PultosEladasPenztargeppel, cTetel As String)
        p.UI(Sub()
                 Dim g = f.Usr_datagridview1.DataGridView1
                 ' First throws if no row carries the item name, which makes the test fail at the
                 ' point of selection.
                 Dim r = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells("Tétel megnevezés").Value) = cTetel)
                 ' Clearing first leaves exactly one selected row, the one the following button
                 ' acts on.
                 g.ClearSelection()
                 g.CurrentCell = r.Cells("Tétel megnevezés")
                 r.Selected = True
             End Sub)
    End Sub

    ' Eladás rögzítése készpénzzel, nyugtával (a bemutató üzemmód figyelmeztetését elfogadja); a nyugta sorszámával tér vissza.
    Private Function Rogzit(f As frm_k_PultosEladasPenztargeppel) As String
        ' Payment dialog defaults (cash, receipt) are accepted unchanged.
        p.Indit(Sub() f.cmd_PosRogzit.PerformClick())
        Dim a = p.Ablak(Of frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap)()
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        ' Returns the largest closed receipt number as compared by the database, taken as the
        ' receipt just recorded; J_POS_07 removes its own receipt so it cannot be picked here.
        Return CStr(p.SqlErtek("SELECT MAX([Nyugta sorszám]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE"))
    End Function

    ' A VB InputBox ablaka (cím szerint): a szöveg beírása és OK.
    Private Sub InputBoxValasz(cCim As String, cSzoveg As String)
        Dim b As Form = Nothing
        p.Varj(Function()
                   ' InputBox has no type of its own here, so the dialog is matched by its title
                   ' and by having a text box.
                   b = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text = cCim AndAlso x.Controls.OfType(Of TextBox)().Any()))
                   Return b IsNot Nothing
               End Function)
        ' Single throws if the dialog holds more than one text box, so a changed layout fails
        ' loudly instead of filling the wrong field.
        p.UI(Sub() b.Controls.OfType(Of TextBox)().Single().Text = cSzoveg)
        ' The OK button is found by its DialogResult rather than by its caption.
        p.Indit(Sub() b.Controls.OfType(Of Button)().First(Function(x) x.DialogResult = DialogResult.OK).PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
    End Sub

    ' Számla a Pénztárgép > Nyugta alapján számla menüből a legutóbbi nyugtára, a vevőnek, a
    ' fizetési móddal a HUF számlák tömbjébe; a számla azonosítójával tér vissza.
    Private Function SzamlaNyugtabol(cFizetesiMod As String) As Integer
        ' Paper size row 1 is created only when missing, as the series update below points at id
        ' 1.
        p.Sql("INSERT INTO pt_x_bizonylat_papirmeret ([id],[Papírméret]) SELECT 1,'A4' WHERE NOT EXISTS (SELECT 1 FROM pt_x_bizonylat_papirmeret WHERE [id]=1)")
        ' The HUF invoice series is set to A4, no footer image and the PDF printer, so printing
        ' the invoice needs no real printer.
        p.Sql("UPDATE pt_t_bizonylat_tombok SET [pt_x_bizonylat_papirmeret_id]=1,[Bizonylat lábléc kép]=NULL,[Első példányt nyomtatása ezen a nyomtatón]='PDF',[További példányok nyomtatása ezen a nyomtatón]='PDF' WHERE [Tömb elnevezése]='HUF számlák'")
        p.Menu("NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem")
        Dim n = p.Ablak(Of frm_k_PultosEladasPenztargeppel_Nyugta2Szamla)()
        ' The receipt offered by default is read before anything is changed, and that number later
        ' finds the invoice.
        Dim cNyugta = p.UI(Function() n.cmb_Nyugta.Text)
        p.UI(Sub()
                 ' FindStringExact returns -1 for text not in the list, which leaves that combo
                 ' without a selection.
                 n.Usrcmb_Ugyfel.cmb_Kivalaszt.SelectedIndex = n.Usrcmb_Ugyfel.cmb_Kivalaszt.FindStringExact("Vevő Bt.")
                 n.cmb_FizetesiMod.SelectedIndex = n.cmb_FizetesiMod.FindStringExact(cFizetesiMod)
                 n.cmb_Tomb.SelectedIndex = n.cmb_Tomb.FindStringExact("HUF számlák")
             End Sub)
        p.Indit(Sub() n.cmd_Rendben.PerformClick())
        p.Valasz("A számla elkészült", DialogResult.OK)
        ' The invoice is found by the receipt number it was made from.
        Return CInt(p.SqlErtek("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Nyugta sorszám]=?", cNyugta))
    End Function
#End Region

    <Fact>
    Public Sub J_POS_01_02_04_Penztargepes_eladas_vonalkoddal_rogzites_es_nyugta()
        Dim f = PosAblak()
        ' Kenyér, then two Tej, then Kenyér again: the merged lines give 2 × 508 + 2 × 381 = 1016
        ' + 762 = 1778.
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
        ' The Esc hint appears after the error panel, so Esc is sent only once it is shown.
        p.Varj(Function() p.UI(Function() f.lbl_FolytatasEscvel.Visible))
        p.Billentyu(f, Keys.Escape)
        p.Varj(Function() p.UI(Function() f.pnl_Munkaterulet.Enabled))
        ' Still 1778: the unknown code added nothing.
        Assert.Equal(1778D, Fizetendo(f))

        ' Rögzítés készpénzzel, nyugtával: a sorok lezárulnak, készletmozgás és nyugta készül.
        Dim nKiadva = CDec(If(p.SqlErtek("SELECT SUM([Bizonylat bruttó érték]) FROM pt_raktar_mozgas_fej WHERE [Irány]=-1"), 0D))
        ' Start time limits the receipt date check and tells UjPdfSzoveg which PDFs are new.
        Dim dKezdes = Now
        p.Indit(Sub() f.cmd_PosRogzit.PerformClick())
        Dim a = p.Ablak(Of frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap)()
        ' The payment dialog shows the amount with a space as thousands separator.
        Assert.Equal("1 778 HUF", p.UI(Function() a.lbl_Fizetendo.Text))
        Assert.True(p.UI(Function() a.rdo_Keszpenz.Checked AndAlso a.rdo_Nyugta.Checked))
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        ' Grouping by receipt number and ordering descending gives the newest receipt; its rows'
        ' gross values are summed and one payment method id is taken.
        Dim r = p.Sql("SELECT [Nyugta sorszám],SUM([Bruttó érték]),MAX([pt_t_fizetesimod_id]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE GROUP BY 1 ORDER BY 1 DESC").Rows(0)
        Dim cSorszam = CStr(r(0))
        Assert.Equal(1778D, CDec(r(1)))
        Assert.Equal("Készpénz", CStr(p.SqlErtek("SELECT [Fizetési mód] FROM pt_t_fizetesimod WHERE [id]=?", r(2))))
        ' After recording, no open receipt row is left and the sale window shows zero payable.
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_pzt_nyugta WHERE [tmp]=TRUE")))
        Assert.Equal(0D, Fizetendo(f))
        ' Recording adds one stock issue whose gross value equals the receipt total: baseline +
        ' 1778.
        Assert.Equal(nKiadva + 1778D, CDec(p.SqlErtek("SELECT SUM([Bizonylat bruttó érték]) FROM pt_raktar_mozgas_fej WHERE [Irány]=-1")))
        Dim cPdf = MostProgram.UjPdfSzoveg(dKezdes, cSorszam)
        Assert.Contains("1 778", cPdf)
        Assert.Contains("Köszönjük a vásárlást!", cPdf)
        ' A nyugta kelte időponttal együtt tárolódik és nyomtatódik (nem 00:00).
        Dim dKelt = CDate(p.SqlErtek("SELECT MAX([Nyugta kelt]) FROM pt_pzt_nyugta WHERE [Nyugta sorszám]=?", cSorszam))
        ' The two-minute margin allows for the receipt time being stored with less precision than
        ' Now.
        Assert.InRange(dKelt, dKezdes.AddMinutes(-2), Now)
        ' Hours and minutes in the PDF prove the time of day was kept and printed, not only the
        ' date.
        Assert.Contains(dKelt.ToString("yyyy.MM.dd HH:mm") & " / ", cPdf)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_09_10_11_Penztarbizonylatok_es_penztarjelentes()
        ' Income voucher of 25 000 on the HUF desk.
        Dim cBe = Penztarbizonylat("BevételiPénztárbizonylatRögzítéseToolStripMenuItem", "Nagy Anna", "pénzfelvétel bankból", "25000")
        Dim cBeSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszáma] FROM pt_penztarbizonylat_fejlec WHERE [Irány]=1 ORDER BY [id] DESC LIMIT 1"))
        ' The preview document name is built from the voucher number in lower case with slashes
        ' turned into underscores, e.g. number "B/2" gives "beveteli_penztarbizonylat_b_2".
        Assert.Equal("beveteli_penztarbizonylat_" & cBeSorszam.ToLower().Replace("/", "_"), cBe)
        ' Expense voucher of 15 000.
        Dim cKi = Penztarbizonylat("KiadásiPénztárbizonylatKészítéseToolStripMenuItem", "Kiss Péter", "áruvásárlás", "15000")
        Assert.StartsWith("kiadasi_penztarbizonylat_", cKi)
        Dim dt = p.Sql("SELECT f.[Irány],f.[Be/Ki fizető neve],t.[Készpénzforgalmi jogcím],t.[Összeg] FROM pt_penztarbizonylat_fejlec f JOIN pt_penztarbizonylat_tetel t ON t.[pt_penztarbizonylat_fejlec_id]=f.[id] WHERE f.[Be/Ki fizető neve] IN ('Nagy Anna','Kiss Péter') ORDER BY f.[id]")
        ' Each voucher row is flattened to direction, payer, title and whole-number amount, so the
        ' two vouchers must appear in id order with directions 1 and -1.
        Assert.Equal({"1 Nagy Anna pénzfelvétel bankból 25000", "-1 Kiss Péter áruvásárlás 15000"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & CDec(r(3)).ToString("0")).ToArray())

        ' Bizonylatok megtekintése: a HUF pénztár forgalma és záró készlete (nyitó 100 000 + 25 000 - 15 000).
        p.Menu("BizonylatokMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_P_BizonylatokMegtekintese)()
        ' Totals are checked only once the load timer has stopped and both new vouchers are in the
        ' grid.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.Usr_datagridview1.DataGridView1.Rows.Count >= 2))
        Assert.Equal(25000D, p.UI(Function() pt.Sval(f.txt_OsszesBevetelezes.Text)))
        Assert.Equal(15000D, p.UI(Function() pt.Sval(f.txt_OsszesKiadas.Text)))
        ' Closing balance 100 000 + 25 000 - 15 000 = 110 000, which assumes the desk's opening
        ' balance and no other vouchers on it.
        Assert.Equal(110000D, p.UI(Function() pt.Sval(f.txt_ZaroPenzkeszlet.Text)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_03_Armodositas_tetel_torlese_es_kedvezmeny()
        Dim f = PosAblak()
        Beolvas(f, cKenyer)
        ' Open receipt: 508 for Kenyér and 2 × 381 = 762 for Tej.
        Beolvas(f, cTej, 2)
        ' Ár módosítása a kijelölt soron: a bruttó egységár bekérése (az üres válasz nem változtat).
        Kijelol(f, "Tej")
        ' The price dialog is started through p.Indit because the next steps wait for that dialog
        ' to appear.
        p.Indit(Sub() f.cmd_ArModositas.PerformClick())
        Dim b As Form = Nothing
        p.Varj(Function()
                   b = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text = "Ár módosít"))
                   Return b IsNot Nothing
               End Function)
        ' The dialog offers the current gross unit price of the selected Tej line.
        Assert.Equal(381D, p.UI(Function() pt.Sval(b.Controls.OfType(Of TextBox)().Single().Text)))
        p.UI(Sub() b.Controls.OfType(Of TextBox)().Single().Text = "350")
        p.Indit(Sub() b.Controls.OfType(Of Button)().First(Function(x) x.DialogResult = DialogResult.OK).PerformClick())
        ' New gross 350 on two Tej gives 700, so the payable becomes 508 + 700 = 1208.
        p.Varj(Function() Fizetendo(f) = 508 + 700)
        Assert.Equal(700D, CDec(p.SqlErtek("SELECT [Bruttó érték] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Tej'")))
        ' The net value is worked back from the gross: 700 / 1.27 = 551.18 after rounding to two
        ' places.
        Assert.Equal(551.18D, CDec(p.SqlErtek("SELECT ROUND([Nettó érték],2) FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Tej'")))
        ' Egy tétel törlése.
        Kijelol(f, "Kenyér")
        ' Deletes the line selected by Kijelol; with Kenyér gone only the 700 of Tej remains.
        p.UI(Sub() f.cmd_EgyTetelTorlese.PerformClick())
        p.Varj(Function() Fizetendo(f) = 700)
        Assert.False(NyitottSorok().ContainsKey("Kenyér"))
        ' 10% kedvezmény a következő beolvasásra: 400 nettó → 360, bruttó 457,20.
        p.UI(Sub() f.nud_KedvezmenySzazalek.Value = 10)
        Beolvas(f, cKenyer)
        Assert.Equal(457.2D, CDec(p.SqlErtek("SELECT [Bruttó egységár] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Kenyér'")))
        ' Net discount is 400 × 10% = 40.
        Assert.Equal(40D, CDec(p.SqlErtek("SELECT [Levont kedvezmény nettó] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Kenyér'")))
        ' Kilépés nyitott nyugtával: megerősítést kér.
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Valasz("nyitott bizonylat", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    ' Ügyfélkártya a már beolvasott tétel után, átárazással: a vevő 10%-os kedvezményével a kenyér
    ' nettó egységára 360, bruttója 457,20 (a nettó ár nem csökken még egyszer az ÁFÁ-val).
    <Fact>
    Public Sub J_POS_03_Ugyfelkartya_atarazas()
        Dim f = PosAblak()
        ' A customer with a 10% discount is created once; its customer code is entered in the
        ' barcode box like a card.
        If p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='V010'") Is Nothing Then
            p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód],[Kedvezmény százaléka]) VALUES ('Kártyás Vevő Kft.','V010',10)")
        End If
        Beolvas(f, cKenyer)
        ' Typed into the barcode box after Kenyér is already on the receipt, so the program has to
        ' reprice an existing line.
        p.UI(Sub() f.txt_PosVonalkod.Text = "V010")
        p.Billentyu(f.txt_PosVonalkod, Keys.Return)
        ' Yes to repricing by the card makes the discount apply to lines scanned before the card.
        p.Valasz("ügyfélkártya szerint", DialogResult.Yes)
        Dim cSor = "SELECT [Bruttó egységár],[Nettó egységár] FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Tétel megnevezés]='Kenyér'"
        ' Polls the database until the repriced gross reaches 457.20 = 360 × 1.27; the net must be
        ' 360 = 400 × 0.9, discounted once.
        p.Varj(Function() CDec(p.Sql(cSor).Rows(0)(0)) = 457.2D)
        Assert.Equal(360D, CDec(p.Sql(cSor).Rows(0)(1)))
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Valasz("nyitott bizonylat", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_11_Penztarbizonylatok_megtekintese_engedelyezett_penztar_nelkul()
        ' Az új adatbázis EUR pénztárára a felhasználónak nincs engedélye.
        p.Menu("BizonylatokMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_P_BizonylatokMegtekintese)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub() f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("EUR"))
        ' Polls until an error text appears next to the desk label, since it is set only after the
        ' currency change is handled.
        p.Varj(Function() p.UI(Function() f.ErrorProvider1.GetError(f.lbl_PenztarKivalasztasa)) <> "")
        Assert.Contains("Engedélyek gombjával", p.UI(Function() f.ErrorProvider1.GetError(f.lbl_PenztarKivalasztasa)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_06_Penztargep_forgalom_lekerdezese()
        Dim f = PosAblak()
        ' Two Kenyér: 2 × 508 = 1016 gross.
        Beolvas(f, cKenyer, 2)
        Dim cSorszam = Rogzit(f)
        ' The sale window is closed before opening the query so the constructor cleanup has
        ' nothing to close.
        p.UI(Sub() f.Close())
        p.Menu("PénztárgépForgalomLekérdezéseToolStripMenuItem")
        Dim l = p.Ablak(Of frm_pzt_ForgalomLekerdezes)()
        p.Varj(Function() p.UI(Function() Not l.tmr_Load.Enabled AndAlso l.UsrGrd_Teteles.DataGridView1.Rows.Count > 0))
        ' The itemised grid must list the new receipt with gross 1016.
        Assert.True(p.UI(Function() l.UsrGrd_Teteles.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells("Nyugta sorszám").Value) = cSorszam AndAlso CDec(r.Cells("Bruttó érték").Value) = 1016)))
        ' Eladás és beszerzés összesen (a mai nyugták), haszon = eladás - beszerzés.
        Dim r0 = p.Sql("SELECT SUM([Bruttó egységár]*[Mennyiség]),SUM([Beszerzési bruttó egységár KV]*[Mennyiség]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE AND [Nyugta kelt]>=CURRENT_DATE").Rows(0)
        Assert.Equal(Math.Round(CDec(r0(0))), p.UI(Function() pt.Sval(l.txt_EladBrutto.Text)))
        ' Profit on the form equals rounded sales minus rounded purchase.
        Assert.Equal(Math.Round(CDec(r0(0))) - Math.Round(CDec(r0(1))), p.UI(Function() pt.Sval(l.txt_HaszonBrutto.Text)))
        ' A positive purchase sum shows the purchase price was copied onto the receipt lines.
        Assert.True(CDec(r0(1)) > 0)
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    ' Két nyugta egy csoport tételeivel, egy darabnál többel (egy régi napra téve, a többi teszt nyugtáitól elkülönítve):
    ' 2 kenyér és 1 tej, majd 3 kenyér. A tételre összevont fül átlagos egységára, a tételcsoportra összevont fül
    ' egységár-értékei a mennyiséggel számolnak; az átlagos kosárérték a nap bruttó forgalma a nyugták számával osztva.
    <Fact>
    Public Sub J_POS_06_REP_04_Osszevont_forgalom_es_atlagos_kosarertek_tobb_darabos_nyugtakon()
        Penztargep()
        ' The group is inserted only if no group of that name exists.
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport]) SELECT 'Pékáru' WHERE NOT EXISTS (SELECT 1 FROM pt_t_tetel_csoport WHERE [Tétel csoport]='Pékáru')")
        ' MIN picks one id even if several groups share the name.
        p.Sql("UPDATE pt_t_tetel SET [pt_t_tetel_csoport_id]=(SELECT MIN([id]) FROM pt_t_tetel_csoport WHERE [Tétel csoport]='Pékáru') WHERE [Vonalkód] IN (?,?)", cKenyer, cTej)
        Dim f = PosAblak()
        ' First receipt: 2 Kenyér + 1 Tej = 1016 + 381 = 1397. Second: 3 Kenyér = 1524.
        Beolvas(f, cKenyer, 2)
        Beolvas(f, cTej)
        Dim cElso = Rogzit(f)
        Beolvas(f, cKenyer, 3)
        Dim cMasodik = Rogzit(f)
        p.UI(Sub() f.Close())
        Dim dNap As New Date(2019, 5, 6)
        ' Both receipts move to 10:00 on one fixed past day, so the query below sees only these
        ' two.
        p.Sql("UPDATE pt_pzt_nyugta SET [Nyugta kelt]=? WHERE [Nyugta sorszám] IN (?,?)", dNap.AddHours(10), cElso, cMasodik)

        p.Menu("PénztárgépForgalomLekérdezéseToolStripMenuItem")
        Dim l = p.Ablak(Of frm_pzt_ForgalomLekerdezes)()
        p.Varj(Function() p.UI(Function() Not l.tmr_Load.Enabled))
        p.UI(Sub()
                 ' Date filtering is switched on and the range set to that day, from midnight to
                 ' one second before the next midnight.
                 l.Usr_DatumTolIg1.chk_NeLegyenDatumSzures.Checked = False
                 l.Usr_DatumTolIg1.dtp_UsrTol.Value = dNap
                 l.Usr_DatumTolIg1.dtp_UsrIg.Value = dNap.AddDays(1).AddSeconds(-1)
             End Sub)
        ' Waits until the grid holds exactly the two receipt numbers; sorting makes the order of
        ' the grid rows irrelevant.
        p.Varj(Function() p.RacsErtekek(l.UsrGrd_Teteles, "Nyugta sorszám").Distinct().OrderBy(Function(x) x).SequenceEqual({cElso, cMasodik}))
        ' A táblázat sorának (a kulcs oszlop értéke szerint) egy értéke, két tizedesre.
        Dim Ertek = Function(g As usr_datagridview, cKulcsOszlop As String, cKulcs As String, cOszlop As String) p.UI(Function() Math.Round(CDec(g.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(If(r.Cells(cKulcsOszlop).Value, "").ToString()) = cKulcs).Cells(cOszlop).Value), 2))
        p.UI(Sub() l.TabControl1.SelectedTab = l.tp_TetelreOsszevont)
        p.Varj(Function() p.RacsErtekek(l.UsrGrd_TetelreOsszevont, "Tétel megnevezés").Contains("Kenyér"))
        ' Five Kenyér all sold at 400 net, so the average unit price is 400 and the gross average
        ' 508.
        Assert.Equal(400D, Ertek(l.UsrGrd_TetelreOsszevont, "Tétel megnevezés", "Kenyér", "Eladási nettó egységár átlag"))
        Assert.Equal(508D, Ertek(l.UsrGrd_TetelreOsszevont, "Tétel megnevezés", "Kenyér", "Eladási bruttó egységár átlag"))
        p.UI(Sub() l.TabControl1.SelectedTab = l.tp_TetelCsoportraOsszevont)
        p.Varj(Function() p.RacsErtekek(l.UsrGrd_TetelCsoportraOsszevont, "Tétel csoport").Contains("Pékáru"))
        ' Unit prices times quantity over the group: 5 × 400 + 300 = 2300.
        Assert.Equal(2300D, Ertek(l.UsrGrd_TetelCsoportraOsszevont, "Tétel csoport", "Pékáru", "Nettó egységár érték"))
        ' Gross: 5 × 508 + 381 = 2540 + 381 = 2921.
        Assert.Equal(2921D, Ertek(l.UsrGrd_TetelCsoportraOsszevont, "Tétel csoport", "Pékáru", "Bruttó egységár érték"))
        ' Purchase net: 5 × 300 + 200 = 1700.
        Assert.Equal(1700D, Ertek(l.UsrGrd_TetelCsoportraOsszevont, "Tétel csoport", "Pékáru", "Beszerzési nettó egységár HUF érték"))
        p.UI(Sub() l.Close())

        ' Átlagos kosárérték a napra: (1 397 + 1 524) / 2 nyugta.
        Dim k = p.GrafikonAblak("ÁtlagosKosárértékToolStripMenuItem", dNap, dNap)
        ' One day gives one table row; column 1 holds (1397 + 1524) / 2 = 1460.5.
        Assert.Equal(1460.5D, p.UI(Function() CDec(CType(k.grd_Tablazat.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()(1))))
        p.UI(Sub() k.Close())
        ' Az első nyugta a következő napra kerül: a napok dátum szerint jönnek, nem az átlaguk szerint (1 524, majd 1 397).
        p.Sql("UPDATE pt_pzt_nyugta SET [Nyugta kelt]=? WHERE [Nyugta sorszám]=?", dNap.AddDays(1).AddHours(10), cElso)
        k = p.GrafikonAblak("ÁtlagosKosárértékToolStripMenuItem", dNap, dNap.AddDays(1))
        ' Rows are month.day|value: the fixed day now has only the 1524 receipt, the next day the
        ' 1397 one, in date order.
        Assert.Equal({"05.06|1524", "05.07|1397"}, p.GrafikonSorok(k))
        p.UI(Sub() k.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_05_Szamla_penztargepes_nyugta_alapjan()
        ' A HUF számlák tömbje A4-es, lábléc kép nélkül, a PDF nyomtatóra (a számlatömb beállítása).
        p.Sql("INSERT INTO pt_x_bizonylat_papirmeret ([id],[Papírméret]) SELECT 1,'A4' WHERE NOT EXISTS (SELECT 1 FROM pt_x_bizonylat_papirmeret WHERE [id]=1)")
        p.Sql("UPDATE pt_t_bizonylat_tombok SET [pt_x_bizonylat_papirmeret_id]=1,[Bizonylat lábléc kép]=NULL,[Első példányt nyomtatása ezen a nyomtatón]='PDF',[További példányok nyomtatása ezen a nyomtatón]='PDF' WHERE [Tömb elnevezése]='HUF számlák'")
        Dim f = PosAblak()
        Beolvas(f, cTej, 2)
        ' Rögzítés adóügyi számlával: a nyugta nem nyomtatódik, a számla ablaka nyílik a nyugtával.
        p.Indit(Sub() f.cmd_PosRogzit.PerformClick())
        Dim a = p.Ablak(Of frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap)()
        ' Switching from receipt to tax invoice opens the receipt-to-invoice window after
        ' recording.
        p.UI(Sub() a.rdo_AdougyiSzamla.Checked = True)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("BEMUTATÓ ÜZEMMÓDBAN", DialogResult.OK)
        Dim n = p.Ablak(Of frm_k_PultosEladasPenztargeppel_Nyugta2Szamla)()
        Dim cNyugta = CStr(p.SqlErtek("SELECT MAX([Nyugta sorszám]) FROM pt_pzt_nyugta WHERE [tmp]=FALSE"))
        ' The window must offer the receipt just recorded and carry over its cash payment.
        Assert.Equal(cNyugta, p.UI(Function() n.cmb_Nyugta.Text))
        Assert.Equal("Készpénz", p.UI(Function() n.cmb_FizetesiMod.Text))
        ' Vevő nélkül nem készül számla.
        p.UI(Sub() n.cmb_Tomb.SelectedIndex = n.cmb_Tomb.FindStringExact("HUF számlák"))
        ' Clicked without p.Indit: the click is refused while no customer is chosen, and an error
        ' is shown on the customer label.
        p.UI(Sub() n.cmd_Rendben.PerformClick())
        Assert.NotEqual("", p.UI(Function() n.Usrcmb_Ugyfel.ErrorProvider1.GetError(n.Usrcmb_Ugyfel.lbl_Kivalaszt)))
        p.UI(Sub() n.Usrcmb_Ugyfel.cmb_Kivalaszt.SelectedIndex = n.Usrcmb_Ugyfel.cmb_Kivalaszt.FindStringExact("Vevő Bt."))
        Dim dKezdes = Now
        p.Indit(Sub() n.cmd_Rendben.PerformClick())
        ' p.Valasz returns the message text, which must end with the new invoice number.
        Dim cUzenet = p.Valasz("A számla elkészült", DialogResult.OK)
        Dim r = p.Sql("SELECT [Bizonylat sorszám],[Bizonylat bruttó érték],[Ügyfél neve],[Fizetési mód] FROM pt_m_bizonylat_fej WHERE [Nyugta sorszám]=?", cNyugta).Rows(0)
        Assert.EndsWith(CStr(r(0)), cUzenet)
        ' Two Tej: 2 × 381 = 762.
        Assert.Equal(762D, CDec(r(1)))
        Assert.Equal("Vevő Bt.", CStr(r(2)))
        Assert.Equal("Készpénz", CStr(r(3)))
        MostProgram.UjPdfSzoveg(dKezdes, "SZÁMLA")
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_12_13_VIES_ellenorzes_a_szolgaltatas_nelkul_naploz_es_a_naploban_latszik()
        ' The InputBox title is taken from the toolbar button's tooltip, so InputBoxValasz can
        ' find the dialog by it.
        Dim cCim = p.UI(Function() p.Foablak.cmd_EUAdószámEllenőrzése.ToolTipText)
        ' Országkód nélküli adószám: a program visszautasítja, nem kérdez le és nem naplóz.
        p.Menu("ÚjVIESellenőrzésToolStripMenuItem")
        InputBoxValasz(cCim, "12345678")
        p.VartHiba("kétbetűs VIES-országkódot")
        ' No log row for the rejected number proves nothing was sent or logged.
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_vies_adoszam_lekerdezes_naplo WHERE [Adószám]='12345678'")))
        ' A VIES szolgáltatás itt nem érhető el: a program jelzi, és a sikertelen lekérést naplózza.
        p.Menu("ÚjVIESellenőrzésToolStripMenuItem")
        ' Lower-case prefix, a space and a hyphen: stored as country HU and number 12345678, with
        ' the original text kept as entered.
        InputBoxValasz(cCim, "hu 1234-5678")
        p.VartHiba("A VIES adószám-ellenőrzés nem sikerült.")
        Dim r = p.Sql("SELECT [Országkód],[Eredeti lekért adószám],[Lekérés sikeres],[Érvényes] FROM pt_vies_adoszam_lekerdezes_naplo WHERE [Adószám]='12345678'").Rows(0)
        Assert.Equal("HU", CStr(r(0)))
        Assert.Equal("hu 1234-5678", CStr(r(1)))
        ' The request failed, as the service cannot be reached.
        Assert.False(CBool(r(2)))
        ' VIES ellenőrzési napló (a VIES válasz dátuma szerint szűr; a sikertelen lekérésnek nincs
        ' ilyen dátuma, ezért dátumszűrés nélkül): a lekérés sora.
        p.Menu("VIESellenőrzésiNaplóToolStripMenuItem")
        Dim l = p.Ablak(Of frm_x_datagridview)()
        ' Date filtering is turned off so the row without a response date shows.
        p.UI(Sub() l.Usr_DatumTolIg1.chk_NeLegyenDatumSzures.Checked = True)
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Count > 0))
        Assert.True(p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(x) CStr(x.Cells("Ország").Value) = "HU" AndAlso CStr(x.Cells("Adószám").Value) = "12345678")))
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_12_13_Banki_befizetesek_beolvasasa_fajlbol_es_naplo()
        ' Átutalásos számla a vevőnek (Kenyér, 508 Ft), ügyfélkódja V001.
        Dim f = PosAblak()
        ' One Kenyér receipt of 508, made into an invoice paid by transfer, so the whole 508 is
        ' outstanding.
        Beolvas(f, cKenyer)
        Rogzit(f)
        p.UI(Sub() f.Close())
        Dim nSzamla = SzamlaNyugtabol("Utalás")
        Assert.Equal(508D, CDec(p.SqlErtek("SELECT [Hátralék] FROM pt_v_m_bizonylat_fej WHERE [id]=?", nSzamla)))
        ' Bankszámla-kivonat (Tiszántúli Takarékszövetkezet, kötött hosszú sorok): a V001 közleményű
        ' 508 Ft a számlára kerül; az ismeretlen közleményű sor a hibalistába.
        Dim Sor = Function(cDatum As String, cOsszeg As String, cKozlemeny As String) (New String(" "c, 62) & cDatum).PadRight(144) & cOsszeg.PadRight(20) & New String(" "c, 98) & cKozlemeny.PadRight(20)
        ' Ticks in the name give each run its own file in the temp folder.
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "pos_kivonat_" & Now.Ticks & ".txt")
        Dim dErtekNap = Today.AddDays(-1)
        ' Line one pays 508 on yesterday's value date with reference V001, matching the customer;
        ' line two has reference X999, which matches no customer.
        IO.File.WriteAllLines(cFajl, {Sor(dErtekNap.ToString("yyyyMMdd"), "508.00", "V001"), Sor(Today.ToString("yyyyMMdd"), "1000.00", "X999")})
        p.Menu("BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem")
        Dim b = p.Ablak(Of frm_bank_BankiSzamlatortenetFelolvasasa_adatlap)()
        p.UI(Sub() b.cmb_Bank.SelectedIndex = b.cmb_Bank.FindStringExact("Tiszántúli Takarékszövetkezet"))
        p.Indit(Sub() b.cmd_FajlKivalasztasa.PerformClick())
        ' The file is picked in the open-file dialog that the Indit click shows.
        p.FajlValasztas(cFajl)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        ' The question after OK is answered Yes by matching "?" in its text.
        p.Valasz("?", DialogResult.Yes)
        Dim cKesz = p.Valasz("Kész", DialogResult.OK)
        Assert.Contains("Hibák száma: 1", cKesz)
        ' Failed lines go to a file next to the statement, named after it with "_hibak.txt" added.
        Assert.Contains("X999", IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(cFajl), IO.Path.GetFileNameWithoutExtension(cFajl) & "_hibak.txt")))
        Assert.Equal(0D, CDec(p.SqlErtek("SELECT [Hátralék] FROM pt_v_m_bizonylat_fej WHERE [id]=?", nSzamla)))
        ' The payment date is the value date from the file, not the day of the import.
        Assert.Equal(dErtekNap, CDate(p.SqlErtek("SELECT [Kifizetetés dátuma] FROM pt_m_bizonylat_kifizetett_osszegek WHERE [pt_m_bizonylat_fej_id]=?", nSzamla)))
        ' Banki befizetések naplója: a tegnapi befizetés.
        p.Menu("BankiBefizetésekNaplóToolStripMenuItem")
        Dim l = p.Ablak(Of frm_bank_befizeteseknaplo)()
        ' The log is filtered from the value day so yesterday's payment is included.
        p.UI(Sub() l.Usr_DatumTolIg1.dtp_UsrTol.Value = dErtekNap)
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells("Közlemény").Value) = "V001" AndAlso CDec(r.Cells("Összeg").Value) = 508)))
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_14_Banki_befizetesek_beallitasa_alapertelmezett_bank()
        ' The second settings menu, the one under bank payments, opens a bank chooser.
        p.Menu("BeállításokToolStripMenuItem1")
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("Tiszántúli Takarékszövetkezet"))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() v.IsDisposed OrElse Not v.Visible))
        ' A beolvasó ablak ezzel a bankkal nyílik.
        p.Menu("BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem")
        Dim b = p.Ablak(Of frm_bank_BankiSzamlatortenetFelolvasasa_adatlap)()
        ' The chosen default bank is preselected in the import window.
        Assert.Equal("Tiszántúli Takarékszövetkezet", p.UI(Function() b.cmb_Bank.Text))
        ' Nem létező fájlra a Beolvas hibát jelez, és az ablak nyitva marad.
        p.UI(Sub() b.txt_FajlNeve.Text = "/nincs/ilyen_szamlatortenet.txt")
        ' Clicked directly: the window does not close on a missing file, so no modal wait is
        ' needed.
        p.UI(Sub() b.cmd_Rendben.PerformClick())
        ' DialogResult None and still visible shows the window stayed open, and the error sits on
        ' the file button.
        Assert.True(p.UI(Function() b.DialogResult = DialogResult.None AndAlso b.Visible AndAlso b.ErrorProvider1.GetError(b.cmd_FajlKivalasztasa) <> ""))
        p.UI(Sub() b.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_06_07_PTGSZLAA_bemutatoban_tiltott_PTGSZLAH_az_online_adatszolgaltatasra_utal()
        ' PTGSZLAA: figyelmeztetés, majd a bemutató üzemmód nem engedi.
        p.Menu("PTGSZLAAToolStripMenuItem")
        ' The two messages come in this order: first the pointer to PTGSZLAH, then the demo-mode
        ' block.
        p.Valasz("PTGSZLAH adatlapot kell használni", DialogResult.OK)
        p.Valasz("Demó üzemmódban ez a funkció nem használható!", DialogResult.OK)
        ' No NAV invoice data window may have opened.
        Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_F_NAV_Adatatadas_Szamlak)().ToList()))
        ' PTGSZLAH: a helyébe lépett online adatszolgáltatásra utal (nemre a számlák listája nem nyílik).
        p.Menu("PTGSZLAHToolStripMenuItem")
        ' No to the question keeps the invoice list closed.
        p.Valasz("NAV Online Számla adatszolgáltatás lépett", DialogResult.No)
        Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_M_BizonylatMuveletek)().ToList()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_05_Online_szamla_technikai_felhasznalo_adatai()
        p.Menu("OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem")
        ' A felhasználónév kötelező: üresen a bekérő ablak nem fogadja el.
        Dim b = p.Ablak(Of frm_x_SzovegBeker)()
        ' An empty name is refused and the prompt stays open; the click is direct because nothing
        ' modal follows.
        p.UI(Sub() b.TextBox1.Text = "")
        p.UI(Sub() b.cmd_Rendben.PerformClick())
        Assert.True(p.UI(Function() b.Visible))
        p.UI(Sub() b.TextBox1.Text = "tech_felh1")
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        ' The prompts come in this order: user name, password, signing key, exchange key.
        Beker("Titok123")
        Beker("ALAIRO-KULCS-1")
        Beker("CSEREKULCS01")
        ' A bemutató cégnek nincs beállított NAV kapcsolata: a program menti az adatokat, a bejelentkezés nem sikerül.
        Dim c = p.Valasz("Az adatok mentve", DialogResult.OK)
        Assert.Contains("nem sikerült", c)
        ' Reads the latest stored value for a key, as rows are ordered by id descending.
        Dim Ertek = Function(cKulcs As String) CStr(p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]=? ORDER BY [id] DESC LIMIT 1", cKulcs))
        Assert.Equal("tech_felh1", Ertek("OnlineNav2018_FelhasznaloNev"))
        Assert.Equal("ALAIRO-KULCS-1", Ertek("OnlineNav2018_XmlAlairokulcs"))
        Assert.Equal("CSEREKULCS01", Ertek("OnlineNav2018_XmlCserekulcs"))
        ' The password is stored encrypted: pt.DecryptData gives it back, while the raw value
        ' differs from it.
        Assert.Equal("Titok123", p.UI(Function() pt.DecryptData(Ertek("OnlineNav2018_Jelszo"))))
        Assert.NotEqual("Titok123", Ertek("OnlineNav2018_Jelszo"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_POS_08_Napi_penztargepes_fogyas_emailben_a_nap_elso_inditasakor()
        ' Using disposes the local SMTP receiver even when an assertion fails.
        Using smtp As New SmtpFogado()
            ' Tegnapi pénztárgépes eladás (ma rögzítve, a kelte tegnapra téve) és egy mai.
            Dim f = PosAblak()
            ' Three Tej and then one Kenyér as two receipts; only the first is moved to yesterday.
            Beolvas(f, cTej, 3)
            Dim cNyugta = Rogzit(f)
            Beolvas(f, cKenyer)
            Dim cMai = Rogzit(f)
            p.UI(Sub() f.Close())
            ' Moves the receipt date back one day.
            p.Sql("UPDATE pt_pzt_nyugta SET [Nyugta kelt]=[Nyugta kelt]-INTERVAL '1 day' WHERE [Nyugta sorszám]=?", cNyugta)
            ' Beállítások: e-mail küldés a helyi SMTP fogadóra, automatikus pénztárgép jelentés bekapcsolva, az elküldött
            ' tranzakciók törlésével.
            p.Menu("BeállításokToolStripMenuItem")
            Dim b = p.Ablak(Of frm_F_Beallitasok)()
            p.UI(Sub()
                     b.set_sql_txt_EmailSmtpSzerver.Text = "127.0.0.1"
                     b.set_sql_nud_EmailSmtpPort.Value = smtp.Port
                     b.set_sql_chk_EmailSmtpSSLTLS.Checked = False
                     b.set_sql_txt_EmailSmtpEmail.Text = "bolt@pelda.example"
                     b.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Checked = True
                     b.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Text = "tulajdonos@pelda.example"
                     b.set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Checked = True
                 End Sub)
            p.Indit(Sub() b.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
            ' Removing the sent-date key makes the next start treat the report as not yet sent.
            p.Sql("DELETE FROM pt_x_reg WHERE [Kulcs]='AutomatikusPenztargepJelentes_ElkuldveDatum'")
            ' A nap első indítása: a jelentés elmegy, az elküldött nap tárolódik.
            p.Ujrainditas()
            ' The second argument widens the wait for the mail to 60.
            p.Varj(Function() smtp.Uzenet <> "", 60)
            Assert.Contains("RCPT TO:<tulajdonos@pelda.example>", smtp.Parancsok)
            Assert.Contains("Tej: 3 Darab", smtp.Szoveg)
            Assert.Contains("Összesen bruttó", smtp.Szoveg)
            ' The stored sent date is the reported day, yesterday, in yyyy.MM.dd form.
            Assert.Equal(Format(Today.AddDays(-1), "yyyy.MM.dd"), CStr(p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='AutomatikusPenztargepJelentes_ElkuldveDatum' ORDER BY [id] DESC LIMIT 1")))
            ' Az elküldött tranzakciók törlése be van kapcsolva: a jelentett (tegnapi) nyugta törlődik, a mai marad.
            p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_pzt_nyugta WHERE [Nyugta sorszám]=?", cNyugta)) = 0)
            Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_pzt_nyugta WHERE [Nyugta sorszám]=?", cMai)))
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_08_Adohatosagi_ellenorzesi_adatszolgaltatas_szamlankent_XML()
        ' A mai nap egy számlája (nyugta alapján, átutalással).
        Dim f = PosAblak()
        Beolvas(f, cKenyer, 2)
        Rogzit(f)
        p.UI(Sub() f.Close())
        Dim nSzamla = SzamlaNyugtabol("Utalás")
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nSzamla))
        ' The expected count of XML files: today's final invoices of type id 3, including the one
        ' just made.
        Dim nDb = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [pt_x_bizonylattipus_id]=3 AND [tmp]=FALSE AND [Kelt]>=CURRENT_DATE"))
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "pos_adohatosagi_" & Now.Ticks)
        IO.Directory.CreateDirectory(cMappa)
        ' A mappaválasztó a legutóbb használt mappával nyílik.
        p.UI(Sub() pt.RegWrite("AdohatosagiEllenorzesiAdatszolgaltatas_Mappa", cMappa))
        p.Menu("AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem")
        ' The two date prompts come in order, first day then last day, both set to today.
        For Each cCimke In {"első napja", "utolsó napja"}
            Dim d = p.Ablak(Of frm_x_DatumBekerese)()
            Assert.Contains(cCimke, p.UI(Function() d.lbl_Kiir.Text))
            p.UI(Sub() d.dtp_Datum.Value = Today)
            p.Indit(Sub() d.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() d.IsDisposed OrElse Not d.Visible))
        Next
        ' Mappaválasztó: Rendben a felkínált mappára.
        Dim m As Form = Nothing
        p.Varj(Function()
                   ' The folder chooser is found as a visible form whose type is nested in
                   ' CommonDialog.
                   m = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog)))
                   Return m IsNot Nothing
               End Function)
        ' A short pause before clicking, as the chooser needs time before its OK takes effect.
        Threading.Thread.Sleep(300)
        ' OK is found among nested buttons by DialogResult or by caption without the "&"
        ' accelerator.
        p.Indit(Sub() Gombok(m).First(Function(x) x.DialogResult = DialogResult.OK OrElse x.Text.Replace("&", "") = "OK").PerformClick())
        Dim c = p.Valasz("Elkészült XML fájlok száma", DialogResult.OK)
        ' The message reports made and expected counts as ": n / n".
        Assert.Contains(": " & nDb & " / " & nDb, c)
        Dim aXml = IO.Directory.GetFiles(cMappa, "*.xml")
        Assert.Equal(CInt(nDb), aXml.Length)
        ' One of the files must hold the invoice number and the customer's name.
        Assert.Contains(aXml.Select(Function(x) IO.File.ReadAllText(x)), Function(x) x.Contains(cSorszam) AndAlso x.Contains("Vevő Bt."))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_03_Beszallokartya_zaradek_a_termekdij_nelkul()
        ' RETURNING gives the new customer id straight from the insert.
        Dim nUgyfel = CInt(p.SqlErtek("INSERT INTO pt_t_ugyfel ([Számlázási név],[Adószám],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Számlázási ország]) VALUES ('Utas Kft.','12345676-2-41','1111','Budapest','Fő utca 2.','Magyarország') RETURNING [id]"))
        ' A service item that keeps no stock, 10 000 net and 12 700 gross at 27%, so the invoice
        ' needs no stock.
        Dim nTetel = CInt(p.SqlErtek("INSERT INTO pt_t_tetel ([Megnevezés],[Eladási nettó egységár],[Eladási bruttó egységár],[pt_t_afakulcs_id],[pt_t_mennyisegiegyseg_id],[Pénznem],[Beszerzési nettó egységár],[Szolgáltatás],[Szolgáltatás (nem vezet készletet)]) " &
                                     "SELECT 'Repülőjegy',10000,12700,[id],1,'HUF',0,TRUE,TRUE FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 LIMIT 1 RETURNING [id]"))
        ' Új számla a HUF számlák tömbjébe: vevő, fizetési mód, egy tétel.
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        p.ElsoTetelsor(f, nUgyfel, nTetel, 1)
        ' NAV záradék fül: csak a beszállókártya (a termékdíj átvállalás nincs bejelölve).
        p.UI(Sub()
                 f.TabControl1.SelectedTab = f.tp_NavZaradek
                 f.chk_NAV_beszallokartya.Checked = True
                 f.txt_NAV_jaratszam.Text = "W6 2301"
                 f.txt_NAV_kedv_neve.Text = "Kiss Anna"
                 f.txt_NAV_uticel.Text = "London"
             End Sub)
        ' The header id is read before recording so the NAV clause row can be found by it.
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Rogzites(f)
        Dim r = p.Sql("SELECT [beszallokartya_jaratszam],[beszallokartya_kedv_neve],[beszallokartya_uticel] FROM pt_m_bizonylat_fej_nav_zaradek WHERE [pt_m_bizonylat_fej_id]=?", nFej).Rows(0)
        ' Only the boarding-card fields are stored, joined with "|" for one comparison.
        Assert.Equal("W6 2301|Kiss Anna|London", String.Join("|", r.ItemArray))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_NAV_02_Statusz_attekinto_a_bekuldott_XML_ekezetes_betuivel()
        Dim f = PosAblak()
        Beolvas(f, cTej)
        Rogzit(f)
        p.UI(Sub() f.Close())
        Dim nSzamla = SzamlaNyugtabol("Utalás")
        ' A beküldés (bemutató üzemmódban nincs NAV kapcsolat) így tárolja a beküldött XML-t és a
        ' választ: UTF-8 bájtjaik Base64 szövegként.
        Dim Tarolt = Function(c As String) Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(c))
        ' A transaction id is set with the stored XML and response, and RETURNING gives the
        ' invoice number used to find the grid row.
        Dim cSorszam = CStr(p.SqlErtek("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla TransactionID]='T1',[NAV Online Számla beküldött XML]=?,[NAV Online Számla XML válasz beküldésre]=? WHERE [id]=? RETURNING [Bizonylat sorszám]",
                                       Tarolt("<customerName>Példa Kft.</customerName>"), Tarolt("<message>Árvíztűrő tükörfúrógép</message>"), nSzamla))
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_M_BizonylatMuveletek)()
        Dim g = b.UsrGrd_Bizonylatok.DataGridView1
        ' Looks up the invoice row by number, treating an empty cell as ""; it gives Nothing while
        ' the grid is still loading.
        Dim Sor = Function() g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(x) CStr(If(x.Cells("Bizonylat sorszám").Value, "").ToString()) = cSorszam)
        p.Varj(Function() p.UI(Function() Sor() IsNot Nothing))
        ' Making the row current is what the status menu item acts on.
        p.UI(Sub() g.CurrentCell = Sor().Cells("Bizonylat sorszám"))
        p.Indit(Sub() b.AktuálisSzámlaStátuszaToolStripMenuItem.PerformClick())
        Dim s = p.Ablak(Of frm_x_NavOnlineSzamlaStatuszAttekinto)()
        ' Waits until loading has finished and the message about querying the NAV server is
        ' hidden.
        p.Varj(Function() p.UI(Function() Not s.tmr_Load.Enabled AndAlso Not s.lbl_AdatokLekereseNavSzerverrol.Visible))
        ' The decoded XML and response must show the accented letters unchanged.
        Assert.Contains("<customerName>Példa Kft.</customerName>", p.UI(Function() s.usr_BekuldottSzamlaAdat.TextBox1.Text))
        Assert.Contains("Árvíztűrő tükörfúrógép", p.UI(Function() s.usr_BekuldeskorKapottValasz.TextBox1.Text))
        p.UI(Sub() s.Close())
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Collects buttons depth first: a control's own buttons, then those of each nested control.
    ''' </summary>
    Private Shared Function Gombok(c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Gombok(x)))
    End Function

    ' Időzített pénztárgép adat olvasás (J-POS-07): a gépen beállított gyakorisággal (1 perc) a program a
    ' pénztárgép még készletre nem vezetett nyugtáját raktári kiadásra veszi, és olvasottnak jelöli.
    <Fact>
    Public Sub J_POS_07_Penztargepes_nyugta_idozitett_keszletre_vezetese()
        Penztargep()
        ' Inserts a closed receipt of two Kenyér, 1016 gross, not yet booked to stock, on the
        ' first register and warehouse.
        p.Sql("INSERT INTO pt_pzt_nyugta ([Nyugta sorszám],[Nyugta kelt],[pt_t_penztargep_id],[pt_t_raktarak_id],[pt_t_tetel_id],[Tétel megnevezés],[Mértékegység],[Mennyiség],[Bruttó érték],[ÁFA kulcs],[tmp],[Beolvasva készletre]) " &
              "SELECT 'PG-IDO-1',NOW(),(SELECT MIN([id]) FROM pt_t_penztargep),(SELECT MIN([id]) FROM pt_t_raktarak),[id],[Megnevezés],'db',2,1016,27,FALSE,FALSE FROM pt_t_tetel WHERE [Vonalkód]=?", cKenyer)
        ' Sets the reading frequency to 1 in the registry settings read at start, hence the
        ' restart after it.
        SaveSetting("most", "Beállítások", "PenztargepOlvasasiGyakorisag", "1")
        Try
            p.Ujrainditas()
            ' Polls, with the wait widened to 150, until the receipt is marked as booked.
            p.Varj(Function() CBool(p.SqlErtek("SELECT [Beolvasva készletre] FROM pt_pzt_nyugta WHERE [Nyugta sorszám]='PG-IDO-1'")), 150)
            ' Single requires exactly one stock movement whose note names the receipt.
            Dim r = p.Sql("SELECT [Irány],[Bizonylat bruttó érték],COALESCE([tmp],FALSE) FROM pt_raktar_mozgas_fej WHERE [Bizonylat megjegyzés]='Pénztárgépes nyugta sorszáma: PG-IDO-1'").Rows.Cast(Of DataRow)().Single()
            ' The movement is an issue (-1) of 1016 and is not left as temporary.
            Assert.Equal("-1|1016|False", r(0) & "|" & CDec(r(1)).ToString("0") & "|" & r(2))
            p.NincsHiba()
        Finally
            ' A többi teszt a legutóbbi nyugtát keresi: a próba nyugta sora törlődik, az időzítés kikapcsol.
            p.Sql("DELETE FROM pt_pzt_nyugta WHERE [Nyugta sorszám]='PG-IDO-1'")
            ' Reading is switched off again and the program restarted so later tests run without
            ' the timer.
            SaveSetting("most", "Beállítások", "PenztargepOlvasasiGyakorisag", "0")
            p.Ujrainditas()
        End Try
    End Sub

End Class
