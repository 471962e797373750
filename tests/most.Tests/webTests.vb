' End-to-end UI tests that drive the running application the way a user would: reports, invoice
' export, EDI and file imports, webshop exchange, master-data editors and settings. After each
' action they assert on grid rows, database values, printed PDF text or generated files. The
' constructor closes leftover windows and, once per process, seeds customers, items and invoices,
' creating the invoices through the program's own editor. The Sorszam dictionary maps each
' test-side invoice name to the number the program assigned, and report expectations are built
' from it. Helpers open a report from its menu, wait for its load timer, set the period and poll
' the grid with VarSorok. Control reads and writes are wrapped in p.UI, and clicks that lead to a
' dialog are started with p.Indit and then answered with p.Valasz, p.FajlValasztas, p.VartHiba or
' p.NyomtatasPdfbe.
Imports most

''' <summary>
''' Lekérdezések és kimutatások (J-REP-*): a menüpont a lekérdező ablakot nyitja; a kiállított
''' számlák (2020. március, a többi teszt adataitól elkülönítve) egyszer kerülnek az adatbázisba,
''' ahogy a számlázás menti őket (fej + tételek). A szűrőket a felhasználó módján állítja be.
''' </summary>
<Collection("Most")>
Public Class webTests

    ''' <summary>
    ''' Supplied through the constructor for the "Most" collection and shared by all tests in it;
    ''' every helper in this class reaches the application through this field.
    ''' </summary>
    Private ReadOnly p As MostProgram
    ''' <summary>
    ''' Shared rather than per instance: xUnit builds a new instance for each test, and the seed
    ''' data must go in only once, because a second run of Szamlak would duplicate the customers and
    ''' double every expected total.
    ''' </summary>
    Private Shared lAdatok As Boolean = False
    ''' <summary>
    ''' Bounds of the test month used when Idoszak or Grafikon get no explicit period. The seeded
    ''' invoices are back-dated into it, so invoices other tests create today fall outside these
    ''' reports.
    ''' </summary>
    Private Shared ReadOnly dTol As New Date(2020, 3, 1), dIg As New Date(2020, 3, 31)

    ''' <summary>
    ''' Runs before each test: it first returns the UI to the main window, then seeds the shared
    ''' data if it is not there yet.
    ''' </summary>
    Public Sub New(program As MostProgram)
        p = program
        p.UI(Sub()
                 ' The snapshot is taken with ToList because closing a form removes it from
                 ' Application.OpenForms, which would break a live enumeration. Reverse walks from
                 ' the most recently opened form back to the oldest.
                 For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                     ' The main window and forms of the two excluded types stay open, and hidden
                     ' forms are skipped, so only windows a previous test left on screen are
                     ' closed.
                     If f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible Then f.Close()
                 Next
             End Sub)
        ' The flag is set only after Szamlak returns, so if seeding throws, the next test's
        ' constructor tries again.
        If Not lAdatok Then
            Szamlak()
            lAdatok = True
        End If
    End Sub

#Region "Adatok és segédek"
    ' Három ügyfél, egy tételcsoport (a csavar beszerzési ára 60, készlete 200). A számlák a Számlázás > Új számla készítése
    ' szerkesztőjével készülnek: négy forintos (a negyediket a Bizonylat műveletek érvényteleníti), egy euróé
    ' (100 EUR, a felhasználó adta 392,50-es árfolyamon), és egy félbehagyott (tmp), csak a szerkesztő írta mezőkkel.
    ' Alfa: 2 számla, nettó 6000+500, bruttó 7620+635; Béta: 1 érvényes számla, nettó 10000, bruttó 12700;
    ' Euró: nettó 39250, ÁFA 10597,5, bruttó 49847,5 (KV és HUF).
    Private Shared ReadOnly Sorszam As New Dictionary(Of String, String)   ' a számla neve a tesztben (WT-1…) → a program adta sorszáma
    ''' <summary>
    ''' Master data goes in by plain SQL (Beszur returns the new id through RETURNING), while the
    ''' invoices go through the editor, so their headers, lines, totals and numbers come from the
    ''' program itself. The order matters: stock and the day's exchange rate must exist before the
    ''' editor runs, and WT-4 must be recorded before it can be voided.
    ''' </summary>
    Private Sub Szamlak()
        ' One parameterised template for the three customers: only the name and the customer code
        ' vary; tax numbers are empty and the address is a fixed literal.
        Dim cUgyfel = "INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód],[Adószám],[Adószám közösségi],[Számlázási település],[Számlázási irányítószám],[Számlázási ország],[Számlázási cím]) VALUES (?,?,'','','Budapest','1111','Magyarország','Fő utca 1.') RETURNING [id]"
        Dim nAlfa = Beszur(cUgyfel, "Alfa Webteszt Kft", "WT1")
        Dim nBeta = Beszur(cUgyfel, "Béta Webteszt Bt", "WT2")
        Dim nEuro = Beszur(cUgyfel, "Euró Webteszt Kft", "WT4")
        Dim nCsop = Beszur("INSERT INTO pt_t_tetel_csoport ([Tétel csoport]) VALUES ('WT csavarok') RETURNING [id]")
        ' Item template with five placeholders: name, group id, purchase price and two service
        ' flags. The unit of measure is the lowest existing id and the VAT rate the first 27%
        ' rate, so no fixed ids are needed.
        Dim cTetel = "INSERT INTO pt_t_tetel ([Megnevezés],[pt_t_tetel_csoport_id],[Beszerzési nettó egységár],[Szolgáltatás (nem vezet készletet)],[Szolgáltatás],[pt_t_mennyisegiegyseg_id],[pt_t_afakulcs_id],[Pénznem]) " &
                     "VALUES (?,?,?,?,?,(SELECT MIN([id]) FROM pt_t_mennyisegiegyseg),(SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 ORDER BY [id] LIMIT 1),'HUF') RETURNING [id]"
        ' The only stock-keeping item, in the "WT csavarok" group with purchase price 60; the
        ' margin report later subtracts quantity × 60 from its sales.
        Dim nCsavar = Beszur(cTetel, "WT csavar", nCsop, 60, False, False)
        ' Services get group id 0 and price 0; in the group report they end up in the row with an
        ' empty group name, and their margin equals their net sales.
        Dim nMunka = Beszur(cTetel, "WT munkadíj", 0, 0, True, True)
        Dim nTanacs = Beszur(cTetel, "WT tanácsadás", 0, 0, True, True)
        ' A csavar készlete a raktár(ak)ban; a napi EUR árfolyam (a szerkesztő ezt ajánlja; a bank szerverét a teszt nem éri el).
        p.Sql("INSERT INTO pt_raktar_keszlet ([Mennyiség],[pt_t_raktarak_id],[pt_t_tetel_id]) SELECT 200,[id],? FROM pt_t_raktarak", nCsavar)
        ' The NOT EXISTS guard keeps at most one EUR rate per day. Because 400 differs from the
        ' 392.50 typed into the invoices, results show which rate was used: 100 EUR is 39250 at
        ' the invoice rate but 40000 at the day's rate.
        p.Sql("INSERT INTO pt_arfolyam ([Dátum],[Pénznem],[Bázis pénznem],[Árfolyam]) SELECT CURRENT_DATE,'EUR','HUF',400 WHERE NOT EXISTS (SELECT 1 FROM pt_arfolyam WHERE [Dátum]=CURRENT_DATE AND [Pénznem]='EUR')")
        ' Alfa's first invoice: 10 screws × 100 + 1 labour × 5000 = 6000 net, 1620 VAT, 7620 gross
        ' at 27%.
        Szamla("WT-1", "HUF számlák", nAlfa, New Date(2020, 3, 5), 1, {nCsavar, 10, 100}, {nMunka, 1, 5000})
        ' Alfa's second invoice: 5 × 100 = 500 net, 135 VAT, 635 gross; Alfa's totals become 6500
        ' net and 8255 gross.
        Szamla("WT-2", "HUF számlák", nAlfa, New Date(2020, 3, 10), 1, {nCsavar, 5, 100})
        ' Béta's valid invoice: 2 × 5000 = 10000 net, 2700 VAT, 12700 gross; the courier tests
        ' later select it by its number.
        Szamla("WT-3", "HUF számlák", nBeta, New Date(2020, 3, 12), 1, {nMunka, 2, 5000})
        ' 100 × 90 = 9000 net, 2430 VAT, 11430 gross. It is voided below, so each report shows
        ' whether it counts voided invoices.
        Szamla("WT-4", "HUF számlák", nBeta, New Date(2020, 3, 15), 1, {nCsavar, 100, 90})
        ' 100 EUR at the typed rate 392.5 gives 39250 net in HUF, 10597.5 VAT and 49847.5 gross.
        Szamla("WT-E1", "EUR számlák", nEuro, New Date(2020, 3, 18), 392.5D, {nTanacs, 1, 100})
        ' The search period must contain WT-4's issue date, otherwise the original's row cannot be
        ' selected in the invoice list.
        Ervenytelenites("WT-4", dTol, dIg)
        ' Félbehagyott (tmp) számla, ahogy rögzítés előtt áll: csak a szerkesztő írta mezőkkel.
        Dim nFej = Beszur("INSERT INTO pt_m_bizonylat_fej ([tmp],[pt_x_bizonylattipus_id],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[pt_t_ugyfel_id],[Ügyfél neve],[Pénznem],[Pénznem KV],[Árfolyam],[Árfolyam HUF]," &
                          "[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Fizetési mód]) VALUES (TRUE,3,'2020-03-16','2020-03-16','2020-03-24',?,'Béta Webteszt Bt','HUF','HUF',1,1,9000,2430,11430,'Utalás') RETURNING [id]", nBeta)
        ' The line repeats the header totals: 9000 net + 2430 VAT = 11430 gross, at rate 27 and
        ' VAT name "27%".
        p.Sql("INSERT INTO pt_m_bizonylat_tetel ([pt_m_bizonylat_fej_id],[pt_t_tetel_id],[Tétel megnevezés],[Mértékegység],[Mennyiség],[Tétel nettó egységár],[Tétel nettó érték],[Tétel ÁFA érték],[Tétel bruttó érték],[ÁFA kulcs],[ÁFA neve]) " &
              "VALUES (?,?,'WT csavar','db',100,90,9000,2430,11430,27,'27%')", nFej, nCsavar)
        ' Bejövő számla: nettó 2000, bruttó 2540, levonható ÁFA 540.
        Dim nBe = Beszur("INSERT INTO pt_bejovoszamla_fej ([Bizonylat sorszám],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[Ügyfél neve],[Pénznem],[Pénznem KV],[Árfolyam],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Bizonylat levonható ÁFA],[Törölt]) " &
                         "VALUES ('WT-B1','2020-03-20','2020-03-20','2020-03-28','Gamma Webteszt Zrt','HUF','HUF',1,2000,540,2540,540,FALSE) RETURNING [id]")
        ' A single line carrying the same amounts as the header, so header and line sums agree.
        p.Sql("INSERT INTO pt_bejovoszamla_tetel ([pt_bejovoszamla_fej_id],[ÁFA kulcs],[Nettó érték],[ÁFA érték],[Bruttó érték],[Levonható ÁFA]) VALUES (?,27,2000,540,2540,540)", nBe)
    End Sub

    ''' <summary>
    ''' Runs a scalar query and converts the first value with CInt; callers use it with INSERT ...
    ''' RETURNING [id] to get the key of the new row.
    ''' </summary>
    Private Function Beszur(cSql As String, ParamArray a() As Object) As Integer
        Return CInt(p.SqlErtek(cSql, a))
    End Function

    ' Számla a Számlázás > Új számla készítése szerkesztőjével: tömb, ügyfél, Utalás; tételenként a tétel adatlapon
    ' {tétel id, mennyiség, nettó egységár}; devizás tömbben a felhasználó megadja az árfolyamot; Rögzítés és nyomtatás.
    ' A kelt a rögzítés napja: dKelt megadásakor a teszt csak a dátumait teszi át (a márciusi időszak elkülönül a többi
    ' teszt mai számláitól). A sorszám a Sorszam(cNev)-be kerül.
    Private Sub Szamla(cNev As String, cTomb As String, nUgyfel As Integer, dKelt As Date, nArfolyam As Decimal, ParamArray aTetelek()() As Object)
        ' Opens the new-invoice editor from its menu item on the named document block; the
        ' returned form is filled line by line below.
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", cTomb)
        ' Runs from 1 so that after the i-th line is saved the grid should hold exactly i rows,
        ' which is the wait condition below.
        For i = 1 To aTetelek.Length
            ' The row and its index are copied into locals declared inside the loop, so each
            ' lambda below captures its own values instead of the shared loop variable.
            Dim sor = aTetelek(i - 1), n = i
            ' Each line gets its own item sheet, opened for the given customer.
            Dim ta = p.TetelAdatlap(f, nUgyfel)
            ' The triple is {item id, quantity, net unit price}; CDec accepts both the Integer and
            ' the Decimal literals the callers pass, e.g. 8.4D.
            p.UI(Sub()
                     ta.Usrcmb_Tetel.SelectedValue = sor(0)
                     ta.nud_Mennyiseg.Value = CDec(sor(1))
                     ta.nud_EarNetto.Value = CDec(sor(2))
                 End Sub)
            p.Indit(Sub() ta.cmd_Rendben.PerformClick())
            ' A sor mentése az adatlap bezárása után (DoEvents mellett) fut: a következő sor csak akkor jöhet, ha már a rácsban van.
            p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = n))
            p.Tetlen()
        Next
        ' A rate of exactly 1 marks a HUF block, so the field is left alone; for EUR the typed
        ' 392.5 replaces the editor's default, which would be the day's 400.
        If nArfolyam <> 1 Then p.UI(Sub() f.Usr_ArfolyamBeviteliMezo_HUF.nud_Arfolyam.Value = nArfolyam)
        ' The header id is read from the editor before recording; the date update and the number
        ' lookup below both use it.
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Rogzites(f)
        ' Nothing for a Date is its default value, and callers pass it to keep the recording day's
        ' dates. Otherwise issue and delivery become dKelt and the deadline dKelt + 8 days, e.g.
        ' an invoice issued on the 5th is due on the 13th.
        If dKelt <> Nothing Then p.Sql("UPDATE pt_m_bizonylat_fej SET [Kelt]=?,[Teljesítés dátuma]=?,[Fizetési határidő]=? WHERE [id]=?", dKelt, dKelt, dKelt.AddDays(8), nFej)
        ' The assigned number is read back from the header and stored under the test name;
        ' assigning through the indexer replaces an existing entry instead of throwing.
        Sorszam(cNev) = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
    End Sub

    ' Mai euró számla a szerkesztővel, a saját új vevőjének (más vevő nyitott tételeire a szerkesztő rákérdezne): WT tanácsadás
    ' 2 × 100 és 5 × 8,40 EUR (27%), 392,50-es árfolyamon.
    Private Sub EuroSzamla(cNev As String)
        ' The item id is looked up by name because Szamlak keeps its ids in locals only.
        Dim nTanacs = CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='WT tanácsadás'"))
        ' Two lines of the same item: 2 × 100 + 5 × 8.40 = 242 EUR net, 307.34 gross. The customer
        ' comes from p.Ugyfel with a name built from cNev, and Nothing keeps today's dates.
        Szamla(cNev, "EUR számlák", p.Ugyfel(cNev & " Webteszt Kft"), Nothing, 392.5D, {nTanacs, 2, 100}, {nTanacs, 5, 8.4D})
    End Sub

    ' Érvénytelenítés a Számlák megtekintése ablakban (az időszak a számla keltjére szűrve), nyomtatás nélkül: az
    ' érvénytelenítő számla kelte a mai nap, teljesítése és árfolyama az eredetié.
    Private Sub Ervenytelenites(cNev As String, dT As Date, dI As Date)
        ' dT..dI must contain the original's issue date, otherwise the row with its number cannot
        ' be selected.
        Dim f = SzamlaKivalasztasa(cNev, dT, dI)
        p.Ervenytelenites(f)
        p.UI(Sub() f.Close())
        ' The voiding invoice is found through its link column pointing at the original, which is
        ' itself found by the stored number; the key suffix " érvénytelenítő" is how tests fetch
        ' its number later.
        Sorszam(cNev & " érvénytelenítő") = CStr(p.SqlErtek("SELECT e.[Bizonylat sorszám] FROM pt_m_bizonylat_fej e JOIN pt_m_bizonylat_fej f ON f.[id]=e.[Érvénytelenített számla pt_m_bizonylat_fej_id] WHERE f.[Bizonylat sorszám]=?", Sorszam(cNev)))
    End Sub

    ' Számlázás > Számlák megtekintése (Bizonylat műveletek): minden pénznem, a kelt időszaka, a számla sora kiválasztva.
    Private Function SzamlaKivalasztasa(cNev As String, dT As Date, dI As Date) As frm_M_BizonylatMuveletek
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' Index 0 of the currency combo lists every currency, so the EUR invoices can be found
        ' too.
        p.UI(Sub() f.cmb_Penznem.SelectedIndex = 0)   ' minden pénznem (az alapértelmezett a forint)
        Idoszak(f.Usr_DatumTolIg1, dT, dI)
        ' The row is matched on the stored number, so Sorszam(cNev) must already be filled by
        ' Szamla.
        p.RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", Sorszam(cNev))
        Return f
    End Function

    ' A kiválasztott számla NAV XML-je a Bizonylat műveletek menüpontjával, a mentés ablakban megadott fájlba: az
    ' XML elemek értékei elemnév szerint.
    Private Function NavXml(cNev As String, dT As Date, dI As Date, m As Func(Of frm_M_BizonylatMuveletek, ToolStripMenuItem)) As ILookup(Of String, String)
        ' Ticks make the file name unique per call, so two XML tests cannot read each other's
        ' output.
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "wt_nav_" & Now.Ticks & ".xml")
        Dim f = SzamlaKivalasztasa(cNev, dT, dI)
        ' The menu item is passed as a selector because the form exists only after
        ' SzamlaKivalasztasa returns; the click is started with p.Indit and its save dialog gets
        ' the path through p.FajlValasztas.
        p.Indit(Sub() m(f).PerformClick())
        p.FajlValasztas(cFajl)
        p.Varj(Function() p.UI(Function() IO.File.Exists(cFajl)))   ' a UI szálon: a menüpont kezelője addigra végzett
        ' Keys are element local names, so namespaces do not matter. Repeated elements keep
        ' document order: an invoice with two lines yields two lineNetAmountHUF values in line
        ' order.
        Dim x = XDocument.Load(cFajl).Descendants().ToLookup(Function(e) e.Name.LocalName, Function(e) e.Value)
        ' The lookup holds only strings taken from the loaded document, so the file can be deleted
        ' before the lookup is used.
        IO.File.Delete(cFajl)
        p.UI(Sub() f.Close())
        Return x
    End Function

    ' A menüpont megnyitja a lekérdező ablakot; megvárja, hogy a betöltése (tmr_Load) lefusson.
    Private Function Lekerdezes(Of T As Form)(cMenu As String) As T
        p.Menu(cMenu)
        Dim f = p.Ablak(Of T)()
        ' The timer is looked up by reflection because T is known only to be a Form; the flags
        ' cover public and non-public instance properties. A type without tmr_Load gets Nothing
        ' from GetProperty, and GetValue then throws.
        Dim tmr = CType(f.GetType().GetProperty("tmr_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f), Timer)
        ' A disabled load timer is taken as the end of loading; the timer's Enabled flag is read
        ' through p.UI like any other control state.
        p.Varj(Function() p.UI(Function() Not tmr.Enabled))
        Return f
    End Function

    ' Az időszak beállítása a dátumválasztókon (a felhasználó módján, minden változás frissít).
    Private Sub Idoszak(d As usr_DatumTolIg, Optional dT As Date = Nothing, Optional dI As Date = Nothing)
        p.UI(Sub()
                 ' An explicit date equal to Date's default counts as omitted and falls back to
                 ' dTol or dIg, so a caller cannot ask for that exact date.
                 d.chk_NeLegyenDatumSzures.Checked = False
                 d.dtp_UsrTol.Value = If(dT = Nothing, dTol, dT)
                 d.dtp_UsrIg.Value = If(dI = Nothing, dIg, dI)
             End Sub)
    End Sub

    ' A táblázat sorai "oszlop1|oszlop2|…" alakban (a megadott oszlopok értékei, számok kerekítve).
    Private Function Sorok(g As usr_datagridview, ParamArray aOszlopok() As String) As List(Of String)
        ' The new-row placeholder is skipped. Each raw cell value goes through MostProgram.Ertek,
        ' so rows compare as text, e.g. 49847.5. The whole read runs in one p.UI call, so a row
        ' cannot mix two refreshes.
        Return p.UI(Function() g.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
            Function(r) String.Join("|", aOszlopok.Select(Function(c) MostProgram.Ertek(r.Cells(c).Value)))).ToList())
    End Function

    ' Vár, amíg a táblázat a várt sorokat mutatja (a frissítés a UI szálon fut), és visszaadja őket
    ' (csak azokat a sorokat, amelyek első oszlopa a vártak között szerepel: a többi teszt adatai kimaradnak).
    Private Function VarSorok(g As usr_datagridview, aVart As IEnumerable(Of String), ParamArray aOszlopok() As String) As List(Of String)
        ' Declared outside the wait so the last snapshot survives a timeout and is still returned.
        Dim a As List(Of String) = Nothing
        Try
            p.Varj(Function()
                       ' Rows are kept on their first column only: with expected "Alfa Webteszt
                       ' Kft|6500|8255", any Alfa row stays whatever its numbers, so a wrong total
                       ' remains in the result instead of being filtered away.
                       a = Sorok(g, aOszlopok).Where(Function(s) aVart.Any(Function(v) v.Split("|"c)(0) = s.Split("|"c)(0))).ToList()
                       ' The comparison ignores order but counts duplicates: two Alfa rows cannot
                       ' match a single expected Alfa row.
                       Return a.OrderBy(Function(x) x).SequenceEqual(aVart.OrderBy(Function(x) x))
                   End Function, 15)
        Catch ex As TimeoutException
        End Try
        Return a
    End Function
#End Region

    <Fact>
    Public Sub J_REP_09_Vevo_forgalom_bizonylatok_alapjan()
        ' Customer turnover from documents over the test month, then narrowed to one customer.
        Dim f = Lekerdezes(Of frm_l_VevoForgalomBizonylatokAlapjan)("VevőForgalomBizonylatokAlapjánToolStripMenuItem1")
        Idoszak(f.Usr_DatumTolIg1)
        ' Az euró számla forintban (KV), a rögzített 392,50-es árfolyamán.
        Dim aVart = {"Alfa Webteszt Kft|6500|8255", "Béta Webteszt Bt|10000|12700", "Euró Webteszt Kft|39250|49847.5"}
        ' aVart is written in sorted order, so only the grid result needs sorting.
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Ügyfél neve", "Nettó érték KV", "Bruttó érték KV").OrderBy(Function(x) x))
        ' Ügyfélre szűrve csak az övé marad.
        p.UI(Sub() f.Usr_ComboKeresovel1.SelectedValue = CInt(p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='WT2'")))
        ' A single expected row needs no sorting; any other row of Béta or of another customer
        ' would make the lists differ.
        Assert.Equal({"Béta Webteszt Bt|10000|12700"}, VarSorok(f.Usr_datagridview1, {"Béta Webteszt Bt|10000|12700"}, "Ügyfél neve", "Nettó érték KV", "Bruttó érték KV"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Korábbi változat adatbázisa: a számlafej nézete még a tábla tárolt (ki nem töltött) KV oszlopait mutatja; a
    ' bejelentkezés újraépíti a nézeteket, és a Vevő forgalom az euró számlát is forintban adja.
    <Fact>
    Public Sub J_REP_09_Vevo_forgalom_korabbi_valtozat_adatbazisan()
        ' Both statements run in one call. The view becomes a plain copy of the table, so its KV
        ' columns show the stored values instead of computed ones.
        p.Sql("DROP VIEW pt_v_m_bizonylat_fej; CREATE VIEW pt_v_m_bizonylat_fej AS SELECT * FROM pt_m_bizonylat_fej")
        ' After the restart the Vevő forgalom report reads the view again; the assertion passes
        ' only if the restart has rebuilt it.
        p.Ujrainditas()
        Dim f = Lekerdezes(Of frm_l_VevoForgalomBizonylatokAlapjan)("VevőForgalomBizonylatokAlapjánToolStripMenuItem1")
        Idoszak(f.Usr_DatumTolIg1)
        ' Only the euro customer is checked: its HUF values (39250 and 49847.5) differ from its
        ' EUR amounts, so it is the row that shows whether KV is filled.
        Dim aVart = {"Euró Webteszt Kft|39250|49847.5"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Ügyfél neve", "Nettó érték KV", "Bruttó érték KV"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_10_Tetel_forgalom_bizonylatok_alapjan()
        ' Egy második (üres) tételcsoport: egy csoport bejelölése így nem az „összes”.
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport]) SELECT 'WT üres csoport' WHERE NOT EXISTS (SELECT 1 FROM pt_t_tetel_csoport WHERE [Tétel csoport]='WT üres csoport')")
        Dim f = Lekerdezes(Of frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan)("TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem")
        Idoszak(f.Usr_DatumTolIg1)
        ' A tételforgalom az érvénytelenített számla tételeit is számolja (csak a félbehagyottat nem).
        Dim aVart = {"WT csavar|115|10500", "WT munkadíj|3|15000"}
        Assert.Equal(aVart, VarSorok(f.Usrgrd_Tetelre, aVart, "Tétel megnevezés", "Mennyiség", "Nettó érték HUF").OrderBy(Function(x) x))
        ' Csak a „WT csavarok” tételcsoport bejelölve: a csoport nélküli munkadíj kimarad.
        p.Indit(Sub() MostProgram.Kattint(f.Usr_CheckedListbox1.lnk_Kivalasztas))
        Dim c = p.Ablak(Of frm_x_CheckedListbox)()
        ' FindStringExact returns −1 until the group is listed, so the wait also covers the
        ' dialog's loading.
        p.Varj(Function() p.UI(Function() c.CheckedListBox1.FindStringExact("WT csavarok") >= 0))
        p.UI(Sub() c.CheckedListBox1.SetItemChecked(c.CheckedListBox1.FindStringExact("WT csavarok"), True))
        p.Indit(Sub() c.cmd_Rendben.PerformClick())
        ' Sorok wraps its own read in p.UI, so it is called directly; the condition needs the
        ' screw present and labour gone.
        p.Varj(Function() Sorok(f.Usrgrd_Tetelre, "Tétel megnevezés").Contains("WT csavar") AndAlso Not Sorok(f.Usrgrd_Tetelre, "Tétel megnevezés").Contains("WT munkadíj"), 15)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Bizonylatok készítése fájlból > Fájl: egy forintos és egy euró számla (401,25-ös árfolyammal), egy-egy fájlból; a tételforgalom
    ' a tételeiket forintban mutatja: az értéket, ill. az érték × árfolyamot.
    <Fact>
    Public Sub J_REP_10_Tetel_forgalom_fajlbol_keszult_szamlakkal()
        ' Ticks give each run its own folder, so files of an earlier run are not imported again.
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "wt_fajlbol_" & Now.Ticks)
        IO.Directory.CreateDirectory(cMappa)
        ' Each entry is {currency, exchange rate, item name}; the HUF entry passes an empty rate.
        For Each a In {({"HUF", "", "WTF forintos tétel"}), ({"EUR", "401.25", "WTF euró tétel"})}
            Dim cFajl = IO.Path.Combine(cMappa, a(0) & ".txt")
            ' The generated document text is written as a .txt file named after its currency, then
            ' picked through the file dialog.
            IO.File.WriteAllText(cFajl, MostProgram.BizonylatFajl("WTF-" & a(0), "", a(0), a(1), a(2)))
            p.Menu("FájlToolStripMenuItem1")
            p.FajlValasztas(cFajl)
            ' Each import asks for confirmation of the file count and ends with a summary; the
            ' summary's text must report exactly one issued document.
            p.Valasz("Fájlok száma: 1", DialogResult.Yes)
            Assert.Contains("Kiállított bizonylatok száma: 1", p.Valasz("Hibák száma: 0", DialogResult.OK))
        Next
        Dim f = Lekerdezes(Of frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan)("TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem")
        ' File-based documents are dated today, so the period is today only.
        Idoszak(f.Usr_DatumTolIg1, Today, Today)
        ' Both files hold quantity 2 and 2000 net: the HUF one stays 2000, the EUR one becomes
        ' 2000 × 401.25 = 802500.
        Dim aVart = {"WTF euró tétel|2|802500", "WTF forintos tétel|2|2000"}
        Assert.Equal(aVart, VarSorok(f.Usrgrd_Tetelre, aVart, "Tétel megnevezés", "Mennyiség", "Nettó érték HUF").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Bizonylat műveletek > Aktuális számla mentése NAV 2.0 XML formátumban: a szerkesztővel készült euró számla forintos
    ' értékei az érték × árfolyam (200 és 42 EUR × 392,50; nettó 242, bruttó 307,34 EUR).
    <Fact>
    Public Sub J_NAV_Szamla_NAV_20_XML_fajlba_devizas_szamla_forintos_ertekei()
        ' A fresh euro invoice under its own name and customer, dated today.
        EuroSzamla("WT-N2")
        ' Today's period is used because the invoice keeps today's dates.
        Dim x = NavXml("WT-N2", Today, Today, Function(f) f.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem)
        ' One value per line in document order: 200 × 392.5 = 78500 and 42 × 392.5 = 16485.
        Assert.Equal({"78500.00", "16485.00"}, x("lineNetAmountHUF"))
        ' 242 EUR net × 392.5 = 94985.
        Assert.Equal({"94985.00"}, x("invoiceNetAmountHUF"))
        ' 307.34 EUR gross × 392.5 = 120630.95, two decimals in the file.
        Assert.Equal({"120630.95"}, x("invoiceGrossAmountHUF"))
        p.NincsHiba()
    End Sub

    ' … NAV 3.0 XML formátumban: a bruttó forintérték pontosan 307,34 × 392,50 = 120630,95 (nyolc értékes jegy).
    <Fact>
    Public Sub J_NAV_Szamla_NAV_30_XML_fajlba_devizas_szamla_brutto_forintertek()
        ' A separate invoice and customer from the other export test, so the two do not share an
        ' invoice.
        EuroSzamla("WT-N3")
        ' Only the gross HUF total is checked for this format: 307.34 × 392.5 = 120630.95.
        Dim x = NavXml("WT-N3", Today, Today, Function(f) f.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem)
        Assert.Equal({"120630.95"}, x("invoiceGrossAmountHUF"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_06_AFA_kimutatas()
        ' VAT report over the test month.
        Dim f = Lekerdezes(Of frm_L_AfaKimutatas)("ÁFAKimutatásToolStripMenuItem")
        Idoszak(f.Usr_DatumTolIg1)
        ' Kelt szerint: az érvénytelenített WT-4 is (érvénytelenítője a mai napon kelt); az euró számla forintban.
        Dim aVart = {"Bejövő|WT-B1|2000|-540", "Kimenő|" & Sorszam("WT-1") & "|6000|1620", "Kimenő|" & Sorszam("WT-2") & "|500|135", "Kimenő|" & Sorszam("WT-3") & "|10000|2700",
                     "Kimenő|" & Sorszam("WT-4") & "|9000|2430", "Kimenő|" & Sorszam("WT-E1") & "|39250|10597.5"}
        ' Read once without VarSorok and without filtering, so the grid must show exactly these
        ' six rows; any other document dated in the test month would break the comparison.
        Dim aSorok = p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", {"Számla iránya", "Bizonylat sorszám", "Bizonylat nettó érték KV", "ÁFA kötelezettség KV"}.Select(Function(c) MostProgram.Ertek(r.Cells(c).Value)))).ToList())
        Assert.Equal(aVart.OrderBy(Function(x) x), aSorok.OrderBy(Function(x) x))
        ' The expected text comes from the same formatting call the form uses, not from a literal:
        ' 1620 + 135 + 2700 + 2430 + 10597.5 − 540 = 16942.5.
        Assert.Equal(p.UI(Function() pt.PenzKiir(16942.5, False)), p.UI(Function() f.txt_AfaKotelezettsegHUF.Text))
        ' A nyomtatott kimutatás fejlécében a szűrés két határa.
        p.Indit(Sub() f.cmd_Nyomtat.PerformClick())
        Dim cPdf = p.NyomtatasPdfbe("WT-B1")
        ' [\s\S]* spans line breaks, so the two labels and the two period dates may sit on
        ' different lines of the extracted text.
        Assert.Matches("Kelt dátumtól:\s+Dátumig:[\s\S]*2020\.03\.01\s+2020\.03\.31", cPdf)
        ' Az összesítő sorában az ÁFA kötelezettség (a kimenő számlák ÁFÁ-ja a bejövő levonható ÁFÁ-ja nélkül).
        Assert.Matches("Összesen \(6 sor\) :\s+16 942\.50", cPdf)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Devizás számla érvénytelenítése a mai napon (a napi árfolyam 400, a számláé 392,50): az érvénytelenítő
    ' számla az eredeti árfolyamán ellentételezi az eredetit az ÁFA kimutatásban.
    <Fact>
    Public Sub J_REP_06_AFA_kimutatas_ervenytelenitett_devizas_szamla()
        ' Customer and item ids are looked up by code and name because Szamlak keeps them in
        ' locals; 2 × 50 EUR = 100 EUR, i.e. 39250 net at 392.5.
        Szamla("WT-E2", "EUR számlák", CInt(p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='WT4'")), Nothing, 392.5D, {CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='WT tanácsadás'")), 2, 50})
        ' Both the invoice and its voiding are dated today, hence the today-only period.
        Ervenytelenites("WT-E2", Today, Today)
        Dim f = Lekerdezes(Of frm_L_AfaKimutatas)("ÁFAKimutatásToolStripMenuItem")
        Idoszak(f.Usr_DatumTolIg1, Today, Today)
        ' The voiding row mirrors the original at 392.5: −39250 and −10597.5. At the day's 400 it
        ' would be −40000 and −10800, and the pair would not cancel.
        Dim aVart = {Sorszam("WT-E2") & "|39250|10597.5", Sorszam("WT-E2 érvénytelenítő") & "|-39250|-10597.5"}
        Assert.Equal(aVart.OrderBy(Function(x) x), VarSorok(f.Usr_datagridview1, aVart, "Bizonylat sorszám", "Bizonylat nettó érték KV", "ÁFA kötelezettség KV").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Ma kelt számla és egy ma érvénytelenített (Bizonylat műveletek, Érvénytelenítés): a vevő- és a tételcsoport-forgalomból
    ' az érvénytelenített számla az érvénytelenítőjével együtt marad ki, csak az érvényes számla számít.
    <Fact>
    Public Sub J_REP_09_11_Vevo_es_tetelcsoport_forgalom_az_ervenytelenitett_szamla_es_ervenytelenitoje_nelkul()
        Dim nGamma = p.Ugyfel("Gamma Webteszt Kft")
        ' A new item for this test, moved below into a group of its own so the group report shows
        ' it in a separate row.
        Dim nAlatet = p.Tetel("WT alátét", 100)
        ' The group is created inline, and Beszur's returned id goes straight into the UPDATE.
        p.Sql("UPDATE pt_t_tetel SET [pt_t_tetel_csoport_id]=? WHERE [id]=?", Beszur("INSERT INTO pt_t_tetel_csoport ([Tétel csoport]) VALUES ('WT alátétek') RETURNING [id]"), nAlatet)
        ' Előbb az érvénytelenített: egy nyitott tételű számla után a szerkesztő a nyitott tételek megtekintését ajánlaná.
        Szamla("WT-G2", "HUF számlák", nGamma, Nothing, 1, {nAlatet, 20, 100})
        Ervenytelenites("WT-G2", Today, Today)
        ' 10 × 100 = 1000 net, 1270 gross: the only invoice of this customer that should count.
        Szamla("WT-G1", "HUF számlák", nGamma, Nothing, 1, {nAlatet, 10, 100})
        Dim f = Lekerdezes(Of frm_l_VevoForgalomBizonylatokAlapjan)("VevőForgalomBizonylatokAlapjánToolStripMenuItem1")
        Idoszak(f.Usr_DatumTolIg1, Today, Today)
        ' Counting the voided original alone would give 3000|3810; counting original and voiding
        ' together would also give 1000|1270, which the group report's invoice count below tells
        ' apart.
        Dim aVart = {"Gamma Webteszt Kft|1000|1270"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Ügyfél neve", "Nettó érték KV", "Bruttó érték KV"))
        p.UI(Sub() f.Close())
        p.Menu("TételCsoportForgalomBizonylatAlapjánToolStripMenuItem")
        Dim g = p.Ablak(Of frm_x_datagridview)()
        ' This form's tmr_Load is reached directly, so the reflection used in Lekerdezes is not
        ' needed.
        p.Varj(Function() p.UI(Function() Not g.tmr_Load.Enabled))
        Idoszak(g.Usr_DatumTolIg1, Today, Today)
        ' Amounts alone cannot separate leaving out both invoices from counting both, because the
        ' voided pair cancels; the invoice count 1 instead of 3 shows both were left out.
        aVart = {"WT alátétek|1000|1270|1"}
        Assert.Equal(aVart, VarSorok(g.Usr_datagridview1, aVart, "Tétel csoport", "Nettó érték HUF", "Bruttó érték HUF", "Számlák száma"))
        p.UI(Sub() g.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_01_Legjobb_ugyfelek_grafikon()
        ' Ranked by gross: euro customer 49847.5, Béta 12700 (WT-3 only), Alfa 7620 + 635 = 8255.
        Assert.Equal({"Euró Webteszt Kft|49847.5", "Béta Webteszt Bt|12700", "Alfa Webteszt Kft|8255"}, Grafikon("LegjobbÜgyfelekToolStripMenuItem"))
        p.NincsHiba()
    End Sub

    ' A grafikon ablak (frm_x_GrafikonEsTablazat) a menüpontból; az időszak beállítása és Frissítés után a táblázat sorai.
    Private Function Grafikon(cMenu As String, Optional nOszlop As Integer = 1) As List(Of String)
        ' The chart window is opened with the fixed test month as its period.
        Dim f = p.GrafikonAblak(cMenu, dTol, dIg)
        ' nOszlop is passed on to p.GrafikonSorok; callers use 3 for charts that show three values
        ' per row.
        Dim a = p.GrafikonSorok(f, nOszlop)
        ' Chart1 is fetched by reflection and held as Object, so Series(0).Points.Count below is
        ' resolved late-bound at run time.
        Dim ch As Object = f.Usr_GrafikonMegjelenito1.GetType().GetProperty("Chart1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f.Usr_GrafikonMegjelenito1)
        ' The first series must have as many points as the table has rows, tying what is drawn to
        ' what is listed.
        Assert.Equal(a.Count, p.UI(Function() CInt(ch.Series(0).Points.Count)))
        p.UI(Sub() f.Close())
        Return a
    End Function

    <Fact>
    Public Sub J_REP_02_Tetel_rangsor_grafikonok()
        ' Gross sales: consultancy 39250 × 1.27 = 49847.5, labour 15000 × 1.27 = 19050, screw 1500
        ' × 1.27 = 1905, i.e. without WT-4's 9000.
        Assert.Equal({"WT tanácsadás|49847.5", "WT munkadíj|19050", "WT csavar|1905"}, Grafikon("LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem"))
        ' A leggyakrabban vásárolt tételek az érvényes számlák tételsorait számolják (az érvénytelenített WT-4 nélkül, mint a többi rangsor).
        Dim aGyakori = Grafikon("LegtöbbAlkalommalVásároltTételekToolStripMenuItem")
        ' Screw and labour tie at two line items each; ordinal sorting makes the check independent
        ' of their order in the chart.
        Assert.Equal({"WT csavar|2", "WT munkadíj|2"}, aGyakori.Take(2).OrderBy(Function(x) x, StringComparer.Ordinal))
        ' Consultancy, with one line item, must follow the two tied items.
        Assert.Equal({"WT tanácsadás|1"}, aGyakori.Skip(2))
        ' Alfa 2 invoices, Béta 1 (WT-4 left out), euro customer 1.
        Assert.Equal({"Alfa Webteszt Kft|2", "Béta Webteszt Bt|1", "Euró Webteszt Kft|1"}, Grafikon("LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_03_Penzforgalmi_grafikonok()
        ' Net revenue per issue day; the value labelled 03.15 is WT-4's 9000.
        Assert.Equal({"03.05|6000", "03.10|500", "03.12|10000", "03.15|9000", "03.18|39250"}, Grafikon("BevételekToolStripMenuItem"))
        ' The incoming invoice appears gross, 2540, on its own day.
        Assert.Equal({"03.20|2540"}, Grafikon("KiadásokToolStripMenuItem"))
        ' Three values per day (income, expense and their difference, from net amounts); WT-4's
        ' day is missing here although the revenue chart shows it.
        Assert.Equal({"03.05|6000|0|6000", "03.10|500|0|500", "03.12|10000|0|10000", "03.18|39250|0|39250", "03.20|0|2000|-2000"}, Grafikon("BevételÉsKiadásEgyüttToolStripMenuItem", 3))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_04_Penztargep_grafikonok()
        ' Two receipts on one day, inserted directly: net 3 × 1000 + 500 = 3500, purchase value 3
        ' × 800 + 300 = 2700.
        p.Sql("INSERT INTO pt_pzt_nyugta ([Nyugta kelt],[Nyugta sorszám],[Mennyiség],[Nettó egységár],[Beszerzési nettó egységár KV],[Nettó érték],[Bruttó érték]) VALUES ('2020-03-02 10:00','WT-NY1',3,1000,800,3000,3810),('2020-03-02 11:00','WT-NY2',1,500,300,500,635)")
        ' The three values are the purchase value 2700, the revenue 3500 and their difference 800.
        Assert.Equal({"03.02|2700|3500|800"}, Grafikon("NapiBevételToolStripMenuItem", 3))
        ' Gross per receipt: (3810 + 635) / 2 = 2222.5.
        Assert.Equal({"03.02|2222.5"}, Grafikon("ÁtlagosKosárértékToolStripMenuItem"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_11_Tetelcsoport_forgalom()
        p.Menu("TételCsoportForgalomBizonylatAlapjánToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        Idoszak(f.Usr_DatumTolIg1)
        ' The empty group name collects the ungrouped services: 5000 + 10000 + 39250 = 54250 over
        ' WT-1, WT-3 and WT-E1. The screw group has 1000 + 500 over WT-1 and WT-2, without WT-4.
        Dim aVart = {"|54250|3", "WT csavarok|1500|2"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Tétel csoport", "Nettó érték HUF", "Számlák száma").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_12_Bevetelek_es_kiadasok_bizonylatonkent()
        Dim f = Lekerdezes(Of frm_l_BevetelekEsKiadasokBizonylatonkent)("BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem")
        Idoszak(f.Usr_DatumTolIg1)
        ' Gross credit per customer: Alfa 8255 and Béta 12700. The incoming invoice's partner
        ' appears with debit 2540, so its balance is −2540.
        Dim aVart = {"Alfa Webteszt Kft|8255|0|8255", "Béta Webteszt Bt|12700|0|12700", "Gamma Webteszt Zrt|0|2540|-2540"}
        Assert.Equal(aVart, VarSorok(f.UsrGrd_Ugyfelenkent, aVart, "Ügyfél neve", "Követel bruttó érték", "Tartozik bruttó érték", "Egyenleg").OrderBy(Function(x) x))
        ' Az egyenlegközlőhöz pénznem kell (az alapértelmezett, HUF, előre kiválasztva): "Összes" mellett hibajelzés, nyomtatás nélkül.
        Assert.Equal("HUF", p.UI(Function() f.cmb_Penznem.Text))
        p.UI(Sub()
                 f.UsrCmb_Ugyfel.SelectedValue = CInt(p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='WT1'"))
                 f.cmb_Penznem.SelectedIndex = 0
             End Sub)
        ' A plain click inside p.UI is enough here, because with all currencies selected no print
        ' dialog follows, only the error on the combo.
        p.UI(Sub() f.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.PerformClick())
        Assert.Equal("Pénznem kiválasztása kötelező!", p.UI(Function() f.ErrorProvider1.GetError(f.cmb_Penznem)))
        ' Forintban az egyenlegközlő nyomtatható: nyitó egyenleg (márciusig) 0, záró 8 255.
        p.UI(Sub() f.cmb_Penznem.SelectedIndex = f.cmb_Penznem.FindStringExact("HUF"))
        ' Now started with p.Indit, because the print dialog follows and p.NyomtatasPdfbe handles
        ' it.
        p.Indit(Sub() f.EgyenlegközlőEgyÜgfyélreToolStripMenuItem.PerformClick())
        Dim cPdf = p.NyomtatasPdfbe("Alfa Webteszt Kft")
        ' The numbers are escaped for the regex; the statement must list WT-1 before WT-2 and then
        ' the closing balance 7620 + 635 = 8255.
        Assert.Matches(Text.RegularExpressions.Regex.Escape(Sorszam("WT-1")) & "[\s\S]*" & Text.RegularExpressions.Regex.Escape(Sorszam("WT-2")) & "[\s\S]*Záró egyenleg: 8 255", cPdf)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_13_Lemorzsolodo_ugyfelek()
        p.Menu("LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1")
        Dim f = p.Ablak(Of frm_l_LemorzsolodasLekerdezes)()
        ' Egy hétnél rövidebb időszakra nincs trend.
        Idoszak(f.UsrDtp_VizsgaltIdoszak, dTol, dTol.AddDays(3))
        Assert.Contains("legalább 7 nap", p.UI(Function() f.ErrorProvider1.GetError(f.UsrDtp_VizsgaltIdoszak)))
        ' Switches the analysis from items to customers before the full month is set.
        p.UI(Sub()
                 f.chk_tetelre.Checked = False
                 f.chk_Ugyfelre.Checked = True
             End Sub)
        Idoszak(f.UsrDtp_VizsgaltIdoszak)
        ' Each customer has two transactions in the month; the trend values are asserted as the
        ' report produces them.
        Dim aVart = {"Alfa Webteszt Kft|2|-217", "Béta Webteszt Bt|2|-633"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Számlázási név", "Tranzakciók száma", "Trend mutató").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_05_Bizonylatok_osszevonva()
        Dim f = Lekerdezes(Of frm_M_Bizonylat_OsszevontLekerdezes)("BizonylatokÖsszevonvaToolStripMenuItem")
        ' Document type "Számla", grouped by customer name; the period is set on the form's own
        ' two date pickers.
        p.UI(Sub()
                 f.cmb_BizonylatTipusok.SelectedIndex = f.cmb_BizonylatTipusok.FindStringExact("Számla")
                 f.cmb_Osszevonas.SelectedIndex = f.cmb_Osszevonas.FindStringExact("Ügyfél neve")
                 f.dtp_Tol.Value = dTol
                 f.dtp_Ig.Value = dIg
             End Sub)
        ' Alfa: 10 + 1 + 5 = 16 pieces and 8255 gross. Béta: 2 + 100 = 102 pieces and 12700 +
        ' 11430 = 24130, so one 100 × 90 document is counted besides WT-3.
        Dim aVart = {"Alfa Webteszt Kft|16|8255", "Béta Webteszt Bt|102|24130"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Ügyfél neve", "Mennyiség", "Tétel bruttó érték KV").OrderBy(Function(x) x))
        ' Form total: 8255 + 24130 + 49847.5 = 82232.5, formatted by the same call the form uses.
        Assert.Equal(p.UI(Function() pt.PenzKiir(82232.5, True)), p.UI(Function() f.txt_Brutto.Text))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' Az EDI rendelésekhez: vevő EDI kóddal, tétel EDI kóddal, EDITEL nevű bejövő rendelés tömb (egyszer).
    Private Shared lEdiAdatok As Boolean = False
    ''' <summary>
    ''' Guarded by a Shared flag so the EDI master data is inserted once per process; both EDI tests
    ''' call it first.
    ''' </summary>
    Private Sub EdiTorzsadatok()
        If lEdiAdatok Then Return
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód],[EDI kód],[Számlázási település]) VALUES ('Delta EDI Webteszt Kft','WT3','WTEDI-VEVO','Győr')")
        ' The item's EDI code WTE-1 is what the order files refer to; unit of measure id 1 must
        ' already exist.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[EDI kód],[pt_t_afakulcs_id],[pt_t_mennyisegiegyseg_id]) VALUES ('WT EDI termék','WTE-1',(SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA neve]='27%'),1)")
        ' Block type 5 with prefix 'ER'. The UPDATE copies id into eid for rows where it is empty,
        ' in the same call, and the order test then expects numbers starting with "ER000000".
        p.Sql("INSERT INTO pt_t_bizonylat_tombok ([pt_x_bizonylattipus_id],[Tömb elnevezése],[Pénznem],[Sorszám előtti egyéb karakterek]) VALUES (5,'EDITEL rendelések','HUF','ER');UPDATE pt_t_bizonylat_tombok SET [eid]=[id] WHERE [eid] IS NULL")
        lEdiAdatok = True
    End Sub

    ' EdiTel rendelés XML: vevő EDI kódja, vevői rendelésszám, {termékkód, nettó egységár, mennyiség} tételek.
    Private Shared Function EdiTelXml(cFajl As String, cVevo As String, cSorszam As String, ParamArray aTetelek()() As Object) As String
        ' Builds the order document: buyer EDI code, an empty delivery-address code, HUF, fixed
        ' issue and delivery dates, and one <tetel> per {product code, net unit price, quantity}.
        Dim x As New XElement("megrendeles",
            New XElement("fejlec",
                New XElement("vevo", New XElement("edikod", cVevo), New XElement("szallitasicim", New XElement("szalledikod", ""))),
                New XElement("megrendelesinfo", New XElement("penznem", "HUF"), New XElement("sorszam", cSorszam), New XElement("kialldatum", "2020-03-02"), New XElement("teljdatum", "2020-03-05"))),
            New XElement("tetelek", aTetelek.Select(Function(t) New XElement("tetel", New XElement("termekkod", t(0)), New XElement("nettoegysegar", t(1)), New XElement("menny", t(2))))))
        ' Saved under the given name in the temp folder; the full path is returned for the file
        ' dialog or for a move.
        Dim cUt = IO.Path.Combine(IO.Path.GetTempPath(), cFajl)
        x.Save(cUt)
        Return cUt
    End Function

    <Fact>
    Public Sub J_EDI_02_EDI_rendeles_XML_fajlbol()
        EdiTorzsadatok()
        ' One line of 5 × 120 = 600 net, 762 gross.
        Dim cJo = EdiTelXml("wt_edi_jo.xml", "WTEDI-VEVO", "R-100", {"WTE-1", 120, 5})
        p.Menu("EDIRendelésekFájlbólToolStripMenuItem")
        p.FajlValasztas(cJo)
        Assert.Contains("összesen 1 rendelés", p.Valasz("Rendelések felolvasása lefutott", DialogResult.OK))
        ' The order number must come from the 'ER' block.
        Assert.StartsWith("ER000000", CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [Vevői rendelés sorszáma]='R-100'")))
        Dim dt = p.Sql("SELECT f.[pt_x_bizonylattipus_id],f.[tmp],f.[Ügyfél neve],t.[Tétel megnevezés],t.[Mennyiség],t.[Tétel nettó érték],t.[Tétel bruttó érték] FROM pt_m_bizonylat_fej f JOIN pt_m_bizonylat_tetel t ON t.[pt_m_bizonylat_fej_id]=f.[id] WHERE f.[Vevői rendelés sorszáma]='R-100'")
        ' Single() also asserts there is exactly one line: type 5, not a draft, the customer found
        ' by EDI code, 600 net and 762 gross.
        Assert.Equal("5|False|Delta EDI Webteszt Kft|WT EDI termék|5|600|762", String.Join("|", dt.Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) MostProgram.Ertek(v))))
        ' Ugyanaz a rendelés másodszor és ismeretlen termékkód: hibajelzés, új rendelés nem keletkezik.
        p.Menu("EDIRendelésekFájlbólToolStripMenuItem")
        p.FajlValasztas(cJo)
        ' The same file again is rejected by its order number.
        Assert.Contains("Már volt R-100 sorszámú rendelés", p.VartHiba("EDI rendelések felolvasása közben hiba történt"))
        p.Menu("EDIRendelésekFájlbólToolStripMenuItem")
        p.FajlValasztas(EdiTelXml("wt_edi_rossz.xml", "WTEDI-VEVO", "R-101", {"NINCS-ILYEN", 100, 1}))
        Assert.Contains("Tételtörzsben nem található ez az EDI kód: NINCS-ILYEN", p.VartHiba("EDI rendelések felolvasása közben hiba történt"))
        ' Still one header: neither the duplicate nor R-101 with its unknown product code created
        ' an order.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [Vevői rendelés sorszáma] IN ('R-100','R-101')")))
        p.NincsHiba()
    End Sub

    ' Rendelés beolvasása Rekord nyílászáró (J-EDI-07): a mappa faccap.txt / faclin.txt fájljaiból
    ' fejenként egy import fájl és abból számla lesz; a fej 27-es ÁFA-ja a "27%", a 0 a "TAM" kulcs.
    ' Az ismeretlen kulcsú harmadik számlánál a futás a hibák számával zárul (nem akad meg).
    <Fact>
    Public Sub J_EDI_07_Rekord_nyilaszaro_rendelesek_faccap_faclin()
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "wt_raltalin_" & Now.Ticks)
        IO.Directory.CreateDirectory(cMappa)
        ' Tabulátorral tagolt sorok (az első a fejléc).
        IO.File.WriteAllText(IO.Path.Combine(cMappa, "faccap.txt"), String.Join(vbLf, {
            "FCCNUM|FCCNOMF|FCCPAISF|FCCPOSF|FCCPOBF|FCCADEF|FCCNIF|FCCVMT|FCCDAT|FCCDIV|FCCIVA|COMFIX",
            "RN-1|Rekord Belföldi Kft|HU|9021|Győr|Fő tér 1.|11111111-2-08|2026-12-31|2026-12-01|HUF|27|",
            "RN-2|Rekord Mentes Kft|HU|9022|Győr|Fő tér 2.|22222222-2-08|2026-12-31|2026-12-01|HUF|0|",
            "RN-3|Rekord Hibás Kft|HU|9023|Győr|Fő tér 3.|33333333-2-08|2026-12-31|2026-12-01|HUF|XYZ|"}).Replace("|", vbTab))
        ' Line rows join the headers by FCCNUM: RN-1 2 × 1000, RN-2 1 × 500, RN-3 1 × 300.
        IO.File.WriteAllText(IO.Path.Combine(cMappa, "faclin.txt"), String.Join(vbLf, {
            "FCCNUM|MATRIU|FCLDEN|FCLALB|FCLREF|FCLDIV|FCLQ|FCLPRE",
            "RN-1|ABL|Ablak 120x150||AB-120|Darab|2|1000",
            "RN-2|AJT|Ajtó 90x210||AJ-90|Darab|1|500",
            "RN-3|ABL|Ablak 60x60||AB-60|Darab|1|300"}).Replace("|", vbTab))
        p.Menu("RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem")
        p.MappaValasztas(cMappa)
        ' The summary dialog is matched on "Hibák száma"; its text carries both counts checked
        ' below.
        Dim c = p.Valasz("Hibák száma", DialogResult.OK)
        Assert.Contains("Kiállított bizonylatok száma: 2", c)
        Assert.Contains("Hibák száma: 1", c)
        ' ORDER BY 1 sorts by web id, so Rows(1) below is RN-2; drafts are excluded.
        Dim dt = p.Sql("SELECT f.[Webes azonosító],f.[Bizonylat bruttó érték],t.[ÁFA neve],f.[Bizonylatzáró szöveg szöveg] FROM pt_m_bizonylat_fej f JOIN pt_m_bizonylat_tetel t ON t.[pt_m_bizonylat_fej_id]=f.[id] WHERE f.[Webes azonosító] LIKE 'RN-%' AND NOT f.[tmp] ORDER BY 1")
        ' RN-1: 2000 × 1.27 = 2540 with "27%"; RN-2: 500 with no VAT added and "TAM".
        Assert.Equal("RN-1|2540|27%;RN-2|500|TAM", String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", {r(0), MostProgram.Ertek(r(1)), r(2)}))))
        Assert.Contains("mentes az adó alól", CStr(dt.Rows(1)(3)))
        ' The error file is searched in every subfolder, and Single() demands exactly one.
        Assert.Contains("Ismeretlen ÁFA kulcs: XYZ", IO.File.ReadAllText(IO.Directory.GetFiles(cMappa, "_hibas.txt", IO.SearchOption.AllDirectories).Single()))
        ' A két elkészült számla PDF másolata (Ghostscripttel, gswin32c.exe) az import SIKERES mappájában: a sorszámával és a vevővel.
        Dim aPdf = IO.Directory.GetFiles(cMappa, "*.pdf", IO.SearchOption.AllDirectories)
        ' Both PDFs must sit directly in a folder named SIKERES.
        Assert.Equal({"SIKERES", "SIKERES"}, aPdf.Select(Function(x) IO.Path.GetFileName(IO.Path.GetDirectoryName(x))))
        Dim aSzoveg = aPdf.Select(AddressOf MostProgram.PdfSzoveg).ToList()
        ' Each recorded invoice needs a PDF whose text contains both its number and its customer
        ' name.
        For Each r As DataRow In p.Sql("SELECT [Bizonylat sorszám],[Ügyfél neve] FROM pt_m_bizonylat_fej WHERE [Webes azonosító] IN ('RN-1','RN-2') AND NOT [tmp]").Rows
            Assert.Contains(aSzoveg, Function(x) x.Contains(CStr(r(0))) AndAlso x.Contains(CStr(r(1))))
        Next
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_02_Szamlazas_webaruhazbol_a_webes_valasz_hibas()
        ' Beállított adatátvételi URL nélkül a program jelez, és nem kérdez tovább.
        p.Menu("SzámlázásWebáruházbólToolStripMenuItem")
        ' Without an address the menu stops at this message, so no input dialog is expected.
        p.Valasz("Nincs beállítva a webáruház adatátvételi URL-je", DialogResult.OK)
        ' A webáruház helyett helyi HTTP szerver: a válaszból hiányzik a [FILE_VEGE] sor.
        Using web As New HttpValaszolo(Function(k) "[FILE_ELEJE]<br>[_VEVONEVE]Web Vevő<br>")
            p.Beallitas(Sub(b) b.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Text = web.Url & "rendeles?id=")
            p.Menu("SzámlázásWebáruházbólToolStripMenuItem")
            Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
            ' The padded id is recorded by the server as "?id=W-77", so the input is trimmed
            ' before the request.
            p.UI(Sub() sz.TextBox1.Text = " W-77 ")
            p.Indit(Sub() sz.cmd_Rendben.PerformClick())
            Assert.Contains("nem tartalmaz [FILE_VEGE] sort", p.VartHiba("Webes válasz"))
            Assert.Equal({"?id=W-77"}, web.Keresek)
            ' No header may carry the rejected web id.
            Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [Webes azonosító]='W-77'")))
        End Using
        p.NincsHiba()
    End Sub

    ' Egy munkamenetben három webes rendelés egymás után (helyi HTTP szerver a webáruház helyett): mindhárom
    ' lekérés válaszából számla készül a szerkesztő Rögzítésével.
    <Fact>
    Public Sub J_WEB_02_Szamlazas_webaruhazbol_harom_rendeles_egymas_utan()
        ' The server builds a document file for whatever id is requested and turns CRLF into <br>.
        Using web As New HttpValaszolo(Function(k) MostProgram.BizonylatFajl(k.QueryString("id")).Replace(vbCrLf, "<br>"))
            p.Beallitas(Sub(b) b.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Text = web.Url & "rendeles?id=")
            For Each cAzonosito In {"W3-1", "W3-2", "W3-3"}
                ' Each order is opened in the editor by WebesRendeles and recorded before the next
                ' one is requested.
                p.Rogzites(WebesRendeles(cAzonosito))
                ' p.FajlbolSzamla returns "net|gross|flag" for the web id; each order gives 2000
                ' net and 2540 gross.
                Assert.Equal("2000|2540|False", p.FajlbolSzamla(cAzonosito))
            Next
            ' Vissza: az adatátvételi URL nélküli beállítás.
            p.Beallitas(Sub(b) b.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Text = "")
        End Using
        p.NincsHiba()
    End Sub

    ' Számlázás webáruházból: a megadott azonosítójú rendelés a szerkesztőben, egy tételsorral betöltve.
    Private Function WebesRendeles(cAzonosito As String) As frm_M_UjBizonylatRogzitese
        p.Menu("SzámlázásWebáruházbólToolStripMenuItem")
        Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() sz.TextBox1.Text = cAzonosito)
        p.Indit(Sub() sz.cmd_Rendben.PerformClick())
        Dim f = p.Ablak(Of frm_M_UjBizonylatRogzitese)(150)
        ' The editor counts as ready once it holds one line and no visible frm_X_Dolgozom is left.
        p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1 AndAlso Not Application.OpenForms.OfType(Of frm_X_Dolgozom)().Any(Function(x) x.Visible)))
        Return f
    End Function

    ' Webes rendelés nagy egységárral (2 × 185 184, 27 %): a tételsor ÁFA- és bruttó értéke fillérre pontos
    ' (99 999.36 és 470 367.36), nem egyszeres pontossággal számolt (pl. 99 999.38 és 470 367.4).
    <Fact>
    Public Sub J_WEB_02_Szamlazas_webaruhazbol_a_tetel_erteke_fillerre_pontos()
        ' Time of day makes the web id differ between runs, so the lookup by web id finds this
        ' run's line.
        Dim cAzonosito = "WC-" & Now.ToString("HHmmss")
        ' The default unit price 1000 is replaced with 185184 in the generated text.
        Using web As New HttpValaszolo(Function(k) MostProgram.BizonylatFajl(k.QueryString("id"), "", "HUF", "", "WT nagy értékű tétel").Replace("[_EGYSEGARNETTO]1000", "[_EGYSEGARNETTO]185184").Replace(vbCrLf, "<br>"))
            p.Beallitas(Sub(b) b.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Text = web.Url & "rendeles?id=")
            Dim f = WebesRendeles(cAzonosito)
            ' Read while the editor is still open: the line is already in the database before
            ' recording.
            Dim r = p.Sql("SELECT t.[Tétel nettó érték],t.[Tétel ÁFA érték],t.[Tétel bruttó érték] FROM pt_m_bizonylat_tetel t JOIN pt_m_bizonylat_fej f ON f.[id]=t.[pt_m_bizonylat_fej_id] WHERE f.[Webes azonosító]=?", cAzonosito).Rows(0)
            ' 2 × 185184 = 370368 net; × 0.27 = 99999.36 VAT; 470367.36 gross.
            Assert.Equal("370368|99999.36|470367.36", String.Join("|", r.ItemArray.Select(Function(x) MostProgram.Ertek(x))))
            ' Recorded afterwards, so no editor is left open for the next test.
            p.Rogzites(f)
            p.Beallitas(Sub(b) b.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Text = "")
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COUR_01_Csomagfeladas_ceges_telefonszam_nelkul_nem_indul()
        p.Menu("AdatfeladásFutárszolgálatFeléToolStripMenuItem")
        Dim g = p.Ablak(Of frm_x_GriddelValaszt)()
        ' The selection grid is read only after its load timer has stopped.
        p.Varj(Function() p.UI(Function() Not g.tmr_Load.Enabled))
        p.UI(Sub()
                 ' The row with WT-3's number becomes the current cell, which is the selection the
                 ' OK button acts on.
                 Dim r = g.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells("Bizonylat sorszám").Value) = Sorszam("WT-3"))
                 g.Usr_datagridview1.DataGridView1.CurrentCell = r.Cells("Bizonylat sorszám")
             End Sub)
        ' Started with p.Indit because a message box follows.
        p.Indit(Sub() g.cmd_Rendben.PerformClick())
        ' A bemutató cég adataiban nincs telefonszám: a feladás adatlapja nem nyílik meg.
        p.Valasz("kötelezően ki kell tölteni a Fájl / Cégadatok menüpontban a Telefon", DialogResult.OK)
        ' An empty list shows the parcel sheet never opened.
        Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_futar_csomag_adatlap)().ToList()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COUR_02_Futarszolgalat_feladasi_naplo()
        ' The log row is inserted directly for WT-1, with user id 1 as the preparer.
        p.Sql("INSERT INTO pt_futar_naplo ([Futárszolgáltató],[pt_m_bizonylat_fej_id],[Előkészítette pt_t_felhasznalo_id]) SELECT 'MyGLS',[id],1 FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]=?", Sorszam("WT-1"))
        p.Menu("FutárszolgáladFeladásiNaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        Idoszak(f.Usr_DatumTolIg1)
        ' The log joins the invoice's number and customer name; WT-1 belongs to Alfa.
        Dim aVart = {Sorszam("WT-1") & "|Alfa Webteszt Kft|MyGLS"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Bizonylat sorszám", "Ügyfél neve", "Futárszolgáltató"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_01_Rendelesek_letoltese_egyedi_webaruhazbol_nem_elerheto()
        ' Az alapbeállítás az egyedi (szöveges átadású) webáruház: ennek letöltését a program még nem kínálja.
        p.Menu("RendelésekLetöltéseWebáruházbólToolStripMenuItem")
        ' The message is the whole outcome; nothing else opens.
        p.Valasz("Ez a funkció még nem elérhető, fejlesztés alatt.", DialogResult.OK)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_07_Keszletertek_raktarra_es_korabbi_napra()
        ' A new active warehouse that only this test stocks.
        p.Sql("INSERT INTO pt_t_raktarak ([Raktár elnevezése],[Aktív]) VALUES ('WT raktár',TRUE)")
        p.Sql("UPDATE pt_t_tetel SET [Eladási nettó egységár]=100,[Pénznem]='HUF' WHERE [Megnevezés]='WT csavar'")
        ' The cross join filtered to one warehouse and one item yields exactly one stock row of
        ' 40.
        p.Sql("INSERT INTO pt_raktar_keszlet ([Mennyiség],[pt_t_raktarak_id],[pt_t_tetel_id]) SELECT 40,r.[id],t.[id] FROM pt_t_raktarak r,pt_t_tetel t WHERE r.[Raktár elnevezése]='WT raktár' AND t.[Megnevezés]='WT csavar'")
        Dim f = Lekerdezes(Of frm_L_keszletertekLekerdezes)("KészletértékLekérdezésToolStripMenuItem")
        p.UI(Sub() f.cmb_Raktar.SelectedIndex = f.cmb_Raktar.FindStringExact("WT raktár"))
        ' 40 pieces × selling price 100 = 4000.
        Dim aVart = {"WT csavar|40|4000"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Megnevezés", "Mennyiség napon", "Tételérték eladási nettó egységár"))
        ' Korábbi napra a készlet a raktármozgásokból áll össze: mozgás nélkül 0.
        p.UI(Sub() f.dtDatum.Value = Today.AddDays(-1))
        aVart = {"WT csavar|0|0"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Megnevezés", "Mennyiség napon", "Tételérték eladási nettó egységár"))
        ' Az alapértelmezett raktár a következő megnyitáskor ki van választva.
        p.UI(Sub() MostProgram.Kattint(f.lnk_AlapertelmezettRaktar))
        p.UI(Sub() f.Close())
        ' The report is reopened to check that the stored default is selected.
        f = Lekerdezes(Of frm_L_keszletertekLekerdezes)("KészletértékLekérdezésToolStripMenuItem")
        Assert.Equal("WT raktár", p.UI(Function() f.cmb_Raktar.Text))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_08_Eladott_aruk_beszerzesi_erteke()
        Dim f = Lekerdezes(Of frm_l_ELAB)("EladottÁrukBeszerzésiÉrtékeToolStripMenuItem")
        Idoszak(f.Usr_DatumTolIg1)
        ' The per-item summary tab.
        p.UI(Sub() f.TabControl1.SelectedTab = f.tp_TetelreOsszevont)
        ' Raktári bevételezés nélkül nincs utolsó beszerzési ár: az átlagos a tételé (a csavaré 60).
        Dim aVart = {"WT csavar|115|10500|3600", "WT munkadíj|3|15000|15000"}
        Assert.Equal(aVart, VarSorok(f.usrgrd_TetelreOsszevon, aVart, "Tétel megnevezés", "Mennyiség", "Tétel nettó érték KV", "Árrés beszerzési átlaghoz nettó KV").OrderBy(Function(x) x))
        ' Ügyfélre szűrve (a tételes listában): csak az Alfa két számlájának három sora.
        p.UI(Sub()
                 f.TabControl1.SelectedTab = f.tp_TetelesLista
                 f.UsrCmb_Ugyfel.SelectedValue = CInt(p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='WT1'"))
             End Sub)
        ' Waits until exactly three rows, all Alfa's, remain.
        p.Varj(Function() Sorok(f.Usr_datagridview1, "Ügyfél neve").Count = 3 AndAlso Sorok(f.Usr_datagridview1, "Ügyfél neve").All(Function(x) x = "Alfa Webteszt Kft"))
        ' Per line: WT-1 screw 1000 − 10 × 60 = 400, WT-1 labour 5000, WT-2 screw 500 − 5 × 60 =
        ' 200.
        Assert.Equal({Sorszam("WT-1") & "|WT csavar|400", Sorszam("WT-1") & "|WT munkadíj|5000", Sorszam("WT-2") & "|WT csavar|200"}.OrderBy(Function(x) x), Sorok(f.Usr_datagridview1, "Bizonylat sorszám", "Tétel megnevezés", "Árrés beszerzési átlaghoz nettó KV").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ' A közös törzskarbantartó (frm_t_Torzskarbantarto): új sor az adatlapon, a mezők felirata szerint kitöltve.
    Private Sub TorzsFelvitel(f As frm_t_Torzskarbantarto, ParamArray aErtekek() As Object)
        ' aErtekek alternates field caption and value; the add button opens the sheet, found next
        ' with p.Ablak.
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        Dim a = p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
        p.UI(Sub()
                 For n As Integer = 0 To aErtekek.Length - 1 Step 2
                     Dim cText = CStr(aErtekek(n))
                     ' The control is named "input_" plus the index of the field whose caption
                     ' matches in a.k_mind; an unknown caption gives index −1, no control is
                     ' found, and the assertion below reports the caption.
                     Dim aC = a.Controls.Find("input_" & Array.FindIndex(a.k_mind, Function(k) k.cText = cText), True)
                     Assert.True(aC.Length = 1, "Nincs ilyen mező az adatlapon: " & cText)
                     Dim c = aC(0)
                     ' Values are set by control type: searchable combo by Integer id, numeric box
                     ' by Decimal, drop-down list by exact item text, any other control by Text.
                     If TypeOf c Is usr_ComboKeresovel Then
                         CType(c, usr_ComboKeresovel).SelectedValue = CInt(aErtekek(n + 1))
                     ElseIf TypeOf c Is NumericUpDown Then
                         CType(c, NumericUpDown).Value = CDec(aErtekek(n + 1))
                     ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                         CType(c, ComboBox).SelectedIndex = CType(c, ComboBox).FindStringExact(CStr(aErtekek(n + 1)))
                     Else
                         c.Text = CStr(aErtekek(n + 1))
                     End If
                 Next
                 ' Confirmed in the same UI call as the filling, so nothing runs in between.
                 a.cmd_Rendben.PerformClick()
             End Sub)
        ' First the sheet must be gone, then the editor's wait cursor, before the next row can be
        ' added.
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        p.Varj(Function() p.UI(Function() Not f.UseWaitCursor))
    End Sub

    Private Function Torzs(cMenu As String) As frm_t_Torzskarbantarto
        p.Menu(cMenu)
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        ' Ready when loading has finished and the add button is enabled, since TorzsFelvitel
        ' clicks it first.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        Return f
    End Function

    <Fact>
    Public Sub J_WEB_05_Weboldal_tartalmai_URL_a_cimbol()
        Dim f = Torzs("TartalmakToolStripMenuItem")
        ' Title only, so the URL is left for the program to derive.
        TorzsFelvitel(f, "Tartalom címe", "Szállítási feltételek")
        TorzsFelvitel(f, "Tartalom címe", "Rólunk", "URL", "bemutatkozas")
        ' Az üresen hagyott URL a karbantartó bezárásakor a címből készül.
        p.UI(Sub() f.Close())
        ' The URL appears only after the editor closes, so the database is polled.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [URL] FROM pt_w_tartalom WHERE [Tartalom címe]='Szállítási feltételek'")) <> "")
        ' "Szállítási feltételek" becomes "szallitasi_feltetelek". The query reads the whole
        ' table, so it holds only these two rows because the site-structure test deletes its own
        ' contents.
        Assert.Equal("bemutatkozas|szallitasi_feltetelek", String.Join("|", p.Sql("SELECT [URL] FROM pt_w_tartalom ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))))
        p.NincsHiba()
    End Sub

    ' A törzskarbantartó rácsának sorai (a megadott oszlopok) a menüpontból megnyitva, majd bezárja.
    Private Function TorzsRacs(cMenu As String, ParamArray aOszlopok() As String) As List(Of String)
        Dim f = Torzs(cMenu)
        ' Sorok wraps its own read, so it is called directly before the form is closed.
        Dim a = Sorok(f.Usr_datagridview1, aOszlopok)
        p.UI(Sub() f.Close())
        Return a
    End Function

    <Fact>
    Public Sub J_WEB_05_Tartalomtipusok()
        Dim f = Torzs("TartalomtípusokToolStripMenuItem")
        TorzsFelvitel(f, "Tartalomtípus", "WT szöveges oldal", "Leírás", "Cím és szöveg")
        TorzsFelvitel(f, "Tartalomtípus", "WT terméklista")
        p.UI(Sub() f.Close())
        ' Only rows starting with "WT " are compared; the empty description shows as an empty last
        ' field.
        Assert.Equal({"WT szöveges oldal|Cím és szöveg", "WT terméklista|"}, TorzsRacs("TartalomtípusokToolStripMenuItem", "Tartalomtípus", "Leírás").Where(Function(x) x.StartsWith("WT ")).OrderBy(Function(x) x))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_05_Menupontok()
        Dim f = Torzs("MenüpontokToolStripMenuItem")
        TorzsFelvitel(f, "Menüpont", "WT Kezdőlap", "Sorrend", 1)
        TorzsFelvitel(f, "Menüpont", "WT Kapcsolat", "Sorrend", 2)
        p.UI(Sub() f.Close())
        Assert.Equal({"WT Kapcsolat|2", "WT Kezdőlap|1"}, TorzsRacs("MenüpontokToolStripMenuItem", "Menüpont", "Sorrend").Where(Function(x) x.StartsWith("WT ")).OrderBy(Function(x) x))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_05_Weboldal_felepites()
        ' A tartalmak (oldalak) a teszt végén törlődnek: a Tartalmak tesztje az összes oldal URL-jét vizsgálja.
        p.Sql("INSERT INTO pt_w_menupont ([Menüpont]) VALUES ('WTF Rólunk');INSERT INTO pt_w_tartalomtipus ([Tartalomtípus]) VALUES ('WTF oldal');INSERT INTO pt_w_tartalom ([Tartalom címe]) VALUES ('WTF Cégünk'),('WTF Csapatunk')")
        Try
            Dim f = Torzs("WeboldalFelepitesToolStripMenuItem")
            ' The first row gets a content type, the second does not, so it appears with an empty
            ' middle field.
            TorzsFelvitel(f, "Menüpont", "WTF Rólunk", "Tartalomtípus", "WTF oldal", "Tartalom címe", "WTF Cégünk", "Sorrend", 1)
            TorzsFelvitel(f, "Menüpont", "WTF Rólunk", "Tartalom címe", "WTF Csapatunk", "Sorrend", 2)
            p.UI(Sub() f.Close())
            ' Sorted by the last character, which is the order digit 1 or 2.
            Assert.Equal({"WTF Rólunk|WTF oldal|WTF Cégünk|1", "WTF Rólunk||WTF Csapatunk|2"}, TorzsRacs("WeboldalFelepitesToolStripMenuItem", "Menüpont", "Tartalomtípus", "Tartalom címe", "Sorrend").OrderBy(Function(x) x.Last()))
        Finally
            ' Runs even when the test fails, so the URL test still sees only its own contents.
            p.Sql("DELETE FROM pt_w_tartalom WHERE [Tartalom címe] LIKE 'WTF %'")
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_07_Kiemelt_termekek()
        ' Ids in the order screw, labour; the combo on the sheet takes ids.
        Dim aId = {"WT csavar", "WT munkadíj"}.Select(Function(c) CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]=?", c))).ToArray()
        Dim f = Torzs("KiemeltTermékekToolStripMenuItem")
        ' Labour first with order 1, then screw with order 2, so insertion order and order number
        ' agree.
        TorzsFelvitel(f, "Megnevezés", aId(1), "Sorrend", 1)
        TorzsFelvitel(f, "Megnevezés", aId(0), "Sorrend", 2)
        p.UI(Sub() f.Close())
        Assert.Equal({"WT csavar|2", "WT munkadíj|1"}, TorzsRacs("KiemeltTermékekToolStripMenuItem", "Megnevezés", "Sorrend").OrderBy(Function(x) x))
        ' By order number the table must hold labour's id first, then the screw's.
        Assert.Equal(aId(1) & "," & aId(0), String.Join(",", p.Sql("SELECT [pt_t_tetel_id] FROM pt_w_kiemelt_termek ORDER BY [Sorrend]").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_04_Keszleten_nem_levo_termekek_hatarideje()
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport]) VALUES ('WT anyák')")
        p.Menu("WebáruházAlapbeállításokToolStripMenuItem")
        Dim w = p.Ablak(Of frm_F_Webaruhaz_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not w.tmr_Load.Enabled))
        ' The link opens the group editor from the settings form; p.Indit because it shows a form
        ' the test then fills.
        p.Indit(Sub() MostProgram.Kattint(w.LinkLabel1))
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        TorzsFelvitel(f, "Tétel csoport", "WT csavarok", "Postázás határideje napban", 5)
        TorzsFelvitel(f, "Tétel csoport", "WT anyák", "Postázás határideje napban", 12)
        p.UI(Sub() f.Close())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        ' Settings are cancelled; the reopened grid shows whether the group editor saved the
        ' deadlines itself.
        p.UI(Sub() w.cmd_Megsem.PerformClick())
        p.Menu("WebáruházAlapbeállításokToolStripMenuItem")
        w = p.Ablak(Of frm_F_Webaruhaz_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not w.tmr_Load.Enabled))
        p.Indit(Sub() MostProgram.Kattint(w.LinkLabel1))
        f = p.Ablak(Of frm_t_Torzskarbantarto)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' Both deadlines read back after reopening: 12 and 5 days.
        Assert.Equal({"WT anyák|12", "WT csavarok|5"}, Sorok(f.Usr_datagridview1, "Tétel csoport", "Postázás határideje napban").OrderBy(Function(x) x))
        p.UI(Sub() f.Close())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.UI(Sub() w.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_09_Keresesek_es_eredmenyek()
        ' A webáruház a keresést és a találatok számát a pt_w_kereses táblába írja.
        p.Sql("INSERT INTO pt_w_kereses ([Kelt],[Keresett kifejezés],[Találatok száma]) VALUES ('2020-03-02 10:00','wt csavar',4),('2020-03-09 11:00','wt csavar',3),('2020-03-10 12:00','wt fúró',0),('2020-04-02 09:00','wt fúró',0)")
        p.Menu("KereséselkÉsEredményekToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        Idoszak(f.Usr_DatumTolIg1)
        ' "wt csavar": 2 searches, 0 without hits, best 4; "wt fúró": 1 search, 1 without hits,
        ' best 0.
        Dim aVart = {"wt csavar|2|0|4", "wt fúró|1|1|0"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Keresett kifejezés", "Keresések száma", "Találat nélkül", "Legtöbb találat").OrderBy(Function(x) x))
        ' A month with no searches must empty the grid.
        Idoszak(f.Usr_DatumTolIg1, New Date(2020, 2, 1), New Date(2020, 2, 29))
        p.Varj(Function() Sorok(f.Usr_datagridview1, "Keresett kifejezés").Count = 0)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_14_CSI_riport()
        ' Contact name and phone for Alfa so the report's contact columns have values to check.
        p.Sql("UPDATE pt_t_ugyfel SET [Kapcsolattartó neve]='Alfa Anna',[Telefon]='+36 1 234 5678' WHERE [Ügyfélkód]='WT1'")
        p.Menu("CSIRiportToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        Idoszak(f.Usr_DatumTolIg1)
        ' Az érvénytelenített és a félbehagyott számla nem számít.
        Dim aVart = {"Alfa Webteszt Kft|2|8255", "Béta Webteszt Bt|1|12700", "Euró Webteszt Kft|1|49847.5"}
        Assert.Equal(aVart, VarSorok(f.Usr_datagridview1, aVart, "Ügyfél neve", "Számlák száma", "Bruttó érték KV").OrderBy(Function(x) x))
        ' Read without waiting, since the wait above has already seen the refreshed grid.
        Assert.Contains("Alfa Webteszt Kft|Alfa Anna|+36 1 234 5678", Sorok(f.Usr_datagridview1, "Ügyfél neve", "Kapcsolattartó neve", "Telefon"))
        ' Ma csak a WT-4 érvénytelenítő számlája kelt: az sem számít (nem vonja le a Béta forgalmából az érvénytelenítettet).
        Idoszak(f.Usr_DatumTolIg1, Today, Today)
        ' Waiting for Alfa to vanish shows the refresh for today's period has run.
        p.Varj(Function() Not Sorok(f.Usr_datagridview1, "Ügyfél neve").Contains("Alfa Webteszt Kft"))
        Assert.DoesNotContain("Béta Webteszt Bt", Sorok(f.Usr_datagridview1, "Ügyfél neve"))
        ' A month with no documents must empty the grid.
        Idoszak(f.Usr_DatumTolIg1, New Date(2019, 3, 1), New Date(2019, 3, 31))
        p.Varj(Function() Sorok(f.Usr_datagridview1, "Ügyfél neve").Count = 0)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_03_ShopRenter_feluleten_szukseges_beallitasok()
        ' admTests.Bongeszo returns a file path; the test polls its text for the address the
        ' program would open.
        Dim cNaplo As String = admTests.Bongeszo()
        p.Menu("BeállításokToolStripMenuItem")
        Dim b = p.Ablak(Of frm_F_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not b.tmr_Load.Enabled))
        ' API URL nélkül a bolt nem ismert: hibajelzés.
        p.UI(Sub()
                 ' An empty API address set and the link clicked in one UI call: the field must
                 ' get an error.
                 b.set_sql_txt_WebaruhazShopRenter_ApiUrl.Text = ""
                 MostProgram.Kattint(b.LinkLabel11)
             End Sub)
        Assert.NotEqual("", p.UI(Function() b.ErrorProvider1.GetError(b.set_sql_txt_WebaruhazShopRenter_ApiUrl)))
        p.UI(Sub()
                 ' With a valid API address the link derives the shop's admin address, which the
                 ' log must show.
                 b.set_sql_txt_WebaruhazShopRenter_ApiUrl.Text = "http://wtbolt.api.myshoprenter.hu"
                 MostProgram.Kattint(b.LinkLabel11)
             End Sub)
        ' Polled until the log file has text.
        p.Varj(Function() IO.File.ReadAllText(cNaplo).Trim() <> "")
        Assert.Equal("https://wtbolt.myshoprenter.hu/admin/", IO.File.ReadAllText(cNaplo).Trim())
        p.UI(Sub() b.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    ' ShopRenter tételletöltés (a bolt helyett helyi HTTP szerver): a termék lekérésére nem XML a válasz. A program
    ' hibát jelez, a letöltés tranzakciója lezárul, a folyamatjelző eltűnik.
    <Fact>
    Public Sub J_WEB_03_ShopRenter_tetelek_letoltese_hibas_termekvalasszal()
        ' Only the product list path returns XML, whose single item points back to this server;
        ' any other request, including that product, gets plain text.
        Using web As New HttpValaszolo(Function(k) If(k.Url.AbsolutePath = "/api/products/",
                                           "<response><pageCount>1</pageCount><items><item><href>" & k.Url.GetLeftPart(UriPartial.Authority) & "/api/products/wt1</href></item></items></response>",
                                           "nem XML"))
            ' "Call New ..." creates the client and runs the download in one statement; p.Indit
            ' because an error dialog follows.
            p.Indit(Sub() Call New cls_ShopRenter("srfelh", "srjelszo", web.Url & "api").TetelekLetolteseWewshopbol())
            p.VartHiba("ShopRenter tételek olvasása közben hiba történt.")
            ' A hidden progress bar and no active transaction show the download wound up after the
            ' error.
            p.Varj(Function() p.UI(Function() Not p.Foablak.tsp_ProgressBar.Visible AndAlso Not pt.SQL.lTransactionActive))
        End Using
        p.NincsHiba()
    End Sub

    ' UNAS tételletöltés egy oldala: a termék ÁFA-neve nincs az aktív ÁFA kulcsok között. A program hibát jelez, az
    ' oldal tranzakciója lezárul.
    <Fact>
    Public Sub J_WEB_03_Unas_tetelek_letoltese_ismeretlen_AFA_nevvel()
        ' A webshop row created only for this test.
        Dim nBolt = Beszur("INSERT INTO pt_t_webaruhaz ([Webáruház elnevezése]) VALUES ('WT Unas bolt') RETURNING [id]")
        ' One live product whose VAT name "WT-ÁFA" matches no rate.
        Dim cXml = "<Products><Product><State>live</State><Sku>WT-UNAS1</Sku><Name>WT Unas termék</Name><Unit>Darab</Unit><MinimumQty>0</MinimumQty>" &
                   "<Prices><Vat>WT-ÁFA</Vat><Price><Type>normal</Type><Net>100</Net></Price></Prices></Product></Products>"
        ' The XML text goes straight to the parser; no request is made.
        p.Indit(Sub() Call New cls_Unas(nBolt).UnasTetelTorzsValaszXmlFeldolgozasa(cXml))
        Assert.Contains("Keresett ÁFA neve: WT-ÁFA", p.VartHiba("ÁFA kulcs hiányzik"))
        p.Varj(Function() p.UI(Function() Not pt.SQL.lTransactionActive))
        p.Sql("DELETE FROM pt_t_webaruhaz WHERE [id]=?", nBolt)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_06_Termekkategoriak_fa()
        Dim f = Torzs("TételÉsSzolgáltatásStruktúraToolStripMenuItem")
        ' The parent category is added and the editor closed before the child is added.
        TorzsFelvitel(f, "Termékkategória megnevezése", "Szerszámok")
        p.UI(Sub() f.Close())
        f = Torzs("TételÉsSzolgáltatásStruktúraToolStripMenuItem")
        ' The child is placed under the parent through its classification field.
        TorzsFelvitel(f, "Termékkategória megnevezése", "Csavarhúzók", "Kategória besorolás", "Szerszámok")
        p.UI(Sub() f.Close())
        ' The stored classification becomes the path "Szerszámok/Csavarhúzók", so it is polled.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Kategória besorolás] FROM pt_t_tetel_katagoria WHERE [Termékkategória megnevezése]='Csavarhúzók'")) = "Szerszámok/Csavarhúzók")
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_09_Bejelentkezesi_naplo()
        p.Menu("BejelentkezésiNaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' A teszt két bejelentkezése (az első indítás és az újraindítás) a mai napon.
        p.Varj(Function() Sorok(f.Usr_datagridview1, "Név").Where(Function(x) x = "Rendszergazda").Count() >= 2)
        p.UI(Sub() f.Close())
        ' A be- és kilépések naplója: az első indítás kilépéssel zárult, a mostani még nem.
        p.Menu("BeÉsKilpésekNaplójaToolStripMenuItem")
        Dim j = p.Ablak(Of frm_l_FelhasznaloJelenlet)()
        p.Varj(Function() Sorok(j.Usr_datagridview1, "Név").Where(Function(x) x = "Rendszergazda").Count() >= 2)
        Dim aKi = Sorok(j.Usr_datagridview1, "Kijelentkezés időpontja")
        ' The first listed row is taken as the current session, with no logout time yet.
        Assert.Equal("", aKi.First())
        Assert.NotEqual("", aKi(1))
        p.UI(Sub() j.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_04_Webaruhaz_alapbeallitasok()
        p.Menu("WebáruházAlapbeállításokToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_Webaruhaz_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub()
                 f.set_sql_txt_W_WebaruhazElnevezese.Text = "WT Webbolt"
                 ' Legalább az egyik ár látszik a weben: a másodikat is kikapcsolva az első visszakapcsol.
                 f.set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked = True
                 f.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked = True
                 f.set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked = False
                 f.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked = False
                 ' The first column of the "WT csavarok" row is unticked, taking the group off the
                 ' web.
                 f.grd_WebenElerhetoTetelcsoport.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Tétel csoport").Value) = "WT csavarok").Cells(0).Value = False
             End Sub)
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' The settings form must close before it is reopened to read the saved values.
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.Menu("WebáruházAlapbeállításokToolStripMenuItem")
        f = p.Ablak(Of frm_F_Webaruhaz_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' Reopened: the name, net price shown, gross price hidden, and the group unticked.
        Assert.Equal("WT Webbolt|True|False|False", p.UI(Function() String.Join("|", f.set_sql_txt_W_WebaruhazElnevezese.Text, f.set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked, f.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked,
                     f.grd_WebenElerhetoTetelcsoport.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Tétel csoport").Value) = "WT csavarok").Cells(0).Value)))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_EDI_01_EDI_rendelesek_az_EdiTel_mappabol()
        EdiTorzsadatok()
        ' Az alapbeállítás (EDIFACT) kapcsolatban nincs rendelésletöltés: a program jelzi.
        p.Menu("EDIRendelésekÉlesForrásbólToolStripMenuItem")
        ' The default connection type cannot download orders, so the menu reports an error first.
        Assert.Contains("A beállított EDI kapcsolódásban a rendelések letöltése nem lehetséges", p.VartHiba("EDI rendelések beolvasása nem sikerült"))
        ' A fixed folder name, wiped first so files left by an earlier run are not read as new
        ' orders.
        Dim cMappa = IO.Path.Combine(IO.Path.GetTempPath(), "wt_editel_be")
        If IO.Directory.Exists(cMappa) Then IO.Directory.Delete(cMappa, True)
        IO.Directory.CreateDirectory(cMappa)
        p.Menu("BeállításokToolStripMenuItem")
        Dim b = p.Ablak(Of frm_F_Beallitasok)()
        p.Varj(Function() p.UI(Function() Not b.tmr_Load.Enabled))
        p.UI(Sub()
                 ' Switches to the folder-based connection, points it at cMappa and confirms, all
                 ' in one UI call.
                 b.set_sql_rdo_Edi_EdiTel_valasztasa.Checked = True
                 b.set_sql_txt_EditelEditel_BeerkezoRendelesekMappa.Text = cMappa
                 b.cmd_Rendben.PerformClick()
             End Sub)
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        IO.File.Move(EdiTelXml("wt_edi_200.xml", "WTEDI-VEVO", "R-200", {"WTE-1", 50, 4}, {"WTE-1", 0, 1}), IO.Path.Combine(cMappa, "wt_edi_200.xml"))
        p.Menu("EDIRendelésekÉlesForrásbólToolStripMenuItem")
        Assert.Contains("összesen 1 rendelés", p.Valasz("Rendelések felolvasása lefutott", DialogResult.OK))
        ' A beolvasott fájl a FELDOLGOZOTT almappába kerül; a 0 egységár az ügyfél egyedi ára (itt nincs: 0).
        Assert.True(IO.File.Exists(IO.Path.Combine(cMappa, "FELDOLGOZOTT", "wt_edi_200.xml")))
        Assert.False(IO.File.Exists(IO.Path.Combine(cMappa, "wt_edi_200.xml")))
        ' Ordered by line position: "1|4|200" and "2|1|0".
        Assert.Equal("1|4|200;2|1|0", String.Join(";", p.Sql("SELECT t.[Sorrend],t.[Mennyiség],t.[Tétel nettó érték] FROM pt_m_bizonylat_tetel t JOIN pt_m_bizonylat_fej f ON f.[id]=t.[pt_m_bizonylat_fej_id] WHERE f.[Vevői rendelés sorszáma]='R-200' ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) MostProgram.Ertek(v))))))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_08_Weboldal_forditasa_a_szotarban()
        ' Only the Hungarian text is filled; the other language columns are empty.
        p.Sql("INSERT INTO pt_x_szotar ([HUN],[ENG],[GER],[ITA],[SLK],[ROM]) VALUES ('WT kosár','','','','','')")
        p.Menu("WeoldalFordításaToolStripMenuItem")
        Dim f = p.Ablak(Of frm_fejl_SzotarKarbantartas)()
        p.Varj(Function() Sorok(f.Usr_datagridview1, "HUN").Contains("WT kosár"))
        ' A felhasználó a cellába írja a fordítást (szerkesztés, majd a cella elhagyása).
        p.RacsCellaBeiras(f.Usr_datagridview1, "HUN", "WT kosár", "ENG", "WT basket")
        ' Polled until the typed English text reaches the database.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [ENG] FROM pt_x_szotar WHERE [HUN]='WT kosár'")) = "WT basket")
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_REP_15_Bizonylatlista_AFA_osszesito_nyomtatasa()
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' Voided invoices are hidden from the list.
        p.UI(Sub() f.chk_ErvenytelenitetteketIsMutassa.Checked = False)
        Idoszak(f.Usr_DatumTolIg1)
        ' WT-3 appearing shows the period refresh has run.
        p.Varj(Function() Sorok(f.UsrGrd_Bizonylatok, "Bizonylat sorszám").Contains(Sorszam("WT-3")))
        p.Indit(Sub() f.ÁFAÖsszesítőListaToolStripMenuItem.PerformClick())
        ' Az érvénytelenített számla nem számít: nettó 6000+500+10000, ÁFA 27%.
        Dim c = p.NyomtatasPdfbe("2020.03.01-2020.03.31")
        ' 6000 + 500 + 10000 = 16500 net, × 0.27 = 4455 VAT, 20955 gross; neither WT-4 nor the
        ' euro invoice appears in the 27% row.
        Assert.Matches("27%\s+16 500\.00\s+4 455\.00\s+20 955\.00", c)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_WEB_10_zennotor_keszlet_szinkron_helyi_webaruhazzal()
        ' A webáruház helyett helyi HTTP szerver: a kapcsolat ellenőrzésére "plant_attributes", a tételenkénti
        ' készlet/ár küldésre {"status":"success"} a válasz.
        Dim web As New HttpValaszolo(Function(k) If(k.Url.Query.Contains("&setstock"), "{""status"":""success""}", "{""plant_attributes"":[]}"))
        Try
            ' A warehouse shown on the webshop, holding 7 pieces of a web item with article number
            ' WT-WEB1 and price 150.
            p.Sql("INSERT INTO pt_t_raktarak ([Raktár elnevezése],[Aktív],[Webáruház készletén megjelenik]) VALUES ('WT webraktár',TRUE,TRUE)")
            p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám],[Eladási nettó egységár],[Webáruházban megjelenik]) VALUES ('WT webes termék','WT-WEB1',150,TRUE)")
            p.Sql("INSERT INTO pt_raktar_keszlet ([Mennyiség],[pt_t_raktarak_id],[pt_t_tetel_id]) SELECT 7,r.[id],t.[id] FROM pt_t_raktarak r,pt_t_tetel t WHERE r.[Raktár elnevezése]='WT webraktár' AND t.[Cikkszám]='WT-WEB1'")
            p.Beallitas(Sub(b)
                            b.set_sql_chk_WebaruhazEgyeb.Checked = True
                            ' The trailing slash is trimmed; the recorded request starts with
                            ' "?api=", so the program adds the query itself.
                            b.set_sql_txt_WebaruhazEgyeb_URL.Text = web.Url.TrimEnd("/"c)
                            b.set_sql_txt_WebaruhazEgyeb_API.Text = "WTKULCS"
                        End Sub)
            ' A menüpont a bejelentkezéskor jelenik meg.
            p.Ujrainditas()
            p.Menu("zennotor_WebáruházKészletSzinkronToolStripMenuItem")
            ' The run ends with a summary whose text starts with "Kész:".
            Dim c = p.Valasz("Kész:", DialogResult.OK)
            ' The stock request for WT-WEB1 must carry the key, article number, price with four
            ' decimals and quantity 7.
            Assert.Equal("?api=WTKULCS&setstock&model=WT-WEB1&price=150.0000&quantity=7&ver=zaldavik", web.Keresek.FirstOrDefault(Function(x) x.Contains("model=WT-WEB1")))
            ' The expected count comes from the database, since items from other tests may meet
            ' the same conditions.
            Dim nTetelek = CInt(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel WHERE [Webáruházban megjelenik] AND [Aktív] AND COALESCE([Cikkszám],'')<>''"))
            Assert.Contains("Weben sikeresen frissített tételek: " & nTetelek, c)
        Finally
            web.Dispose()
            ' Vissza: a webáruház-kapcsolat ki; a valódi újraindulás (új folyamat) a zennotor módot is nullázná.
            p.Beallitas(Sub(b) b.set_sql_chk_WebaruhazEgyeb.Checked = False)
            p.UI(Sub() pt_zennotor.lBekapcsolva = False)
            ' The restart after the reset drops the menu item shown by the previous login.
            p.Ujrainditas()
        End Try
        p.NincsHiba()
    End Sub

    ' A cégadatok telefonszáma a Fájl / Cégadatok ablakban.
    Private Sub CegTelefon(cTelefon As String)
        p.Menu("FelhasználóAdataiToolStripMenuItem")
        Dim c = p.Ablak(Of frm_F_Cegadatok)()
        p.Varj(Function() p.UI(Function() Not c.tmr_Load.Enabled))
        p.UI(Sub() c.txt_Telefon.Text = cTelefon)
        ' The confirmation's text is taken from the OK button's tooltip; its first 15 characters
        ' identify the message box to answer.
        Dim cKerdes = p.UI(Function() c.ToolTip1.GetToolTip(c.cmd_Rendben))
        p.Indit(Sub() c.cmd_Rendben.PerformClick())
        p.Valasz(Left(cKerdes, 15), DialogResult.Yes)
        ' Done when the company form is closed or hidden.
        p.Varj(Function() p.UI(Function() c.IsDisposed OrElse Not c.Visible))
    End Sub

    <Fact>
    Public Sub J_COUR_01_GLS_csomagfeladas_adatlap_ellenorzesei_es_kuldes()
        ' One warehouse without an address triggers the address error; the second has every
        ' address field and is then accepted.
        p.Sql("INSERT INTO pt_t_raktarak ([Raktár elnevezése],[Aktív]) VALUES ('WT cím nélküli raktár',TRUE)")
        p.Sql("INSERT INTO pt_t_raktarak ([Raktár elnevezése],[Aktív],[pt_t_orszag_id],[Raktár helység],[Raktár irányítószám],[Raktár közterület neve],[Raktár házszám]) VALUES ('WT feladó raktár',TRUE,1,'Győr','9021','Baross út','1')")
        ' A címzett (Béta) postázási adatai, ahogy az ügyféltörzsben rögzítik.
        p.Sql("UPDATE pt_t_ugyfel SET [Postázási név]='Béta Webteszt Bt',[Postázási cím]='Fő utca 2.',[Postázási település]='Pécs',[Postázási irányítószám]='7621',[Postázási ország]='Magyarország',[Telefon]='+36 30 123 4567',[Email]='beta@example.com',[Kapcsolattartó neve]='Béta Béla' WHERE [Ügyfélkód]='WT2'")
        ' The request log path; a stale file is deleted so the read below sees this run's request.
        Dim cNaplo = IO.Path.Combine(IO.Path.GetTempPath(), "gls_request.json")
        If IO.File.Exists(cNaplo) Then IO.File.Delete(cNaplo)
        ' A company phone is needed, otherwise the sheet never opens.
        CegTelefon("+36 1 555 0101")
        Try
            p.Menu("AdatfeladásFutárszolgálatFeléToolStripMenuItem")
            Dim g = p.Ablak(Of frm_x_GriddelValaszt)()
            p.Varj(Function() p.UI(Function() Not g.tmr_Load.Enabled))
            p.UI(Sub() g.Usr_datagridview1.DataGridView1.CurrentCell = g.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells("Bizonylat sorszám").Value) = Sorszam("WT-3")).Cells("Bizonylat sorszám"))
            p.Indit(Sub() g.cmd_Rendben.PerformClick())
            Dim f = p.Ablak(Of frm_futar_csomag_adatlap)()
            ' Reads the error text on a control through p.UI.
            Dim Hiba = Function(c As Control) p.UI(Function() f.ErrorProvider1.GetError(c))
            ' A GLS címkeformátumai választhatók; a kifizetetlen számla utánvétes.
            Assert.Equal("A4_2x2|A4|Thermo|Checked", p.UI(Function() String.Join("|", f.cmb_CimkeFormatum.Items.Cast(Of Object)) & "|" & f.chk_AtvetelkorFizetendo.CheckState.ToString()))
            ' A raktárnak részletes cím kell, címkeformátum és a csomagfelvétel napja is.
            p.UI(Sub()
                     f.cmb_CsomagfelvételiPontRaktar.SelectedIndex = f.cmb_CsomagfelvételiPontRaktar.FindStringExact("WT cím nélküli raktár")
                     ' Each OK click shows the next missing item: warehouse address, then label
                     ' format, then pickup date.
                     f.cmd_Rendben.PerformClick()
                 End Sub)
            Assert.Contains("nincs beállítva részletes címe", Hiba(f.cmb_CsomagfelvételiPontRaktar))
            p.UI(Sub()
                     f.cmb_CsomagfelvételiPontRaktar.SelectedIndex = f.cmb_CsomagfelvételiPontRaktar.FindStringExact("WT feladó raktár")
                     f.cmd_Rendben.PerformClick()
                 End Sub)
            Assert.Equal("Kötelező adat hiányzik.", Hiba(f.cmb_CimkeFormatum))
            p.UI(Sub()
                     f.cmb_CimkeFormatum.SelectedIndex = f.cmb_CimkeFormatum.FindStringExact("Thermo")
                     f.cmd_Rendben.PerformClick()
                 End Sub)
            Assert.Equal("Csomagfelvétel napja nincs megadva.", Hiba(f.dtp_CsomagFelvetelKertNapja))
            p.UI(Sub()
                     f.dtp_CsomagFelvetelKertNapja.Checked = True
                     ' The weight is typed with a decimal comma; the request holds 2.5.
                     f.dgvCsomagok.Rows(0).Cells("Tömeg (kg)").Value = "2,5"
                 End Sub)
            Dim cKerdes = p.UI(Function() f.ToolTip1.GetToolTip(f.cmd_Rendben))
            ' Started with p.Indit because the confirmation message box follows.
            p.Indit(Sub() f.cmd_Rendben.PerformClick())
            p.Valasz(Left(cKerdes, 15), DialogResult.Yes)
            ' A GLS szerver innen nem érhető el: a küldés hibával áll meg, napló sor nem keletkezik. A küldött
            ' kérés (jelszó nélkül) a naplófájlban: utánvét a számla bruttó értéke, a csomag súlya, a címkeformátum.
            Assert.Contains("HttpRequestException", p.VartHiba("HttpRequestException"))
            Dim cKeres = IO.File.ReadAllText(cNaplo)
            ' Cash on delivery equals WT-3's gross value, 12700.
            Assert.Matches("""CODAmount"": 12700(\.0)?,", cKeres)
            Assert.Matches("""Weight"": 2\.5", cKeres)
            Assert.Contains("""TypeOfPrinter"": ""Thermo""", cKeres)
            Assert.DoesNotContain("Password", cKeres)
            Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_futar_naplo n JOIN pt_m_bizonylat_fej b ON b.[id]=n.[pt_m_bizonylat_fej_id] WHERE b.[Bizonylat sorszám]=?", Sorszam("WT-3"))))
        Finally
            ' Hiba esetén a nyitva maradt adatlap bezárul, hogy a cégadat visszaállítható legyen.
            p.UI(Sub()
                     For Each fa In Application.OpenForms.OfType(Of frm_futar_csomag_adatlap)().ToList()
                         ' Setting DialogResult closes a sheet shown modally, so the application
                         ' menu becomes usable again.
                         fa.DialogResult = DialogResult.Cancel
                     Next
                 End Sub)
            ' An enabled File menu is the sign that no modal form is left.
            p.Varj(Function() p.UI(Function() p.Foablak.FájlToolStripMenuItem.Enabled))
            ' Clearing the company phone again leaves the company data without one for the
            ' phone-less courier test.
            CegTelefon("")
        End Try
        p.NincsHiba()
    End Sub
End Class
