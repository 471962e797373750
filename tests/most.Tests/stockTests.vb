' Drives the program's stock, production, packaging, hazardous-goods and appointment screens from
' a test class the way a user would: each test inserts its own master data by SQL, opens windows
' by menu item name, fills controls, clicks buttons, then checks the grids and the database. Form
' controls are read and written only inside p.UI callbacks. Clicks that are followed by a dialog
' the test must answer or fill are started with p.Indit, while clicks whose result is read at once
' run inside p.UI. The helpers build on each other: Mozgas opens the movement window,
' TetelFelvitel adds lines, Rogzites saves and returns the document id, and Bevetelezes, Atadas
' and Atvetel chain these into receipts and transfers. Master-data names carry the cJel suffix so
' one test's lookups never hit another test's rows, and tests that switch a setting restore it in
' Finally.
Imports most

''' <summary>
''' Raktár (J-STOCK-*): bevételezés/kiadás, készlet, raktárbizonylatok, leltár korrekció, foglalások,
''' rendelésre feladott tételek és a mozgás összesítők, a menüből indítva, ahogy a felhasználó.
''' A törzsadatok (ügyfél, tétel, raktár) tesztenként egyedi névvel SQL-lel kerülnek az adatbázisba.
''' </summary>
<Collection("Most")>
Public Class stockTests

    Private ReadOnly p As MostProgram
    ''' <summary>
    ''' Six hex characters from a fresh GUID. xUnit creates a new instance of the class for every
    ''' test, so each test gets its own suffix. Names, article numbers, document numbers and serial
    ''' numbers built from it keep this test's rows apart from rows left in the database by earlier
    ''' tests and runs.
    ''' </summary>
    Private ReadOnly cJel As String = Guid.NewGuid().ToString("N").Substring(0, 6)

    ''' <summary>
    ''' The program instance arrives through the Most collection, so every test in the collection
    ''' shares one running program and one database. Closing the forms a failed test left open keeps
    ''' them from disturbing the next test.
    ''' </summary>
    Public Sub New(program As MostProgram)
        p = program
        ' Az előző teszt nyitva hagyott ablakai (felülről lefelé) bezárulnak.
        p.UI(Sub()
                 ' Reversing the open-forms list closes the most recently opened forms first, so a
                 ' child dialog goes before the window that opened it. ToList takes a snapshot
                 ' because closing a form removes it from Application.OpenForms while the loop is
                 ' still running.
                 For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                     ' The main window and the two desktop-type forms are kept. Hidden forms are
                     ' skipped, so only windows the user could see get closed.
                     If f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible Then f.Close()
                 Next
             End Sub)
    End Sub

