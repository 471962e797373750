' Drives the program's document windows end to end: each test creates its customers, items and
' often extra rows by SQL, opens windows through menu item names, fills and clicks their controls,
' and then checks stored rows, grid contents, printed or PDF text, exported files and received
' mail. All work goes through the MostProgram instance the constructor receives. Reads and
' settings run inside p.UI, clicks that raise a dialog run through p.Indit, the dialog is then
' picked up with p.Ablak, and conditions are awaited with p.Varj. Every test ends by calling
' p.NincsHiba. Private helpers cover shared steps such as reading ErrorProvider texts, recording a
' bejövő számla, building the two-currency data set, extracting PDF text and driving the mail
' robot. Pop3Fogado serves test mailboxes over TLS for the robot tests.
Imports most

''' <summary>
''' Bizonylatok (J-DOC-*): új bizonylat, bizonylat műveletek, bejövő számlák, vételi jegy; és a
''' főprogram emlékeztetői (J-REM-06). A törzsadatokat (ügyfél, tétel) SQL hozza létre.
''' </summary>
<Collection("Most")>
Public Class docTests

    ''' <summary>
    ''' Assigned once by the constructor; every test and helper in the class acts only through this
    ''' instance.
    ''' </summary>
    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    ' Az ablak ErrorProvider-jeinek hibajelzései ("vezérlő: szöveg"), a UI szálon gyűjtve (Mono: a
    ' jelzett vezérlők az ErrorProvider "controls" táblájában vannak).
    Private Function Hibajelzesek(f As Form) As String
        ' The whole scan runs inside a single p.UI call, so the form's fields and provider state
        ' are read in one pass. The result is "name: text" pairs joined with "; ", or an empty
        ' string when no provider reports an error.
        Return p.UI(Function()
                        Dim l As New List(Of String)
                        ' Takes every instance field, public or not, whose declared type is
                        ' exactly ErrorProvider, so designer-created providers are included. A
                        ' field typed as a subclass of ErrorProvider would not match the Is
                        ' comparison.
                        For Each fi In f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Where(Function(x) x.FieldType Is GetType(ErrorProvider))
                            Dim ep = CType(fi.GetValue(f), ErrorProvider)
                            ' A provider field that was never assigned is skipped instead of
                            ' failing later on Nothing.
                            If ep Is Nothing Then Continue For
                            ' ErrorProvider has no public list of the controls it tracks, so its
                            ' private "controls" Hashtable is read and its keys are enumerated. If
                            ' that field did not exist, GetField would return Nothing and this
                            ' line would throw.
                            Dim h = CType(GetType(ErrorProvider).GetField("controls", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(ep), Collections.Hashtable)
                            For Each c As Control In h.Keys
                                ' Controls whose error text was reset to "" can stay in the table,
                                ' so only non-empty texts are collected. Callers match on
                                ' substrings, e.g. Hibajelzesek(f).Contains("..."), so several
                                ' errors in one string are fine.
                                If ep.GetError(c) <> "" Then l.Add(c.Name & ": " & ep.GetError(c))
                            Next
                        Next
                        Return String.Join("; ", l)
                    End Function)
    End Function

    ' A szerkesztő kiválasztott tételének adatlapja a Módosítás gomb menüjéből (Tétel módosítása), betöltve.
    Private Function TetelModositoAdatlap(f As frm_M_UjBizonylatRogzitese) As frm_M_UjBizonylatRogzitese_TetelAdatlap
        ' The Modositas button only opens the cmnu_TetelModosit menu. The menu item is clicked
        ' afterwards through p.Indit, because that click opens the item data sheet window.
        p.UI(Sub() f.cmd_Modositas.PerformClick())
        p.Indit(Sub()
                    f.cmnu_TetelModosit.Close()   ' a kattintás bezárja a menüt
                    f.TételMódosításaToolStripMenuItem.PerformClick()
                End Sub)
        ' The data sheet that the menu item opened is fetched. Its tmr_Load timer is taken as the
        ' end of loading, and callers read cmb_FokonyviSzam and set nud_Mennyiseg right after this
        ' returns, so the wait must finish first.
        Dim tm = p.Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
        p.Varj(Function() p.UI(Function() Not tm.tmr_Load.Enabled))
        Return tm
    End Function

    <Fact>
    Public Sub J_DOC_01_Uj_szamla_rogzites_es_nyomtatas()
        Dim nUgyfel = p.Ugyfel("Teszt Vevő Kft.")
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        ' Quantity 3 at unit price 1000 gives the 3000 net checked below.
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", nUgyfel, nTetel, 3)
        Dim dt = p.Sql("SELECT [Bizonylat sorszám],[Bizonylat nettó érték],[Bizonylat bruttó érték],COALESCE([tmp],FALSE) AS [tmp],[pt_t_ugyfel_id],[Forintos számla EUR árfolyama] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)
        Assert.Equal(nUgyfel, CInt(dt.Rows(0)("pt_t_ugyfel_id")))
        Assert.Equal(0D, CDec(dt.Rows(0)("Forintos számla EUR árfolyama")))   ' nincs megadott EUR árfolyam: a számlára nem kerül
        ' COALESCE in the query maps a NULL tmp to FALSE, so this asserts the header is no longer
        ' an unfinished draft. J_DOC_08 shows a kept draft with tmp TRUE.
        Assert.False(CBool(dt.Rows(0)("tmp")))
        Assert.NotEqual("", CStr(dt.Rows(0)("Bizonylat sorszám")))
        Assert.Equal(3000D, CDec(dt.Rows(0)("Bizonylat nettó érték")))
        ' 3810 = 3000 net × 1.27.
        Assert.Equal(3810D, CDec(dt.Rows(0)("Bizonylat bruttó érték")))
        Dim dtT = p.Sql("SELECT [Tétel megnevezés],[Mennyiség],[Tétel nettó egységár],[Mértékegység] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej)
        ' The three units were entered as one line, so exactly one tétel row is expected, holding
        ' quantity 3.
        Assert.Equal(1, dtT.Rows.Count)
        Assert.Equal("Teszt szolgáltatás", CStr(dtT.Rows(0)("Tétel megnevezés")))
        Assert.Equal(3D, CDec(dtT.Rows(0)("Mennyiség")))
        Assert.Equal(1000D, CDec(dtT.Rows(0)("Tétel nettó egységár")))
        p.NincsHiba()
    End Sub

    ' Rögzítés ügyfél nélkül: a program a kötelező mezőt jelzi, a szerkesztő nyitva marad.
    <Fact>
    Public Sub J_DOC_01_Rogzites_ugyfel_nelkul()
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        ' No customer was chosen, so this click is expected to stop at validation. The check below
        ' reads the error straight from the customer control.
        p.UI(Sub() f.cmd_BizonylatNyomtatása.PerformClick())
        ' The error sits on the lbl_Kivalaszt label inside the cmb_Ugyfel user control, which has
        ' its own ErrorProvider1. That provider is a field of the user control and not of the
        ' form, so Hibajelzesek would not find it.
        Assert.Contains("Nincs kiválasztva", p.UI(Function() f.cmb_Ugyfel.ErrorProvider1.GetError(f.cmb_Ugyfel.lbl_Kivalaszt)))
        ' Visible and an enabled button together show that the editor is still open and ready for
        ' another try.
        Assert.True(p.UI(Function() f.Visible AndAlso f.cmd_BizonylatNyomtatása.Enabled))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Rögzítés, miután egy másik gépen a tömb utolsó sorszáma 9999998 lett: a következő sorszám nem
    ' adható ki, a program hibát jelez, és a sorszámozás saját tranzakciója nem marad nyitva.
    <Fact>
    Public Sub J_DOC_01_Rogzites_a_sorszamhataron_nem_hagy_nyitott_tranzakciot()
        Dim nUgyfel = p.Ugyfel("Teszt Sorszámhatár Kft."), nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        ' One line with quantity 1 is put on the invoice before the competing header exists. Only
        ' the numbering step of recording then meets the limit.
        p.ElsoTetelsor(f, nUgyfel, nTetel, 1)
        ' Inserts a finished header (tmp FALSE, type 3 as used for invoices elsewhere in this
        ' file) into the HUF számlák block, with Sorszám 9999998. The editor's next number would
        ' then be 9999999. RETURNING [id] gives the id for cleanup in Finally.
        Dim nMasik = CInt(p.SqlErtek("INSERT INTO pt_m_bizonylat_fej ([pt_x_bizonylattipus_id],[pt_t_bizonylat_tombok_id],[tmp],[Kelt],[Sorszám],[Bizonylat sorszám],[Pénznem]) " &
                                     "SELECT 3,[id],FALSE,CURRENT_DATE,9999998,'9999998','HUF' FROM pt_t_bizonylat_tombok WHERE [Tömb elnevezése]='HUF számlák' AND NOT [Módosítva] RETURNING [id]"))
        ' The Finally block deletes the inserted header even when an assertion fails, so later
        ' tests that number invoices in the same block are not left at the limit.
        Try
            p.Indit(Sub() f.cmd_BizonylatNyomtatása.PerformClick())
            Dim rn = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat)()
            ' rn is the record-and-print dialog. Its Rendben click starts the numbering that is
            ' expected to fail.
            p.Indit(Sub() rn.cmd_Rendben.PerformClick())
            ' 9999998 + 1 = 9999999, which the expected message names as the bound that may not be
            ' reached.
            p.VartHiba("nem lehet nagyobb vagy egyenlő mint 9999999")
            ' Read through p.UI once the error has appeared. A false lTransactionActive means the
            ' failed numbering left no transaction open.
            Assert.False(p.UI(Function() pt.SQL.lTransactionActive))
        Finally
            p.Sql("DELETE FROM pt_m_bizonylat_fej WHERE [id]=? RETURNING [id]", nMasik)
        End Try
        ' Every frm_X_Dolgozom window still visible after the error is closed before the editor
        ' itself.
        p.UI(Sub() Application.OpenForms.OfType(Of frm_X_Dolgozom)().Where(Function(x) x.Visible).ToList().ForEach(Sub(x) x.Close()))
        p.Indit(Sub() f.Close())
        ' Answering Yes discards the unfinished header, so this test leaves no draft in the block.
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.Yes)
        ' Checking IsDisposed OrElse Not Visible covers both a disposed and a merely hidden form.
        ' The same wait follows many Close and Rendben clicks in this file.
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    ' Két főkönyvi számú tétel: a tétel adatlap a kettőt külön választásként kínálja, a választott
    ' (9132) a sorba kerül, és a sor módosítása (csak a mennyiség) megtartja.
    <Fact>
    Public Sub J_DOC_01_Tetel_ket_fokonyvi_szammal()
        Dim nUgyfel = p.Ugyfel("Teszt Könyvelő Kft.")
        Dim nTetel = p.Tetel("Teszt könyvelt tétel", 1000D)
        ' The item gets two different ledger numbers so that the data sheet has two choices to
        ' offer.
        p.Sql("UPDATE pt_t_tetel SET [Főkönyvi szám belföldre]='9131',[Főkönyvi szám külföldre]='9132' WHERE [id]=? RETURNING [id]", nTetel)
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        Dim ta = p.TetelAdatlap(f, nUgyfel)
        p.UI(Sub() ta.Usrcmb_Tetel.SelectedValue = nTetel)
        ' The combo lists the domestic number first and the foreign one second. Items are
        ' converted with CStr, so the comparison is against plain strings.
        Assert.Equal({"9131", "9132"}, p.UI(Function() ta.cmb_FokonyviSzam.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray()))
        ' Index 1 selects "9132", the second entry.
        p.UI(Sub() ta.cmb_FokonyviSzam.SelectedIndex = 1)
        p.Indit(Sub() ta.cmd_Rendben.PerformClick())
        ' Once the editor grid shows one row, the line is expected to be in pt_m_bizonylat_tetel,
        ' which Sor queries next.
        p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        ' Sor is a lambda, so each call runs the query again. The Varj below relies on this to see
        ' the updated quantity.
        Dim Sor = Function() p.Sql("SELECT [Mennyiség],[Főkönyvi szám] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej)
        Assert.Equal("9132", CStr(Sor().Rows(0)("Főkönyvi szám")))
        ' Tétel módosítása (a gomb menüjéből): az adatlap a tárolt főkönyvi számmal nyílik.
        Dim tm = TetelModositoAdatlap(f)
        ' The modify sheet shows the stored 9132, not the combo's first entry 9131.
        Assert.Equal("9132", p.UI(Function() tm.cmb_FokonyviSzam.Text))
        p.UI(Sub() tm.nud_Mennyiseg.Value = 5)
        p.Indit(Sub() tm.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() tm.IsDisposed OrElse Not tm.Visible))
        ' The database is polled because the stored quantity may change only after the sheet has
        ' closed.
        p.Varj(Function() CDec(Sor().Rows(0)("Mennyiség")) = 5D)
        ' Changing only the quantity must not reset the ledger number to the first choice.
        Assert.Equal("9132", CStr(Sor().Rows(0)("Főkönyvi szám")))
        p.Indit(Sub() f.Close())
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    ' Mennyiségi sávok (10-49: 90, 50-től: 80): a 60 után beírt 5 egyik sávba sem esik, a sor a tételre
    ' kínált árral (100) kerül a számlára.
    <Fact>
    Public Sub J_DOC_01_Mennyisegi_sav_ara_a_savon_kivul_nem_marad_meg()
        Dim nUgyfel = p.Ugyfel("Teszt Sávos Vevő Kft.")
        Dim nTetel = p.Tetel("Teszt sávos tétel", 100D)
        ' Two bands for the item: 10–49 at 90 and 50–999999 at 80. A quantity of 5 falls in
        ' neither. The same parameter is passed twice, once for each VALUES row.
        p.Sql("INSERT INTO pt_t_tetel_mennyisegi_kedvezmeny ([pt_t_tetel_id],[Tól],[Ig],[Mennyiségi nettó egységár]) VALUES (?,10,49,90),(?,50,999999,80) RETURNING [id]", nTetel, nTetel)
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        Dim ta = p.TetelAdatlap(f, nUgyfel)
        p.UI(Sub() ta.Usrcmb_Tetel.SelectedValue = nTetel)
        p.UI(Sub() ta.nud_Mennyiseg.Value = 60)
        ' 60 is in the second band, so the net unit price switches to 80.
        Assert.Equal(80D, p.UI(Function() ta.nud_EarNetto.Value))
        ' Lowering to 5 leaves every band. The stored 100.00 below confirms that the list price
        ' came back instead of the last band price staying.
        p.UI(Sub() ta.nud_Mennyiseg.Value = 5)
        p.Indit(Sub() ta.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        ' The header id is read before p.Rogzites, while the editor is still open.
        p.Rogzites(f)
        ' Both values are formatted with two decimals in the invariant culture, so the check does
        ' not depend on locale or on the stored scale: quantity 5 gives "5.00" and price 100 gives
        ' "100.00".
        Assert.Equal("5.00|100.00", String.Join("|", p.Sql("SELECT [Mennyiség],[Tétel nettó egységár] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej).Rows(0).ItemArray.Select(Function(x) CDec(x).ToString("0.00", Globalization.CultureInfo.InvariantCulture))))
        p.NincsHiba()
    End Sub

    ' A többi bizonylattípus ugyanazon a szerkesztőn át: a típus tömbje, az ügyfél, a tétel; a kimenő
    ' rendelés a beszerzési árat veszi (600), a többi az eladásit (1000).
    <Theory>
    <InlineData("ÚjDíjbekérőKészítéseToolStripMenuItem", 1, 2540)>
    <InlineData("ÚjSzállítólevélToolStripMenuItem", 2, 2540)>
    <InlineData("ÚjÁrajánlatToolStripMenuItem", 4, 2540)>
    <InlineData("ÚjBejövőRendelésToolStripMenuItem", 5, 2540)>
    <InlineData("ÚjKimenőRendelésKészítéseToolStripMenuItem", 6, 1524)>
    Public Sub J_DOC_02_06_Dijbekero_szallito_arajanlat_rendelesek(cMenu As String, nTipus As Integer, nBrutto As Integer)
        ' The customer name includes the type id, so each InlineData row records with its own
        ' customer.
        Dim nUgyfel = p.Ugyfel("Teszt Partner " & nTipus)
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        ' Quantity 2 gives 2000 net and 2000 × 1.27 = 2540 gross. For the outgoing order the price
        ' is 600, so 1200 × 1.27 = 1524.
        Dim nFej = p.UjBizonylat(cMenu, Nothing, nUgyfel, nTetel, 2)
        ' The type id is read from the block joined through pt_t_bizonylat_tombok, so the test
        ' checks that the menu placed the document in a block of the expected type.
        Dim dt = p.Sql("SELECT f.[Bizonylat bruttó érték],COALESCE(f.[tmp],FALSE) AS [tmp],t.[pt_x_bizonylattipus_id] FROM pt_m_bizonylat_fej f JOIN pt_t_bizonylat_tombok t ON t.[id]=f.[pt_t_bizonylat_tombok_id] WHERE f.[id]=?", nFej)
        Assert.Equal(nTipus, CInt(dt.Rows(0)("pt_x_bizonylattipus_id")))
        Assert.False(CBool(dt.Rows(0)("tmp")))
        Assert.Equal(CDec(nBrutto), CDec(dt.Rows(0)("Bizonylat bruttó érték")))
        p.NincsHiba()
    End Sub

    ' Számlák megtekintése: a Bizonylat műveletek a számla típusra szűrve nyílik; a rögzített számla
    ' benne van, az árajánlat nincs.
    <Fact>
    Public Sub J_DOC_10_11_Szamlak_megtekintese_tipusra_szurve()
        Dim nUgyfel = p.Ugyfel("Teszt Böngésző Kft.")
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        ' An invoice and a quote for the same customer. The type-filtered list must show the first
        ' and must not show the second.
        Dim nSzamla = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", nUgyfel, nTetel, 1)
        Dim nAjanlat = p.UjBizonylat("ÚjÁrajánlatToolStripMenuItem", Nothing, nUgyfel, nTetel, 1)
        Dim cSzamla = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nSzamla))
        Dim cAjanlat = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nAjanlat))
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' The test first waits until the invoice is listed and only then checks that the quote is
        ' absent. Checking for absence first could pass on a grid that had not loaded yet.
        p.Varj(Function() p.RacsErtekek(f.UsrGrd_Bizonylatok, "Bizonylat sorszám").Contains(cSzamla))
        Assert.DoesNotContain(cAjanlat, p.RacsErtekek(f.UsrGrd_Bizonylatok, "Bizonylat sorszám"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' A főprogram a rögzített számla fizetési határidejére emlékeztetőt ír (pt_emlekezteto).
    <Fact>
    Public Sub J_REM_06_Szamla_rogzitese_fizetesi_hatarido_emlekeztetot_ir()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Emlékeztető Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 1)
        Dim dt = p.Sql("SELECT [Bizonylat sorszám],[Fizetési határidő] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)
        ' The reminder is found by the invoice's sorszám, which is stored in Egyéb hivatkozási
        ' szám.
        Dim e = p.Sql("SELECT [Figyelmeztetés időpontja],[Figyelmeztetés szövege],[pt_most_modulok_ID] FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]=?", dt.Rows(0)("Bizonylat sorszám"))
        Assert.Equal(1, e.Rows.Count)
        ' Only the date parts are compared, so a time of day in either column does not matter.
        Assert.Equal(CDate(dt.Rows(0)("Fizetési határidő")).Date, CDate(e.Rows(0)("Figyelmeztetés időpontja")).Date)
        ' 1 × 1000 × 1.27 = 1270, shown with a space as thousands separator, two decimals and the
        ' currency.
        Assert.Contains("1 270.00 HUF, Teszt Emlékeztető Kft.", CStr(e.Rows(0)("Figyelmeztetés szövege")))
        p.NincsHiba()
    End Sub

    ' Számla kifizetése a Bizonylat műveletek Teljesítés gombjával: előbb részlet, majd a hátralék
    ' (ezt ajánlja fel); a teljes kifizetés után az emlékeztető törlődik.
    <Fact>
    Public Sub J_DOC_12_Szamla_kifizetese_reszletben()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Fizető Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 2)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' Two passes. 1000D enters a partial payment; 0D marks the pass that accepts the offered
        ' remainder unchanged.
        For Each nReszlet In {1000D, 0D}
            ' The invoice row is selected again on every pass before Teljesítés is clicked.
            p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
            p.Indit(Sub() f.cmd_Teljesites.PerformClick())
            Dim k = p.Ablak(Of frm_M_BizonylatMuveletek_SzamlaKifizetese)()
            If nReszlet > 0 Then
                ' The first offer is the whole gross, 2 × 1000 × 1.27 = 2540.
                Assert.Equal(2540D, p.UI(Function() k.nud_Osszeg.Value))
                p.UI(Sub() k.nud_Osszeg.Value = nReszlet)
            Else
                ' After 1000 has been paid, the offer is the remainder: 2540 − 1000 = 1540.
                Assert.Equal(1540D, p.UI(Function() k.nud_Osszeg.Value))
            End If
            p.Indit(Sub() k.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() k.IsDisposed OrElse Not k.Visible))
        Next
        ' 1000 + 1540 = 2540, the full gross.
        Assert.Equal(2540D, CDec(p.SqlErtek("SELECT SUM([Kifizetett összeg]) FROM pt_m_bizonylat_kifizetett_osszegek WHERE [pt_m_bizonylat_fej_id]=?", nFej)))
        ' Nothing means no reminder row remains for this sorszám once the invoice is fully paid.
        Assert.Null(p.SqlErtek("SELECT [id] FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]=?", cSorszam))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Több kijelölt számla kifizetettre állítása a Teljesítés gombbal: a 17 milliós számla hátraléka
    ' forintra pontosan kerül a kifizetések közé.
    <Fact>
    Public Sub J_DOC_12_Kijelolt_szamlak_kifizetese_egyszerre()
        ' 137800.01 × 100 = 13 780 001 net and × 1.27 = 17 500 601.27 gross. That is ten
        ' significant digits, which the exact comparison below must keep.
        Dim nNagy = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Milliós Fizető Kft."), p.Tetel("Teszt nagy értékű tétel", 137800.01D), 100)
        Dim nKicsi = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Tömeges Fizető Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 1)
        ' The sorszám array follows the id order: index 0 is the large invoice, index 1 the small
        ' one.
        Dim cSorszamok = {nNagy, nKicsi}.Select(Function(n) CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", n))).ToArray()
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' The test waits until the second invoice is listed before it selects anything.
        p.Varj(Function() p.RacsErtekek(f.UsrGrd_Bizonylatok, "Bizonylat sorszám").Contains(cSorszamok(1)))
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszamok(0))
        ' The large invoice was made current by RacsSorValaszt. The small one is added by setting
        ' Selected directly on its grid row, giving a two-row selection.
        p.UI(Sub() f.UsrGrd_Bizonylatok.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Bizonylat sorszám").Value) = cSorszamok(1)).Selected = True)
        p.Indit(Sub() f.cmd_Teljesites.PerformClick())
        ' With several rows selected, Teljesítés asks for a date here. The single-invoice test
        ' gets the payment window instead.
        Dim d = p.Ablak(Of frm_x_DatumBekerese)()
        p.Indit(Sub() d.cmd_Rendben.PerformClick())
        ' SUM over no rows is NULL, so Kifizetve returns Nothing until a payment row exists. The
        ' poll on the next line depends on this.
        Dim Kifizetve = Function() p.SqlErtek("SELECT SUM([Kifizetett összeg]) FROM pt_m_bizonylat_kifizetett_osszegek WHERE [pt_m_bizonylat_fej_id]=?", nNagy)
        p.Varj(Function() Kifizetve() IsNot Nothing)
        ' The stored payment must equal the stored gross exactly, down to the fillér.
        Assert.Equal(CDec(p.SqlErtek("SELECT [Bizonylat bruttó érték] FROM pt_m_bizonylat_fej WHERE [id]=?", nNagy)), CDec(Kifizetve()))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Számla érvénytelenítése: megerősítés, érvénytelenítő (ellentétes előjelű) számla a tömbben,
    ' mindkettő kifizetett; másodszor a program elutasítja.
    <Fact>
    Public Sub J_DOC_12_Szamla_ervenytelenitese()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Storno Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 1)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Ervenytelenites(f, True)
        ' One query returns the original and its storno, linked by Érvénytelenített számla
        ' pt_m_bizonylat_fej_id. Ordering by id puts the original first. Kifizetve is each
        ' header's payment sum from a correlated subquery.
        Dim dt = p.Sql("SELECT [Bizonylat bruttó érték],[Érvénytelen],(SELECT SUM([Kifizetett összeg]) FROM pt_m_bizonylat_kifizetett_osszegek k WHERE k.[pt_m_bizonylat_fej_id]=f.[id]) AS [Kifizetve] FROM pt_m_bizonylat_fej f WHERE [id]=? OR [Érvénytelenített számla pt_m_bizonylat_fej_id]=? ORDER BY [id]", nFej, nFej)
        Assert.Equal(2, dt.Rows.Count)
        Assert.True(CBool(dt.Rows(0)("Érvénytelen")))
        ' The original, 1 × 1000 × 1.27 = 1270, is recorded as paid, and the storno as paid −1270,
        ' so the pair nets to zero.
        Assert.Equal(1270D, CDec(dt.Rows(0)("Kifizetve")))
        Assert.Equal(-1270D, CDec(dt.Rows(1)("Bizonylat bruttó érték")))
        Assert.Equal(-1270D, CDec(dt.Rows(1)("Kifizetve")))
        ' Invalidated invoices are hidden from the list by default, so the checkbox is ticked
        ' before the original can be selected again.
        p.UI(Sub() f.chk_ErvenytelenitetteketIsMutassa.Checked = True)
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.cmd_Ervenytelenit.PerformClick())
        ' The second invalidation is refused with a message box answered OK.
        p.Valasz("már érvénytelenítve van", DialogResult.OK)
        ' A beállítás megmarad: a többi lista a szokásos (érvénytelenítettek nélküli) nézettel fut tovább.
        p.UI(Sub() f.chk_ErvenytelenitetteketIsMutassa.Checked = False)
        p.Tetlen()
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Bejövő számla rögzítése: szállító, sorszám, fizetési mód, 27%-os bruttó 12 700; a már
    ' rögzített sorszámot ugyanattól a szállítótól a program elutasítja.
    <Fact>
    Public Sub J_DOC_22_Bejovo_szamla_rogzitese()
        Dim nSzallito = p.Ugyfel("Teszt Szállító Kft.")
        ' The first call records the invoice normally. The second uses the same supplier and
        ' sorszám, expects the duplicate error on the form, and leaves with Mégsem.
        BejovoSzamla(nSzallito, "SZ-2026/17", 12700)
        BejovoSzamla(nSzallito, "SZ-2026/17", 12700, "Már van ilyen sorszámmal bejövő számla")
        Dim dt = p.Sql("SELECT [Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Fizetési mód],[Ügyfél neve] FROM pt_bejovoszamla_fej WHERE [pt_t_ugyfel_id]=?", nSzallito)
        ' Only one row exists for the supplier, so the rejected duplicate stored nothing.
        Assert.Equal(1, dt.Rows.Count)
        ' 12 700 gross at 27%: 12 700 / 1.27 = 10 000 net and 2 700 VAT.
        Assert.Equal(10000D, CDec(dt.Rows(0)("Bizonylat nettó érték")))
        Assert.Equal(2700D, CDec(dt.Rows(0)("Bizonylat ÁFA érték")))
        Assert.Equal(12700D, CDec(dt.Rows(0)("Bizonylat bruttó érték")))
        Assert.Equal("Utalás", CStr(dt.Rows(0)("Fizetési mód")))
        p.NincsHiba()
    End Sub

    ' Devizás bejövő számla: az árfolyam átírására a könyvvezetési pénznemű (forintos) bruttó és ÁFA mezők újraszámolódnak.
    <Fact>
    Public Sub J_DOC_22_Bejovo_szamla_arfolyam_modositasa()
        ' A számla keltének napi árfolyama (390) a pénznem választásakor töltődik be.
        p.Sql("INSERT INTO pt_arfolyam ([Dátum],[Pénznem],[Bázis pénznem],[Árfolyam]) SELECT '2020-03-10','EUR','HUF',390 WHERE NOT EXISTS (SELECT 1 FROM pt_arfolyam WHERE [Dátum]='2020-03-10' AND [Pénznem]='EUR')")
        p.Menu("ÚjBejövőSzámlaRögzítéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_B_BejoSzamlaRogzitese)()
        ' The form loads through a timer; the fields are set only after tmr_Load has stopped.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' Mezok joins the three booking-currency fields with "|", so one Assert.Equal compares all
        ' of them.
        Dim Mezok = Function() p.UI(Function() String.Join("|", f.txt_BruttoKonyvvezetesiPenznem1.Text, f.txt_AFAErtekeKonyvvezetesiPenznem1.Text, f.txt_BruttoKonyvvezetesiPenznem_osszes.Text))
        ' Expected texts come from the program's own formatter. Gross is 100 × rate, the VAT part
        ' is gross / 127 × 27 (the 27% share contained in a gross amount), and the total uses
        ' False as second argument. For 390: 39 000 gross and 39 000 / 127 × 27 ≈ 8 291.34 VAT.
        Dim Vart = Function(nArfolyam As Decimal) p.UI(Function() String.Join("|", pt.PenzKiir(100 * nArfolyam, True), pt.PenzKiir(100 * nArfolyam / 127 * 27, True), pt.PenzKiir(100 * nArfolyam, False)))
        p.UI(Sub()
                 ' The date is set before the currency, so that choosing EUR loads the rate for
                 ' this day, the 390 inserted above.
                 f.dtp_Kelt.Value = New Date(2020, 3, 10)
                 f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("EUR")
                 f.cmb_AFAkulcs1.SelectedIndex = f.cmb_AFAkulcs1.FindStringExact("27%")
                 f.nud_Brutto1.Value = 100
             End Sub)
        Assert.Equal(Vart(390), Mezok())
        ' Overwriting the rate in the embedded rate control must recalculate all three fields. For
        ' 400: 40 000 gross and about 8 503.94 VAT.
        p.UI(Sub() f.Usr_ArfolyamBeviteliMezo1.nud_Arfolyam.Value = 400)
        Assert.Equal(Vart(400), Mezok())
        p.UI(Sub() f.Usr_ArfolyamBeviteliMezo1.nud_Arfolyam.Value = 395.5D)
        Assert.Equal(Vart(395.5D), Mezok())
        ' Mégsem closes the form, so nothing is stored from this test.
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    ' Bejövő számla a Bejövő számlák > Új bejövő számla rögzítése ablakkal (27%, bruttó). cHiba: a
    ' várt hibajelzés, ekkor a Mégsem zárja. Kitoltes: a felhasználó további beírásai (UI szálon).
    Private Sub BejovoSzamla(nSzallito As Integer, cSorszam As String, nBrutto As Decimal, Optional cHiba As String = Nothing, Optional cCsatolmany As String = Nothing, Optional Kitoltes As Action(Of frm_B_BejoSzamlaRogzitese) = Nothing)
        p.Menu("ÚjBejövőSzámlaRögzítéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_B_BejoSzamlaRogzitese)()
        ' As in every use of this form, the fields are filled only after its load timer has
        ' stopped.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' Supplier, sorszám, payment method Utalás, 27% on the first VAT row and its gross are set
        ' in one UI call.
        p.UI(Sub()
                 f.Usrcmb_Ugyfel.SelectedValue = nSzallito
                 f.txt_BejovoSzamlaSorszama.Text = cSorszam
                 f.cmb_FizetesiMod.SelectedIndex = f.cmb_FizetesiMod.FindStringExact("Utalás")
                 f.cmb_AFAkulcs1.SelectedIndex = f.cmb_AFAkulcs1.FindStringExact("27%")
                 f.nud_Brutto1.Value = nBrutto
             End Sub)
        ' Kitoltes runs after the standard fields, so it can add VAT rows or change the currency,
        ' cost centre and rate.
        If Kitoltes IsNot Nothing Then p.UI(Sub() Kitoltes(f))
        If cCsatolmany IsNot Nothing Then ' csatolt fájl: az első iktatókönyvbe iktatja
            ' Attaching requires a filing book, which is on TabPage2; the first entry of the combo
            ' is used.
            p.UI(Sub()
                     f.TabControl1.SelectedTab = f.TabPage2
                     f.cmb_IktatoKonyv.SelectedIndex = 0
                 End Sub)
            p.Indit(Sub() f.Usr_FileSzkennelVagyCsatol1.cmd_Csatolas.PerformClick())
            ' FajlValasztas answers the file dialog opened by the attach button with the given
            ' path.
            p.FajlValasztas(cCsatolmany)
        End If
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        If cHiba IsNot Nothing Then
            ' When an error is expected, the test waits until it shows on the form's providers and
            ' then cancels. The wait on the next line covers both the saved and the cancelled
            ' case.
            p.Varj(Function() Hibajelzesek(f).Contains(cHiba))
            p.Indit(Sub() f.cmd_Megsem.PerformClick())
        End If
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ' Bejövő számla csatolt fájllal: a fájl bájtra azonosan kerül a fájltárolóba.
    <Fact>
    Public Sub J_DOC_22_Bejovo_szamla_csatolt_fajllal()
        ' A filing book and a permission are created only when the permission table has no row at
        ' all; otherwise existing setup is reused. MAX([id]) picks the book inserted just before.
        If p.SqlErtek("SELECT [id] FROM pt_t_doku_iktatokonyv_iktathatnak") Is Nothing Then
            p.Sql("INSERT INTO pt_t_doku_iktatokonyv ([Iktatókönyv neve],[Iktatókönyv jele]) VALUES ('Bejövő számlák','BSZ') RETURNING [id]")
            p.Sql("INSERT INTO pt_t_doku_iktatokonyv_iktathatnak ([pt_t_doku_iktatokonyv_id],[pt_t_felhasznalo_id]) SELECT (SELECT MAX([id]) FROM pt_t_doku_iktatokonyv),[id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=? RETURNING [id]", MostProgram.Felhasznalo)
        End If
        ' Known bytes, compared against the stored copy after recording.
        Dim aTartalom = Text.Encoding.UTF8.GetBytes("Szállítói számla képe")
        ' Ticks in the name give a fresh temp file on each run.
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "doc_bejovo_" & Now.Ticks & ".txt")
        IO.File.WriteAllBytes(cFajl, aTartalom)
        Dim nSzallito = p.Ugyfel("Teszt Csatoló Kft.")
        BejovoSzamla(nSzallito, "CS-1", 1270, Nothing, cFajl)
        ' The stored file is found by name: 'D_', the filing id left-padded to eight digits, then
        ' '_001'. For filing id 42 the name is D_00000042_001.
        Dim dt = p.Sql("SELECT f.[Fájl tartalma],f.[Fájl mérete (bájt)] FROM pt_fajltarolo f JOIN pt_bejovoszamla_fej b ON f.[Megnevezés]='D_' || LPAD(b.[pt_doku_iktatas_id]::text,8,'0') || '_001' WHERE b.[pt_t_ugyfel_id]=?", nSzallito)
        ' Byte-for-byte equality with the file that was attached.
        Assert.Equal(aTartalom, CType(dt.Rows(0)(0), Byte()))
        Assert.Equal(CDec(aTartalom.Length), CDec(dt.Rows(0)(1)))
        IO.File.Delete(cFajl)
        p.NincsHiba()
    End Sub

    ' Számla a parancssorban megadott fájlból (a program a fájl nevével indul, ahogy a parancssor
    ' adja): a fájl fizetési határideje marad a rögzített számlán, nem a kelt + a fizetési mód napjai.
    <Fact>
    Public Sub J_START_04_Szamla_fajlbol_a_fajl_fizetesi_hataridejevel()
        p.Ugyfel("Teszt Fájlos Kft.")
        p.Tetel("Teszt szolgáltatás", 1000D)
        Dim dHatarido = Today.AddDays(40)
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "doc_szamla_" & Now.Ticks & ".txt")
        ' The file uses the program's tag lines. The deadline is written as yyyy.MM.dd, and the
        ' unit of measure is taken from the first row of pt_t_mennyisegiegyseg so that it exists
        ' in the database.
        IO.File.WriteAllText(cFajl, String.Join(vbCrLf, {"[FILE_ELEJE]", "[BIZONYLAT_TIPUSA]SZÁMLA", "[_PENZNEM]HUF", "[_VEVONEVE]Teszt Fájlos Kft.", "[_VEVOIRSZAM]1111",
            "[_VEVOTELEPULES]Budapest", "[_VEVOCIM]Fő utca 1.", "[VEVOORSZAG]Magyarország", "[_FIZETESIMODNEVE]Utalás", "[_FIZETESIHATARIDO]" & dHatarido.ToString("yyyy.MM.dd"),
            "[NYOMTATAS_UTAN_KILEP]NEM", "[TERMEK]", "[_MEGNEVEZES]Teszt szolgáltatás", "[_AFAKULCS]27%",
            "[_MERTEKEGYSEG]" & CStr(p.SqlErtek("SELECT [Mértékegység] FROM pt_t_mennyisegiegyseg ORDER BY [id] LIMIT 1")), "[_MENNYISEG]2", "[_EGYSEGARNETTO]1000", "[FILE_VEGE]"}))
        ' Set before the restart, so the restarted program opens the editor for this file. It is
        ' reset to "" in Finally so later restarts start normally.
        pt.cSzamlaFileNeveInditaskor = cFajl
        Try
            p.Ujrainditas()
            ' A 60-second limit, because the whole program restarts before the editor appears.
            Dim f = p.Ablak(Of frm_M_UjBizonylatRogzitese)(60)
            p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1), 60)
            ' The editor already shows the file's deadline before recording; the stored value is
            ' checked again afterwards.
            Assert.Equal(dHatarido, p.UI(Function() f.dtp_FizetesiHatarido.Value.Date))
            Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
            p.Rogzites(f)
            Assert.Equal(dHatarido, CDate(p.SqlErtek("SELECT [Fizetési határidő] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)).Date)
        Finally
            pt.cSzamlaFileNeveInditaskor = ""
            IO.File.Delete(cFajl)
        End Try
        p.NincsHiba()
    End Sub

    ' Bejövő számlák kezelése: a rögzített számla a listában, Teljesítés → a hátralék kifizetése.
    <Fact>
    Public Sub J_DOC_25_Bejovo_szamlak_kezelese_kifizetes()
        Dim nSzallito = p.Ugyfel("Teszt Beszállító Bt.")
        BejovoSzamla(nSzallito, "B-77", 5080)
        ' The supplier is new, so exactly one bejövő számla belongs to it.
        Dim nFej = CInt(p.SqlErtek("SELECT [id] FROM pt_bejovoszamla_fej WHERE [pt_t_ugyfel_id]=?", nSzallito))
        p.Menu("BejövőSzámlákKezeléseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_B_BejoSzamlaKezelese)()
        p.RacsSorValaszt(f.Usr_datagridview1, "Bizonylat sorszám", "B-77")
        p.Indit(Sub() f.cmd_Teljesites.PerformClick())
        Dim k = p.Ablak(Of frm_M_BizonylatMuveletek_SzamlaKifizetese)()
        ' Nothing has been paid yet, so the full 5080 gross is offered.
        Assert.Equal(5080D, p.UI(Function() k.nud_Osszeg.Value))
        p.Indit(Sub() k.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() k.IsDisposed OrElse Not k.Visible))
        ' One payment of 5080 was stored for this invoice.
        Assert.Equal(5080D, CDec(p.SqlErtek("SELECT SUM([Kifizetett összeg]) FROM pt_bejovoszamla_kifizetett_osszegek WHERE [pt_bejovoszamla_fej_id]=?", nFej)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Két bejövő számla a szállítótól, a rögzítő ablakkal: ALFA-2026/1 forintban, két ÁFA-sorral (27%:
    ' bruttó 12 700, 5%: bruttó 4 200; nettó 14 000, bruttó 16 900), Iroda költséghellyel; ALFA-2026/2
    ' euróban, 27%: bruttó 254 (nettó 200), 400-as árfolyammal, Raktár költséghellyel. Utána a Bejövő
    ' számlák kezelése a szállítóra és minden pénznemre szűrve.
    Private Function KetPenznemuBejovoSzamla(cSzallito As String) As frm_B_BejoSzamlaKezelese
        Dim nSzallito = p.Ugyfel(cSzallito)
        ' A mai EUR árfolyam a törzsben (a program a pénznem választásakor innen veszi).
        p.Sql("INSERT INTO pt_arfolyam ([Dátum],[Pénznem],[Bázis pénznem],[Árfolyam]) SELECT CURRENT_DATE,'EUR','HUF',400 WHERE NOT EXISTS (SELECT 1 FROM pt_arfolyam WHERE [Dátum]=CURRENT_DATE AND [Pénznem]='EUR')")
        ' First invoice: the 27% row is 12 700 gross (10 000 net) and the 5% row 4 200 gross (4
        ' 000 net), giving 14 000 net and 16 900 gross.
        BejovoSzamla(nSzallito, "ALFA-2026/1", 12700, Kitoltes:=Sub(f)
                                                                  f.cmb_Koltseghely.Text = "Iroda"
                                                                  f.cmb_AFAkulcs2.SelectedIndex = f.cmb_AFAkulcs2.FindStringExact("5%")
                                                                  f.nud_Brutto2.Value = 4200
                                                              End Sub)
        ' Second invoice: 254 EUR gross at 27% is 200 net. At 400 this is 80 000 net and 101 600
        ' gross in forint.
        BejovoSzamla(nSzallito, "ALFA-2026/2", 254, Kitoltes:=Sub(f)
                                                                f.cmb_Koltseghely.Text = "Raktár"
                                                                f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("EUR")
                                                                f.Usr_ArfolyamBeviteliMezo1.nud_Arfolyam.Value = 400
                                                            End Sub)
        p.Menu("BejövőSzámlákKezeléseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_B_BejoSzamlaKezelese)()
        p.UI(Sub()
                 b.usrcmb_Ugyfel.SelectedValue = nSzallito
                 ' Index 0 of the currency filter is the entry that lists every currency.
                 b.cmb_Penznem.SelectedIndex = 0   ' a lista pénzneme: Összes
             End Sub)
        ' Distinct and ordering make the wait ignore duplicate rows and their order. It ends once
        ' exactly the two sorszámok are listed.
        p.Varj(Function() p.RacsErtekek(b.Usr_datagridview1, "Bizonylat sorszám").Distinct().OrderBy(Function(x) x).SequenceEqual({"ALFA-2026/1", "ALFA-2026/2"}))
        Return b
    End Function

    ' Költséghelyre összesítés (nyomtatás): a két ÁFA-soros számla egyszer számít, az euróé forintban.
    <Fact>
    Public Sub J_DOC_25_Bejovo_szamlak_koltseghelyre_osszesitve()
        Dim b = KetPenznemuBejovoSzamla("Teszt Költséghelyes Kft.")
        p.Indit(Sub() b.BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.PerformClick())
        Dim c = p.NyomtatasPdfbe("Iroda")
        ' [.,] accepts either decimal separator. Iroda: 14 000 net and 16 900 gross, counted once
        ' although the invoice has two VAT rows.
        Assert.Matches("Iroda\s+14 000[.,]00\s+16 900[.,]00", c)
        ' Raktár in forint: 200 × 400 = 80 000 net and 254 × 400 = 101 600 gross.
        Assert.Matches("Raktár\s+80 000[.,]00\s+101 600[.,]00", c)
        ' A nyomtatás után az Összesen panel pénzneme a lista szűrésével számol (az euró számla bruttója).
        Assert.Equal(p.UI(Function() pt.PenzKiir(254, True)), p.UI(Function()
                                                                       b.cmb_PenznemOsszes.SelectedIndex = b.cmb_PenznemOsszes.FindStringExact("EUR")
                                                                       Return b.txt_BruttoErtekOsszes.Text
                                                                   End Function))
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' Bejövő számlák listája (nyomtatás): a két ÁFA-soros számla egy sor, levonható ÁFA-ja 2 700 + 200.
    <Fact>
    Public Sub J_DOC_25_Bejovo_szamlak_listaja_szamlankent_egy_sor()
        Dim b = KetPenznemuBejovoSzamla("Teszt Listázó Kft.")
        p.Indit(Sub() b.BejövőSzámlákListájaToolStripMenuItem.PerformClick())
        ' The printed text is split into lines, and only lines that mention the first invoice's
        ' sorszám are kept.
        Dim aSorok = p.NyomtatasPdfbe("ALFA-2026/1").Split(CChar(vbLf)).Where(Function(s) s.Contains("ALFA-2026/1")).ToArray()
        Assert.Single(aSorok)
        ' 2 900 is the deductible VAT, 2 700 + 200, between the gross amounts on the same line.
        Assert.Matches("16 900[.,]00HUF.*\s2 900[.,]00\s+16 900[.,]00", aSorok(0))
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' Az Összesen panel a választott pénznemű számlák bruttó értékét adja össze, az "Összes" mindet.
    <Fact>
    Public Sub J_DOC_25_Bejovo_szamlak_osszesen_penznemenkent()
        Dim b = KetPenznemuBejovoSzamla("Teszt Devizás Szállító Kft.")
        ' Számlánként egy sor: a két ÁFA-soros számla egy sorában a levonható ÁFA-ja (2 700 + 200).
        Dim aLevonhato = p.RacsErtekek(b.Usr_datagridview1, "Bizonylat levonható ÁFA KV")
        ' Each sorszám is paired with its index, so the VAT value comes from the same row. Exactly
        ' one row, with 2 900, must belong to ALFA-2026/1.
        Assert.Equal({2900D}, p.RacsErtekek(b.Usr_datagridview1, "Bizonylat sorszám").Select(Function(x, i) (x, i)).Where(Function(s) s.x = "ALFA-2026/1").Select(Function(s) CDec(aLevonhato(s.i))))
        ' Osszesen chooses a currency in the total panel and returns the total text in the same UI
        ' call.
        Dim Osszesen = Function(cPenznem As String) p.UI(Function()
                                                             b.cmb_PenznemOsszes.SelectedIndex = b.cmb_PenznemOsszes.FindStringExact(cPenznem)
                                                             Return b.txt_BruttoErtekOsszes.Text
                                                         End Function)
        Dim Penz = Function(n As Decimal) p.UI(Function() pt.PenzKiir(n, True))
        Assert.Equal(Penz(16900), Osszesen("HUF"))
        Assert.Equal(Penz(254), Osszesen("EUR"))
        ' The "Összes" entry begins with a space. 17 154 = 16 900 + 254, the gross amounts added
        ' as they stand.
        Assert.Equal(Penz(17154), Osszesen(" Összes"))   ' a lista első eleme
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' Bejövő számla módosítása a listában: a költséghely cellába írva tárolódik.
    <Fact>
    Public Sub J_DOC_22_Bejovo_szamla_koltseghelye_a_listaban()
        Dim nSzallito = p.Ugyfel("Teszt Átíró Kft.")
        BejovoSzamla(nSzallito, "MOD-1", 1270)
        p.Menu("BejövőSzámlákKezeléseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_B_BejoSzamlaKezelese)()
        ' Writes Műhely into the Költséghely cell of the MOD-1 row. The database is polled until
        ' the value arrives.
        p.RacsCellaBeiras(b.Usr_datagridview1, "Bizonylat sorszám", "MOD-1", "Költséghely", "Műhely")
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Költséghely] FROM pt_bejovoszamla_fej WHERE [pt_t_ugyfel_id]=?", nSzallito)) = "Műhely")
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' Vételi jegy magánszemélytől: tömb (SQL), az eladó igazolványszám nélkül hibát kap, utána két
    ' tétel a beszerzési áron (60), 5% levonással; a rögzítés sorszámot ad, a házipénztárból fizet és
    ' raktárra vételez.
    <Fact>
    Public Sub J_DOC_28_29_Uj_veteli_jegy_es_megtekintese()
        ' A vételi jegy block is created only when none exists: prefix VJ, first number 1, a 5%
        ' deduction, Készpénz as default payment method, HUF.
        If p.SqlErtek("SELECT [id] FROM pt_t_vetelijegy_tomb") Is Nothing Then
            p.Sql("INSERT INTO pt_t_vetelijegy_tomb ([Aktív],[Első bizonylat sorszáma],[Sorszám előtag],[Sorszám utótag],[Tömb elnevezése],[1-levonás jogcíme],[1-levonás százaléka],[Alapértelmezett pt_t_fizetesimod_id],[Pénznem],[Bizonylatzáró szöveg]) " &
                  "VALUES (TRUE,1,'VJ','','Felvásárlás','Költség',5,(SELECT [id] FROM pt_t_fizetesimod WHERE [Fizetési mód]='Készpénz'),'HUF','')")
        End If
        ' Recording pays from the cash register, so the user needs the register permission.
        PenztarEngedely()
        Dim nElado = p.Ugyfel("Teszt Magánszemély")
        ' An empty ID number makes the first Felvitel fail with the error checked below.
        p.Sql("UPDATE pt_t_ugyfel SET [Személyi igazolvány száma]='' WHERE [id]=?", nElado)
        ' Both service flags are cleared, so the item carries stock and can be received into the
        ' warehouse. RETURNING [id] gives back the id of the item created by p.Tetel.
        Dim nTetel = CInt(p.SqlErtek("UPDATE pt_t_tetel SET [Szolgáltatás]=FALSE,[Szolgáltatás (nem vezet készletet)]=FALSE WHERE [id]=? RETURNING [id]", p.Tetel("Teszt fémhulladék", 100D)))
        p.Menu("ÚjVételiJegyRögzítéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_VJ_UjVeteliJegyRogzitese)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub() f.UsrCmb_Ugyfel.SelectedValue = nElado)
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        p.Varj(Function() Hibajelzesek(f).Contains("személyi igazolvány számának"))
        ' The ID number is set in the database. The following Felvitel clicks are expected to pass
        ' the check.
        p.Sql("UPDATE pt_t_ugyfel SET [Személyi igazolvány száma]='123456AB' WHERE [id]=?", nElado)
        ' Two lines, 10 and 30 units, 40 in total.
        For Each nMennyiseg In {10D, 30D}
            p.Indit(Sub() f.cmd_Felvitel.PerformClick())
            Dim t = p.Ablak(Of frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap)()
            p.UI(Sub()
                     t.usrcmb_Tetel.SelectedValue = nTetel
                     t.nud_Mennyiseg.Value = nMennyiseg
                 End Sub)
            p.Indit(Sub() t.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() t.IsDisposed OrElse Not t.Visible))
        Next
        ' After the two additions the grid shows three rows.
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 3))
        ' A tételek után átírt záró szöveg a rögzítéskor a fejlécbe kerül.
        p.UI(Sub() f.txt_BizonylatZaroSzoveg.Text = "Záró szöveg a rögzítéskor")
        p.Indit(Sub() f.cmd_Rogzit.PerformClick())
        Dim r = p.Ablak(Of frm_VJ_UjVeteliJegyRogzitese_Rogzit)()
        ' Both pay-from-cash and receive-into-stock must be ticked by default.
        Assert.True(p.UI(Function() r.chk_KifizetesPenztarbol.Checked AndAlso r.chk_BevetelezesRaktarra.Checked))
        p.Indit(Sub() r.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible), 60)
        Dim dt = p.Sql("SELECT [Bizonylat sorszáma],(SELECT SUM([Mennyiség]*[Nettó egységár]) FROM pt_vetelijegy_tetel t WHERE t.[pt_vetelijegy_fej_id]=f.[id]) AS [Érték] FROM pt_vetelijegy_fej f WHERE [pt_t_ugyfel_id]=?", nElado)
        ' Prefix VJ plus number 1 padded to eight digits gives VJ00000001.
        Assert.Equal("VJ00000001", CStr(dt.Rows(0)("Bizonylat sorszáma")))
        ' 40 × 60 = 2 400, less 5% (120), gives 2 280 as the sum of quantity × unit price over the
        ' stored lines.
        Assert.Equal(2280D, CDec(dt.Rows(0)("Érték")))
        Assert.Equal("Záró szöveg a rögzítéskor", CStr(p.SqlErtek("SELECT [Bizonylatzáró szöveg] FROM pt_vetelijegy_fej WHERE [pt_t_ugyfel_id]=? AND [Bizonylat sorszáma]='VJ00000001'", nElado)))
        ' 10 + 30 = 40 units received into stock for the item.
        Assert.Equal(40D, CDec(p.SqlErtek("SELECT SUM([Mennyiség]) FROM pt_raktar_keszlet WHERE [pt_t_tetel_id]=?", nTetel)))
        ' Multiplying by Irány makes the cash payment negative: −2 280 paid out to the seller.
        Assert.Equal(-2280D, CDec(p.SqlErtek("SELECT SUM(t.[Összeg]*f.[Irány]) FROM pt_penztarbizonylat_tetel t JOIN pt_penztarbizonylat_fejlec f ON f.[id]=t.[pt_penztarbizonylat_fejlec_id] WHERE f.[Be/Ki fizető neve]=?", "Teszt Magánszemély")))
        ' J-DOC-29: a rögzített vételi jegy a böngészőben.
        p.Menu("VételiJegyekMegtekintéseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_VJ_VeteliJegyBongeszese)()
        p.Varj(Function() p.RacsErtekek(b.UsrGrd_VeteliJegyek, "Bizonylat sorszáma").Contains("VJ00000001"))
        ' Jegyenként egy sor, a jegy pénznemével és a levonás utáni értékével.
        Dim aSorszam = p.RacsErtekek(b.UsrGrd_VeteliJegyek, "Bizonylat sorszáma"), i = aSorszam.IndexOf("VJ00000001")
        Assert.Single(aSorszam.Where(Function(x) x = "VJ00000001"))
        Assert.Equal("HUF", p.RacsErtekek(b.UsrGrd_VeteliJegyek, "Pénznem")(i))
        ' The browser shows one row per jegy, and its Nettó egységár column holds the jegy's value
        ' after the deduction, 2 280.
        Assert.Equal(2280D, CDec(p.RacsErtekek(b.UsrGrd_VeteliJegyek, "Nettó egységár")(i)))
        ' A tömbjére szűrve is látszik.
        p.UI(Sub() b.cmb_VeteliJegyTomb.SelectedIndex = b.cmb_VeteliJegyTomb.FindStringExact("Felvásárlás"))
        Assert.Contains("VJ00000001", p.RacsErtekek(b.UsrGrd_VeteliJegyek, "Bizonylat sorszáma"))
        ' Több oldalas jegy: az aláírás pontsora ("Eladó", "Vevő") minden oldalon a tételsorok alatt van.
        p.Sql("INSERT INTO pt_vetelijegy_tetel ([pt_vetelijegy_fej_id],[pt_t_tetel_id],[Mennyiség],[Nettó egységár]) SELECT [id],?,1,60 FROM pt_vetelijegy_fej, generate_series(1,150) WHERE [pt_t_ugyfel_id]=?", nTetel, nElado)
        p.RacsSorValaszt(b.UsrGrd_VeteliJegyek, "Bizonylat sorszáma", "VJ00000001")
        p.UI(Sub() b.cmd_BizonylatNyomtatása.PerformClick())
        p.Indit(Sub() b.ElsőPéldányMegtekintéseToolStripMenuItem.PerformClick())
        ' Pages are split on form-feed characters, each page into lines. Only pages with a dotted
        ' signature line are kept.
        Dim aOldalak = p.NyomtatasPdfbe("Eladó").Split(ChrW(12)).Select(Function(c) c.Split(CChar(vbLf)).ToList()).Where(Function(l) l.Any(Function(s) s.Contains("....."))).ToList()
        Assert.True(aOldalak.Count > 1)
        ' On each such page, the last item line must come before the first dotted line.
        Assert.All(aOldalak, Sub(l) Assert.True(l.FindLastIndex(Function(s) s.Contains("Teszt fémhulladék")) < l.FindIndex(Function(s) s.Contains("....."))))
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' A VB InputBox ablaka (Mono: egyszerű Form): a szöveg beírása és OK.
    Private Sub InputBoxValasz(cSzoveg As String)
        Dim f As Form = Nothing
        p.Varj(Function()
                   ' Only a visible form whose exact type is Form matches, so the program's own
                   ' Form subclasses are skipped. f is assigned inside the lambda for later use.
                   f = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType() Is GetType(Form)))
                   Return f IsNot Nothing
               End Function)
        ' A recursive lambda that yields each child control followed by its descendants, depth
        ' first. The explicit Func type lets it call itself.
        Dim Vezerlok As Func(Of Control, IEnumerable(Of Control)) = Function(c) c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Vezerlok(x)))
        p.UI(Sub() Vezerlok(f).OfType(Of TextBox)().First().Text = cSzoveg)
        ' The OK button is the one with DialogResult.OK or the form's AcceptButton.
        p.Indit(Sub() Vezerlok(f).OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK OrElse b Is f.AcceptButton).PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ' Kedvezménysor a bizonylat végére: 10% egy 12 345 678.90 nettó értékű díjbekérőn pontosan
    ' -1 234 567.89 (az összeg és a százalék sem megy át egyszeres pontosságon).
    <Fact>
    Public Sub J_DOC_09_Kedvezmenysor_nagy_osszegu_bizonylaton()
        Dim nUgyfel = p.Ugyfel("Teszt Kedvezményes Kft.")
        ' 12 345 678.90 net at 10% gives a discount of 1 234 567.89, stored as −1 234 567.89.
        Dim nTetel = p.Tetel("Teszt nagy értékű munka", 12345678.9D)
        Dim f = p.Szerkeszto("ÚjDíjbekérőKészítéseToolStripMenuItem", Nothing)
        p.ElsoTetelsor(f, nUgyfel, nTetel, 1)
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Indit(Sub() f.cmd_KedvezmenysorFelvitele.PerformClick())
        ' The prompt whose text contains "százalékos kedvezménysor" is answered with 10.
        p.Beiras("százalékos kedvezménysor", "10")
        ' Two rows: the work line and the added discount line.
        p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 2))
        ' The discount line is found by its primary name Kedvezmény.
        Assert.Equal(-1234567.89D, CDec(p.SqlErtek("SELECT [Tétel nettó érték] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [Tétel megnevezés elsődleges]='Kedvezmény'", nFej)))
        p.Rogzites(f)
        p.NincsHiba()
    End Sub

    ' Gyors bizonylatkereső: a sorszám vége egyértelmű → nyomtatási kép; ismeretlen → üzenet.
    <Fact>
    Public Sub J_DOC_19_Gyors_bizonylatkereso()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Kereső Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 1)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.Menu("GyorsBizonylatKeresőToolStripMenuItem")
        InputBoxValasz(cSorszam)
        ' The print preview may take a while to open, hence the 60-second limit.
        Dim n = p.Ablak(Of PrintPreviewDialog)(60)
        ' The sorszám must appear in the preview title or in the document name.
        Assert.Contains(cSorszam, p.UI(Function() n.Text & "|" & n.PrintPreviewControl.Document.DocumentName))
        p.UI(Sub() n.Close())
        p.Menu("GyorsBizonylatKeresőToolStripMenuItem")
        InputBoxValasz("NINCS-ILYEN-99")
        ' An unknown sorszám gives this message instead of a preview.
        p.Valasz("Nem található bizonylat a megadott sorszámmal", DialogResult.OK)
        p.NincsHiba()
    End Sub

    ' Értesítések: a lejárt, ki nem fizetett kimenő és bejövő számla darabszáma a listában; a
    ' menüpontjuk a lejártakra szűrt Bizonylat műveleteket / Bejövő számlák kezelését nyitja.
    <Fact>
    Public Sub J_DOC_26_27_Ertesitesek_lejart_kifizetetlen_szamlakrol()
        Dim nUgyfel = p.Ugyfel("Teszt Késlekedő Kft.")
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", nUgyfel, p.Tetel("Teszt szolgáltatás", 1000D), 1)
        BejovoSzamla(nUgyfel, "LEJART-1", 1270)
        ' Eltelt az idő: mindkét számla fizetési határideje lejárt.
        Dim cSorszam = CStr(p.SqlErtek("UPDATE pt_m_bizonylat_fej SET [Fizetési határidő]=CURRENT_DATE-10 WHERE [id]=? RETURNING [Bizonylat sorszám]", nFej))
        p.Sql("UPDATE pt_bejovoszamla_fej SET [Fizetési határidő]=CURRENT_DATE-10 WHERE [pt_t_ugyfel_id]=? RETURNING [id]", nUgyfel)
        ' The expected count uses the same conditions as the menu: invoice type 3, not a draft,
        ' not invalidated, remainder of at least 1 in absolute value, deadline before today.
        ' DISTINCT is needed because the view has a row per line. Overdue invoices from other
        ' tests also count, so the number is read rather than fixed.
        Dim nKimeno = CInt(p.SqlErtek("SELECT COUNT(DISTINCT [pt_m_bizonylat_fej_id]) FROM pt_v_m_bizonylat_tetel WHERE [pt_x_bizonylattipus_id]=3 AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND ABS([Hátralék])>=1 AND [Fizetési határidő]<CURRENT_DATE"))
        ' Clicking the split button's main part fills the notification menu texts.
        p.UI(Sub() p.Foablak.cmd_Ertesitesek.PerformButtonClick())
        ' The menu text ends with the count in parentheses, e.g. "(3)".
        Assert.EndsWith("(" & nKimeno & ")", p.UI(Function() p.Foablak.BefizetetlenKimenőSzámlákToolStripMenuItem.Text))
        p.Menu("BefizetetlenKimenőSzámlákToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.Varj(Function() p.RacsErtekek(f.UsrGrd_Bizonylatok, "Bizonylat sorszám").Contains(cSorszam))
        p.Tetlen()
        p.UI(Sub() f.Close())
        p.UI(Sub() p.Foablak.cmd_Ertesitesek.PerformButtonClick())
        p.Menu("KifizetetlenBejövőSzámlákToolStripMenuItem")
        Dim b = p.Ablak(Of frm_B_BejoSzamlaKezelese)()
        p.Varj(Function() p.RacsErtekek(b.Usr_datagridview1, "Bizonylat sorszám").Contains("LEJART-1"))
        p.Tetlen()
        p.UI(Sub()
                 b.Close()
                 ' The drop-down opened for the second menu item is hidden again.
                 p.Foablak.cmd_Ertesitesek.HideDropDown()
             End Sub)
        p.NincsHiba()
    End Sub

    ' Bizonylat mentése XML fájlba (alap NAV számla formátum) a Bizonylat műveletekből.
    <Fact>
    Public Sub J_DOC_15_Szamla_XML_fajlba()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt XML Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 4)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        ' The file name contains the header id, and any old file is deleted first so the Exists
        ' wait cannot be met by a stale copy.
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "doc_szamla_" & nFej & ".xml")
        IO.File.Delete(cFajl)
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.AlapértelmezettNAVSzámlaToolStripMenuItem.PerformClick())
        p.FajlValasztas(cFajl)
        p.Varj(Function() IO.File.Exists(cFajl))
        Dim x = XDocument.Load(cFajl).ToString()
        Assert.Contains(cSorszam, x)
        Assert.Contains("Teszt XML Kft.", x)
        ' 4 × 1000 × 1.27 = 5080.00 in the gross total element.
        Assert.Contains("<bruttoarossz>5080.00</bruttoarossz>", x)
        IO.File.Delete(cFajl)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Bizonylat műveletek > Aktuális bizonylat PDF-be: a kijelölt számla PDF fájlja (a nyomat PostScriptjéből,
    ' Ghostscripttel) a választott mappába kerül; a szövegében a sorszám, a vevő és a bruttó végösszeg.
    <Fact>
    Public Sub J_DOC_15_Szamla_PDF_fajlba()
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt PDF Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 3)
        Dim c = SzamlaPdfSzovege(nFej)
        Assert.Contains(CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)), c)
        Assert.Contains("Teszt PDF Kft.", c)
        ' 3 × 1000 × 1.27 = 3 810.00.
        Assert.Contains("3 810.00", c)
        p.NincsHiba()
    End Sub

    ' A számla (Számlák megtekintése > Aktuális bizonylat PDF-be) PDF fájljának szövege.
    Private Function SzamlaPdfSzovege(nFej As Integer) As String
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        ' A new folder on each call, so the single file found in it afterwards is this export.
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "doc_pdf_" & Now.Ticks)
        IO.Directory.CreateDirectory(cMappa)
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.AktuálisBizonylatPDFbeToolStripMenuItem.PerformClick())
        p.MappaValasztas(cMappa)
        ' Waits up to 120 seconds for a file to appear and for no frm_X_Dolgozom to be visible, so
        ' the file is not read while the export is still running.
        p.Varj(Function() IO.Directory.GetFiles(cMappa).Length > 0 AndAlso Not p.UI(Function() Application.OpenForms.OfType(Of frm_X_Dolgozom)().Any(Function(x) x.Visible)), 120)
        p.UI(Sub() f.Close())
        ' Single fails if the folder holds anything but one file.
        Return MostProgram.PdfSzoveg(IO.Directory.GetFiles(cMappa).Single())
    End Function

    ' Aktuális bizonylat PDF-be, nagy összeggel: az ÁFA-részletezés sora forintra pontos
    ' (70 000 004 + 18 900 001 = 88 900 005), nem egyszeres pontosságú (18 900 000, 88 900 004).
    <Fact>
    Public Sub J_DOC_15_Szamla_PDF_fajlba_AFA_reszletezes_nagy_osszeggel()
        ' 70 000 004 net at 27% gives 18 900 001.08 VAT and 88 900 005.08 gross, printed as 18 900
        ' 001.00 and 88 900 005.00.
        Dim c = SzamlaPdfSzovege(p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt PDF Nagy Kft."), p.Tetel("Teszt nagy értékű gép", 70000004D), 1))
        Assert.Contains("18 900 001.00", c)
        Assert.Contains("88 900 005.00", c)
        Assert.DoesNotContain("18 900 000.00", c)
        Assert.DoesNotContain("88 900 004.00", c)
        p.NincsHiba()
    End Sub

    ' A megérkezett levél egyetlen PDF mellékletének szövege.
    Private Function PdfMelleklet(smtp As SmtpFogado) As String
        ' Waits up to 60 seconds until the receiver holds a message.
        p.Varj(Function() smtp.Uzenet <> "", 60)
        ' The raw message text is parsed with MimeKit.
        Dim m = MimeKit.MimeMessage.Load(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(smtp.Uzenet)))
        ' Exactly one MIME part attachment is allowed, and it must be a .pdf.
        Dim a = m.Attachments.OfType(Of MimeKit.MimePart)().Single()
        Assert.EndsWith(".pdf", a.FileName)
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "melleklet_" & Now.Ticks & ".pdf")
        Using s = IO.File.Create(cFajl)
            ' DecodeTo removes the transfer encoding, so the temp file holds the PDF bytes for
            ' PdfSzoveg.
            a.Content.DecodeTo(s)
        End Using
        Return MostProgram.PdfSzoveg(cFajl)
    End Function

    ' Bizonylat műveletek > Bizonylat küldése emailben: a kijelölt számla a levél ablakában a vevő
    ' címével és PDF mellékletével nyílik; küldés után a levél (helyi SMTP fogadó) a PDF-fel érkezik.
    <Fact>
    Public Sub J_DOC_12_Szamla_kuldese_emailben_PDF_melleklettel()
        Using smtp As New SmtpFogado()
            Dim cSorszam As String = Nothing
            ' cSorszam is passed ByRef and is filled by the call with the invoice's sorszám.
            Dim f = p.LevelezettSzamla(smtp.Port, "Teszt Levélvevő Kft.", "vevo@pelda.example", cSorszam)
            p.Indit(Sub() f.BizonylatKüléseEmailMellékletbenToolStripMenuItem.PerformClick())
            Dim m = p.Ablak(Of frm_X_EmailKuldese)(120)
            ' The recipient list is prefilled with the customer's e-mail address.
            Assert.Equal("vevo@pelda.example", p.UI(Function() CStr(m.lst_EmailCimlista.Items(0))))
            ' The PDF of the selected invoice is already attached when the window opens.
            Assert.EndsWith(".pdf", p.UI(Function() CStr(m.lstbox_csatoltFileneve.Items(0))))
            p.UI(Sub() m.UsrRichText_Szoveg.RichTextBox1.Text = "Csatolva küldjük a számlát.")
            p.Indit(Sub() m.cmd_Rendben.PerformClick())
            Dim c = PdfMelleklet(smtp)
            ' The RCPT TO command recorded by the receiver shows the envelope recipient.
            Assert.Contains("RCPT TO:<vevo@pelda.example>", smtp.Parancsok)
            Assert.Contains(cSorszam, c)
            Assert.Contains("Teszt Levélvevő Kft.", c)
            p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
            p.UI(Sub() f.Close())
        End Using
        p.NincsHiba()
    End Sub

    ' Bizonylat műveletek > Fizetési emlékeztető küldése: a kifizetetlen számla PDF-je (a program ideiglenes
    ' mappájában) a levél melléklete; küldés után a levél (helyi SMTP fogadó) a PDF-fel érkezik.
    <Fact>
    Public Sub J_DOC_12_Fizetesi_emlekezteto_PDF_melleklettel()
        Using smtp As New SmtpFogado()
            Dim cSorszam As String = Nothing
            Dim f = p.LevelezettSzamla(smtp.Port, "Teszt Emlékeztetett Kft.", "kesik@pelda.example", cSorszam)
            p.Indit(Sub() f.FizetésiEmlékeztetőKüldéseToolStripMenuItem.PerformClick())
            Dim m = p.Ablak(Of frm_X_EmailKuldese)(120)
            ' Backslashes are turned into slashes before comparing, so the attachment path can be
            ' matched against the temp path.
            Assert.StartsWith(IO.Path.GetTempPath(), p.UI(Function() CStr(m.lstbox_csatoltFileneve.Items(0))).Replace("\", "/"))
            p.Indit(Sub() m.cmd_Rendben.PerformClick())
            Dim c = PdfMelleklet(smtp)
            Assert.Contains("RCPT TO:<kesik@pelda.example>", smtp.Parancsok)
            Assert.Contains(cSorszam, c)
            p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
            p.UI(Sub() f.Close())
        End Using
        p.NincsHiba()
    End Sub

    ' A számla ügyfelét törölték a törzsből: az Ügyfél adatlap gomb az azonos nevű ügyfelek közül
    ' választatja ki az újat, és a bizonylatot átállítja rá.
    <Fact>
    Public Sub J_DOC_12_Torolt_ugyfel_adatlapja_a_szamlarol()
        Dim nRegi = p.Ugyfel("Teszt Törölt Vevő Kft.")
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", nRegi, p.Tetel("Teszt szolgáltatás", 1000D), 1)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        ' The old customer row is deleted, and a new customer with the same name is created.
        p.Sql("DELETE FROM pt_t_ugyfel WHERE [id]=? RETURNING [id]", nRegi)
        Dim nUj = p.Ugyfel("Teszt Törölt Vevő Kft.")
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.cmd_UgyfelAdatlap.PerformClick())
        Dim v = p.Ablak(Of frm_x_GridbolValaszt_Adatlap)()
        ' The replacement is picked by name in the chooser grid.
        p.RacsSorValaszt(v.Usr_datagridview1, "Számlázási név", "Teszt Törölt Vevő Kft.")
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        p.Valasz("Kiválasztott ügyfél beállítása a bizonylatokra?", DialogResult.Yes)
        ' Polls until the header points to the new customer's id.
        p.Varj(Function() CInt(p.SqlErtek("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)) = nUj)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Több oldalas bizonylatzáró szöveg: a tömb állandó zárószövege a számlán egyszer, a zárószöveg
    ' folytatásának oldalán nem ismétlődik.
    <Fact>
    Public Sub J_DOC_12_Allando_zaroszoveg_egyszer_tobb_oldalas_zaroszoveg_mellett()
        ' The block's current closing text is saved and restored in Finally. If(cRegi, "") writes
        ' an empty string when it was NULL.
        Dim cRegi = CStr(p.SqlErtek("SELECT [Állandó bizonylatzáró szöveg] FROM pt_t_bizonylat_tombok WHERE [Tömb elnevezése]='HUF számlák'"))
        p.Sql("UPDATE pt_t_bizonylat_tombok SET [Állandó bizonylatzáró szöveg]='ALLANDO ZAROSZOVEG' WHERE [Tömb elnevezése]='HUF számlák' RETURNING [id]")
        Try
            Dim nUgyfel = p.Ugyfel("Teszt Zárószöveges Kft."), nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
            Dim e = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
            p.ElsoTetelsor(e, nUgyfel, nTetel, 1)
            ' 200 closing lines push the closing text over more than one page.
            p.UI(Sub() e.usr_RichTextBox1.RichTextBox1.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "Zárószöveg sor " & i)))
            Dim nFej As Integer = p.UI(Function() e.nPt_m_bizonylat_fej_id)
            p.Rogzites(e)
            Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
            p.Menu("SzámlákMegtekintéseToolStripMenuItem")
            Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
            p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
            p.Indit(Sub() f.AktuálisBizonylatNyomtatásaToolStripMenuItem.PerformClick())
            ' Waits for the printed PDF that contains the last closing line.
            Dim c = p.NyomtatasPdfbe("Zárószöveg sor 200")
            ' The constant closing text must occur exactly once in the whole printout.
            Assert.Single(Text.RegularExpressions.Regex.Matches(c, "ALLANDO ZAROSZOVEG"))
            p.UI(Sub() f.Close())
        Finally
            p.Sql("UPDATE pt_t_bizonylat_tombok SET [Állandó bizonylatzáró szöveg]=? WHERE [Tömb elnevezése]='HUF számlák' RETURNING [id]", If(cRegi, ""))
        End Try
        p.NincsHiba()
    End Sub

    ' Rögzítetlen bizonylat bezárása: Mégse → nyitva marad; Nem → megkezdettként megmarad és a
    ' tömbválasztóból folytatható; Igen → eldobja.
    <Fact>
    Public Sub J_DOC_08_Megkezdett_bizonylat_bezarasa()
        Dim nUgyfel = p.Ugyfel("Teszt Félbehagyott Kft.")
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        p.Menu("ÚjDíjbekérőKészítéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        p.ElsoTetelsor(f, nUgyfel, nTetel, 1)
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        ' A 30-day deadline. The computed date is kept to check after the document is continued.
        p.UI(Sub() f.nud_FizetesiHatarido.Value = 30)
        Dim dHatarido As Date = p.UI(Function() f.dtp_FizetesiHatarido.Value.Date)
        p.Indit(Sub() f.Close())
        ' Cancel keeps the editor open and changes nothing.
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.Cancel)
        Assert.True(p.UI(Function() f.Visible))
        p.Indit(Sub() f.Close())
        ' No closes the editor but keeps the header as a draft, so tmp is TRUE below.
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.No)
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        Assert.True(CBool(p.SqlErtek("SELECT [tmp] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)))
        ' Folytatás a tömbválasztóból, majd eldobás.
        p.Menu("ÚjDíjbekérőKészítéseToolStripMenuItem")
        Dim t = p.Ablak(Of frm_M_UjBizonylatElottiTombvalaszto)()
        ' Waits until loading has finished and exactly one block is listed for this unfinished
        ' document.
        p.Varj(Function() p.UI(Function() Not t.tmr_Load.Enabled AndAlso t.lst_Tombok.Items.Count = 1))
        p.UI(Sub() t.lst_Tombok.SelectedIndex = 0)
        ' The block's grid lists the one unfinished document.
        p.Varj(Function() p.UI(Function() t.Usr_datagridview1.DataGridView1.Rows.Count = 1))
        p.Indit(Sub() t.cmd_Folytatas.PerformClick())
        Dim f2 = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        ' Continuing opens the same header id, not a new one.
        Assert.Equal(nFej, p.UI(Function() f2.nPt_m_bizonylat_fej_id))
        p.Varj(Function() p.UI(Function() f2.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        Assert.Equal(dHatarido, p.UI(Function() f2.dtp_FizetesiHatarido.Value.Date))   ' a folytatott bizonylat határideje megmarad
        p.Indit(Sub() f2.Close())
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f2.IsDisposed OrElse Not f2.Visible))
        ' Yes deleted the draft header row.
        Assert.Null(p.SqlErtek("SELECT [id] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.NincsHiba()
    End Sub

    ' Árajánlat módosítása a Bizonylat műveletekből: új tétel a meglévő árajánlaton, az értéke nő.
    <Fact>
    Public Sub J_DOC_13_Arajanlat_modositasa()
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        Dim nFej = p.UjBizonylat("ÚjÁrajánlatToolStripMenuItem", Nothing, p.Ugyfel("Teszt Módosító Kft."), nTetel, 2)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.Menu("ÁrajánlatokMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.BizonylatMódosításaToolStripMenuItem.PerformClick())
        Dim m = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        Assert.Equal(nFej, p.UI(Function() m.nPt_m_bizonylat_fej_id))
        p.Varj(Function() p.UI(Function() m.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        ' Felvitel adds a second line to the quote that already exists.
        p.Indit(Sub() m.cmd_Felvitel.PerformClick())
        Dim ta = p.Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
        p.Varj(Function() p.UI(Function() Not ta.tmr_Load.Enabled))
        p.UI(Sub() ta.Usrcmb_Tetel.SelectedValue = nTetel)
        p.Indit(Sub() ta.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() m.ugrd_Tetelek.DataGridView1.Rows.Count = 2))
        ' Mégsem closes the editor, but the added line is already stored. Gross becomes (2000 +
        ' 1000) × 1.27 = 3810 and the sorszám stays the same.
        p.Indit(Sub() m.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
        Assert.Equal(2L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej)))
        Assert.Equal(3810D, CDec(p.SqlErtek("SELECT [Bizonylat bruttó érték] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)))
        Assert.Equal(cSorszam, CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Árajánlat tételének módosítása a Bizonylat műveletekből (mennyiség 100 → 120), majd az
    ' editor Rögzítése: az értékek újraszámolódnak, az érvényesség dátuma marad.
    <Fact>
    Public Sub J_DOC_13_Arajanlat_tetel_modositasa_megtartja_az_ervenyesseget()
        ' A validity 15 days ahead, checked before and after the modification.
        Dim dErvenyes = Today.AddDays(15)
        Dim nUgyfel = p.Ugyfel("Teszt Érvényesség Kft.")
        Dim nTetel = p.Tetel("Teszt szolgáltatás", 1000D)
        Dim f = p.Szerkeszto("ÚjÁrajánlatToolStripMenuItem", Nothing)
        ' 100 units at 1000.
        p.ElsoTetelsor(f, nUgyfel, nTetel, 100)
        p.UI(Sub() f.dtp_Ervenyes.Value = dErvenyes)
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Rogzites(f)
        ' Fej runs the query again on each call, so later assertions see the stored values after
        ' the change.
        Dim Fej = Function() p.Sql("SELECT [Bizonylat sorszám],[Árajánlat érvényes eddig],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej).Rows(0)
        Assert.Equal(dErvenyes, CDate(Fej()("Árajánlat érvényes eddig")).Date)
        p.Menu("ÁrajánlatokMegtekintéseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(b.UsrGrd_Bizonylatok, "Bizonylat sorszám", CStr(Fej()("Bizonylat sorszám")))
        p.Indit(Sub() b.BizonylatMódosításaToolStripMenuItem.PerformClick())
        Dim m = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        p.Varj(Function() p.UI(Function() m.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        Dim tm = TetelModositoAdatlap(m)
        p.UI(Sub() tm.nud_Mennyiseg.Value = 120)
        p.Indit(Sub() tm.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() tm.IsDisposed OrElse Not tm.Visible))
        ' Polls until the quantity 120 has been stored.
        p.Varj(Function() CDec(p.SqlErtek("SELECT [Mennyiség] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej)) = 120D)
        p.Indit(Sub() m.cmd_BizonylatNyomtatása.PerformClick())
        ' Answering No skips printing after the changes are saved, and the editor closes.
        p.Valasz("Változások rögzítve, bizonylat nyomtatása?", DialogResult.No)
        p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
        ' 120 × 1000 = 120 000 net, 27% = 32 400 VAT, 152 400 gross, each formatted without
        ' decimals.
        Assert.Equal("120000|32400|152400", String.Join("|", {"Bizonylat nettó érték", "Bizonylat ÁFA érték", "Bizonylat bruttó érték"}.Select(Function(c) CDec(Fej()(c)).ToString("0"))))
        Assert.Equal(dErvenyes, CDate(Fej()("Árajánlat érvényes eddig")).Date)
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub

    ' Előlegszámla (2 × 10 000 + 27%), majd végszámla ugyanannak az ügyfélnek (3 × 10 000): az ügyfél
    ' választásakor a program felajánlja a nyitott előleget, a végszámla levonja, az összesen a különbözet.
    <Fact>
    Public Sub J_DOC_01_Vegszamla_levonja_az_elolegszamlat()
        Dim nUgyfel = p.Ugyfel("Teszt Előlegező Kft.")
        Dim nTetel = p.Tetel("Teszt kivitelezés", 10000D)
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        ' Two units at 10 000: the advance invoice is 20 000 net.
        p.ElsoTetelsor(f, nUgyfel, nTetel, 2)
        p.UI(Sub() f.cmb_ElolegVagyVegszamla.SelectedIndex = f.cmb_ElolegVagyVegszamla.FindStringExact("Előlegszámla"))
        Dim nEloleg As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Rogzites(f)
        ' The sorszám is returned only if the header was stored with pt_x_eloleg_vagy_vegszamla_id
        ' 1, the advance invoice.
        Dim cEloleg = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=? AND [pt_x_eloleg_vagy_vegszamla_id]=1", nEloleg))
        ' Végszámla: az ügyfél választására a program kérdez, az Igen a végszámlát választja.
        Dim v = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        ' The payment method is set first. The customer is then chosen through p.Indit, because
        ' choosing raises the question answered next.
        p.UI(Sub() v.cmb_FizetesiMod.SelectedIndex = v.cmb_FizetesiMod.FindStringExact("Utalás"))
        p.Indit(Sub() v.cmb_Ugyfel.SelectedValue = nUgyfel)
        p.Valasz("Kiszámlázás most?", DialogResult.Yes)
        Dim cl = p.Ablak(Of frm_x_CheckedListbox)()
        ' Exactly one entry is checked, and it begins with the advance invoice's sorszám followed
        ' by " - ".
        Assert.StartsWith(cEloleg & " - ", p.UI(Function() cl.CheckedListBox1.GetItemText(cl.CheckedListBox1.CheckedItems.Cast(Of Object)().Single())))
        p.Indit(Sub() cl.cmd_Rendben.PerformClick())
        ' After confirmation the editor shows one row for the advance before any item is added.
        p.Varj(Function() p.UI(Function() v.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        ' The item line is added through the data sheet with quantity 3.
        Dim tv = p.TetelAdatlap(v, nUgyfel)
        p.UI(Sub()
                 tv.Usrcmb_Tetel.SelectedValue = nTetel
                 tv.nud_Mennyiseg.Value = 3
             End Sub)
        p.Indit(Sub() tv.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() v.ugrd_Tetelek.DataGridView1.Rows.Count = 2))
        Dim nVeg As Integer = p.UI(Function() v.nPt_m_bizonylat_fej_id)
        p.Rogzites(v)
        Dim dt = p.Sql("SELECT [pt_x_eloleg_vagy_vegszamla_id],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nVeg)
        ' Type 2, net 30 000 − 20 000 = 10 000, VAT 2 700, gross 12 700. Take(4) leaves out the
        ' sorszám column.
        Assert.Equal("2|10000|2700|12700", String.Join("|", dt.Rows(0).ItemArray.Take(4).Select(Function(o) CDec(o).ToString("0"))))
        ' The advance invoice's lines in the view point to this final invoice's sorszám.
        Assert.Equal(dt.Rows(0)("Bizonylat sorszám"), p.SqlErtek("SELECT DISTINCT [Végszámla bizonylat sorszáma] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nEloleg))
        p.NincsHiba()
    End Sub

    ' A program várt hibajelzése (frm_x_HibaUz, a fixture bezárja): megvárja és kiveszi a hibák közül.
    Private Function ElvartHiba(cReszlet As String) As String
        Try
            ' The condition never becomes true, so this method returns a message only through an
            ' exception. An InvalidOperationException whose message contains cReszlet is caught
            ' here; any other exception propagates.
            p.Varj(Function() False, 120)
        Catch ex As InvalidOperationException When ex.Message.Contains(cReszlet)
            ' Under a lock on p.Hibak, every entry containing the fragment is removed, so the
            ' expected error no longer remains in that list.
            SyncLock p.Hibak
                p.Hibak.RemoveAll(Function(c) c.Contains(cReszlet))
            End SyncLock
            Return ex.Message
        End Try
        ' Reached only if p.Varj returns normally.
        Return Nothing
    End Function

    ' Árfolyam lekérdezés: a bank (MNB) itt nem érhető el, a program ezt jelzi; a kézzel megadott
    ' árfolyamot (előbb nullát, amit elutasít) rögzíti a mai napra.
    <Fact>
    Public Sub J_DOC_33_Arfolyam_kezi_rogzitese_ha_a_bank_nem_erheto_el()
        p.Menu("ÁrfolyamLekérdezésToolStripMenuItem")
        ' The bank cannot be reached here, so the window first reports the failed query.
        Assert.Contains("Árfolyam lekérdezés nem sikerült", ElvartHiba("Árfolyam lekérdezés nem sikerült"))
        Dim f = p.Ablak(Of frm_X_ArfolyamLekerdezo)()
        ' Waits for loading to end and for the working label to hide before any field is set.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso Not f.lbl_Dolgozom.Visible))
        p.UI(Sub()
                 f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("EUR")
                 f.nud_Arfolyam.Value = 0
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' A rate of 0 is refused through the form's error provider, and the window stays open.
        p.Varj(Function() Hibajelzesek(f).Contains("Nulla értékkel nem lehet árfolyamot megadni!"))
        p.UI(Sub() f.nud_Arfolyam.Value = 401.5D)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        ' Casting to DATE ignores the time of day in the stored date.
        Assert.Equal(401.5D, CDec(p.SqlErtek("SELECT [Árfolyam] FROM pt_arfolyam WHERE [Pénznem]='EUR' AND [Bázis pénznem]='HUF' AND CAST([Dátum] AS DATE)=CURRENT_DATE")))
        p.NincsHiba()
    End Sub

    ' Árfolyam rögzítése az ablakban választott korábbi napra: a mai nap árfolyama a beírt marad.
    <Fact>
    Public Sub J_DOC_33_Arfolyam_rogzitese_korabbi_napra()
        p.Menu("ÁrfolyamLekérdezésToolStripMenuItem")
        ' Only consumes the expected error; the message itself is not checked here.
        ElvartHiba("Árfolyam lekérdezés nem sikerült")
        Dim f = p.Ablak(Of frm_X_ArfolyamLekerdezo)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso Not f.lbl_Dolgozom.Visible))
        p.UI(Sub()
                 f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("EUR")
                 ' An earlier date is chosen for the rate entered by hand.
                 f.dtp_Datum.Value = New Date(2020, 3, 12)
                 f.nud_Arfolyam.Value = 400D
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.Tetlen()
        ' Every EUR row for today must show the single value 400. "0.######" drops trailing zeros,
        ' so 400.000 gives "400", and a second distinct value would add "|…".
        Assert.Equal("400", String.Join("|", p.Sql("SELECT DISTINCT [Árfolyam] FROM pt_arfolyam WHERE [Pénznem]='EUR' AND CAST([Dátum] AS DATE)=CURRENT_DATE").Rows.Cast(Of DataRow)().Select(Function(r) CDec(r(0)).ToString("0.######"))))
        p.NincsHiba()
    End Sub

    ' A házipénztár használatát a pénztár engedélyei adják (a pénztár törzsében állítható).
    Private Sub PenztarEngedely()
        ' Grants the logged-in user every HUF cash register, but only when the permission table is
        ' empty; if any row exists, nothing is inserted.
        p.Sql("INSERT INTO pt_t_hazipenztar_alapadatok_engedelyek ([pt_t_hazipenztar_alapadatok_id],[pt_t_felhasznalo_id]) SELECT h.[id],u.[id] FROM pt_t_hazipenztar_alapadatok h,pt_t_felhasznalo u WHERE h.[Pénznem]='HUF' AND u.[Bejelentkező név]=? AND NOT EXISTS (SELECT 1 FROM pt_t_hazipenztar_alapadatok_engedelyek)", MostProgram.Felhasznalo)
    End Sub

    ' Készpénzes bejövő számla: a fizetési mód választása a pénztárból kifizetést kéri, a rögzítés
    ' kiadási pénztárbizonylatot készít a számla bruttó értékéről.
    <Fact>
    Public Sub J_DOC_23_Bejovo_szamla_kifizetese_penztarbol()
        PenztarEngedely()
        Dim nSzallito = p.Ugyfel("Teszt Készpénzes Bt.")
        p.Menu("ÚjBejövőSzámlaRögzítéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_B_BejoSzamlaRogzitese)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub()
                 f.Usrcmb_Ugyfel.SelectedValue = nSzallito
                 f.txt_BejovoSzamlaSorszama.Text = "KP-5"
                 f.cmb_FizetesiMod.SelectedIndex = f.cmb_FizetesiMod.FindStringExact("Készpénz")
                 ' Setting SelectedIndex in code does not raise SelectionChangeCommitted in
                 ' WinForms, so the protected OnSelectionChangeCommitted is invoked through
                 ' reflection to run the handler that a user's choice would run.
                 GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.cmb_FizetesiMod, {EventArgs.Empty})
                 f.cmb_AFAkulcs1.SelectedIndex = f.cmb_AFAkulcs1.FindStringExact("27%")
                 f.nud_Brutto1.Value = 2540
             End Sub)
        ' That handler must tick the pay-from-cash box for Készpénz.
        Assert.True(p.UI(Function() f.chk_PennztarbolKifizesse.Checked))
        ' The first HUF register by id is chosen by its name.
        p.UI(Sub() f.cmb_Penztar.SelectedIndex = f.cmb_Penztar.FindStringExact(CStr(p.SqlErtek("SELECT [Pénztár neve] FROM pt_t_hazipenztar_alapadatok WHERE [Pénznem]='HUF' ORDER BY [id] LIMIT 1"))))
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible), 60)
        ' The cash document pays out the full 2540 gross, negative through Irány.
        Assert.Equal(-2540D, CDec(p.SqlErtek("SELECT SUM(t.[Összeg]*f.[Irány]) FROM pt_penztarbizonylat_tetel t JOIN pt_penztarbizonylat_fejlec f ON f.[id]=t.[pt_penztarbizonylat_fejlec_id] WHERE f.[Be/Ki fizető neve]=?", "Teszt Készpénzes Bt.")))
        p.NincsHiba()
    End Sub

    ' Árajánlat teljesítése számlával: a Teljesítés menüje, céltömb a HUF számlák; az új számla a
    ' szerkesztőben az árajánlat tételével nyílik, rögzítés után tételei az árajánlatéra hivatkoznak.
    <Fact>
    Public Sub J_DOC_12_Arajanlat_teljesitese_szamlaval()
        Dim nAjanlat = p.UjBizonylat("ÚjÁrajánlatToolStripMenuItem", Nothing, p.Ugyfel("Teszt Teljesítő Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 3)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nAjanlat))
        p.Menu("ÁrajánlatokMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Indit(Sub() f.BizonylatTeljesítéseToolStripMenuItem.PerformClick())
        Dim t = p.Ablak(Of frm_M_BizonylatMuveletek_ArajanlatTeljesites)()
        ' FindString matches by prefix, so an entry that begins with the block name is accepted.
        p.UI(Sub() t.cmb_CelTomb.SelectedIndex = t.cmb_CelTomb.FindString("HUF számlák"))
        p.Indit(Sub() t.cmd_Rendben.PerformClick())
        Dim e = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        p.Varj(Function() p.UI(Function() e.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        Dim nSzamla As Integer = p.UI(Function() e.nPt_m_bizonylat_fej_id)
        p.UI(Sub() e.cmb_FizetesiMod.SelectedIndex = e.cmb_FizetesiMod.FindStringExact("Utalás"))
        p.Indit(Sub() e.cmd_BizonylatNyomtatása.PerformClick())
        Dim rn = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat)()
        p.Indit(Sub() rn.cmd_Rendben.PerformClick())
        ' The finished dialog may appear only after printing, hence the 120-second limit.
        Dim k = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz)(120)
        p.Indit(Sub() k.cmd_Bezar.PerformClick())
        p.Varj(Function() p.UI(Function() e.IsDisposed OrElse Not e.Visible))
        ' Hivatkozó counts the new invoice's lines whose source line belongs to the quote.
        ' Parameters in order: nAjanlat for the subquery, nSzamla for the outer WHERE.
        Dim dt = p.Sql("SELECT f.[Bizonylat bruttó érték],COALESCE(f.[tmp],FALSE) AS [tmp],b.[pt_x_bizonylattipus_id],(SELECT COUNT(*) FROM pt_m_bizonylat_tetel t JOIN pt_m_bizonylat_tetel ft ON ft.[id]=t.[Forrás pt_m_bizonylat_tetel_id] WHERE t.[pt_m_bizonylat_fej_id]=f.[id] AND ft.[pt_m_bizonylat_fej_id]=?) AS [Hivatkozó] FROM pt_m_bizonylat_fej f JOIN pt_t_bizonylat_tombok b ON b.[id]=f.[pt_t_bizonylat_tombok_id] WHERE f.[id]=?", nAjanlat, nSzamla)
        Assert.Equal(3, CInt(dt.Rows(0)("pt_x_bizonylattipus_id")))
        Assert.False(CBool(dt.Rows(0)("tmp")))
        ' 3 × 1000 × 1.27 = 3810, taken over from the quote.
        Assert.Equal(3810D, CDec(dt.Rows(0)("Bizonylat bruttó érték")))
        ' The single quote line is referenced by exactly one invoice line.
        Assert.Equal(1L, CLng(dt.Rows(0)("Hivatkozó")))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Csoportos számlázás változó tételei: csoport nélkül a felvitelt elutasítja; a csoport tagjának
    ' tétele (mennyiség, ár, ÁFA, megjegyzés) a csoport listájába kerül, és módosítható.
    <Fact>
    Public Sub J_DOC_30_Csoportos_szamlazas_valtozo_tetel()
        Dim nUgyfel = p.Ugyfel("Teszt Csoporttag Kft.")
        Dim nTetel = p.Tetel("Teszt havidíj", 5000D)
        ' A new group with the test customer as its only member.
        Dim nCsoport = CInt(p.SqlErtek("INSERT INTO pt_cssz_ugyfelcsoport ([Ügyfél csoport elnevezése]) VALUES ('Teszt havidíjasok') RETURNING [id]"))
        p.Sql("INSERT INTO pt_cssz_ugyfelcsoport_ugyfel ([pt_cssz_ugyfelcsoport_id],[pt_t_ugyfel_id]) VALUES (?,?) RETURNING [id]", nCsoport, nUgyfel)
        p.Menu("VáltozóTételekToolStripMenuItem")
        Dim f = p.Ablak(Of frm_cssz_Valtozotetelek)()
        ' Index 0 leaves no real group chosen, which the error below expects.
        p.UI(Sub() f.cmb_UgyfelCsoport.SelectedIndex = 0)
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        p.Varj(Function() Hibajelzesek(f).Contains("Ki kell választani egy csoportot."))
        p.UI(Sub() f.cmb_UgyfelCsoport.SelectedValue = nCsoport)
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        Dim a = p.Ablak(Of frm_cssz_Valtozotetelek_Adatlap)()
        p.UI(Sub()
                 a.UsrCmb_Ugyfel.SelectedValue = nUgyfel
                 a.UsrCmb_Tetel.SelectedValue = nTetel
                 a.nud_Mennyiseg.Value = 2
                 a.nud_nettoEgysegar.Value = 5000
                 a.cmb_AfaKulcs.SelectedIndex = a.cmb_AfaKulcs.FindStringExact("27%")
                 a.txt_Megjegyzes.Text = "Áprilisi díj"
             End Sub)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Dim cSor = "SELECT [pt_t_tetel_id],[Mennyiség],[Nettó egységár],[Bruttó egységár],[Megjegyzés] FROM pt_cssz_valtozotetelek WHERE [pt_cssz_ugyfelcsoport_id]=? AND [pt_t_ugyfel_id]=?"
        Dim dt = p.Sql(cSor, nCsoport, nUgyfel)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(nTetel, CInt(dt.Rows(0)("pt_t_tetel_id")))
        Assert.Equal(2D, CDec(dt.Rows(0)("Mennyiség")))
        Assert.Equal(5000D, CDec(dt.Rows(0)("Nettó egységár")))
        ' The group's grid must show the new row before it is modified.
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 1))
        ' Módosítás változtatás nélkül: a megjegyzés megmarad, a bruttó egységár a tétel ÁFA-kulcsával
        ' számolódik (5000 nettó, 27% → 6350).
        p.Indit(Sub() f.cmd_Modositas.PerformClick())
        a = p.Ablak(Of frm_cssz_Valtozotetelek_Adatlap)()
        ' The data sheet is confirmed without changes.
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        dt = p.Sql(cSor, nCsoport, nUgyfel)
        Assert.Equal("Áprilisi díj", CStr(dt.Rows(0)("Megjegyzés")))
        ' 5000 × 1.27 = 6350.
        Assert.Equal(6350D, CDec(dt.Rows(0)("Bruttó egységár")))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Bizonylatok készítése fájlból > Fájl: a kiválasztott fájlból számla készül, a fájl a SIKERES
    ' mappába kerül, és a program a választott mappát jegyzi meg (a menü súgója mutatja).
    <Fact>
    Public Sub J_DOC_20_Bizonylat_fajlbol_a_valasztott_mappat_jegyzi_meg()
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "dt_fajlbol_" & Now.Ticks)
        IO.Directory.CreateDirectory(cMappa)
        ' The file content is built by MostProgram.BizonylatFajl with webes azonosító DTF-1.
        IO.File.WriteAllText(IO.Path.Combine(cMappa, "szamla1.txt"), MostProgram.BizonylatFajl("DTF-1"))
        p.Menu("FájlToolStripMenuItem1")
        p.FajlValasztas(IO.Path.Combine(cMappa, "szamla1.txt"))
        ' The first box, which reports the number of files, is answered Yes to start.
        p.Valasz("Fájlok száma: 1", DialogResult.Yes)
        ' p.Valasz returns the closing box's text, which must report one issued document.
        Assert.Contains("Kiállított bizonylatok száma: 1", p.Valasz("Hibák száma: 0", DialogResult.OK))
        Assert.Equal("2000|2540|False", p.FajlbolSzamla("DTF-1"))
        ' The processed file was moved into the SIKERES subfolder of the chosen folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(cMappa, "SIKERES", "szamla1.txt")))
        p.Menu("BizonylatokKészítéseFájlbólToolStripMenuItem")
        ' The tooltip must end with ": " followed by the chosen folder.
        Assert.EndsWith(": " & cMappa, p.UI(Function() p.Foablak.FájlToolStripMenuItem1.ToolTipText))
        p.NincsHiba()
    End Sub

    ' Bizonylatok készítése fájlból > Fájl: egy korábbi importból azonos nevű fájl van már a SIKERES
    ' és a HIBAS mappában; a most feldolgozott fájl felülírja (a számla elkészül, a hibás fájl naplózódik).
    ' A 64197759 adószámú cégnél (az adószám első nyolc jegye dönt; a futás idejére) a számla teljesítése
    ' és fizetési határideje a folyó hónap utolsó napja.
    <Fact>
    Public Sub J_DOC_20_Bizonylat_fajlbol_korabbi_azonos_nevu_fajlt_felulir()
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "dt_fajlbol_" & Now.Ticks), cFajl = IO.Path.Combine(cMappa, "szamla1.txt")
        ' A file with the same name and the text "korábbi" is placed in both result folders
        ' beforehand.
        For Each c In {"SIKERES", "HIBAS"}
            IO.Directory.CreateDirectory(IO.Path.Combine(cMappa, c))
            IO.File.WriteAllText(IO.Path.Combine(cMappa, c, "szamla1.txt"), "korábbi")
        Next
        IO.File.WriteAllText(cFajl, MostProgram.BizonylatFajl("DTF-2"))
        ' The company tax number in the in-memory row is replaced only for this import and
        ' restored in Finally.
        Dim cAdoszam As String = p.UI(Function() CStr(pt.drPt_t_cegadatok("Adószám")))
        p.UI(Sub() pt.drPt_t_cegadatok("Adószám") = "64197759")
        Try
            p.Menu("FájlToolStripMenuItem1")
            p.FajlValasztas(cFajl)
            p.Valasz("Fájlok száma: 1", DialogResult.Yes)
            Assert.Contains("Kiállított bizonylatok száma: 1", p.Valasz("Hibák száma: 0", DialogResult.OK))
        Finally
            p.UI(Sub() pt.drPt_t_cegadatok("Adószám") = cAdoszam)
        End Try
        ' The SIKERES copy now holds the new file's content instead of the earlier text.
        Assert.Contains("[WEBES_AZONOSITO]DTF-2", IO.File.ReadAllText(IO.Path.Combine(cMappa, "SIKERES", "szamla1.txt")))
        ' The last day of the current month, e.g. the 30th in a 30-day month.
        Dim dHonapVege As New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month))
        Dim r = p.Sql("SELECT [Teljesítés dátuma],[Fizetési határidő] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]=?", "DTF-2").Rows(0)
        Assert.Equal(dHonapVege, CDate(r(0)).Date)
        Assert.Equal(dHonapVege, CDate(r(1)).Date)
        ' The required customer address tag is left without a value, so the third import fails.
        IO.File.WriteAllText(cFajl, MostProgram.BizonylatFajl("DTF-3").Replace("[_VEVOCIM]Fő utca 2.", "[_VEVOCIM]"))
        p.Menu("FájlToolStripMenuItem1")
        p.FajlValasztas(cFajl)
        p.Valasz("Fájlok száma: 1", DialogResult.Yes)
        ' Now one error is reported.
        p.Valasz("Hibák száma: 1", DialogResult.OK)
        ' The failed file replaced the earlier one in HIBAS.
        Assert.Contains("[WEBES_AZONOSITO]DTF-3", IO.File.ReadAllText(IO.Path.Combine(cMappa, "HIBAS", "szamla1.txt")))
        p.NincsHiba()
    End Sub

    ' Bizonylatok készítése fájlból > Email: a robot ablak megnyílik, első indításkor a beállításait
    ' kéri; a postafiók (helyi POP3 SSL-lel) levelének bizonylat szövegéből számla készül, amelyet a
    ' robot PDF mellékletként elküld a vevő e-mail címére (helyi SMTP fogadó).
    <Fact>
    Public Sub J_DOC_20_Bizonylat_emailbol_a_robot_ablakkal()
        Dim m As New MimeKit.MimeMessage()
        m.From.Add(New MimeKit.MailboxAddress("Webshop", "webshop@pelda.example"))
        m.To.Add(New MimeKit.MailboxAddress("Robot", "robot@pelda.example"))
        m.Subject = "Rendelés DTE-1"
        ' The order text goes into a plain body with quoted-printable encoding.
        m.Body = New MimeKit.TextPart("plain") With {.Text = "Új rendelés:" & vbCrLf & MostProgram.BizonylatFajl("DTE-1", "vevo.robot@pelda.example"), .ContentTransferEncoding = MimeKit.ContentEncoding.QuotedPrintable}
        ' The POP3 server offers this one message. Both servers are disposed when the Using block
        ' ends.
        Using pop As New Pop3Fogado(m.ToString()), smtp As New SmtpFogado()
            ' The program's SMTP settings are pointed at the local receiver's port.
            p.SmtpBeallitas(smtp.Port)
            Dim cJelentes As String = Nothing
            Dim r = RobotLevelekkel(pop.Port, cJelentes)
            Assert.Contains("Letöltött és szerverről törölt emailek száma: 1", p.UI(Function() r.txt_Log.Text))
            Assert.Equal("2000|2540|False", p.FajlbolSzamla("DTE-1"))
            ' The robot deleted the message: DELE followed by QUIT emptied Levelek.
            Assert.Empty(pop.Levelek)
            Dim c = PdfMelleklet(smtp)
            Assert.Contains("RCPT TO:<vevo.robot@pelda.example>", smtp.Parancsok)
            Assert.Contains(CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]='DTE-1'")), c)
            ' The robot's tray report, read from the balloon by RobotLevelekkel.
            Assert.Equal("Elkészítettem 1 számlát.", cJelentes)
            p.Indit(Sub() r.cmd_Leallit.PerformClick())
            p.Varj(Function() p.UI(Function() r.IsDisposed OrElse Not r.Visible))
        End Using
        p.NincsHiba()
    End Sub

    ' Bizonylatok készítése fájlból > Email: a robot ablaka; a postafiók (helyi POP3) adatai a robot
    ' beállításaiban (első indításkor a robot maga kéri őket, később a Beállítás gombbal), majd az
    ' e-mail feladat futtatása, amíg a levelekből számlák készülnek. A robot a tálcán jelenti az
    ' eredményt (cJelentes); a buborék (Monón magától nem tűnik el) bezárul.
    ' A webshop rendelés levele a robot postafiókjába, a megadott küldési időponttal. A levél sorai
    ' CRLF-fel végződnek, ahogy a levelezőszerver adja.
    Private Function RendelesLevel(cAzonosito As String, cBizonylat As String, dKuldes As DateTimeOffset) As String
        ' The message's Date is set to dKuldes, which lets the tests control the send time.
        Dim m As New MimeKit.MimeMessage() With {.Subject = "Rendelés " & cAzonosito, .Date = dKuldes}
        m.From.Add(New MimeKit.MailboxAddress("Webshop", "webshop@pelda.example"))
        m.To.Add(New MimeKit.MailboxAddress("Robot", "robot@pelda.example"))
        m.Body = New MimeKit.TextPart("plain") With {.Text = "Új rendelés:" & vbCrLf & cBizonylat, .ContentTransferEncoding = MimeKit.ContentEncoding.QuotedPrintable}
        Using s As New IO.MemoryStream()
            ' Dos newline format writes CRLF line ends, which Pop3Fogado's dot-stuffing on CRLF +
            ' "." relies on.
            m.WriteTo(New MimeKit.FormatOptions() With {.NewLineFormat = MimeKit.NewLineFormat.Dos}, s)
            Return Text.Encoding.UTF8.GetString(s.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Opens the robot through the Email menu, enters the local POP3 settings, runs the e-mail task
    ''' and waits for it to finish. The balloon's text is returned through ByRef cJelentes and the
    ''' balloon is closed. Returns the robot window so the caller can read its log and stop it.
    ''' </summary>
    Private Function RobotLevelekkel(nPop3Port As Integer, ByRef cJelentes As String) As frm_Robot
        ' An empty notification address in the registry marks the first start, when the robot
        ' opens its settings window by itself.
        Dim lElsoInditas As Boolean = p.UI(Function() pt.RegRead_AB("robot_txt_ErtesitesiEmailCim", "", True, 0) = "")
        p.Menu("EmailToolStripMenuItem")
        If Not lElsoInditas Then
            Dim r0 = p.Ablak(Of frm_Robot)()
            ' On later starts the settings window is opened with the Beállítás button.
            p.Indit(Sub() r0.cmd_Beallitas.PerformClick())
        End If
        Dim b = p.Ablak(Of frm_Robot_Beallitas)()
        p.UI(Sub()
                 ' Points the robot at the local server: localhost, the given port, a user name
                 ' and password, and a notification address.
                 b.txt_EmailSzerverNeve.Text = "localhost"
                 b.nud_EmailSzerverPort.Value = nPop3Port
                 b.txt_EmailSzerverUser.Text = "robot"
                 b.txt_EmailSzerverPassword.Text = "titok"
                 b.txt_ErtesitesiEmailCim.Text = "iroda@pelda.example"
             End Sub)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        Dim r = p.Ablak(Of frm_Robot)()
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        ' Waits until the log reports that scheduling has started before running the task by hand.
        p.Varj(Function() p.UI(Function() r.txt_Log.Text.Contains("Ütemezés elindítva")))
        p.Indit(Sub() r.EmailFeladadatFuttatásaToolStripMenuItem.PerformClick())
        ' The run is over when the log reports the txt processing step and cmd_MostCsinald is
        ' enabled again; up to 120 seconds.
        p.Varj(Function() p.UI(Function() r.txt_Log.Text.Contains("Bizonylatok elkészítése txt fájlokból.") AndAlso r.cmd_MostCsinald.Enabled), 120)
        Dim bub As Form = Nothing
        p.Varj(Function()
                   ' The balloon is found by its type name, since only the name is known here.
                   bub = p.UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "BalloonWindow"))
                   Return bub IsNot Nothing
               End Function)
        cJelentes = p.UI(Function() bub.Text)
        p.UI(Sub() bub.Close())
        Return r
    End Function

    ' A robot két rendelés levelet kap; az egyikben a kötelező [_VEVOCIM] üres. Azt a robot
    ' elutasítja és a hibás fájlok naplójába írja (ahogy a Fájl menüpont is), a másikból számla készül.
    <Fact>
    Public Sub J_DOC_20_Robot_ures_kotelezo_adatu_rendelest_nem_szamlaz()
        ' cHibas is built from the current time, so each run uses a new azonosító.
        Dim aLevel As New List(Of String), cHibas = "DTE-H" & Now.ToString("MMddHHmmss")   ' a robot munkamappája megmarad: egyedi azonosító
        For Each a In {({"DTE-2", MostProgram.BizonylatFajl("DTE-2", "vevo.robot@pelda.example")}), ({cHibas, MostProgram.BizonylatFajl(cHibas).Replace("[_VEVOCIM]Fő utca 2.", "[_VEVOCIM]")})}
            ' Each message is dated Now plus its position in seconds, so the two send times
            ' differ.
            aLevel.Add(RendelesLevel(a(0), a(1), Now.AddSeconds(aLevel.Count)))
        Next
        Using pop As New Pop3Fogado(aLevel.ToArray()), smtp As New SmtpFogado()
            p.SmtpBeallitas(smtp.Port)
            Dim cJelentes As String = Nothing
            Dim r = RobotLevelekkel(pop.Port, cJelentes)
            Assert.Contains("Letöltött és szerverről törölt emailek száma: 2", p.UI(Function() r.txt_Log.Text))
            Assert.Equal("Elkészítettem 1 számlát.", cJelentes)
            Assert.Equal("2000|2540|False", p.FajlbolSzamla("DTE-2"))
            ' An empty string means no invoice was made from the faulty order.
            Assert.Equal("", p.FajlbolSzamla(cHibas))
            ' A hibás rendelés fájlja és naplósora a robot munkamappájának HIBAS mappájában.
            Dim cMappa = p.UI(Function() r.tsl_LogFileneve.Text) & "TXT\HIBAS\"
            ' Exactly one file in HIBAS must contain this order's azonosító.
            Dim cFajl = IO.Directory.GetFiles(cMappa, "*.txt").Single(Function(x) IO.File.ReadAllText(x).Contains("[WEBES_AZONOSITO]" & cHibas))
            ' The log line is the file name, a tab and the error message naming the empty tag.
            Assert.Contains(IO.Path.GetFileName(cFajl) & vbTab & "A szövegfájl tartalma hibás. Kötelező adat üres értékkel szerepel: [_VEVOCIM]", IO.File.ReadAllLines(cMappa & "_hibas.txt"))
            p.Indit(Sub() r.cmd_Leallit.PerformClick())
            p.Varj(Function() p.UI(Function() r.IsDisposed OrElse Not r.Visible))
        End Using
        p.NincsHiba()
    End Sub

    ' A robot két rendelés levelet kap azonos küldési időponttal; mindkettőből számla készül (az .eml
    ' fájl neve az időpontból képződik, a második nem írhatja felül az elsőt).
    <Fact>
    Public Sub J_DOC_20_Robot_azonos_idopontu_levelekbol_mindket_szamla_elkeszul()
        ' Both messages get the same dKuldes.
        Dim cId = Now.ToString("MMddHHmmss"), dKuldes = DateTimeOffset.Now, aLevel As New List(Of String)
        For Each cAzon In {"DTE-A" & cId, "DTE-B" & cId}
            aLevel.Add(RendelesLevel(cAzon, MostProgram.BizonylatFajl(cAzon, "vevo.robot@pelda.example"), dKuldes))
        Next
        ' Két számla, két PDF-es levél a vevőnek: a fogadó több levelet is fogad.
        Using pop As New Pop3Fogado(aLevel.ToArray()), smtp As New SmtpFogado()
            p.SmtpBeallitas(smtp.Port)
            Dim cJelentes As String = Nothing
            Dim r = RobotLevelekkel(pop.Port, cJelentes)
            Assert.Contains("Letöltött és szerverről törölt emailek száma: 2", p.UI(Function() r.txt_Log.Text))
            Assert.Equal("Elkészítettem 2 számlát.", cJelentes)
            ' Two invoices, so the receiver holds two messages.
            Assert.Equal(2, smtp.Levelek.Count)
            Assert.Equal("2000|2540|False", p.FajlbolSzamla("DTE-A" & cId))
            Assert.Equal("2000|2540|False", p.FajlbolSzamla("DTE-B" & cId))
            p.Indit(Sub() r.cmd_Leallit.PerformClick())
            p.Varj(Function() p.UI(Function() r.IsDisposed OrElse Not r.Visible))
        End Using
        p.NincsHiba()
    End Sub

    ' Csoportos számlák nyomtatása: a csoportos számlákra szűrt listában két kijelölt számla a
    ' választott (PDF) nyomtatóra mind kinyomtatódik.
    <Fact>
    Public Sub J_DOC_31_Csoportos_szamlak_nyomtatasa_a_kijeloltek()
        Dim nTetel = p.Tetel("Teszt havidíj", 5000D)
        Dim aSorszam As New List(Of String)
        For i = 1 To 2
            Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Teszt Csoporttag " & i & " Kft."), nTetel, i)
            ' The invoice is marked as a group invoice directly in the database.
            p.Sql("UPDATE pt_m_bizonylat_fej SET [Csoportos számla]=TRUE WHERE [id]=?", nFej)
            ' Sorszámok are collected in creation order.
            aSorszam.Add(CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej)))
        Next
        p.Menu("CsoportosSzámlákNyomtatásaToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' A csoportos szűrő a megjelenéskor tölti újra a listát.
        p.Tetlen()
        p.Varj(Function() aSorszam.All(Function(c) p.RacsErtekek(f.UsrGrd_Bizonylatok, "Bizonylat sorszám").Contains(c)))
        p.UI(Sub()
                 Dim g = f.UsrGrd_Bizonylatok.DataGridView1
                 Dim aSor = g.Rows.Cast(Of DataGridViewRow)().Where(Function(x) aSorszam.Contains(CStr(x.Cells("Bizonylat sorszám").Value))).ToList()
                 ' The first row becomes current, the selection is cleared, and then exactly the
                 ' two invoice rows are selected.
                 g.CurrentCell = aSor(0).Cells("Bizonylat sorszám")
                 g.ClearSelection()
                 aSor.ForEach(Sub(x) x.Selected = True)
             End Sub)
        Assert.Equal(2, p.UI(Function() f.UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count))
        ' dKezdes is passed to UjPdfSzoveg together with each sorszám.
        Dim dKezdes = Now
        p.Indit(Sub() f.AktuálisBizonylatNyomtatásaToolStripMenuItem.PerformClick())
        Dim v = p.Ablak(Of frm_x_NyomtatoValaszto)()
        ' The chooser's info label must report two selected invoices.
        Assert.Contains("Összesen kijelölve: 2", p.UI(Function() v.Usr_Info_label1.Szoveg))
        ' The printer entry named exactly PDF is chosen.
        p.UI(Sub() v.cmb_Nyomtato.SelectedIndex = v.cmb_Nyomtato.FindStringExact("PDF"))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        For Each c In aSorszam
            Assert.Contains(c, MostProgram.UjPdfSzoveg(dKezdes, c))
        Next
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

End Class

''' <summary>
''' Helyi POP3 postafiók a teszthez, SSL-lel (a program így kapcsolódik): önaláírt "localhost"
''' tanúsítvány (openssl), amelyet a gép megbízhatónak ismer (a felhasználó Mono tanúsítványtárában,
''' a végén törölve). A megadott leveleket adja (STAT, RETR); a DELE-vel jelöltek a QUIT-kor törlődnek.
''' Minden kapcsolatot külön szálon szolgál ki.
''' </summary>
Public Class Pop3Fogado
    Inherits TcpFogado

    ''' <summary>
    ''' A folder per instance, named with a GUID, holding the key, the certificate and the PKCS#12
    ''' file. Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly cMappa As String = IO.Path.Combine(IO.Path.GetTempPath(), "pop3_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Path of the certificate copy in the trust store; Dispose deletes it.
    ''' </summary>
    Private ReadOnly cMegbizhato As String
    Private ReadOnly Tanusitvany As Security.Cryptography.X509Certificates.X509Certificate2
    ''' <summary>
    ''' Public so tests can check which messages remain. Connection threads read and change it only
    ''' under SyncLock Levelek.
    ''' </summary>
    Public ReadOnly Levelek As New List(Of String)

    ''' <summary>
    ''' Order matters: messages are stored, the folder is created, openssl writes the key and
    ''' certificate, the pfx is built from them and loaded, and only then is the PEM copied into the
    ''' trust store.
    ''' </summary>
    Public Sub New(ParamArray aLevelek() As String)
        Levelek.AddRange(aLevelek)
        IO.Directory.CreateDirectory(cMappa)
        ' Self-signed certificate for CN and SAN localhost, valid for two days, with an
        ' unencrypted private key (-nodes).
        Openssl("req -x509 -newkey rsa:2048 -nodes -keyout k.pem -out c.pem -days 2 -subj /CN=localhost -addext subjectAltName=DNS:localhost")
        ' Packs the key and certificate into c.pfx, which X509Certificate2 loads together with the
        ' private key needed for the server side of TLS.
        Openssl("pkcs12 -export -out c.pfx -inkey k.pem -in c.pem -passout pass:x -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1")
        Tanusitvany = New Security.Cryptography.X509Certificates.X509Certificate2(IO.Path.Combine(cMappa, "c.pfx"), "x")
        ' The trust folder under ApplicationData at .mono/new-certs/Trust is created if it is
        ' missing.
        Dim cTar = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono", "new-certs", "Trust")
        IO.Directory.CreateDirectory(cTar)
        ' The copy is named after the certificate's OpenSSL subject hash with ".0" appended.
        cMegbizhato = IO.Path.Combine(cTar, Openssl("x509 -hash -noout -in c.pem").Trim() & ".0")
        ' Overwrite is True, so a leftover file with the same hash is replaced.
        IO.File.Copy(IO.Path.Combine(cMappa, "c.pem"), cMegbizhato, True)
    End Sub

    Private Function Openssl(cParameterek As String) As String
        ' The working directory is cMappa, so the relative file names in the arguments land in
        ' this instance's folder.
        Using pr = Process.Start(New ProcessStartInfo("openssl", cParameterek) With {.UseShellExecute = False, .WorkingDirectory = cMappa, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim c = pr.StandardOutput.ReadToEnd()
            pr.StandardError.ReadToEnd()
            ' Standard output is returned only after the process has exited; the error output is
            ' read and dropped.
            pr.WaitForExit()
            Return c
        End Using
    End Function

    ''' <summary>
    ''' Called for each accepted connection, and serves one POP3 session over TLS until QUIT or
    ''' disconnect.
    ''' </summary>
    Protected Overrides Sub Kiszolgal(c As Net.Sockets.TcpClient)
        ' Any exception, such as a failed handshake, a dropped connection or a bad message number,
        ' ends this session silently.
        Try
            Using k = c, s As New Net.Security.SslStream(k.GetStream())
                ' Server authentication with TLS 1.2 only, no client certificate and no revocation
                ' check.
                s.AuthenticateAsServer(Tanusitvany, False, Security.Authentication.SslProtocols.Tls12, False)
                ' CRLF line ends and AutoFlush, so each reply is sent as soon as it is written.
                Dim r As New IO.StreamReader(s), w As New IO.StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("+OK teszt")
                Dim aTorlendo As New List(Of String)
                Do
                    ' ReadLine returns Nothing when the client closes. That is treated as QUIT, so
                    ' pending deletions still take effect.
                    Dim a = If(r.ReadLine(), "QUIT").Split(" "c)
                    ' Each command runs under the lock on Levelek, so parallel sessions and the
                    ' test see a consistent list.
                    SyncLock Levelek
                        Select Case a(0).ToUpperInvariant()
                            ' CAPA lists only USER, followed by the terminating "." line.
                            Case "CAPA" : w.WriteLine("+OK" & vbCrLf & "USER" & vbCrLf & ".")
                            ' STAT returns the message count and the sum of the message string
                            ' lengths.
                            Case "STAT" : w.WriteLine("+OK " & Levelek.Count & " " & Levelek.Sum(Function(x) x.Length))
                            ' RETR numbers are 1-based. A "." at the start of a line is doubled
                            ' after each CRLF, as POP3 requires. TrimEnd removes trailing
                            ' whitespace before the terminating "." line is appended.
                            Case "RETR" : w.WriteLine("+OK" & vbCrLf & Levelek(CInt(a(1)) - 1).Replace(vbCrLf & ".", vbCrLf & "..").TrimEnd() & vbCrLf & ".")
                            Case "DELE"
                                ' DELE only records the message text; removal happens at QUIT.
                                aTorlendo.Add(Levelek(CInt(a(1)) - 1))
                                w.WriteLine("+OK")
                            Case "QUIT"
                                ' Remove deletes the first equal string, so each recorded deletion
                                ' removes one message even when two texts are identical.
                                aTorlendo.ForEach(Sub(x) Levelek.Remove(x))
                                w.WriteLine("+OK")
                                Exit Do
                            ' UIDL is answered with an error.
                            Case "UIDL" : w.WriteLine("-ERR nincs")
                            ' Other commands, such as USER and PASS, are accepted with +OK.
                            Case Else : w.WriteLine("+OK")
                        End Select
                    End SyncLock
                Loop
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The base class is disposed first; then the trusted certificate copy and the temp folder are
    ''' deleted.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        IO.File.Delete(cMegbizhato)
        IO.Directory.Delete(cMappa, True)
    End Sub
End Class