#Region "Segédek"
    ''' <summary>
    ''' Appends RETURNING [id] to the INSERT, so the single value read back is the new row's key.
    ''' The ? placeholders are filled in order from a, and CInt turns the result into an id usable
    ''' by later inserts and grid lookups.
    ''' </summary>
    Private Function Uj(cSql As String, ParamArray a() As Object) As Integer
        Return CInt(p.SqlErtek(cSql & " RETURNING [id]", a))
    End Function

    ''' <summary>
    ''' Creates an active customer whose billing name is the label, a space, then cJel, for example
    ''' "Vevő " followed by the suffix. Several tests later find the customer in grids with
    ''' StartsWith on exactly that form.
    ''' </summary>
    Private Function Ugyfel(cNev As String) As Integer
        Return Uj("INSERT INTO pt_t_ugyfel ([Számlázási név],[Aktív]) VALUES (?,TRUE)", cNev & " " & cJel)
    End Function

    ''' <summary>
    ''' Inserts an active item with fixed unit id 1, VAT rate id 6, HUF currency, and a sale price
    ''' of twice the purchase price, so 1500 becomes 3000. The article number has the form
    ''' C-&lt;suffix&gt;-&lt;name&gt;; the shelf-location import test writes exactly that form into
    ''' its file. The barcode is stored as given, empty by default.
    ''' </summary>
    Private Function Tetel(cNev As String, nBeszerzesiAr As Decimal, Optional lGyariSzam As Boolean = False, Optional cVonalkod As String = "") As Integer
        Return Uj("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám],[pt_t_mennyisegiegyseg_id],[pt_t_afakulcs_id],[Pénznem],[Beszerzési nettó egységár],[Eladási nettó egységár],[Gyári szám használata],[Vonalkód],[Aktív]) " &
                  "VALUES (?,?,1,6,'HUF',?,?,?,?,TRUE)", cNev & " " & cJel, "C-" & cJel & "-" & cNev, nBeszerzesiAr, nBeszerzesiAr * 2, lGyariSzam, cVonalkod)
    End Function

    ''' <summary>
    ''' Creates an active warehouse named with the suffix. It is not a tour vehicle stock, and its
    ''' document numbering starts at 1. Warehouse id 1, which is not created here, serves in every
    ''' test as the central warehouse.
    ''' </summary>
    Private Function Raktar(cNev As String) As Integer
        Return Uj("INSERT INTO pt_t_raktarak ([Raktár elnevezése],[Aktív],[Túra gépkocsi készlete],[Első raktárbizonylat sorszáma]) VALUES (?,TRUE,FALSE,1)", cNev & " " & cJel)
    End Function

    ''' <summary>
    ''' Sums the quantity of every stock row of the item in one warehouse, id 1 by default. When
    ''' SqlErtek returns Nothing, the If turns the result into 0 instead of failing in CDec.
    ''' </summary>
    Private Function Keszlet(nTetel As Integer, Optional nRaktar As Integer = 1) As Decimal
        Return CDec(If(p.SqlErtek("SELECT SUM([Mennyiség]) FROM pt_raktar_keszlet WHERE [pt_t_tetel_id]=? AND [pt_t_raktarak_id]=?", nTetel, nRaktar), 0D))
    End Function

    ' A rács sorai (látható oszlopfejek szerint) DataTable-ként.
    Private Function Racs(g As usr_datagridview) As DataTable
        ' Every grid column, visible or not, becomes a DataTable column named by its header text,
        ' so callers index rows by header names such as "Tétel ID" or "id". Two columns with the
        ' same header would make Columns.Add throw.
        Return p.UI(Function()
                        Dim dt As New DataTable
                        For Each c As DataGridViewColumn In g.DataGridView1.Columns
                            dt.Columns.Add(c.HeaderText)
                        Next
                        For Each r As DataGridViewRow In g.DataGridView1.Rows
                            ' Cells are copied in column order and rows in grid order, with
                            ' Nothing turned into DBNull. Because of that order, a row's index in
                            ' the table equals its index in the grid, and Sor relies on this to
                            ' select the matching grid row.
                            dt.Rows.Add(r.Cells.Cast(Of DataGridViewCell).Select(Function(x) If(x.Value, DBNull.Value)).ToArray)
                        Next
                        Return dt
                    End Function)
    End Function

    ' Megvárja, hogy a rácsban legyen sor, amelynek az oszlopában az érték áll; a sort kijelöli és visszaadja.
    Private Function Sor(g As usr_datagridview, cOszlop As String, oErtek As Object) As DataRow
        Dim r As DataRow = Nothing
        p.Varj(Function()
                   ' Both sides are compared as strings, with DBNull counted as "". An integer id
                   ' therefore matches its text, while a decimal cell matches only its exact text,
                   ' such as "3.00" in the expiry test. Rows from a snapshot that lacks the column
                   ' never match. A fresh snapshot is taken on every check.
                   r = Racs(g).Rows.Cast(Of DataRow).FirstOrDefault(Function(x) x.Table.Columns.Contains(cOszlop) AndAlso CStr(If(IsDBNull(x(cOszlop)), "", x(cOszlop))) = CStr(oErtek))
                   Return r IsNot Nothing
               End Function)
        ' The row's position in the snapshot is used as the grid row index. This holds because
        ' Racs copies the rows in grid order.
        Dim n = r.Table.Rows.IndexOf(r)
        p.UI(Sub()
                 Dim gr = g.DataGridView1.Rows(n)
                 ' Setting CurrentCell moves the grid's current row. Only a visible cell is
                 ' allowed, because assigning a hidden cell throws. The selection is then narrowed
                 ' to this one row, so buttons that act on the selected rows, such as Törlés,
                 ' Módosítás or Rendelésbe, affect only it.
                 g.DataGridView1.CurrentCell = gr.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                 g.DataGridView1.ClearSelection()
                 gr.Selected = True
             End Sub)
        Return r
    End Function

    ' Raktár > Bevételezés raktárba: a betöltött ablak.
    Private Function Mozgas(Optional cMenu As String = "BevételezésRaktárbaToolStripMenuItem") As frm_r_BevetelezesKiadas
        ' The same form class serves both receipts and finished-goods reports. The menu item
        ' decides which mode opens, and the Készre jelentés test checks this through the window
        ' title.
        p.Menu(cMenu)
        Dim f = p.Ablak(Of frm_r_BevetelezesKiadas)()
        ' Controls are set only after the form's load timer has been switched off. A value set
        ' earlier could be overwritten by the form's own loading.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' A célraktár a központi raktár (a lista az utoljára választottat ajánlja).
        p.UI(Sub() f.cmb_CelRaktar.SelectedValue = 1)
        Return f
    End Function

    ' Felvitel (vagy Módosítás) gomb, a tétel adatlap kitöltése, Rendben; megvárja a rács nSorok sorát.
    Private Sub TetelFelvitel(f As frm_r_BevetelezesKiadas, nTetel As Integer, nMenny As Decimal, nAr As Decimal, nSorok As Integer, Optional lModositas As Boolean = False)
        ' With lModositas the line form edits the row currently selected in the grid, so callers
        ' select it with Sor first and the item combo is left unchanged. Felvitel opens an empty
        ' line form where the item is chosen.
        p.Indit(Sub() If lModositas Then f.cmd_Modositas.PerformClick() Else f.cmd_Felvitel.PerformClick())
        Dim t = p.Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
        p.Varj(Function() p.UI(Function() Not t.tmr_Load.Enabled))
        p.UI(Sub()
                 If Not lModositas Then t.Usrcmb_Tetel.SelectedValue = nTetel
                 t.nud_Mennyiseg.Value = nMenny
                 ' A negative price keeps whatever the line form proposes. Transfers and
                 ' finished-goods reports pass -1, so the price comes from the program rather than
                 ' the test.
                 If nAr >= 0 Then t.nud_EarNetto.Value = nAr
             End Sub)
        p.Indit(Sub() t.cmd_Rendben.PerformClick())
        ' Rendben was started through p.Indit, and the form may stay open if validation fails.
        ' Waiting for it to be disposed or hidden separates the save from the grid check below.
        p.Varj(Function() p.UI(Function() t.IsDisposed OrElse Not t.Visible))
        ' The grid must reach exactly nSorok rows, and one row must hold this item with this
        ' quantity. For example, after editing Dübel from 50 to 40 the check waits for 2 rows, one
        ' of them with 40. CInt and CDec throw if the matching cells are DBNull.
        p.Varj(Function()
                   Dim dt = Racs(f.Usr_datagridview1)
                   Return dt.Rows.Count = nSorok AndAlso dt.Rows.Cast(Of DataRow).Any(Function(r) CInt(r("Tétel ID")) = nTetel AndAlso CDec(r("Mennyiség")) = nMenny)
               End Function)
    End Sub

    ' Mozgás rögzítése: a nyomtatás kérdésre Nem (lNyomtat: Igen, a nyomtatási kép bezárul); az ablak
    ' bezárul. A bizonylat fej id-jével tér vissza.
    Private Function Rogzites(f As frm_r_BevetelezesKiadas, Optional lNyomtat As Boolean = False) As Integer
        ' The header id is read before saving because the form is disposed afterwards. The header
        ' row already exists while the form is open, as the Mégsem test shows when it checks that
        ' this row is gone.
        Dim nFej = p.UI(Function() f.nPt_raktar_mozgas_fej_id)
        p.Indit(Sub() f.cmd_MozgasRogzitese.PerformClick())
        ' The print question is always answered. With lNyomtat the preview must appear, and
        ' NyomtatasiKep closes it; otherwise No skips printing. Only after that does the form have
        ' to become disposed, not merely hidden.
        p.Valasz("Raktárbizonylat nyomtatása?", If(lNyomtat, DialogResult.Yes, DialogResult.No))
        If lNyomtat Then NyomtatasiKep()
        p.Varj(Function() p.UI(Function() f.IsDisposed))
        Return nFej
    End Function

    ' Bevételezés beszállítótól a központi raktárba: {tétel, mennyiség, ár} hármasok.
    Private Function Bevetelezes(nSzallito As Integer, ParamArray aTetelek() As Decimal) As Integer
        ' Always targets warehouse 1. The values come in triples, so Bevetelezes(s, a, 2, 10000)
        ' receives 2 pieces of item a at 10000. A negative quantity, as in the customer summary
        ' test, books a return on the same path.
        Return BevetelezesRaktarba(1, nSzallito, aTetelek)
    End Function

    ' Bevételezés beszállítótól a megadott raktárba: {tétel, mennyiség, ár} hármasok.
    Private Function BevetelezesRaktarba(nRaktar As Integer, nSzallito As Integer, ParamArray aTetelek() As Decimal) As Integer
        ' The supplier is chosen before the target, and both are set after Mozgas has already
        ' forced warehouse 1, so nRaktar wins.
        Dim f = Mozgas()
        p.UI(Sub()
                 f.usrcmb_Forras.SelectedValue = nSzallito
                 f.cmb_CelRaktar.SelectedValue = nRaktar
             End Sub)
        ' Values are read three at a time as item id, quantity and unit price; the item id travels
        ' as Decimal and goes through CInt. The expected row count is the triple's position plus
        ' one: for {A,10,100,B,4,100}, i is 0 and then 3, so 1 and then 2 rows. A length that is
        ' not a multiple of 3 makes aTetelek(i + 1) or (i + 2) go out of range.
        For i = 0 To aTetelek.Length - 1 Step 3
            TetelFelvitel(f, CInt(aTetelek(i)), aTetelek(i + 1), aTetelek(i + 2), i \ 3 + 1)
        Next
        Return Rogzites(f)
    End Function

    ' Az SqlMutat lista (frm_x_datagridview) a menüből; megvárja a betöltését.
    Private Function Lista(cMenu As String) As frm_x_datagridview
        p.Menu(cMenu)
        Dim l = p.Ablak(Of frm_x_datagridview)()
        ' The generic list window counts as loaded once its grid has at least one column. Rows may
        ' still arrive later, and Sor waits for those.
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Columns.Count > 0))
        Return l
    End Function

    ' Megvárja a nyomtatási képet (PrintPreviewDialog), bezárja, és a nyomtatandó dokumentum nevét adja vissza.
    Private Function NyomtatasiKep() As String
        Dim d As PrintPreviewDialog = Nothing
        p.Varj(Function()
                   ' The first visible PrintPreviewDialog counts, whichever window opened it. The
                   ' preview must be closed before the next one is awaited, or this lookup would
                   ' find it again.
                   d = p.UI(Function() Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(x) x.Visible))
                   Return d IsNot Nothing
               End Function)
        ' The document name is read before closing. Callers check either that it contains the
        ' document number or that it starts with a fixed prefix such as gyartasi_utasitas.
        Dim c = p.UI(Function() d.Document.DocumentName)
        p.UI(Sub() d.Close())
        ' Waits until the dialog is hidden, so the next NyomtatasiKep call or form lookup no
        ' longer sees this preview.
        p.Varj(Function() p.UI(Function() Not d.Visible))
        Return c
    End Function

    ' Fájl > Beállítások: a jelölőnégyzet beállítása és Rendben; az előző értékével tér vissza.
    Private Function Beallitas(cVezerlo As String, lErtek As Boolean) As Boolean
        p.Menu("BeállításokToolStripMenuItem")
        Dim b = p.Ablak(Of frm_F_Beallitasok)()
        Dim lElozo = p.UI(Function()
                              ' The checkbox is searched for by control name through all nested
                              ' containers. Index 0 throws if no control has that name.
                              Dim c = CType(b.Controls.Find(cVezerlo, True)(0), CheckBox)
                              ' The test fails if the option is disabled, instead of going on with
                              ' the old value unnoticed. The previous value is returned so callers
                              ' can restore it in Finally.
                              Assert.True(c.Enabled, cVezerlo & " tiltott")
                              Dim l = c.Checked
                              c.Checked = lErtek
                              Return l
                          End Function)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        Return lElozo
    End Function
    ' Raktár > Készlet megtekintése (vagy Leltár korrekció): a tétel készlet sora kijelölve.
    Private Function KeszletAblak(nTetel As Integer, Optional cMenu As String = "KészletMegtekintéseToolStripMenuItem") As (f As frm_R_Keszlet, r As DataRow)
        p.Menu(cMenu)
        Dim k = p.Ablak(Of frm_R_Keszlet)()
        ' The same frm_R_Keszlet class opens from both the stock view and the inventory correction
        ' menu items. The returned row is a snapshot taken at selection time and does not follow
        ' later changes.
        Return (k, Sor(k.Usr_datagridview1, "Tétel ID", nTetel))
    End Function

    ' A készlet ablak Foglalások gombja: foglalás ügyfélnek és/vagy rendelésre feladás; Rendben.
    ' Hibánál a hibajelzés szövegével tér vissza (az adatlap Mégsem-mel zárul).
    Private Function Foglalas(k As frm_R_Keszlet, nUgyfel As Integer, nFoglal As Decimal, nRendel As Decimal) As String
        p.Indit(Sub() k.cmd_Foglalasok.PerformClick())
        Dim fo = p.Ablak(Of frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz)()
        p.UI(Sub()
                 fo.UsrCmb_Ugyfel.SelectedValue = nUgyfel
                 fo.nud_FoglalasraMennyiseg.Value = nFoglal
                 fo.nud_RendelesreMennyiseg.Value = nRendel
             End Sub)
        ' Rendben is clicked directly inside p.UI, and whether the form is still visible is read
        ' right afterwards. A still-visible form means validation refused the values, and its
        ' error text is taken from the reservation quantity field even when only the order
        ' quantity was filled.
        p.UI(Sub() fo.cmd_Rendben.PerformClick())
        ' With 0 and 0 the form reports that a quantity is required. With a positive amount it
        ' closes and "" is returned, so callers assert "" for a successful reservation.
        Dim c = p.UI(Function() If(fo.Visible, fo.ErrorProvider1.GetError(fo.nud_FoglalasraMennyiseg), ""))
        If c <> "" Then p.UI(Sub() fo.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() fo.IsDisposed OrElse Not fo.Visible))
        Return c
    End Function

    ' Átadás a központi raktárból a célraktárba (Saját raktárból) egy tétellel: a még nem rögzített ablak.
    Private Function Atadas(nCel As Integer, nTetel As Integer, nMenny As Decimal) As frm_r_BevetelezesKiadas
        ' The form is returned unsaved, so a test can attach serial numbers to the line before
        ' calling Rogzites. The source is warehouse 1, and the price -1 keeps the program's own
        ' price.
        Dim f = Mozgas()
        p.UI(Sub() f.rdo_SajatRaktar.Checked = True)
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = 1)
        p.UI(Sub() f.cmb_CelRaktar.SelectedValue = nCel)
        TetelFelvitel(f, nTetel, nMenny, -1, 1)
        Return f
    End Function

    ' Átvétel a célraktárba az egytételes kiadó raktárbizonylat alapján; az átvételi bizonylat fej id-je.
    Private Function Atvetel(nKi As Integer, nCel As Integer) As Integer
        Dim f = Mozgas()
        p.UI(Sub() f.rdo_Bizonylatrol.Checked = True)
        p.UI(Sub() f.cmb_CelRaktar.SelectedValue = nCel)
        ' In from-document mode, the source combo takes the id of the outgoing document nKi
        ' instead of a supplier, and the form fills the grid with that document's lines.
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = nKi)
        ' Exactly one grid row is awaited, so this helper fits only single-line documents such as
        ' those made by Atadas or by moving a one-item warehouse.
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 1))
        Return Rogzites(f)
    End Function

    ' A rács tételsorának Gyári számok gombja: a számok beírása és Rendben; megvárja, hogy a sor gyári számai mentődjenek.
    Private Sub GyariSzamok(f As frm_r_BevetelezesKiadas, nTetel As Integer, ParamArray aSzamok() As String)
        ' The row's id column is the movement line id that keys the serial table. Selecting the
        ' row with Sor makes the serial button act on that line.
        Dim nSor = CInt(Sor(f.Usr_datagridview1, "Tétel ID", nTetel)("id"))
        p.Indit(Sub() f.cmd_GyariSzamokmegadasa.PerformClick())
        Dim g = p.Ablak(Of frm_x_GyariszamokFelsorolasaTetelhez)()
        p.UI(Sub()
                 For i = 0 To aSzamok.Length - 1
                     ' Text boxes are named txt_1, txt_2 and so on, so the n-th serial goes into
                     ' txt_n. Giving more serials than there are boxes makes Controls(...) return
                     ' Nothing, and setting Text then throws.
                     g.Panel1.Controls("txt_" & (i + 1)).Text = aSzamok(i)
                 Next
             End Sub)
        p.Indit(Sub() g.cmd_Rendben.PerformClick())
        ' The serials are awaited in the database after the form has closed. The count must equal
        ' the number entered, so the line should hold no serials from before.
        p.Varj(Function() p.UI(Function() g.IsDisposed OrElse Not g.Visible))
        ' A gyári számokat az ablak bezárása után menti.
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=?", nSor)) = aSzamok.Length)
    End Sub

    ' A tétel gyári számai a raktár készletén.
    Private Function KeszletGyariSzamok(nTetel As Integer, nRaktar As Integer) As String()
        ' Serials on stock are joined to their stock row and filtered by item and warehouse. ORDER
        ' BY 1 sorts them ascending by text, so tests can compare against arrays such as {SN-…-1,
        ' SN-…-2}.
        Return p.Sql("SELECT g.[Gyári szám] FROM pt_raktar_keszlet_gyariszam g JOIN pt_raktar_keszlet k ON k.[id]=g.[pt_raktar_keszlet_id] WHERE k.[pt_t_tetel_id]=? AND k.[pt_t_raktarak_id]=? ORDER BY 1", nTetel, nRaktar).Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray
    End Function

#End Region

    ''' <summary>J-STOCK-01: bevételezés beszállítótól két tétellel; forrás nélkül a Felvitel hibát jelez.</summary>
    <Fact>
    Public Sub Bevetelezes_BeszallitotolKeszletreEsBizonylatra()
        ' Fúrógép at 10000 and Tipli at 20 are received from a new supplier, with printing chosen
        ' on save.
        Dim nSzallito = Ugyfel("Beszállító")
        Dim nA = Tetel("Fúrógép", 10000), nB = Tetel("Tipli", 20)
        Dim f = Mozgas()
        ' Clicking Felvitel with no source selected must only set an error on the source picker's
        ' label, so it runs inside p.UI, and the text is read right afterwards.
        p.UI(Sub() f.cmd_Felvitel.PerformClick())
        Assert.Contains("Nincs kiválasztva", p.UI(Function() f.usrcmb_Forras.ErrorProvider1.GetError(f.usrcmb_Forras.lbl_Kivalaszt)))
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
        ' Two lines give a net value of 2 × 10000 + 50 × 20 = 21000, which the header assertion
        ' expects. The asserted gross of 26670 is 1.27 times that.
        TetelFelvitel(f, nA, 2, 10000, 1)
        TetelFelvitel(f, nB, 50, 20, 2)
        ' Printing is chosen here, so the preview path of Rogzites is covered too.
        Dim nFej = Rogzites(f, True)

        Assert.Equal(2D, Keszlet(nA))
        Assert.Equal(50D, Keszlet(nB))
        Dim fej = p.Sql("SELECT [Irány],[tmp],[Partner pt_t_ugyfel_id],[Bizonylat nettó érték],[Bizonylat bruttó érték],[Bizonylat sorszáma] FROM pt_raktar_mozgas_fej WHERE [id]=?", nFej).Rows(0)
        ' This receipt is stored with Irány 1, while the transfer-out and finished-goods tests
        ' expect -1. A tmp value of False marks the header as saved.
        Assert.Equal(1, CInt(fej("Irány")))
        Assert.False(CBool(fej("tmp")))
        Assert.Equal(nSzallito, CInt(fej("Partner pt_t_ugyfel_id")))
        Assert.Equal(21000D, CDec(fej("Bizonylat nettó érték")))
        ' The header must also have received a document number from the warehouse's numbering.
        Assert.Equal(26670D, CDec(fej("Bizonylat bruttó érték")))
        Assert.NotEqual("", CStr(fej("Bizonylat sorszáma")))
        ' Az első beszállító lesz a tétel alapértelmezett beszállítója.
        Assert.Equal(nSzallito, CInt(p.SqlErtek("SELECT [Alapértelmezett beszállító pt_t_ugyfel_id] FROM pt_t_tetel WHERE [id]=?", nA)))
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-02: átadás saját raktárból egy másikba, majd átvétel a bizonylat alapján; azonos raktárra hibát jelez.</summary>
    <Fact>
    Public Sub Atadas_SajatRaktarbolMajdAtvetelBizonylatrol()
        Dim nTetel = Tetel("Csavar", 5)
        ' 40 pieces at unit price 5 go into warehouse 1, which serves as the source of the
        ' transfer.
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 40, 5)
        Dim nBolt = Raktar("Bolt")

        Dim f = Mozgas()
        p.UI(Sub() f.rdo_SajatRaktar.Checked = True)
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = 1)
        ' Own-warehouse mode with warehouse 1 as both source and target.
        p.UI(Sub() f.cmb_CelRaktar.SelectedValue = 1)
        ' Felvitel has to stop with the same-warehouse error on the target combo. Because no
        ' dialog opens, the click runs inside p.UI and the error is read straight away.
        p.UI(Sub() f.cmd_Felvitel.PerformClick())
        Assert.Equal("A forrás és a cél raktár nem lehet azonos!", p.UI(Function() f.ErrorProvider1.GetError(f.cmb_CelRaktar)))
        p.UI(Sub() f.cmb_CelRaktar.SelectedValue = nBolt)
        TetelFelvitel(f, nTetel, 15, -1, 1)
        ' After 15 of the 40 leave, warehouse 1 holds 25, while the shop still shows 0 until
        ' Atvetel books the receipt against document nKi.
        Dim nKi = Rogzites(f)
        Assert.Equal(25D, Keszlet(nTetel))
        Assert.Equal(0D, Keszlet(nTetel, nBolt))
        Assert.Equal(-1, CInt(p.SqlErtek("SELECT [Irány] FROM pt_raktar_mozgas_fej WHERE [id]=?", nKi)))

        ' Receiving the document raises the shop to 15, leaves warehouse 1 at 25, and marks the
        ' outgoing header as taken over by the target warehouse.
        Atvetel(nKi, nBolt)
        Assert.Equal(15D, Keszlet(nTetel, nBolt))
        Assert.Equal(25D, Keszlet(nTetel))
        Assert.True(CBool(p.SqlErtek("SELECT [Célraktár bevételezte] FROM pt_raktar_mozgas_fej WHERE [id]=?", nKi)))
        p.NincsHiba()
    End Sub

    ''' <summary>Átadás saját raktárból gyári számos tétellel, átvétel a bizonylat alapján: a gyári szám a célraktár készletére kerül.</summary>
    <Fact>
    Public Sub Atadas_GyariSzamosTetelAtvetele()
        Dim lElozo = Beallitas("set_sql_chk_GyariSzamHasznalata", True)
        ' The test body runs between switching the serial number option on and restoring its
        ' previous value. Finally restores it even when the body fails, and NincsHiba runs only
        ' afterwards.
        Try
            GyariSzamosTetelAtvetele()
        Finally
            Beallitas("set_sql_chk_GyariSzamHasznalata", lElozo)
        End Try
        p.NincsHiba()
    End Sub

    Private Sub GyariSzamosTetelAtvetele()
        ' Fúrógép uses serial numbers. The two serials are built from cJel, so they are unique to
        ' this test.
        Dim nGep = Tetel("Fúrógép", 15000, True), nBolt = Raktar("Bolt"), nSzallito = Ugyfel("Beszállító")
        Dim cSzam1 = "SN-" & cJel & "-1", cSzam2 = "SN-" & cJel & "-2"
        Dim f = Mozgas()
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
        TetelFelvitel(f, nGep, 2, 15000, 1)
        ' Both serials are attached to the receipt line before saving, matching its quantity of 2.
        GyariSzamok(f, nGep, cSzam1, cSzam2)
        Rogzites(f)

        ' Atadas returns the unsaved form, so SN-…-1 is attached to the outgoing line before
        ' Rogzites. After that, warehouse 1 keeps only SN-…-2.
        f = Atadas(nBolt, nGep, 1)
        GyariSzamok(f, nGep, cSzam1)
        Dim nKi = Rogzites(f)
        Assert.Equal({cSzam2}, KeszletGyariSzamok(nGep, 1))

        ' The receipt against the outgoing document moves 1 piece to the shop. The shop's stock
        ' carries SN-…-1, and so does the receipt document's own line.
        Dim nBe = Atvetel(nKi, nBolt)
        Assert.Equal(1D, Keszlet(nGep, nBolt))
        Assert.Equal({cSzam1}, KeszletGyariSzamok(nGep, nBolt))
        ' SqlErtek reads a single value. With one serial on the receipt document, that value is
        ' SN-…-1.
        Assert.Equal(cSzam1, CStr(p.SqlErtek("SELECT g.[Gyári szám] FROM pt_raktar_mozgas_tetel_gyariszam g JOIN pt_raktar_mozgas_tetel t ON t.[id]=g.[pt_raktar_mozgas_tetel_id] WHERE t.[pt_raktar_mozgas_fej_id]=?", nBe)))
    End Sub

    ' Törzsadatok > Raktárak, a forrás raktár sora: Raktár készletének átmozgatása másik raktárba, a
    ' célraktár kiválasztása. A menüpont a tervezőben tiltott, ezért a teszt engedélyezi.
    Private Function Atmozgatas(nForras As Integer, cCel As String) As frm_t_Torzskarbantarto
        p.Menu("RaktárakToolStripMenuItem")
        Dim t = p.Ablak(Of frm_t_Torzskarbantarto)()
        ' The row is selected only after loading has finished and Felvitel is enabled, so the
        ' master grid is ready for Sor.
        p.Varj(Function() p.UI(Function() Not t.tmr_Load.Enabled AndAlso t.cmd_Felvitel.Enabled))
        ' The source warehouse row is selected by its id, and the move below works on that
        ' selected warehouse.
        Sor(t.Usr_datagridview1, "id", nForras)
        ' The menu item is disabled in the designer, so the test enables it before clicking. Both
        ' steps run in one p.Indit because the click opens the target picker.
        p.Indit(Sub()
                    t.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Enabled = True
                    t.RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.PerformClick()
                End Sub)
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        ' The target is chosen by exact display text. FindStringExact returns -1 for an unknown
        ' name, which clears the selection.
        p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact(cCel))
        ' Rendben is only started. Callers handle the message or error that follows and close the
        ' returned form themselves.
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        Return t
    End Function

    ''' <summary>Raktár készletének átmozgatása másik raktárba: a forrás raktár kiürül, a célraktár a bizonylat alapján veszi át a készletet.</summary>
    <Fact>
    Public Sub RaktarKeszletAtmozgatasa_CelraktarAtveszi()
        Dim nTetel = Tetel("Csavar", 5), nForras = Raktar("Forrás"), nCel = Raktar("Cél")
        ' 12 pieces are received straight into the new source warehouse rather than warehouse 1.
        BevetelezesRaktarba(nForras, Ugyfel("Beszállító"), nTetel, 12, 100)
        Dim t = Atmozgatas(nForras, "Cél " & cJel)
        ' The move finishes with a message starting with "Kész: ". Only after that is the source
        ' checked to be empty.
        p.Valasz("Kész: ", DialogResult.OK)
        p.UI(Sub() t.Close())
        Assert.Equal(0D, Keszlet(nTetel, nForras))
        ' The newest document from the source to the target, found by MAX id, is the one the move
        ' wrote. Taking it over with Atvetel brings 12 pieces into the target.
        Atvetel(CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_raktar_mozgas_fej WHERE [Alap pt_t_raktarak_id]=? AND [Partner pt_t_raktarak_id]=?", nForras, nCel)), nCel)
        Assert.Equal(12D, Keszlet(nTetel, nCel))
        p.NincsHiba()
    End Sub

    ''' <summary>Raktár készletének átmozgatása: hibánál (a tétel közben törlődött a törzsből) semmi sem mozdul, a tranzakció és a folyamatjelző lezárul.</summary>
    <Fact>
    Public Sub RaktarKeszletAtmozgatasa_HibanalSemmiNemMozdul()
        Dim nA = Tetel("Csavar", 5), nB = Tetel("Anya", 3), nForras = Raktar("Forrás"), nCel = Raktar("Cél")
        BevetelezesRaktarba(nForras, Ugyfel("Beszállító"), nA, 10, 100, nB, 4, 100)
        ' Item B still has stock in the source warehouse but no longer exists in the master data,
        ' so the warehouse move hits an unknown item partway through.
        p.Sql("DELETE FROM pt_t_tetel WHERE [id]=?", nB)
        Dim t = Atmozgatas(nForras, "Cél " & cJel)
        ' The expected error names the missing item.
        p.VartHiba("nem található a tételtörzsben")
        ' The wait for the progress bar to disappear makes sure the failed move has finished
        ' before any quantities are checked.
        p.Varj(Function() p.UI(Function() Not p.Foablak.tsp_ProgressBar.Visible AndAlso Not pt.SQL.lTransactionActive))
        p.UI(Sub() t.Close())
        ' Nothing may move: A stays at 10 in the source warehouse, and no document points to the
        ' target.
        Assert.Equal(10D, Keszlet(nA, nForras))
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_raktar_mozgas_fej WHERE [Partner pt_t_raktarak_id]=?", nCel)))
        ' A törölt tétel készletsora ne maradjon a további teszteknek.
        p.Sql("DELETE FROM pt_raktar_keszlet WHERE [pt_t_tetel_id]=?", nB)
        p.NincsHiba()
    End Sub

    ''' <summary>J-REP-07: készletérték korábbi napra: az átadás napján raktáranként a készlet, amely a két raktárbizonylatból (kiadás és átvétel) állt elő.</summary>
    <Fact>
    Public Sub Keszletertek_AtadasNapjanRaktarankent()
        Dim nTetel = Tetel("Csavar", 100), nBolt = Raktar("Bolt")
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 20, 100)
        ' 20 received; 5 handed over to the shop and taken over straight away, by passing the
        ' outgoing document id from Rogzites directly to Atvetel.
        Atvetel(Rogzites(Atadas(nBolt, nTetel, 5)), nBolt)
        ' Ezek a bizonylatok tegnap készültek; ma még 3 darab érkezik, 120-as áron.
        p.Sql("UPDATE pt_raktar_mozgas_fej SET [Rögzítés időpontja]=[Rögzítés időpontja]-INTERVAL '1 day' WHERE [id] IN (SELECT [pt_raktar_mozgas_fej_id] FROM pt_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=?)", nTetel)
        ' The UPDATE shifted every document that contains this item back one day, so only this
        ' receipt of 3 at 120 counts as today's.
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 3, 120)

        p.Menu("KészletértékLekérdezésToolStripMenuItem")
        Dim k = p.Ablak(Of frm_L_keszletertekLekerdezes)()
        p.Varj(Function() p.UI(Function() Not k.tmr_Load.Enabled))
        ' The first warehouse entry is chosen, and the grid then holds one row per warehouse for
        ' the item.
        p.UI(Sub() k.cmb_Raktar.SelectedIndex = 0)
        ' Returns the column for this item's rows ordered by warehouse id, so index 0 is warehouse
        ' 1 and index 1 is the shop. DBNull becomes -1, so a missing value never equals an
        ' expected one.
        Dim Oszlop = Function(cOszlop As String) Racs(k.Usr_datagridview1).Rows.Cast(Of DataRow).Where(Function(x) CInt(x("Tétel ID")) = nTetel).
                        OrderBy(Function(x) CInt(x("Raktár ID"))).Select(Function(x) If(IsDBNull(x(cOszlop)), -1D, CDec(x(cOszlop)))).ToArray
        Dim Napon = Function() Oszlop("Mennyiség napon")
        ' Today warehouse 1 holds 20 − 5 + 3 = 18 and the shop 5. The wait covers the grid filling
        ' in after the warehouse was selected.
        p.Varj(Function() Napon().SequenceEqual({18D, 5D}))
        ' Az átadással kapott árunál is az utolsó beszállítói bevételezés ára és azzal számolt értéke.
        Assert.Equal({120D, 120D}, Oszlop("Utolsó nettó beszerzési ár KV"))
        ' Both rows are valued at the last supplier price of 120: 18 × 120 = 2160 and 5 × 120 =
        ' 600.
        Assert.Equal({2160D, 600D}, Oszlop("Tételérték beszerzési nettó egységár"))
        p.UI(Sub() k.dtDatum.Value = Today.AddDays(-1))
        ' After the date changes to yesterday, the grid is awaited until its first value is no
        ' longer today's 18, so the old rows are not read.
        p.Varj(Function() Napon().Length = 2 AndAlso Napon()(0) <> 18D)
        ' Yesterday warehouse 1 held 20 − 5 = 15 and the shop 5, because today's 3 pieces no
        ' longer count.
        Assert.Equal({15D, 5D}, Napon())
        p.UI(Sub() k.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-03: tétel módosítása és törlése, felvitel vonalkóddal, gyári számok a tételhez.</summary>
    <Fact>
    Public Sub Bevetelezes_TetelModositasTorlesVonalkodGyariSzam()
        Dim lElozo = Beallitas("set_sql_chk_GyariSzamHasznalata", True)
        Try
            TetelModositasTorlesVonalkodGyariSzam()
        Finally
            Beallitas("set_sql_chk_GyariSzamHasznalata", lElozo)
        End Try
        p.NincsHiba()
    End Sub

    Private Sub TetelModositasTorlesVonalkodGyariSzam()
        Dim nSzallito = Ugyfel("Beszállító")
        ' A fixed three-digit prefix followed by the last ten digits of the clock ticks,
        ' zero-padded, giving 13 characters. Each run therefore scans a code that only this test's
        ' Dübel carries.
        Dim cVonalkod = "599" & CStr(DateTime.Now.Ticks Mod 10000000000L).PadLeft(10, "0"c)
        Dim nGep = Tetel("Flex", 8000, True), nTipli = Tetel("Dübel", 10, False, cVonalkod)
        Dim f = Mozgas()
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
        ' Flex uses serial numbers; Dübel does not but has the barcode.
        TetelFelvitel(f, nGep, 2, 8000, 1)
        TetelFelvitel(f, nTipli, 50, 10, 2)
        ' The Dübel row is selected so that the modification below edits it. The row count stays
        ' 2, and its quantity changes from 50 to 40.
        Sor(f.Usr_datagridview1, "Tétel ID", nTipli)
        TetelFelvitel(f, nTipli, 40, -1, 2, True)
        ' Vonalkóddal: egy beolvasás egy darab.
        p.Indit(Sub() f.cmd_Vonalkoddal.PerformClick())
        Dim v = p.Ablak(Of frm_M_UjBizonylatRogzitese_Vonalkoddal)()
        ' Waits for the barcode form's load timer to stop before switching it to scanning mode.
        p.Varj(Function() p.UI(Function() Not v.tmr_Load.Enabled))
        p.UI(Sub()
                 v.rdo_VonalkodBeolvasasa.Checked = True
                 v.txt_Vonalkod.Text = cVonalkod
                 ' OnKeyUp is protected, so it is invoked through reflection with Enter, the key a
                 ' scanner sends after a code. One scan adds one piece of the matching item as a
                 ' new, third grid row.
                 GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.txt_Vonalkod, {New KeyEventArgs(Keys.Enter)})
             End Sub)
        p.UI(Sub() v.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 3))
        ' A vonalkóddal felvitt sor törlése.
        Dim r = Racs(f.Usr_datagridview1).Rows(2)
        ' The scanned row has quantity 1. It is then selected by its id and deleted after the
        ' confirmation is answered Yes.
        Assert.Equal(1D, CDec(r("Mennyiség")))
        Sor(f.Usr_datagridview1, "id", r("id"))
        p.Indit(Sub() f.cmd_Torles.PerformClick())
        p.Valasz("Kijelölt tételek törlése?", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 2))
        ' Gyári számot nem használó tételnél hibajelzés, a gépnél két gyári szám.
        Sor(f.Usr_datagridview1, "Tétel ID", nTipli)
        ' Dübel does not use serial numbers, so the button must only set an error and open no
        ' dialog. That is why the click runs inside p.UI.
        p.UI(Sub() f.cmd_GyariSzamokmegadasa.PerformClick())
        Assert.Equal("Ez a tétel nem használ gyári számot.", p.UI(Function() f.ErrorProvider1.GetError(f.cmd_GyariSzamokmegadasa)))
        ' Flex gets its two serials for its quantity of 2.
        GyariSzamok(f, nGep, "GY-" & cJel & "-1", "GY-" & cJel & "-2")
        Rogzites(f)

        ' The deleted scanned piece is never booked, so Dübel ends at the edited 40 and Flex at 2,
        ' with both serials on warehouse 1.
        Assert.Equal(2D, Keszlet(nGep))
        Assert.Equal(40D, Keszlet(nTipli))
        Assert.Equal({"GY-" & cJel & "-1", "GY-" & cJel & "-2"}, KeszletGyariSzamok(nGep, 1))
    End Sub
    ''' <summary>J-STOCK-03: bevételezéskor a gyári számok Enterrel, ahogy a vonalkódolvasó küldi: a még nem készleten lévő szám a következő mezőre lép, az utolsó után a számok mentődnek.</summary>
    <Fact>
    Public Sub Bevetelezes_GyariSzamokEnterrel()
        Dim lElozo = Beallitas("set_sql_chk_GyariSzamHasznalata", True)
        Try
            Dim nGep = Tetel("Csiszoló", 9000, True), nSzallito = Ugyfel("Beszállító")
            Dim aSzamok = {"EN-" & cJel & "-1", "EN-" & cJel & "-2"}
            Dim f = Mozgas()
            p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
            TetelFelvitel(f, nGep, 2, 9000, 1)
            ' The line id is taken before the serial form opens. The saved serials are looked up
            ' by this id afterwards.
            Dim nSor = CInt(Sor(f.Usr_datagridview1, "Tétel ID", nGep)("id"))
            p.Indit(Sub() f.cmd_GyariSzamokmegadasa.PerformClick())
            Dim g = p.Ablak(Of frm_x_GyariszamokFelsorolasaTetelhez)()
            ' The serial form builds one text box per piece, so txt_2 appearing means both boxes
            ' exist for the quantity of 2.
            p.Varj(Function() p.UI(Function() g.Panel1.Controls.ContainsKey("txt_2")))
            For i = 1 To 2
                ' A fresh copy of the loop value is captured, so each lambda sees the index of its
                ' own iteration.
                Dim n = i
                Dim t = p.UI(Function() CType(g.Panel1.Controls("txt_" & n), TextBox))
                p.UI(Sub() t.Text = aSzamok(n - 1))
                ' Enter is sent as a scanner would send it. A serial not yet on stock moves on to
                ' the next box, and after the last box the form closes and saves.
                p.Billentyu(t, Keys.Enter)
            Next
            p.Varj(Function() p.UI(Function() g.IsDisposed OrElse Not g.Visible))
            p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=?", nSor)) = 2)
            ' Reading the serials back by id gives their insertion order, which must equal the
            ' typed order.
            Assert.Equal(aSzamok, p.Sql("SELECT [Gyári szám] FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=? ORDER BY [id]", nSor).Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray)
            Rogzites(f)
        Finally
            Beallitas("set_sql_chk_GyariSzamHasznalata", lElozo)
        End Try
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-04: a készlet lista a bevételezett tétel sorát mutatja raktárral, mennyiséggel, szabad mennyiséggel.</summary>
    <Fact>
    Public Sub Keszlet_MegtekinteseBevetelezesUtan()
        Dim nTetel = Tetel("Kalapács", 1500)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 12, 1500)
        Dim k = KeszletAblak(nTetel)
        ' The central warehouse's display name is asserted literally.
        Assert.Equal("Központi raktár", CStr(k.r("Raktár elnevezése")))
        Assert.Equal(12D, CDec(k.r("Mennyiség")))
        ' No reservations exist yet, so the free quantity equals the whole 12.
        Assert.Equal(12D, CDec(k.r("Szabad mennyiség")))
        Assert.Equal(1500D, CDec(k.r("Beszerzési nettó egységár")))
        p.UI(Sub() k.f.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-05: a raktárbizonylatok listája; a kijelölt bizonylat nyomtatási képe.</summary>
    <Fact>
    Public Sub RaktarBizonylatok_ListaEsNyomtatas()
        Dim nTetel = Tetel("Vízmérték", 3000)
        Dim nFej = Bevetelezes(Ugyfel("Beszállító"), nTetel, 4, 3000)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszáma] FROM pt_raktar_mozgas_fej WHERE [id]=?", nFej))
        Dim l = Lista("RaktárBizonylatokToolStripMenuItem")
        ' The list row is found by the document id that Bevetelezes returned.
        Dim r = Sor(l.Usr_datagridview1, "Raktárbizonylat ID", nFej)
        Assert.Equal("Bejövő", CStr(r("Irány Be/Ki")))
        Assert.Equal(cSorszam, CStr(r("Bizonylat sorszáma")))
        Assert.StartsWith("Beszállító " & cJel, CStr(r("Partner ügyfél neve")))
        p.Indit(Sub() l.cmd_Nyomtat.PerformClick())
        ' The preview's document name must contain the document number read from the header.
        Assert.Contains(cSorszam, NyomtatasiKep())
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-05: a raktárbizonylat polchely szerinti listája lejárati dátum kezeléssel is elkészül.</summary>
    <Fact>
    Public Sub RaktarBizonylatok_PolchelySzerintiListaLejaratiDatummal()
        ' The receipt is saved before expiry-date handling is switched on, so its lines carry no
        ' expiry date.
        Dim nFej = Bevetelezes(Ugyfel("Beszállító"), Tetel("Fogó", 900), 2, 900)
        Dim lElozo = Beallitas("set_sql_chk_lejaratiDatumKezelese", True)
        Try
            Dim l = Lista("RaktárBizonylatokToolStripMenuItem")
            Sor(l.Usr_datagridview1, "Raktárbizonylat ID", nFej)
            ' The shelf-location list is printed with expiry handling on, and only the appearance
            ' of its preview is checked.
            p.Indit(Sub() l.Usr_datagridview1.PolchelySzerintiListaToolStripMenuItem.PerformClick())
            NyomtatasiKep()
            p.UI(Sub() l.Close())
        Finally
            Beallitas("set_sql_chk_lejaratiDatumKezelese", lElozo)
        End Try
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-06: leltár korrekció: a készlet sor új mennyisége korrekciós bizonylatot ír; változatlan mennyiségre hibát jelez.</summary>
    <Fact>
    Public Sub LeltarKorrekcio_KeszletModositasBizonylattal()
        Dim nTetel = Tetel("Fogó", 900)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 10, 900)
        Dim k = KeszletAblak(nTetel, "LeltárKorrekcióFelrögzítéseToolStripMenuItem")
        p.Indit(Sub() k.f.cmd_KeszletModositas.PerformClick())
        Dim m = p.Ablak(Of frm_R_Keszlet_MennyisegModositasa_Adatlap_2)()
        ' The correction form opens with the current stock of 10.
        Assert.Equal(10D, p.UI(Function() m.nud_KeszletMennyiseg.Value))
        ' Rendben with the unchanged value must be refused with an error on the quantity field,
        ' and the form stays open.
        p.UI(Sub() m.cmd_Rendben.PerformClick())
        Assert.Equal("Az új készlet mennyiség megegyezik a jelenlegivel.", p.UI(Function() m.ErrorProvider1.GetError(m.nud_KeszletMennyiseg)))
        p.UI(Sub()
                 m.nud_KeszletMennyiseg.Value = 8
                 m.cmb_Megjegyzes.Text = "Leltár hiány"
             End Sub)
        p.Indit(Sub() m.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
        ' Setting 8 books a correction of 8 − 10 = −2. The wait ends once the stock sum reaches 8.
        p.Varj(Function() Keszlet(nTetel) = 8D)
        ' The item's newest movement line by id is the correction, joined to its header for the
        ' comment and the tmp flag.
        Dim t = p.Sql("SELECT t.[Mennyiség],f.[Bizonylat megjegyzés],f.[tmp] FROM pt_raktar_mozgas_tetel t JOIN pt_raktar_mozgas_fej f ON f.[id]=t.[pt_raktar_mozgas_fej_id] WHERE t.[pt_t_tetel_id]=? ORDER BY t.[id] DESC LIMIT 1", nTetel).Rows(0)
        Assert.Equal(-2D, CDec(t("Mennyiség")))
        Assert.Contains("Leltár hiány", CStr(t("Bizonylat megjegyzés")))
        Assert.False(CBool(t("tmp")))
        p.UI(Sub() k.f.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-07: foglalás a készlet ablakból (üres mennyiségre hiba), a foglalások listája, a foglalás törlése.</summary>
    <Fact>
    Public Sub Foglalasok_FoglalasKeszletbolListaTorles()
        Dim nTetel = Tetel("Csiszoló", 2000), nVevo = Ugyfel("Vevő")
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 10, 2000)
        Dim k = KeszletAblak(nTetel)
        ' With 0 and 0 the reservation form refuses to save and returns its error text.
        Assert.Equal("Foglalandó vagy rendelendő mennyiség megadása szükséges.", Foglalas(k.f, nVevo, 0, 0))
        Assert.Equal("", Foglalas(k.f, nVevo, 3, 0))
        Assert.Equal(3D, CDec(p.SqlErtek("SELECT SUM([Lefoglalt mennyiség]) FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=? AND [pt_t_ugyfel_id]=?", nTetel, nVevo)))
        ' Reserving 3 of 10 leaves a free quantity of 10 − 3 = 7 in the stock view.
        Assert.Equal(7D, CDec(p.SqlErtek("SELECT [Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=?", nTetel)))
        p.UI(Sub() k.f.Close())

        p.Menu("FoglalásokKezeléseToolStripMenuItem")
        Dim fk = p.Ablak(Of frm_R_Foglalasokkezelese)()
        ' The reservation row is found by the item id column of the management grid.
        Dim r = Sor(fk.Usr_datagridview1, "pt_t_tetel_id", nTetel)
        Assert.Equal(3D, CDec(r("Lefoglalt mennyiség")))
        Assert.StartsWith("Vevő " & cJel, CStr(r("Számlázási név")))
        ' A foglalás meghosszabbítása, majd törlése.
        p.Indit(Sub() fk.cmd_Meghosszabbitas.PerformClick())
        ' The extension asks for a new date, and the reservation's valid-until value is then
        ' awaited in the database.
        Dim d = p.Ablak(Of frm_x_DatumBekerese)()
        p.UI(Sub() d.dtp_Datum.Value = Today.AddDays(90))
        p.Indit(Sub() d.cmd_Rendben.PerformClick())
        p.Varj(Function() CDate(p.SqlErtek("SELECT [Lefoglalva eddig] FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=?", nTetel)) = Today.AddDays(90))
        ' The row is selected again before deleting, so the delete button acts on it. The
        ' confirmation names one selected reservation.
        Sor(fk.Usr_datagridview1, "pt_t_tetel_id", nTetel)
        p.Indit(Sub() fk.cmd_Torles.PerformClick())
        p.Valasz("Kijelölt foglalások száma: 1", DialogResult.Yes)
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=?", nTetel)) = 0)
        p.UI(Sub() fk.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-07: a számla tétele a vevő foglalásait csak a számlázott mennyiségig csökkenti (3 + 4 foglalt, 4 számlázva: 3 marad).</summary>
    <Fact>
    Public Sub Foglalasok_SzamlazasCsakASzamlazottMennyisegetVonjaLe()
        ' The customer is created by p.Ugyfel with the full name, suffix included, and not by the
        ' local Ugyfel helper.
        Dim nTetel = Tetel("Fogó", 1000), nVevo = p.Ugyfel("Foglaló vevő " & cJel)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 20, 1000)
        Dim k = KeszletAblak(nTetel)
        Assert.Equal("", Foglalas(k.f, nVevo, 3, 0))
        ' Two separate reservations of 3 and 4 for the same customer give two rows, 7 pieces in
        ' all.
        Assert.Equal("", Foglalas(k.f, nVevo, 4, 0))
        p.UI(Sub() k.f.Close())
        Assert.Equal(2L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=? AND [pt_t_ugyfel_id]=?", nTetel, nVevo)))
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        Dim ta = p.TetelAdatlap(f, nVevo)
        p.UI(Sub()
                 ta.Usrcmb_Tetel.SelectedValue = nTetel
                 ' The invoice line takes 4 pieces of the item from warehouse 1.
                 ta.nud_Mennyiseg.Value = 4
                 ta.cmb_Raktar.SelectedValue = 1
             End Sub)
        p.Indit(Sub() ta.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        p.Rogzites(f)
        ' The invoice lowers stock from 20 to 16.
        Assert.Equal(16D, Keszlet(nTetel))
        ' Of the 7 reserved pieces, only the 4 invoiced are released, so the customer's
        ' reservations add up to 3.
        Assert.Equal(3D, CDec(If(p.SqlErtek("SELECT SUM([Lefoglalt mennyiség]) FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=? AND [pt_t_ugyfel_id]=?", nTetel, nVevo), 0D)))
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-08: rendelésre feladás a készlet ablakból; a Rendelésre feladott tételek listája mutatja.</summary>
    <Fact>
    Public Sub RendelesreFeladottTetelek_Lista()
        Dim nTetel = Tetel("Reszelő", 700), nVevo = Ugyfel("Vevő")
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 1, 700)
        Dim k = KeszletAblak(nTetel)
        ' 5 pieces are placed on order with nothing reserved, while the stock is only 1.
        Assert.Equal("", Foglalas(k.f, nVevo, 0, 5))
        p.UI(Sub() k.f.Close())
        Dim l = Lista("RendelésreFeladottTételekToolStripMenuItem")
        Dim r = Sor(l.Usr_datagridview1, "Tétel ID", nTetel)
        Assert.Equal(5D, CDec(r("Mennyiség")))
        Assert.StartsWith("Vevő " & cJel, CStr(r("Számlázási név")))
        ' The default supplier comes from the first receipt, as the first receipt test shows, so
        ' it names this test's supplier.
        Assert.StartsWith("Beszállító " & cJel, CStr(r("Alapértelmezett beszállító számlázási név")))
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-09: a kirendelt pozíció beérkezése: a beszállítói bevételezés a rendelés beérkezett mennyiségét növeli.</summary>
    <Fact>
    Public Sub RaktarRendelesPoziciok_BevetelezesTeljesiti()
        Dim nTetel = Tetel("Olló", 400), nSzallito = Ugyfel("Beszállító")
        ' A kirendelés (a rendelés bizonylat készítésekor) a pozíció kirendelési idejét írja.
        Dim nPoz = Uj("INSERT INTO pt_r_rendelesre_feladott_tetelek ([Kelt],[pt_t_tetel_id],[pt_t_ugyfel_id],[Mennyiség],[Kirendelve időpont]) VALUES (NOW(),?,?,5,NOW())", nTetel, nSzallito)
        ' The position is inserted directly as already ordered for 5 pieces, with the supplier as
        ' its customer, so the whole 5 shows as missing.
        Dim l = Lista("RaktárRendelésPozíciókToolStripMenuItem")
        Assert.Equal(5D, CDec(Sor(l.Usr_datagridview1, "id", nPoz)("Hiányzó mennyiség")))
        p.UI(Sub() l.Close())
        ' A receipt of 3 from that supplier counts toward the position.
        Dim nFej = Bevetelezes(nSzallito, nTetel, 3, 400)
        ' The position records 3 received and points to the receipt document as its last arrival.
        Dim poz = p.Sql("SELECT [Beérkezett mennyiség],[Utolsó beérkezés pt_raktar_mozgas_fej_id] FROM pt_r_rendelesre_feladott_tetelek WHERE [id]=?", nPoz).Rows(0)
        Assert.Equal(3D, CDec(poz(0)))
        Assert.Equal(nFej, CInt(poz(1)))
        l = Lista("RaktárRendelésPozíciókToolStripMenuItem")
        ' A fresh list shows 5 − 3 = 2 still missing.
        Assert.Equal(2D, CDec(Sor(l.Usr_datagridview1, "id", nPoz)("Hiányzó mennyiség")))
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-11: tételre összesített mozgások: első/utolsó mozgás, be- és kiadott mennyiség.</summary>
    <Fact>
    Public Sub TetelreOsszesitettMozgasok()
        Dim nTetel = Tetel("Metszőolló", 2500), nBolt = Raktar("Bolt")
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 40, 2500)
        ' The transfer of 15 is saved but never taken over, so the item has exactly two movements:
        ' 40 in and 15 out.
        Rogzites(Atadas(nBolt, nTetel, 15))
        p.Menu("TetelreOsszesitettMozgasokMenuItem")
        Dim te = p.Ablak(Of frm_R_TetelElseEsUtolsoMozgas)()
        Dim r = Sor(te.Usr_datagridview1, "Tétel ID", nTetel)
        Assert.Equal(40D, CDec(r("Bevételezett mennyiség")))
        Assert.Equal(15D, CDec(r("Kiadott mennyiség")))
        Assert.Equal(2L, CLng(r("Mozgások száma")))
        ' Only the order of the two timestamps is checked, since both movements fall on the same
        ' run.
        Assert.True(CDate(r("Első mozgás")) <= CDate(r("Utolsó mozgás")))
        p.UI(Sub() te.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-STOCK-12: ügyfélre összesített mozgások: a beszállítóra a bevételezés és a visszáru egyenlege.</summary>
    <Fact>
    Public Sub UgyfelreOsszesitettMozgasok()
        Dim nTetel = Tetel("Lapát", 3500), nSzallito = Ugyfel("Beszállító")
        Bevetelezes(nSzallito, nTetel, 10, 3500)
        ' A receipt with quantity −3 books a return to the same supplier, so the balance is 10 − 3
        ' = 7.
        Bevetelezes(nSzallito, nTetel, -3, 3500)
        p.Menu("ÜgyfélreÖsszesítettMozgásokToolStripMenuItem")
        Dim u = p.Ablak(Of frm_R_UgyfelreOsszesitettMozgasok)()
        Dim r = Sor(u.Usr_datagridview1, "Tétel megnevezés", "Lapát " & cJel)
        Assert.Equal("Beszállító " & cJel, CStr(r("Partner ügyfél neve")))
        Assert.Equal(7D, CDec(r("Mennyiség")))
        ' Egy ügyfélre szűrve csak az ő tételei látszanak, majd a lista nyomtatási képe.
        p.UI(Sub() u.usrcmb_Ugyfel.SelectedValue = nSzallito)
        ' Filtering by one customer drops the partner-name column. Waiting for that column to
        ' vanish shows the grid has reloaded.
        p.Varj(Function() Not Racs(u.Usr_datagridview1).Columns.Contains("Partner ügyfél neve"))
        ' The supplier is new to this test, so Lapát is its only item.
        Assert.Equal({"Lapát " & cJel}, Racs(u.Usr_datagridview1).Rows.Cast(Of DataRow).Select(Function(x) CStr(x("Tétel megnevezés"))).ToArray)
        p.Indit(Sub() u.cmd_BizonylatNyomtatása.PerformClick())
        NyomtatasiKep()
        p.UI(Sub() u.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-APPT-01: az időpontfoglaláshoz választható szolgáltatások bejelölése és a bejelölés visszavonása.</summary>
    <Fact>
    Public Sub Idopont_FoglalhatoSzolgaltatasok()
        Dim nSzolg = Uj("INSERT INTO pt_t_tetel ([Megnevezés],[Szolgáltatás],[Aktív]) VALUES (?,TRUE,TRUE)", "Hajvágás " & cJel)
        ' The same service is first checked and saved, then unchecked and saved. The database must
        ' show 1 row and then 0.
        For Each lBe In {True, False}
            p.Menu("IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1")
            Dim c = p.Ablak(Of frm_x_CheckedListbox)()
            ' The list is awaited until it contains the new service, and the item is then toggled
            ' by its exact text.
            p.Varj(Function() p.UI(Function() c.CheckedListBox1.FindStringExact("Hajvágás " & cJel) >= 0))
            p.UI(Sub() c.CheckedListBox1.SetItemChecked(c.CheckedListBox1.FindStringExact("Hajvágás " & cJel), lBe))
            p.Indit(Sub() c.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() c.IsDisposed OrElse Not c.Visible))
            p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_i_foglalhato_szolgaltatas WHERE [pt_t_tetel_id]=?", nSzolg)) = If(lBe, 1, 0))
        Next
        p.NincsHiba()
    End Sub

    ''' <summary>J-APPT-03: munkabeosztás két napra (nap nélkül hibát jelez).</summary>
    <Fact>
    Public Sub Idopont_Munkabeosztas()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Név]=?", MostProgram.Felhasznalo))
        ' The user named by MostProgram.Felhasznalo must provide at least one service. If it
        ' provides none, a new service item is created and linked.
        If CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_felhasznalo_szolgaltatas WHERE [pt_t_felhasznalo_id]=?", nFelh)) = 0 Then
            Uj("INSERT INTO pt_t_felhasznalo_szolgaltatas ([pt_t_felhasznalo_id],[pt_t_tetel_id]) VALUES (?,?)", nFelh, Uj("INSERT INTO pt_t_tetel ([Megnevezés],[Szolgáltatás],[Aktív]) VALUES (?,TRUE,TRUE)", "Masszázs " & cJel))
        End If
        ' The second day is yesterday, or tomorrow on the first of the month, so both days lie in
        ' the month the calendar opens on.
        Dim aNapok = {Today, If(Today.Day = 1, Today.AddDays(1), Today.AddDays(-1))}
        p.Menu("MunkabeosztásFelviteleToolStripMenuItem1")
        Dim f = p.Ablak(Of frm_i_MunkaBeosztasFelvitele_Adatlap)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.chklst_Felhasznalok.Items.Count > 0))
        p.UI(Sub()
                 f.chklst_Felhasznalok.SetItemChecked(f.chklst_Felhasznalok.Items.IndexOf(MostProgram.Felhasznalo), True)
                 f.msk_Tol.Text = "08:00"
                 f.msk_Ig.Text = "16:30"
                 f.cmd_Rendben.PerformClick()
             End Sub)
        ' Clicking Rendben with times filled in but no day selected must leave the error on the
        ' calendar.
        Assert.Equal("Nincs kiválasztva egyetlen nap sem!", p.UI(Function() f.ErrorProvider1.GetError(f.Usr_Naptar1)))
        p.UI(Sub()
                 For Each d In aNapok
                     If d.Month <> Today.Month Then f.Usr_Naptar1.cmd_Kovetkezo.PerformClick()
                     ' Days are labels tagged with their date. First throws if a day's label is
                     ' not on the displayed page.
                     Dim l = f.Usr_Naptar1.pnl_Napok.Controls.OfType(Of Label)().First(Function(x) d.Equals(x.Tag))
                     ' OnClick is protected, so it is invoked through reflection to select the day
                     ' as a mouse click would.
                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
                 Next
             End Sub)
        ' 08:00 to 16:30 is 8.5 hours, and two days give 17.00.
        Assert.Equal("17.00", p.UI(Function() f.txt_OsszesenOra.Text.Trim()))
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        Dim dt As DataTable = Nothing
        p.Varj(Function()
                   ' Both rows have to be saved before the times are compared. Each row's start
                   ' and end are joined with "-", for example 08:00-16:30.
                   dt = p.Sql("SELECT [Dátum],[Kezdés időpont],[Befejezés időpont] FROM pt_i_munkabeosztas WHERE [pt_t_felhasznalo_id]=? AND [Dátum] IN (?,?) ORDER BY [Dátum]", nFelh, aNapok(0), aNapok(1))
                   Return dt.Rows.Count = 2
               End Function)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(x) Assert.Equal("08:00-16:30", x(1) & "-" & x(2)))
        p.NincsHiba()
    End Sub

    ''' <summary>J-APPT-02: munkanapok műszakkal két napra (nap nélkül hibát jelez).</summary>
    <Fact>
    Public Sub Idopont_Munkanapok()
        Dim aNapok = {Today, If(Today.Day = 1, Today.AddDays(1), Today.AddDays(-1))}
        p.Menu("MunkanapokFelviteleToolStripMenuItem1")
        Dim f = p.Ablak(Of frm_i_MunkanapokFelvitele_adatlap)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub()
                 f.msk_Tol.Text = "07:00"
                 f.msk_Ig.Text = "19:00"
                 f.txt_MuszakElnevezese.Text = "Nappali " & cJel
                 f.cmd_Rendben.PerformClick()
             End Sub)
        ' Here the missing-day error is attached to lbl_Naptar, not to the calendar control.
        Assert.Equal("Nincs kiválasztva egyetlen nap sem!", p.UI(Function() f.ErrorProvider1.GetError(f.lbl_Naptar)))
        p.UI(Sub()
                 For Each d In aNapok
                     Dim l = f.Usr_Naptar1.pnl_Napok.Controls.OfType(Of Label)().First(Function(x) d.Equals(x.Tag))
                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
                 Next
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' Both days must be saved with the shift's name and its 07:00–19:00 times.
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_i_munkanap WHERE [Dátum] IN (?,?) AND [Műszak elnevezése]=? AND [Kezdés időpont]='07:00' AND [Befejezés időpont]='19:00'", aNapok(0), aNapok(1), "Nappali " & cJel)) = 2)
        p.NincsHiba()
    End Sub

    ' Időpontfoglalás és lemondás: a Felvitel / Módosítás gomb adatlapja.
    Private Function IdopontAdatlap(f As frm_t_Torzskarbantarto, lModositas As Boolean) As frm_t_Torzskarbantarto_Adatlap
        ' With lModositas the form edits the row selected in the grid, so callers select it with
        ' Sor first.
        p.Indit(Sub() If lModositas Then f.cmd_Modositas.PerformClick() Else f.cmd_Felvitel.PerformClick())
        Return p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
    End Function

    ' Az adatlap mezői {felirat, érték} párokkal, Rendben: "" ha mentve (bezárult), különben a hibajelzés.
    Private Function IdopontRendben(a As frm_t_Torzskarbantarto_Adatlap, ParamArray aErtekek() As Object) As String
        ' The field's index in a.k_mind gives the control name input_<index>. An unknown caption
        ' gives -1, so input_-1 is searched for and Single throws, as it also does when there is
        ' no match or more than one.
        Dim Mezo = Function(c As String) a.Controls.Find("input_" & Array.FindIndex(a.k_mind, Function(k) k.cText = c), True).Single()
        Return p.UI(Function()
                        ' Values come in caption and value pairs. Fields are set in order, so a
                        ' caption given twice ends with its later value.
                        For n As Integer = 0 To aErtekek.Length - 1 Step 2
                            Dim c = Mezo(CStr(aErtekek(n))), v = aErtekek(n + 1)
                            If TypeOf c Is CheckBox Then
                                CType(c, CheckBox).Checked = CBool(v)
                            ElseIf TypeOf c Is DateTimePicker Then
                                CType(c, DateTimePicker).Value = CDate(v)
                            ElseIf TypeOf c Is ComboBox Then
                                ' A combo is set by exact item text. An unknown text gives -1,
                                ' which clears the selection.
                                CType(c, ComboBox).SelectedIndex = CType(c, ComboBox).FindStringExact(CStr(v))
                            Else
                                c.Text = CStr(v)
                            End If
                        Next
                        a.cmd_Rendben.PerformClick()
                        ' A closed or hidden form means the booking was saved, so "" is returned.
                        ' Otherwise, every non-empty error on the input_ controls is joined with
                        ' "; ", and a single failure gives just its message.
                        Return If(a.IsDisposed OrElse Not a.Visible, "", String.Join("; ", a.k_mind.Select(Function(k, i) a.Controls.Find("input_" & i, True).FirstOrDefault()).Where(Function(c) c IsNot Nothing).Select(Function(c) a.ErrorProvider1.GetError(c)).Where(Function(x) x <> "")))
                    End Function)
    End Function

    ''' <summary>J-APPT-04: két foglalás, egy ütköző és egy munkabeosztáson kívüli elutasítva, majd az első lemondása.</summary>
    <Fact>
    Public Sub Idopont_FoglalasEsLemondas()
        Dim nSzolg = Uj("INSERT INTO pt_t_tetel ([Megnevezés],[Szolgáltatás],[Aktív]) VALUES (?,TRUE,TRUE)", "Festés " & cJel)
        Uj("INSERT INTO pt_i_foglalhato_szolgaltatas ([pt_t_tetel_id]) VALUES (?)", nSzolg)
        Dim nFelh = Uj("INSERT INTO pt_t_felhasznalo ([Név]) VALUES (?)", "Fodrász " & cJel)
        Uj("INSERT INTO pt_t_felhasznalo_szolgaltatas ([pt_t_felhasznalo_id],[pt_t_tetel_id]) VALUES (?,?)", nFelh, nSzolg)
        Ugyfel("Vendég")
        ' Today is added as a working day only if it is missing, so rows left by earlier tests
        ' don't cause a duplicate.
        p.Sql("INSERT INTO pt_i_munkanap ([Dátum]) SELECT CURRENT_DATE WHERE NOT EXISTS (SELECT 1 FROM pt_i_munkanap WHERE [Dátum]=CURRENT_DATE)")
        ' The new user works from 09:00 to 12:00 today, and this is the window the bookings below
        ' are checked against.
        Uj("INSERT INTO pt_i_munkabeosztas ([Dátum],[pt_t_felhasznalo_id],[Kezdés időpont],[Befejezés időpont]) VALUES (CURRENT_DATE,?,'09:00','12:00')", nFelh)
        p.Menu("IdőpontFoglalásÉsLemondásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        Dim aAdat() As Object = {"Dátum", Today, "Szolgáltatás", "Festés " & cJel, "Felhasználó", "Fodrász " & cJel, "Ügyfél", "Vendég " & cJel, "Kezdés időpont", "09:00", "Befejezés időpont", "10:00"}
        ' The first booking, 09:00 to 10:00, is saved and closes its form.
        Assert.Equal("", IdopontRendben(IdopontAdatlap(f, False), aAdat))
        Dim a = IdopontAdatlap(f, False)
        ' The same form stays open across the next attempts because each refused save keeps it
        ' visible. The times appended after aAdat overwrite 09:00 and 10:00, and 09:30–10:30
        ' overlaps the first booking.
        Assert.Equal("Az időpont ütközik a felhasználó egy másik foglalásával.", IdopontRendben(a, aAdat.Concat({"Kezdés időpont", "09:30", "Befejezés időpont", "10:30"}).ToArray))
        ' Only the times change, and the other fields keep their values. 11:30–12:30 ends after
        ' the 12:00 end of the schedule.
        Assert.Equal("Az időpont kívül esik a felhasználó munkabeosztásán.", IdopontRendben(a, "Kezdés időpont", "11:30", "Befejezés időpont", "12:30"))
        ' 10:00–11:00 only touches the first booking and ends inside the schedule, so it is saved.
        Assert.Equal("", IdopontRendben(a, "Kezdés időpont", "10:00", "Befejezés időpont", "11:00"))
        ' Sorting by the joined time text puts the earlier booking first.
        Dim dt = p.Sql("SELECT [id],[Kezdés időpont] || '-' || [Befejezés időpont] AS [Idő] FROM pt_i_foglalas WHERE [pt_t_felhasznalo_id]=? AND [Lemondva]=FALSE AND [Dátum]=CURRENT_DATE ORDER BY 2", nFelh)
        Assert.Equal({"09:00-10:00", "10:00-11:00"}, dt.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("Idő"))))

        Sor(f.Usr_datagridview1, "id", dt.Rows(0)("id"))
        ' Modifying the selected first booking and checking Lemondva cancels it, and the database
        ' must show it as cancelled.
        Assert.Equal("", IdopontRendben(IdopontAdatlap(f, True), "Lemondva", True))
        Assert.True(CBool(p.SqlErtek("SELECT [Lemondva] FROM pt_i_foglalas WHERE [id]=?", dt.Rows(0)("id"))))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-APPT-05: a foglalás napló a foglalásokat mutatja a lemondással.</summary>
    <Fact>
    Public Sub Idopont_FoglalasNaplo()
        Dim nSzolg = Uj("INSERT INTO pt_t_tetel ([Megnevezés],[Szolgáltatás],[Aktív]) VALUES (?,TRUE,TRUE)", "Manikűr " & cJel)
        Dim nFelh = Uj("INSERT INTO pt_t_felhasznalo ([Név]) VALUES (?)", "Kozmetikus " & cJel)
        ' Each entry holds a customer name, a start time and a cancelled flag. Both bookings are
        ' inserted directly and end at 15:00.
        Dim aFoglalasok = {({"Anna", "13:00", False}), ({"Béla", "14:00", True})}
        For Each b In aFoglalasok
            Uj("INSERT INTO pt_i_foglalas ([Dátum],[Kezdés időpont],[Befejezés időpont],[pt_t_tetel_id],[pt_t_felhasznalo_id],[pt_t_ugyfel_id],[Lemondva]) VALUES (CURRENT_DATE,?,'15:00',?,?,?,?)", b(1), nSzolg, nFelh, Ugyfel(CStr(b(0))), b(2))
        Next
        p.Menu("FoglalásNaplóMegtekintéseToolStripMenuItem")
        Dim n = p.Ablak(Of frm_i_Idopontfoglalas_NaploMegtekintes)()
        For Each b In aFoglalasok
            Dim r = Sor(n.Usr_datagridview1, "Ügyfél", b(0) & " " & cJel)
            ' CStr on the flag gives "True" or "False", and the same is done to the grid's
            ' Lemondva value so the two compare as text.
            Assert.Equal({"Manikűr " & cJel, "Kozmetikus " & cJel, CStr(b(1)), CStr(b(2))}, {CStr(r("Szolgáltatás")), CStr(r("Felhasználó")), CStr(r("Kezdés időpont")), CStr(CBool(r("Lemondva")))})
        Next
        p.UI(Sub() n.Close())
        p.NincsHiba()
    End Sub
    ' Vevői rendelés (bejövő rendelés bizonylat, ahogy a számlázás rögzíti) egy gyártandó tételre: a tétel id-je.
    Private Function VevoiRendeles(nUgyfel As Integer, nTermek As Integer, nMenny As Decimal) As Integer
        ' A bizonylat sorszáma egyedi: a teszt első rendelése BR-<jel>, a többi BR-<jel>-2, -3…
        nRendelesek += 1
        ' The counter is raised before building the number, so the first call sees 1. The line id,
        ' not the header id, is returned because production and reservations refer to order lines.
        Return BizonylatTetel(BizonylatFej(5, nUgyfel, "BR-" & cJel & If(nRendelesek = 1, "", "-" & nRendelesek)), nTermek, nMenny)
    End Function
    ''' <summary>
    ''' This is an instance field, and xUnit creates a new instance per test, so numbering restarts
    ''' at BR-&lt;suffix&gt; in every test. The production log test relies on that when it expects
    ''' its single order to be BR-&lt;suffix&gt;.
    ''' </summary>
    Private nRendelesek As Integer = 0

    ' Kész bizonylat fejléce (ahogy a számlázás rögzíti): az id-je.
    Private Function BizonylatFej(nBiztip As Integer, nUgyfel As Integer, cSorszam As String, Optional nCsomagok As Integer = 0) As Integer
        ' The header is saved as finished and valid, dated today with a due date 7 days later. The
        ' customer name is copied from the customer row at insert time. The package count defaults
        ' to 0, and the packaging test passes 1.
        Return Uj("INSERT INTO pt_m_bizonylat_fej ([tmp],[pt_x_bizonylattipus_id],[Kelt],[Határidő],[pt_t_ugyfel_id],[Ügyfél neve],[Bizonylat sorszám],[Érvénytelen],[Pénznem],[Csomagolás csomagok száma]) VALUES (FALSE,?,CURRENT_DATE,CURRENT_DATE+7,?,?,?,FALSE,'HUF',?)",
                  nBiztip, nUgyfel, CStr(p.SqlErtek("SELECT [Számlázási név] FROM pt_t_ugyfel WHERE [id]=?", nUgyfel)), cSorszam, nCsomagok)
    End Function

    Private Function BizonylatTetel(nFej As Integer, nTetel As Integer, nMenny As Decimal) As Integer
        ' The line's name is copied from the item by a subquery, so nTetel fills two placeholders.
        ' The unit is fixed to db.
        Return Uj("INSERT INTO pt_m_bizonylat_tetel ([pt_m_bizonylat_fej_id],[pt_t_tetel_id],[Tétel megnevezés],[Mennyiség],[Mértékegység]) VALUES (?,?,(SELECT [Megnevezés] FROM pt_t_tetel WHERE [id]=?),?,'db')", nFej, nTetel, nTetel, nMenny)
    End Function

    ' Gyártandó termék darabjegyzékkel (2 db alapanyag / termék); a termék és az alapanyag id-je.
    Private Function Termek(cNev As String) As (nTermek As Integer, nAlapanyag As Integer)
        ' The product costs 0, and its raw material 100. Each product needs 2 raw material pieces,
        ' so an order of 3 needs 6.
        Dim nTermek = Tetel(cNev, 0), nAlapanyag = Tetel(cNev & " alapanyag", 100)
        ' One bill-of-materials row links parent and child with 2 built-in pieces, which the
        ' requirement lists multiply by.
        Uj("INSERT INTO pt_t_tetel_darabjegyzek ([Szülő pt_t_tetel_id],[Gyermek pt_t_tetel_id],[Beépülő mennyiség]) VALUES (?,?,2)", nTermek, nAlapanyag)
        Return (nTermek, nAlapanyag)
    End Function

    ''' <summary>J-PROD-02: alapanyag igény gyártási tételenként; a hiányzó mennyiség rendelésre feladása, másodszor már kirendeltnek jelzi.</summary>
    <Fact>
    Public Sub Gyartas_AlapanyagIgenyTetelenkentRendelesbe()
        Dim t = Termek("Asztal"), nVevo = Ugyfel("Vevő")
        Bevetelezes(Ugyfel("Beszállító"), t.nAlapanyag, 4, 100)
        Dim nRendTetel = VevoiRendeles(nVevo, t.nTermek, 3)
        p.Menu("AlapanyagIgényGyártásiTételenkéntToolStripMenuItem")
        Dim f = p.Ablak(Of frm_Gy_AlapanyagIgenyGyartasiTetelenkent)()
        Dim r = Sor(f.Usr_datagridview1, "Gyermek tétel ID", t.nAlapanyag)
        ' An order of 3 products needs 3 × 2 = 6 pieces. With 4 free, 6 − 4 = 2 are missing.
        Assert.Equal(6D, CDec(r("Szükséges beépülő mennyiség")))
        Assert.Equal(4D, CDec(r("Készlet szabad mennyiség")))
        Assert.Equal(2D, CDec(r("Hiányzó mennyiség")))
        p.Indit(Sub() f.cmd_Rendelesbe.PerformClick())
        Dim a = p.Ablak(Of frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap)()
        ' The order form proposes the missing 2 pieces.
        Assert.Equal(2D, p.UI(Function() a.nud_Mennyiseg.Value))
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The new order position must link to the customer's order line and customer, and be for
        ' exactly 2 pieces.
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_r_rendelesre_feladott_tetelek WHERE [pt_t_tetel_id]=? AND [Vevői rendelés pt_m_bizonylat_tetel_id]=? AND [Mennyiség]=2 AND [pt_t_ugyfel_id]=?", t.nAlapanyag, nRendTetel, nVevo)) = 1)
        ' The grid must then show the 2 pieces as already placed on order.
        p.Varj(Function() CDec(Racs(f.Usr_datagridview1).Rows.Cast(Of DataRow).First(Function(x) CInt(x("Gyermek tétel ID")) = t.nAlapanyag)("Rendelésre feladott beépülő mennyiség")) = 2D)
        Sor(f.Usr_datagridview1, "Gyermek tétel ID", t.nAlapanyag)
        p.Indit(Sub() f.cmd_Rendelesbe.PerformClick())
        ' A second Rendelésbe on the same row is refused with a message, and no new position is
        ' made.
        p.Valasz("Ez a tétel már ki van rendelve!", DialogResult.OK)
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-PROD-03: alapanyag igény összesítve: a két vevői rendelés igénye egy sorban, a szabad készlettel.</summary>
    <Fact>
    Public Sub Gyartas_AlapanyagIgenyOsszesitve()
        Dim t = Termek("Szék")
        Bevetelezes(Ugyfel("Beszállító"), t.nAlapanyag, 5, 100)
        VevoiRendeles(Ugyfel("Vevő"), t.nTermek, 3)
        VevoiRendeles(Ugyfel("Vevő2"), t.nTermek, 1)
        Dim l = Lista("AlapanyagIgényÖsszesítveToolStripMenuItem")
        Dim r = Sor(l.Usr_datagridview1, "Tétel ID", t.nAlapanyag)
        ' Two orders of 3 and 1 products need (3 + 1) × 2 = 8 pieces. With 5 free, 3 are missing,
        ' shown in one row.
        Assert.Equal(8D, CDec(r("Szükséges mennyiség")))
        Assert.Equal(5D, CDec(r("Készlet szabad mennyiség")))
        Assert.Equal(3D, CDec(r("Hiányzó mennyiség")))
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-PROD-04 és J-PROD-06: gyártási utasítás nyomtatása a számával (ismeretlen számra hibaüzenet); a gyártási napló mutatja és újranyomtatja.</summary>
    <Fact>
    Public Sub Gyartas_UtasitasNyomtatasEsNaplo()
        Dim t = Termek("Polc")
        Dim nRendTetel = VevoiRendeles(Ugyfel("Vevő"), t.nTermek, 2)
        ' The next instruction number is the largest existing one plus 1, or 1 when there is none.
        Dim nSzam = CInt(If(p.SqlErtek("SELECT MAX([Gyártási utasítás sorszáma]) FROM pt_gy_gyartas_utasitas"), 0)) + 1
        Uj("INSERT INTO pt_gy_gyartas_utasitas ([Gyártási utasítás sorszáma],[pt_m_bizonylat_tetel_id]) VALUES (?,?)", nSzam, nRendTetel)
        ' The first pass enters a number 1000 above the new one, which does not exist, and only
        ' that pass answers the error message. The second pass enters the real number.
        For Each nBeirt In {nSzam + 1000, nSzam}
            p.Menu("GyártásiUtasításToolStripMenuItem")
            Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
            p.UI(Sub() sz.TextBox1.Text = CStr(nBeirt))
            p.Indit(Sub() sz.cmd_Rendben.PerformClick())
            If nBeirt <> nSzam Then p.Valasz("Nincs ilyen számú gyártási utasítás!", DialogResult.OK)
        Next
        ' Only the second pass opens a preview, and it is checked after the loop.
        Assert.StartsWith("gyartasi_utasitas", NyomtatasiKep())

        Dim l = Lista("GyártásiNaplóMegtekintéseToolStripMenuItem")
        Dim r = Sor(l.Usr_datagridview1, "Gyártási utasítás sorszáma", nSzam)
        Assert.Equal("Polc " & cJel, CStr(r("Tétel megnevezés")))
        Assert.Equal(2D, CDec(r("Mennyiség")))
        ' The instruction refers to this test's only order line, whose number is BR-<suffix>.
        Assert.Equal("BR-" & cJel, CStr(r("Bizonylat sorszám")))
        p.Indit(Sub() l.cmd_Nyomtat.PerformClick())
        Assert.StartsWith("gyartasi_utasitas", NyomtatasiKep())
        p.UI(Sub() l.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-PROD-01: a vevői rendelések kezelése a bizonylat műveleteket a bejövő rendelésekre szűrve nyitja.</summary>
    <Fact>
    Public Sub Gyartas_VevoiRendelesekKezelese()
        Dim t = Termek("Ágy")
        VevoiRendeles(Ugyfel("Vevő"), t.nTermek, 1)
        p.Menu("VevőiRendelésekKezeléseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' The window applies its filter on its own; the wait checks that the type combo has
        ' settled on type 5, the same type VevoiRendeles writes.
        p.Varj(Function() p.UI(Function() CInt(f.cmb_BizonylatTipusok.SelectedValue) = 5), 10)
        Dim r = Sor(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", "BR-" & cJel)
        Assert.StartsWith("Vevő " & cJel, CStr(r("Ügyfél neve")))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    ''' <summary>J-PROD-05: készre jelentés: saját raktárból a késztermék raktárba a gyártási utasítás számával; ismeretlen számra hibát jelez.</summary>
    <Fact>
    Public Sub Gyartas_KeszreJelentes()
        Dim t = Termek("Szekrény"), nKesz = Raktar("Késztermék")
        ' 3 products are received at price 0 into warehouse 1 to serve as the source of the
        ' report.
        Bevetelezes(Ugyfel("Beszállító"), t.nTermek, 3, 0)
        Dim nSzam = CInt(If(p.SqlErtek("SELECT MAX([Gyártási utasítás sorszáma]) FROM pt_gy_gyartas_utasitas"), 0)) + 1
        Uj("INSERT INTO pt_gy_gyartas_utasitas ([Gyártási utasítás sorszáma],[pt_m_bizonylat_tetel_id]) VALUES (?,?)", nSzam, VevoiRendeles(Ugyfel("Vevő"), t.nTermek, 2))
        Dim f = Mozgas("KészreJelentésToolStripMenuItem")
        Assert.Equal("Készre jelentés", p.UI(Function() f.Text))
        p.UI(Sub()
                 f.rdo_SajatRaktar.Checked = True
                 f.usrcmb_Forras.SelectedValue = 1
                 f.cmb_CelRaktar.SelectedValue = nKesz
                 ' An instruction number that does not exist is entered first, so Felvitel must be
                 ' refused.
                 f.txt_GyartasiUtasitasSzama.Text = CStr(nSzam + 1000)
                 f.cmd_Felvitel.PerformClick()
             End Sub)
        ' The error sits on the label next to the number box.
        Assert.Equal("Nincs ilyen számú gyártási utasítás!", p.UI(Function() f.ErrorProvider1.GetError(f.lbl_GyartasiUtasitasSzama)))
        p.UI(Sub() f.txt_GyartasiUtasitasSzama.Text = CStr(nSzam))
        ' With the real number, 2 products are moved from warehouse 1 to the finished-goods
        ' warehouse, with the price left to the program.
        TetelFelvitel(f, t.nTermek, 2, -1, 1)
        Rogzites(f)
        ' Warehouse 1 keeps 3 − 2 = 1.
        Assert.Equal(1D, Keszlet(t.nTermek))
        ' The saved document has Irány −1 and names the finished-goods warehouse as partner.
        Assert.Equal(-1, CInt(p.SqlErtek("SELECT [Irány] FROM pt_raktar_mozgas_fej WHERE [Partner pt_t_raktarak_id]=?", nKesz)))
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-13: lejárt termék a polcon: lejárati dátummal bevételezett tétel az értesítések között és a listájában.</summary>
    <Fact>
    Public Sub LejartTermekAPolcon_Ertesites()
        Dim lElozo = Beallitas("set_sql_chk_lejaratiDatumKezelese", True)
        Try
            Dim nTetel = Tetel("Joghurt", 150)
            ' Expiry handling is switched on for the item as well as globally; the test then
            ' requires the expiry picker to appear on the line form.
            p.Sql("UPDATE pt_t_tetel SET [Lejárati dátum kezelése]=TRUE WHERE [id]=?", nTetel)
            Dim nSzallito = Ugyfel("Beszállító")
            Dim f = Mozgas()
            p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
            p.Indit(Sub() f.cmd_Felvitel.PerformClick())
            Dim t = p.Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
            p.Varj(Function() p.UI(Function() Not t.tmr_Load.Enabled))
            p.UI(Sub()
                     t.Usrcmb_Tetel.SelectedValue = nTetel
                     t.nud_Mennyiseg.Value = 6
                 End Sub)
            Assert.True(p.UI(Function() t.dtp_LejaratiDatumBevetelezeskor.Visible AndAlso t.dtp_LejaratiDatumBevetelezeskor.Enabled))
            ' The expiry date is 10 days in the past, so the stock counts as expired.
            p.UI(Sub() t.dtp_LejaratiDatumBevetelezeskor.Value = Today.AddDays(-10))
            p.Indit(Sub() t.cmd_Rendben.PerformClick())
            ' The line is added directly instead of through TetelFelvitel, so the expiry date can
            ' be set on the line form, and only the row count is awaited.
            p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Count = 1))
            Rogzites(f)
            ' The stock view's earliest expiry date is the 10-days-ago date.
            Assert.Equal(Today.AddDays(-10), CDate(p.SqlErtek("SELECT [MIN Lejárati dátum] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=?", nTetel)))

            ' The notifications dropdown is opened and awaited until the expired-goods entry
            ' becomes visible. It is then hidden before the list is opened from the menu.
            p.UI(Sub() p.Foablak.cmd_Ertesitesek.PerformButtonClick())
            p.Varj(Function() p.UI(Function() p.Foablak.LejártHatáridejűTermékAPolconToolStripMenuItem.Visible))
            p.UI(Sub() p.Foablak.cmd_Ertesitesek.HideDropDown())
            Dim l = Lista("LejártHatáridejűTermékAPolconToolStripMenuItem")
            Dim r = Sor(l.Usr_datagridview1, "Tétel ID", nTetel)
            Assert.Equal(6D, CDec(r("Mennyiség")))
            p.UI(Sub() l.Close())
        Finally
            Beallitas("set_sql_chk_lejaratiDatumKezelese", lElozo)
        End Try
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-16 és J-STOCK-17: csomag összeállítása vonalkód olvasással (ismeretlen és a szükségesnél több tételre hiba), a csomagolási adatok böngészése.</summary>
    <Fact>
    Public Sub Csomagolas_OsszeallitasEsBongeszes()
        ' nV is below 10^8, so nV × 10 + 1 and + 2 stay within ten padded digits. The two codes
        ' differ only in their last digit, and neither can be the all-zero unknown code because
        ' they end in 1 or 2.
        Dim nV = CLng(Now.Ticks Mod 100000000L)
        Dim cKodA = "598" & (nV * 10 + 1).ToString().PadLeft(10, "0"c), cKodB = "598" & (nV * 10 + 2).ToString().PadLeft(10, "0"c)
        Dim nA = Tetel("Doboz", 50, False, cKodA), nB = Tetel("Szalag", 30, False, cKodB)
        ' The delivery document needs 2 pieces of A and 1 of B, packed in one package.
        Dim nFej = BizonylatFej(2, Ugyfel("Vevő"), "SZL-" & cJel, 1)
        BizonylatTetel(nFej, nA, 2)
        BizonylatTetel(nFej, nB, 1)
        p.Menu("CsomagÖsszeállításToolStripMenuItem")
        Dim f = p.Ablak(Of frm_m_CsomagOsszeallitas)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' A bizonylat sorszámának beolvasása (Enter).
        p.UI(Sub()
                 f.cmb_BizonylatSorszam.Text = "SZL-" & cJel
                 ' OnKeyDown is protected, so Return is sent through reflection to load the
                 ' document. The barcode box becoming enabled shows the document was found.
                 GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmb_BizonylatSorszam, {New KeyEventArgs(Keys.Return)})
             End Sub)
        p.Varj(Function() p.UI(Function() f.txt_TetelVonalkod.Enabled))
        ' Scans one code with Return through OnKeyUp and returns the error on the barcode label.
        ' "" means the piece was accepted.
        Dim Olvas = Function(cKod As String) As String
                        Return p.UI(Function()
                                        f.txt_TetelVonalkod.Text = cKod
                                        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txt_TetelVonalkod, {New KeyEventArgs(Keys.Return)})
                                        Return f.ErrorProvider1.GetError(f.lbl_TetelVonalkod)
                                    End Function)
                    End Function
        ' A 13-digit code no item carries is refused.
        Assert.Equal("Ismeretlen tétel", Olvas("5980000000000"))
        Assert.Equal("", Olvas(cKodA))
        Assert.Equal("", Olvas(cKodA))
        ' A third scan of A exceeds the 2 needed.
        Assert.Equal("A szükségesnél több mennyiség.", Olvas(cKodA))
        ' Scanning B completes the package and shows a message, so the scan is started with
        ' p.Indit and the message is answered OK.
        p.Indit(Sub() Olvas(cKodB))
        Assert.Contains("A csomag kész!", p.Valasz("A csomag kész!", DialogResult.OK))
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        ' Three accepted and finished scans are saved: two of A and one of B. The refused scans
        ' are not counted here.
        Assert.Equal(3L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_tetel_csomagolas WHERE [pt_m_bizonylat_fej_id]=? AND [Tétel elfogadva]=TRUE AND [Csomagolás befejezve kész]=TRUE", nFej)))

        p.Menu("CsomagolásiAdatokBöngészéseToolStripMenuItem")
        Dim b = p.Ablak(Of frm_M_CsomagOsszeallitas_Bongeszes)()
        ' The refused unknown scan is also stored, and it shows its state in the browse list.
        Dim r = Sor(b.Usr_datagridview1, "Beolvasott vonalkód", "5980000000000")
        Assert.Equal("Ismeretlen tétel", CStr(r("Tétel állapot")))
        p.UI(Sub() b.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-14 és J-STOCK-15: ADR összesítő a szállítólevél UN-számos tételeiből (üres listára hiba), mentés és nyomtatás; a mentett összesítők böngészése és újranyomtatása.</summary>
    <Fact>
    Public Sub Adr_OsszesitoKeszitesEsMegtekintes()
        ' UN record with multiplier 3. Only Benzinkanna gets it, with 5 per unit, so Tölcsér stays
        ' off the report.
        Dim nUn = Uj("INSERT INTO pt_t_adr_un_szamok ([UN-szám],[UN szerinti megnevezés],[UN osztály],[Szállítási kategória],[Szorzó]) VALUES ('1203','BENZIN','3','2',3)")
        Dim nKanna = Tetel("Benzinkanna", 2000), nTolcser = Tetel("Tölcsér", 300)
        p.Sql("UPDATE pt_t_tetel SET [pt_t_adr_un_szamok_id]=?,[ADR egység súlya (kg vagy liter)]=5 WHERE [id]=?", nUn, nKanna)
        Dim nVevo = Ugyfel("Vevő")
        Dim nFej = BizonylatFej(2, nVevo, "SZL-ADR-" & cJel)
        BizonylatTetel(nFej, nKanna, 4)
        BizonylatTetel(nFej, nTolcser, 2)

        p.Menu("ADRVeszélyesÁrukÖsszesítőToolStripMenuItem")
        Dim f = p.Ablak(Of frm_ADR_Veszelyes_aruk_osszesito_riport)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub() f.cmd_BizonylatElonezet.PerformClick())
        ' Preview with nothing added must report the empty list.
        Assert.Equal("A lista üres.", p.UI(Function() f.ErrorProvider1.GetError(f.cmd_BizonylatElonezet)))
        p.UI(Sub()
                 ' Switching from invoices to delivery notes makes the customer list show the
                 ' delivery document's customer.
                 f.chk_Szamla.Checked = False
                 f.chk_SzallitoLevel.Checked = True
             End Sub)
        p.Varj(Function() p.UI(Function() f.chk_Ugyfelek.Items.IndexOf("Vevő " & cJel) >= 0))
        p.UI(Sub()
                 f.chk_Ugyfelek.SetItemChecked(f.chk_Ugyfelek.Items.IndexOf("Vevő " & cJel), True)
                 ' OnClick and OnGotFocus are protected, so reflection raises them to let the form
                 ' fill the document combo for the checked customer before the document is chosen.
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.chk_Ugyfelek, {EventArgs.Empty})
                 f.cmb_Bizonylatok.Focus()
                 GetType(Control).GetMethod("OnGotFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmb_Bizonylatok, {EventArgs.Empty})
                 f.cmb_Bizonylatok.SelectedValue = nFej
                 f.cmd_ADR_riportra_feltesz.PerformClick()
             End Sub)
        Dim r = Sor(f.Usr_datagridview1, "UN-szám", "1203")
        ' Only the UN-numbered line gets onto the report.
        Assert.Equal(1, Racs(f.Usr_datagridview1).Rows.Count)
        Assert.Equal("Benzinkanna " & cJel, CStr(r("Tétel megnevezés")))
        ' The ADR total is 4 × 5 × 3 = 60.
        Assert.Equal("60", p.UI(Function() f.txt_AdrSzorzoOsszertek.Text.Trim()))
        p.Indit(Sub() f.cmd_BizonylatNyomtatása.PerformClick())
        ' Printing asks to save first. After the preview, whose name starts with fuvarokmany once
        ' lowercased, the form closes.
        p.Valasz("ADR bizonylat rögzítése és nyomtatása?", DialogResult.Yes)
        Assert.StartsWith("fuvarokmany", NyomtatasiKep().ToLower())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        ' The saved line must have received a positive ADR number.
        Dim nAdr = CInt(p.SqlErtek("SELECT [ADR sorszám] FROM pt_v_m_adr_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [tmp]=FALSE", nFej))
        Assert.True(nAdr > 0)

        p.Menu("ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem")
        Dim k = p.Ablak(Of frm_ADR_Veszelyes_aruk_osszesito_keres_nyomtat)()
        r = Sor(k.Usr_datagridview1, "Bizonylat sorszám", "SZL-ADR-" & cJel)
        Assert.Equal(nAdr, CInt(r("ADR sorszám")))
        ' The saved summary is listed with the same ADR number and its value of 60.
        Assert.Equal(60D, CDec(r("ADR érték")))
        p.Indit(Sub() k.cmd_BizonylatNyomtatása.PerformClick())
        NyomtatasiKep()
        p.UI(Sub() k.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-10: kiadás túra alapján: a túra bizonylatainak tételei a forrás raktárból a túra gépkocsi készletére kerülnek (gépkocsi nélkül hibát jelez).</summary>
    <Fact>
    Public Sub KiadasTuraAlapjan()
        Dim nTetel = Tetel("Ásványvíz", 80)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 10, 80)
        Dim nFurgon = Raktar("Furgon")
        ' Only a warehouse flagged as a tour vehicle stock can be chosen as a tour target.
        p.Sql("UPDATE pt_t_raktarak SET [Túra gépkocsi készlete]=TRUE WHERE [id]=?", nFurgon)
        Dim nFej = BizonylatFej(2, Ugyfel("Vevő"), "SZL-T-" & cJel)
        ' The invoice goes on today's tour with the new vehicle, and its line is sourced from
        ' warehouse 1.
        p.Sql("UPDATE pt_m_bizonylat_fej SET [Túra dátum]=CURRENT_DATE,[Túra pt_t_raktarak_id]=? WHERE [id]=?", nFurgon, nFej)
        p.Sql("UPDATE pt_m_bizonylat_tetel SET [Forrás pt_t_raktarak_id]=1 WHERE [id]=?", BizonylatTetel(nFej, nTetel, 3))

        p.Menu("KiadásTúraAlapjánToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_TuraRakodas)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.UI(Sub() f.cmd_Felvitel.PerformClick())
        ' Felvitel with no tour chosen is refused with an error on the tour combo.
        Assert.Equal("Nincs kiválasztva!", p.UI(Function() f.ErrorProvider1.GetError(f.cmb_TuraElnevezese)))
        p.UI(Sub() f.cmb_TuraElnevezese.SelectedValue = nFurgon)
        ' The tour's document row is selected before starting, and the start is confirmed.
        Sor(f.Usr_datagridview1, "Bizonylat sorszám", "SZL-T-" & cJel)
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        p.Valasz("Túra indítása", DialogResult.Yes)
        ' The vehicle gets 3 pieces, and warehouse 1 keeps 10 − 3 = 7.
        p.Varj(Function() Keszlet(nTetel, nFurgon) = 3D)
        Assert.Equal(7D, Keszlet(nTetel))
        Assert.NotNull(p.SqlErtek("SELECT [Túra elindítás időpontja] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-04 (szétbontás): a készlet ablakban a darabjegyzékes tétel szétbontása a beépülő tételekre; a százalékok összege 100 kell legyen.</summary>
    <Fact>
    Public Sub Keszlet_TetelSzetbontasa()
        Dim nDoboz = Tetel("Ajándékdoboz", 1000), nBonbon = Tetel("Bonbon", 0), nKartya = Tetel("Képeslap", 0)
        ' The bill of materials splits one box into 2 Bonbon and 1 Képeslap.
        Uj("INSERT INTO pt_t_tetel_darabjegyzek ([Szülő pt_t_tetel_id],[Gyermek pt_t_tetel_id],[Beépülő mennyiség]) VALUES (?,?,2),(?,?,1)", nDoboz, nBonbon, nDoboz, nKartya)
        Bevetelezes(Ugyfel("Beszállító"), nDoboz, 3, 1000)
        Dim k = KeszletAblak(nDoboz)
        p.Indit(Sub() k.f.cmd_Szetbont.PerformClick())
        Dim a = p.Ablak(Of frm_R_Keszlet_TetelSzetbont_Adatlap)()
        p.UI(Sub()
                 a.nud_SzetbontaniSzuksegesMennyiseg.Value = 1
                 ' 70 + 20 = 90 percent is refused, because the shares must add up to 100.
                 a.nud_BeszerzesiErtekSz0.Value = 70
                 a.nud_BeszerzesiErtekSz1.Value = 20
                 a.cmd_Rendben.PerformClick()
             End Sub)
        Assert.Equal("A beszerzési érték százalékainak összege 100 kell legyen.", p.UI(Function() a.ErrorProvider1.GetError(a.txt_SzazalekOsszesen)))
        ' 70 + 30 = 100 is accepted, and the split finishes with a message.
        p.UI(Sub() a.nud_BeszerzesiErtekSz1.Value = 30)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Valasz("Kész", DialogResult.OK)
        ' Splitting 1 of 3 boxes leaves 2 boxes and adds 1 × 2 Bonbon and 1 × 1 Képeslap.
        Assert.Equal(2D, Keszlet(nDoboz))
        Assert.Equal(2D, Keszlet(nBonbon))
        Assert.Equal(1D, Keszlet(nKartya))
        ' A bonbon beszerzési értéke a doboz árának 70%-a, két darabra elosztva.
        Assert.Equal(350D, CDec(p.SqlErtek("SELECT [Tétel nettó egységár] FROM pt_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=?", nBonbon)))
        ' The split is booked on two documents with distinct numbers, both carrying the split
        ' remark.
        Dim aSorszam = p.Sql("SELECT f.[Bizonylat sorszáma] FROM pt_raktar_mozgas_fej f WHERE f.[Bizonylat megjegyzés]='Összekapcsolt tétel szétbontása' AND f.[id] IN (SELECT [pt_raktar_mozgas_fej_id] FROM pt_raktar_mozgas_tetel WHERE [pt_t_tetel_id] IN (?,?))", nDoboz, nBonbon).Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray
        Assert.Equal(2, aSorszam.Distinct().Count())
        p.UI(Sub() k.f.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-04 (lejárati dátumok): a készlet sor lejárati dátumainak szerkesztése (a készletnél többre hiba) és megtekintése.</summary>
    <Fact>
    Public Sub Keszlet_LejaratiDatumokSzerkesztese()
        ' Bevételezés lejárati dátum nélkül, majd a lejárati dátum kezelés bekapcsolása.
        Dim nTetel = Tetel("Tej", 250)
        ' The item handles expiry dates before the receipt, but the global setting is still off,
        ' so the 5 pieces arrive without any expiry date.
        p.Sql("UPDATE pt_t_tetel SET [Lejárati dátum kezelése]=TRUE WHERE [id]=?", nTetel)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 5, 250)
        Dim lElozo = Beallitas("set_sql_chk_lejaratiDatumKezelese", True)
        Try
            LejaratiDatumokSzerkesztese(nTetel)
        Finally
            Beallitas("set_sql_chk_lejaratiDatumKezelese", lElozo)
        End Try
        p.NincsHiba()
    End Sub

    Private Sub LejaratiDatumokSzerkesztese(nTetel As Integer)
        Dim k = KeszletAblak(nTetel)
        ' The expiry editor link must be enabled with the global setting now on.
        Assert.True(p.UI(Function() k.f.lnk_LejaratiDatumSzerkeszt.Enabled))
        p.Indit(Sub() MostProgram.Kattint(k.f.lnk_LejaratiDatumSzerkeszt))
        Dim e = p.Ablak(Of frm_R_Keszlet_LejaratiDatumokSzerkesztese)()
        p.UI(Sub()
                 e.dtp_LejaratiDatum.Value = Today.AddDays(20)
                 e.dtp_LejaratiDatum.Checked = True
                 e.nud_Mennyiseg.Value = 6
                 e.cmd_Felvitel.PerformClick()
             End Sub)
        ' 6 pieces cannot get a date because only 5 are on stock.
        Assert.Equal("A lejárati dátumokhoz rendelt mennyiség nem lehet több a készletnél.", p.UI(Function() e.ErrorProvider1.GetError(e.nud_Mennyiseg)))
        p.UI(Sub()
                 ' 3 of the 5 pieces get the date, and one row appears in the editor.
                 e.nud_Mennyiseg.Value = 3
                 e.cmd_Felvitel.PerformClick()
             End Sub)
        p.Varj(Function() p.UI(Function() e.Usr_datagridview1.DataGridView1.Rows.Count = 1))
        p.UI(Sub() e.cmd_Bezaras.PerformClick())
        p.Varj(Function() p.UI(Function() e.IsDisposed OrElse Not e.Visible))
        ' The stock view's earliest expiry becomes the date 20 days ahead.
        Assert.Equal(Today.AddDays(20), CDate(p.SqlErtek("SELECT [MIN Lejárati dátum] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=?", nTetel)))
        Sor(k.f.Usr_datagridview1, "Tétel ID", nTetel)
        p.Indit(Sub() k.f.cmd_LejaratiDatumokMegtekintese.PerformClick())
        Dim l = p.Ablak(Of frm_x_datagridview)()
        ' The quantity is matched as the grid's text "3.00", since Sor compares strings.
        Dim r = Sor(l.Usr_datagridview1, "Mennyiség", "3.00")
        Assert.Equal(Today.AddDays(20), CDate(r("Lejárati dátum")))
        p.UI(Sub() l.Close())
        p.UI(Sub() k.f.Close())
    End Sub

    ''' <summary>J-STOCK-04 (polchely import): a fejléces, tabulátorral tagolt fájl minden adatsora (az utolsó is) polchelyhez rendeli a készlet sorát.</summary>
    <Fact>
    Public Sub Keszlet_PolchelyImport()
        Dim nTetel1 = Tetel("Polcos egy", 100), nTetel2 = Tetel("Polcos kettő", 100)
        Bevetelezes(Ugyfel("Beszállító"), nTetel1, 2, 100, nTetel2, 3, 100)
        ' The real name of warehouse 1 is used in the file, so the import can match it by name.
        Dim cRaktar = CStr(p.SqlErtek("SELECT [Raktár elnevezése] FROM pt_t_raktarak WHERE [id]=1"))
        Dim cFajl = IO.Path.Combine(IO.Path.GetTempPath(), "polchely_" & cJel & ".txt")
        ' A header line and two data lines, separated by tabs, each with a warehouse, a shelf and
        ' an article number in Tetel's C-<suffix>-<name> form. The final CRLF ends the last line
        ' too.
        IO.File.WriteAllText(cFajl, String.Join(vbCrLf, {"Raktár elnevezése" & vbTab & "Polchely" & vbTab & "Cikkszám",
                                                         cRaktar & vbTab & "P1-" & cJel & vbTab & "C-" & cJel & "-Polcos egy",
                                                         cRaktar & vbTab & "P2-" & cJel & vbTab & "C-" & cJel & "-Polcos kettő"}) & vbCrLf, Text.Encoding.UTF8)
        Dim k = KeszletAblak(nTetel1)
        ' The import asks before choosing the file, the file is picked, and a message starting
        ' with "Kész: " closes it.
        p.Indit(Sub() MostProgram.Kattint(k.f.lnk_PolcHelyImport))
        p.Valasz("Folytatás a fájl kiválasztásával?", DialogResult.Yes)
        p.FajlValasztas(cFajl)
        p.Valasz("Kész: ", DialogResult.OK)
        p.UI(Sub() k.f.Close())
        Dim Polc = Function(nTetel As Integer) CStr(p.SqlErtek("SELECT pc.[Polchely] FROM pt_raktar_keszlet k JOIN pt_t_raktarak_polchely pc ON pc.[id]=k.[pt_t_raktarak_polchely_id] WHERE k.[pt_t_raktarak_id]=1 AND k.[pt_t_tetel_id]=?", nTetel))
        ' Each item's stock row in warehouse 1 must now point to its own shelf, P1 and P2.
        Assert.Equal("P1-" & cJel & "|P2-" & cJel, Polc(nTetel1) & "|" & Polc(nTetel2))
        p.NincsHiba()
    End Sub

    ''' <summary>Bevételezés szabályai: a beszállító külső bizonylatszáma nem ismétlődhet (kis-nagybetűtől függetlenül), tétel nélkül nincs rögzítés, a Mégsem a félkész bizonylatot készletmozgás nélkül törli.</summary>
    <Fact>
    Public Sub Bevetelezes_KulsoSorszamUresBizonylatMegsem()
        Dim nSzallito = Ugyfel("Beszállító"), nTetel = Tetel("Csempe", 900)
        Dim f = Mozgas()
        p.UI(Sub()
                 f.usrcmb_Forras.SelectedValue = nSzallito
                 f.txt_EredetiBizonylatSorszama.Text = "SZ-" & cJel
             End Sub)
        ' The first receipt carries the supplier's document number SZ-<suffix>.
        TetelFelvitel(f, nTetel, 10, 900, 1)
        Rogzites(f)

        f = Mozgas()
        p.UI(Sub()
                 f.usrcmb_Forras.SelectedValue = nSzallito
                 f.txt_EredetiBizonylatSorszama.Text = "sz-" & cJel
                 ' The same number in lower case from the same supplier must be refused on
                 ' Felvitel.
                 f.cmd_Felvitel.PerformClick()
             End Sub)
        Assert.StartsWith("Ezzel a sorszámmal szerepel már egy raktár bizonylat ebből a forrásból.", p.UI(Function() f.ErrorProvider1.GetError(f.txt_EredetiBizonylatSorszama)))
        p.UI(Sub()
                 f.txt_EredetiBizonylatSorszama.Text = "SZ2-" & cJel
                 ' A new number with no lines cannot be saved, and the error sits on Felvitel.
                 f.cmd_MozgasRogzitese.PerformClick()
             End Sub)
        Assert.Equal("A bizonylaton nincs egyetlen tétel sem!", p.UI(Function() f.ErrorProvider1.GetError(f.cmd_Felvitel)))
        TetelFelvitel(f, nTetel, 4, 900, 1)
        ' The header id is read while the form is still open, so its removal can be checked after
        ' discarding.
        Dim nFej = p.UI(Function() f.nPt_raktar_mozgas_fej_id)
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        ' Mégsem on a document with lines asks before discarding it.
        p.Valasz("Félkész bevételezési bizonylat eldobása", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() f.IsDisposed))
        ' The stock stays at 10 from the first receipt. Both the header and the lines of the
        ' discarded document are gone, so their counts add up to 0.
        Assert.Equal(10D, Keszlet(nTetel))
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_raktar_mozgas_fej WHERE [id]=?", nFej)) + CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=?", nFej)))
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-06 és J-STOCK-04 (nyomtatás): leltárív csak egy kiválasztott raktárra (az összes raktárra hibát jelez), készlet lista nyomtatási képe.</summary>
    <Fact>
    Public Sub Keszlet_LeltarivEsKeszletListaNyomtatas()
        Dim nTetel = Tetel("Létra", 12000)
        Bevetelezes(Ugyfel("Beszállító"), nTetel, 2, 12000)
        Dim k = KeszletAblak(nTetel, "LeltárKorrekcióFelrögzítéseToolStripMenuItem")
        p.UI(Sub()
                 ' Index 0 selects all warehouses, so printing the inventory sheet must be
                 ' refused.
                 k.f.cmb_Raktar.SelectedIndex = 0
                 k.f.LeltárÍvNyomtatásaToolStripMenuItem.PerformClick()
             End Sub)
        Assert.Equal("Kérem válasszon ki egy raktárat!", p.UI(Function() k.f.ErrorProvider1.GetError(k.f.cmb_Raktar)))
        p.UI(Sub() k.f.cmb_Raktar.SelectedValue = 1)
        Sor(k.f.Usr_datagridview1, "Tétel ID", nTetel)
        p.Indit(Sub() k.f.LeltárÍvNyomtatásaToolStripMenuItem.PerformClick())
        ' With warehouse 1 and a row selected, the inventory sheet's preview opens.
        Assert.StartsWith("leltarfelveteli", NyomtatasiKep().ToLower())
        p.Indit(Sub() k.f.KészletListaNyomtatásaToolStripMenuItem.PerformClick())
        ' The stock list preview opens as well.
        Assert.StartsWith("keszlet_lista", NyomtatasiKep().ToLower())
        p.UI(Sub() k.f.Close())
        p.NincsHiba()
    End Sub
    ''' <summary>J-STOCK-02 (beszállító): a beszállító nem bevételezett kimenő rendelésére rákérdez, a kiválasztott rendelés tételei kerülnek a bevételezésre; részben bevételezett rendelésről másodszor csak a még be nem érkezett mennyiség (és arányos értéke); teljes bevételezés után nem kérdez újra.</summary>
    <Fact>
    Public Sub Bevetelezes_KimenoRendelesrol()
        Dim nSzallito = Ugyfel("Beszállító"), nA = Tetel("Festék", 100), nB = Tetel("Ecset", 50)
        Dim nFej = BizonylatFej(6, nSzallito, "KR-" & cJel)
        ' The outgoing order holds 5 Festék at 100, worth 500, and 2 Ecset at 50, worth 100.
        p.Sql("UPDATE pt_m_bizonylat_tetel SET [Tétel nettó egységár]=100,[Tétel nettó érték]=500 WHERE [id]=?", BizonylatTetel(nFej, nA, 5))
        p.Sql("UPDATE pt_m_bizonylat_tetel SET [Tétel nettó egységár]=50,[Tétel nettó érték]=100 WHERE [id]=?", BizonylatTetel(nFej, nB, 2))
        ' A rendelés sorának megjegyzése a mozgás tételének megjegyzésébe kerül (nem a mértékegység).
        p.Sql("UPDATE pt_m_bizonylat_tetel SET [Megjegyzés]='Sürgős' WHERE [pt_m_bizonylat_fej_id]=? AND [pt_t_tetel_id]=?", nFej, nA)
        ' Choosing the supplier raises a question about the unreceived order, so it is started
        ' with p.Indit. The order is picked by number, and the loaded grid is awaited until it has
        ' nSorok rows.
        Dim Betolt = Function(nSorok As Integer) As frm_r_BevetelezesKiadas
                         Dim m = Mozgas()
                         p.Indit(Sub() m.usrcmb_Forras.SelectedValue = nSzallito)
                         p.Valasz("Az ügyfélnek van nem bevételezett kimenő rendelése.", DialogResult.Yes)
                         Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
                         p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("KR-" & cJel))
                         p.Indit(Sub() v.cmd_Rendben.PerformClick())
                         p.Varj(Function() p.UI(Function() m.Usr_datagridview1.DataGridView1.Rows.Count = nSorok))
                         Return m
                     End Function
        ' Először a Festékből csak 3 érkezik meg.
        Dim f = Betolt(2)
        Sor(f.Usr_datagridview1, "Tétel ID", nA)
        p.Indit(Sub() f.cmd_Modositas.PerformClick())
        Dim t = p.Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
        ' The line form has to show the ordered 5 before 3 is entered, so the value isn't
        ' overwritten while the form loads.
        p.Varj(Function() p.UI(Function() Not t.tmr_Load.Enabled AndAlso t.nud_Mennyiseg.Value = 5))
        p.UI(Sub() t.nud_Mennyiseg.Value = 3)
        p.Indit(Sub() t.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() t.IsDisposed OrElse Not t.Visible))
        Rogzites(f)
        ' The first receipt books 3 Festék and both Ecset.
        Assert.Equal(3D, Keszlet(nA))
        Assert.Equal(2D, Keszlet(nB))
        ' The order line's remark ends up on the movement line.
        Assert.Equal("Sürgős", CStr(p.SqlErtek("SELECT [Tétel megjegyzés] FROM pt_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=?", nA)))
        ' Másodszor csak a hiányzó 2 db Festék jön át, az Ecset már megérkezett.
        f = Betolt(1)
        ' The second load brings only Festék with 5 − 3 = 2 pieces, because Ecset has fully
        ' arrived.
        Assert.Equal(2D, CDec(Racs(f.Usr_datagridview1).Rows(0)("Mennyiség")))
        Dim nFej2 = Rogzites(f)
        Assert.Equal(5D, Keszlet(nA))
        ' The value is proportional: 500 × 2 / 5 = 200.
        Assert.Equal(200D, CDec(p.SqlErtek("SELECT [Tétel nettó érték] FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=? AND [pt_t_tetel_id]=?", nFej2, nA)))

        f = Mozgas()
        p.UI(Sub() f.usrcmb_Forras.SelectedValue = nSzallito)
        ' A fixed pause gives any question time to appear, since its absence cannot be waited for
        ' as a condition.
        Threading.Thread.Sleep(1000)
        ' Once the order is fully received, no visible form may show a message.
        Assert.False(p.UI(Function() Application.OpenForms.Cast(Of Form).Any(Function(x) x.Visible AndAlso MostProgram.UzenetSzovege(x) IsNot Nothing)))
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed))
        p.NincsHiba()
    End Sub
    ''' <summary>J-PROD-02 (foglalás): a gyártáshoz szükséges alapanyag lefoglalása a vevői rendelés sorára a szabad készletből (nulla mennyiségre hiba).</summary>
    <Fact>
    Public Sub Gyartas_AlapanyagFoglalasba()
        Dim t = Termek("Pad"), nVevo = Ugyfel("Vevő")
        Bevetelezes(Ugyfel("Beszállító"), t.nAlapanyag, 10, 100)
        Dim nRendTetel = VevoiRendeles(nVevo, t.nTermek, 3)
        p.Menu("AlapanyagIgényGyártásiTételenkéntToolStripMenuItem")
        Dim f = p.Ablak(Of frm_Gy_AlapanyagIgenyGyartasiTetelenkent)()
        ' 3 products need 6 pieces, and 10 are free, so nothing is missing.
        Assert.Equal(0D, CDec(Sor(f.Usr_datagridview1, "Gyermek tétel ID", t.nAlapanyag)("Hiányzó mennyiség")))
        p.Indit(Sub() f.cmd_Foglalasba.PerformClick())
        Dim a = p.Ablak(Of frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz)()
        ' The reservation form lists the single raw material row.
        p.Varj(Function() p.UI(Function() a.Usr_datagridview1.DataGridView1.Rows.Count = 1))
        p.UI(Sub()
                 a.nud_Mennyiseg.Value = 0
                 a.cmd_Rendben.PerformClick()
             End Sub)
        ' A zero quantity is refused.
        Assert.Equal("A mennyiség nem lehet nulla.", p.UI(Function() a.ErrorProvider1.GetError(a.nud_Mennyiseg)))
        p.UI(Sub() a.nud_Mennyiseg.Value = 6)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The reservation of 6 must be linked to the customer's order line and customer, and taken
        ' from warehouse 1.
        Dim r = p.Sql("SELECT [Lefoglalt mennyiség],[pt_t_ugyfel_id],[pt_t_raktarak_id] FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=? AND [pt_m_bizonylat_tetel_id]=?", t.nAlapanyag, nRendTetel).Rows(0)
        Assert.Equal(6D, CDec(r(0)))
        Assert.Equal(nVevo, CInt(r(1)))
        Assert.Equal(1, CInt(r(2)))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub
End Class
