' Drives the real application window by window to check the master-data screens: each test seeds
' rows with p.Sql where it needs them, opens a screen from the menu, fills and saves data sheets
' the way a user would, and then checks both the grid and the database. The helpers in the region
' build on one another. Torzs opens the shared maintenance form, Adatlap opens its data sheet,
' Kitolt and Mezo fill fields by caption, Rendben saves and returns the error text, and Felvisz
' chains these steps for one successful insert. Control access always goes through p.UI, and waits
' use p.Varj with a condition. Each test ends by closing its own windows and calling p.NincsHiba,
' and the constructor closes whatever an earlier test left open.
Imports most

''' <summary>
''' Törzsadatok (J-MD-*): a menüpont a közös törzskarbantartót (frm_t_Torzskarbantarto) nyitja,
''' a Felvitel / Módosítás gomb az adatlapját (frm_t_Torzskarbantarto_Adatlap), ahogy a felhasználó.
''' </summary>
<Collection("Most")>
Public Class mdTests

    ''' <summary>
    ''' The MostProgram passed in by the test framework. Every helper and test goes through it for
    ''' menus, windows, SQL and waiting, so all tests in the "Most" collection share one running
    ''' program and one database.
    ''' </summary>
    Private ReadOnly p As MostProgram

    ''' <summary>
    ''' Runs before every test. It does not reset the database, so each test uses its own distinct
    ''' names (for example 'Törlendő kat' or 'Csavarok') and filters its checks by them.
    ''' </summary>
    Public Sub New(program As MostProgram)
        p = program
        ' Az előző teszt nyitva hagyott ablakai (felülről lefelé) bezárulnak.
        p.UI(Sub()
                 ' Closing a form removes it from Application.OpenForms, so the list is copied
                 ' with ToList before the loop. Reverse starts from the most recently opened form,
                 ' so a child sheet closes before the maintenance form that owns it.
                 For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                     ' The main window, the desktop form and the frm_X_Dolgozom form are kept, as
                     ' is any hidden form. Only visible windows left behind by a test are closed.
                     If f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible Then f.Close()
                 Next
             End Sub)
    End Sub

#Region "A törzskarbantartó kezelése"
    ' A menüpont megnyitja a törzskarbantartót; megvárja a betöltését (tmr_Load, táblázat).
    Private Function Torzs(cMenu As String) As frm_t_Torzskarbantarto
        ' Opens the screen with the menu item's control name, for example
        ' "GyártmányToolStripMenuItem", and not with its displayed text.
        p.Menu(cMenu)
        ' p.Ablak returns the frm_t_Torzskarbantarto instance that the menu click opened. The rest
        ' of the helper works on that instance.
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        ' Loading counts as finished only when the load timer has stopped and cmd_Felvitel is
        ' enabled. Clicking Felvitel earlier could open the sheet before the grid and its lookup
        ' data are ready.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        Return f
    End Function

    ' A Felvitel (vagy a kijelölt sorra a Módosítás) gomb: megvárja az adatlapot.
    Private Function Adatlap(f As frm_t_Torzskarbantarto, Optional lModositas As Boolean = False) As frm_t_Torzskarbantarto_Adatlap
        ' The click is started with p.Indit rather than inside p.UI, because it opens a further
        ' window. Elsewhere in the class, clicks that open a window or a message box follow the
        ' same pattern, and the window is then picked up with p.Ablak. With lModositas the current
        ' selection must already be set, usually by Kijelol.
        p.Indit(Sub() If lModositas Then f.cmd_Modositas.PerformClick() Else f.cmd_Felvitel.PerformClick())
        ' Returns the open data sheet, whether it is a new row (Felvitel) or an existing one
        ' (Módosítás).
        Return p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
    End Function

    ' A mező beviteli vezérlője a felirata (FormInputElem.cText) szerint.
    Private Function Mezo(a As frm_t_Torzskarbantarto_Adatlap, cText As String) As Control
        ' The sheet's field descriptors in a.k_mind are searched by caption, and the position
        ' found becomes the control name. If "Megnevezés" is the third descriptor, i is 2 and the
        ' control looked for is "input_2".
        Dim i As Integer = Array.FindIndex(a.k_mind, Function(k) k.cText = cText)
        ' An unknown caption fails the test here with the caption in the message, instead of
        ' failing later with a vaguer error from Find.
        Assert.True(i >= 0, "Nincs ilyen mező: " & cText)
        ' The search is recursive, so controls inside panels are found too. Single requires
        ' exactly one control with that name and throws on zero or more.
        Return a.Controls.Find("input_" & i, True).Single()
    End Function

    ' Mezők kitöltése a felhasználó módján: {felirat, érték} párok (a UI szálon).
    Private Sub Kitolt(a As frm_t_Torzskarbantarto_Adatlap, ParamArray aErtekek() As Object)
        p.UI(Sub()
                 ' aErtekek alternates caption, value, caption, value, so the loop steps by two
                 ' and reads the value at n + 1. The argument count must therefore be even.
                 For n As Integer = 0 To aErtekek.Length - 1 Step 2
                     ' The value is left as Object, and each branch below converts it to the type
                     ' its control needs. So the same call can pass True, 100, a Date or a string.
                     Dim c = Mezo(a, CStr(aErtekek(n))), v = aErtekek(n + 1)
                     ' The type checks run in this order, and the final Else writes Text. Any
                     ' control type not listed here, including editable combo boxes, receives the
                     ' value as text.
                     If TypeOf c Is CheckBox Then
                         CType(c, CheckBox).Checked = CBool(v)
                     ElseIf TypeOf c Is DateTimePicker Then
                         ' Setting DateTimePicker.Value outside its MinDate/MaxDate range throws,
                         ' so dates passed here must fall inside the picker's range.
                         CType(c, DateTimePicker).Value = CDate(v)
                     ElseIf TypeOf c Is NumericUpDown Then
                         ' NumericUpDown.Value throws when the decimal is outside
                         ' Minimum..Maximum. A value of the wrong range therefore fails inside
                         ' Kitolt, not at Rendben.
                         CType(c, NumericUpDown).Value = CDec(v)
                     ElseIf TypeOf c Is usr_RichTextBox Then
                         ' The text goes into the inner RichTextBox1 of the composite control, not
                         ' into the user control's own Text.
                         CType(c, usr_RichTextBox).RichTextBox1.Text = CStr(v)
                     ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                         ' FindStringExact matches the full displayed item text, so "27%" does not
                         ' match an item "27% - something". It returns -1 when there is no match.
                         Dim cmb = CType(c, ComboBox), k = cmb.FindStringExact(CStr(v))
                         ' A missing choice fails with both the value and the field caption, which
                         ' shows which pair in the call was wrong.
                         Assert.True(k >= 0, "Nincs ilyen választás: " & CStr(v) & " (" & CStr(aErtekek(n)) & ")")
                         cmb.SelectedIndex = k
                     Else
                         ' Used for text boxes, editable combos and any other control, with CStr
                         ' on the value. A number passed here is converted with the current
                         ' culture.
                         c.Text = CStr(v)
                     End If
                 Next
             End Sub)
    End Sub

    ' Rendben: sikeres mentésnél az adatlap bezárul; különben a hibajelzés szövege.
    Private Function Rendben(a As frm_t_Torzskarbantarto_Adatlap) As String
        ' Pressing OK either closes the sheet or leaves it open with ErrorProvider messages, and
        ' the next line waits for one of the two outcomes.
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        ' The wait ends on any of three signs: the sheet is disposed, the sheet is hidden, or at
        ' least one field shows an error. A sheet that stays open with no error keeps the wait
        ' going.
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible OrElse HibaSzoveg(a) <> ""))
        ' Returns "" when the sheet closed. Otherwise it returns the joined field errors, so
        ' callers assert either Equal("") for success or Contains(message) for a refused save.
        Return p.UI(Function() If(a.IsDisposed OrElse Not a.Visible, "", HibaSzoveg(a)))
    End Function

    Private Function HibaSzoveg(a As frm_t_Torzskarbantarto_Adatlap) As String
        ' Looks up the input_i control for each descriptor index, skips indexes with no control
        ' and skips fields without an error. The remaining texts are joined with "; ". With two
        ' fields in error the result is "first error; second error", and with none it is "".
        Return String.Join("; ", a.k_mind.Select(Function(k, i) a.Controls.Find("input_" & i, True).FirstOrDefault()).Where(Function(c) c IsNot Nothing).Select(Function(c) a.ErrorProvider1.GetError(c)).Where(Function(c) c <> ""))
    End Function

    ' Új sor felvitele: adatlap, kitöltés, Rendben (sikeresnek kell lennie).
    Private Sub Felvisz(f As frm_t_Torzskarbantarto, ParamArray aErtekek() As Object)
        ' Every Felvisz opens a fresh sheet through Felvitel, so earlier rows of the grid have no
        ' effect on the new one.
        Dim a = Adatlap(f)
        Kitolt(a, aErtekek)
        ' A refused save fails the test here, and the assertion shows the field errors returned by
        ' Rendben.
        Assert.Equal("", Rendben(a))
        ' Waits until the maintenance form has dropped its wait cursor and no data sheet of this
        ' type is open anywhere. The next Felvisz or Adatlap call would otherwise pick up the old
        ' sheet with p.Ablak.
        p.Varj(Function() p.UI(Function() Not f.UseWaitCursor AndAlso Application.OpenForms.OfType(Of frm_t_Torzskarbantarto_Adatlap)().Count() = 0))
        ' A táblázat újratöltése (DoEvents mellett) az adatlap bezárása után fut.
        p.Tetlen()
    End Sub

    ' A táblázat sorai: az adott oszlop értékei.
    Private Function Oszlop(f As frm_t_Torzskarbantarto, cOszlop As String) As List(Of String)
        ' Delegates to the usr_datagridview overload, which the tests also call directly on
        ' screens that are not frm_t_Torzskarbantarto.
        Return Oszlop(f.Usr_datagridview1, cOszlop)
    End Function

    Private Function Oszlop(u As usr_datagridview, cOszlop As String) As List(Of String)
        ' Reads FormattedValue, the text as the grid shows it. Numbers therefore come back
        ' formatted, for example "850.00" with padding, and callers trim them or strip non-digits.
        ' Rows are read on the UI thread and copied into a list.
        Return p.UI(Function() u.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(cOszlop).FormattedValue)).ToList())
    End Function

    ' A táblázat sorának kijelölése az oszlop értéke szerint.
    Private Sub Kijelol(f As frm_t_Torzskarbantarto, cOszlop As String, cErtek As String)
        ' Delegates to the grid overload with the form's main grid.
        Kijelol(f.Usr_datagridview1, cOszlop, cErtek)
    End Sub

    Private Sub Kijelol(u As usr_datagridview, cOszlop As String, cErtek As String)
        p.UI(Sub()
                 Dim g = u.DataGridView1
                 ' Matches on the raw cell Value converted with CStr, not on the formatted text
                 ' that Oszlop reads. An id column is therefore compared as "1", and a number as
                 ' its plain conversion. Only the first matching row is taken.
                 Dim r = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(x) CStr(x.Cells(cOszlop).Value) = cErtek)
                 ' On failure, the message lists every value of the column, so a wrong seed or a
                 ' stale grid shows in the test output.
                 Assert.True(r IsNot Nothing, "Nincs ilyen sor: " & cErtek & " (" & String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(cOszlop).Value))) & ")")
                 ' Clears any earlier selection first, so that after this call only the target row
                 ' is selected.
                 g.ClearSelection()
                 ' DataGridView throws when CurrentCell is set to a cell in a hidden column. The
                 ' id column, for example, may be hidden, so in that case the first visible cell
                 ' of the same row becomes current instead.
                 g.CurrentCell = If(r.Cells(cOszlop).Visible, r.Cells(cOszlop), r.Cells.Cast(Of DataGridViewCell)().First(Function(x) x.Visible))
                 ' Setting CurrentCell alone does not always select the row in every selection
                 ' mode, so the row is also marked Selected explicitly.
                 r.Selected = True
             End Sub)
    End Sub

    Private Sub Bezar(f As Form)
        ' Closes the form on the UI thread. The tests close each screen they opened before calling
        ' p.NincsHiba.
        p.UI(Sub() f.Close())
    End Sub

    ' Gépelés a vezérlőbe a felhasználó módján: a karakterek billentyűüzenetei (WM_CHAR), majd Enter.
    Private Sub Gepel(c As Control, cSzoveg As String)
        p.UI(Sub()
                 ' WM_CHAR messages go to the control handed in, but the control is focused first
                 ' so that it behaves as if it had the keyboard.
                 c.Focus()
                 For Each ch In cSzoveg
                     ' WndProc is protected on Control, so it is fetched through reflection and
                     ' invoked on the target. The character code goes in wParam, and lParam is
                     ' zero. Each character is sent as its own message, in order, so the control's
                     ' text handling runs once per keystroke.
                     GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)})
                 Next
             End Sub)
        ' Enter is sent through p.Billentyu after the UI block has finished, not inside it.
        p.Billentyu(c, Keys.Enter)
    End Sub
#End Region

    ''' <summary>
    ''' Checks delete protection. A master row that is still referenced elsewhere is refused with a
    ''' message naming the referencing table, and an unreferenced row is deleted after confirmation.
    ''' </summary>
    <Fact>
    Public Sub Torles_hivatkozott_torzsadat_vedett_a_tobbi_torolheto()
        ' Two price categories are seeded: one to be deleted, and one that a customer will
        ' reference.
        p.Sql("INSERT INTO pt_t_arkategoria_csoport ([Árkategória],[Pénznem],[Aktív]) VALUES ('Törlendő kat','HUF',TRUE),('Ügyfélé kat','HUF',TRUE)")
        ' INSERT … SELECT ties the new customer to the category by looking up its id, so the test
        ' does not depend on the generated id value.
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[pt_t_arkategoria_csoport_id]) SELECT 'Kategóriás Kft.',[id] FROM pt_t_arkategoria_csoport WHERE [Árkategória]='Ügyfélé kat'")
        Dim f = Torzs("ÁrkategóriaElnevezésekToolStripMenuItem")
        ' Ügyfélhez rendelt árkategória nem törölhető.
        Kijelol(f, "Árkategória", "Ügyfélé kat")
        p.Indit(Sub() f.cmd_Torles.PerformClick())
        ' The refusal comes as a message box with OK. Its text must contain the count and the name
        ' of the referencing table, here "1 sor az ügyféltörzsben".
        Assert.Contains("1 sor az ügyféltörzsben", p.Valasz("nem törölhető", DialogResult.OK))
        ' A nem hivatkozott törlése: megerősítés, majd a törlés folyamatablaka.
        Kijelol(f, "Árkategória", "Törlendő kat")
        p.Indit(Sub() f.cmd_Torles.PerformClick())
        ' The unreferenced row first asks for confirmation, with the row count in the text, and
        ' Yes starts the deletion.
        p.Valasz("1 sor lesz törölve", DialogResult.Yes)
        ' The grid reloads after the deletion, so the test waits for the row to disappear instead
        ' of checking right away.
        p.Varj(Function() Not Oszlop(f, "Árkategória").Contains("Törlendő kat"))
        ' Only 'Ügyfélé kat' may survive of the two seeded names. string_agg would return both
        ' names, comma separated, if the deletion had not happened.
        Assert.Equal("Ügyfélé kat", p.SqlErtek("SELECT string_agg([Árkategória],',') FROM pt_t_arkategoria_csoport WHERE [Árkategória] IN ('Törlendő kat','Ügyfélé kat')"))
        Bezar(f)
        ' Számlán használt ÁFA kulcs sem törölhető.
        p.Sql("INSERT INTO pt_t_afakulcs ([ÁFA neve],[ÁFA kulcs],[Aktív]) VALUES ('Számlás 5%',5,TRUE)")
        ' A document line that references the new VAT rate is enough to make that rate count as
        ' used.
        p.Sql("INSERT INTO pt_m_bizonylat_tetel ([pt_t_afakulcs_id]) SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA neve]='Számlás 5%'")
        f = Torzs("ÁFAKulcsokToolStripMenuItem")
        Kijelol(f, "ÁFA neve", "Számlás 5%")
        p.Indit(Sub() f.cmd_Torles.PerformClick())
        p.Valasz("1 sor lesz törölve", DialogResult.Yes)
        ' For the VAT rate, the confirmation comes first and the refusal only afterwards, in the
        ' reverse order from the price category case above.
        p.Valasz("Az ÁFA kulcs nem törölhető", DialogResult.OK)
        ' The count must still be 1, which shows the refusal left the row in place.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_afakulcs WHERE [ÁFA neve]='Számlás 5%'")))
        ' Waits until no visible modal frm_X_Dolgozom remains, so closing the maintenance form
        ' does not run into a progress window that is still open.
        p.Varj(Function() p.UI(Function() Not Application.OpenForms.OfType(Of frm_X_Dolgozom)().Any(Function(x) x.Visible AndAlso x.Modal)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Covers item entry and gross-to-net price calculation at the 27% rate. Both saved items have
    ''' to appear in the database with consistent net and gross prices.
    ''' </summary>
    <Fact>
    Public Sub J_MD_01_Tetelek_felvitele_modositasa_brutto_ar_szamitassal()
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport],[Aktív]) VALUES ('Csavarok',TRUE)")
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        ' A net price of 100 at 27% is saved first. It is changed later through the gross price.
        Felvisz(f, "Tétel csoport", "Csavarok", "Megnevezés", "Csavar M6", "Pénznem", "HUF", "ÁFA neve", "27%", "Eladási nettó egységár", 100)
        ' A service row: net 5000 at 27% should store a gross price of 6350, which the final
        ' assertion checks.
        Felvisz(f, "Tétel csoport", "Csavarok", "Megnevezés", "Szerelési díj", "Szolgáltatás", True, "Pénznem", "HUF", "ÁFA neve", "27%", "Eladási nettó egységár", 5000)
        ' Ugyanaz a megnevezés másodszor nem vihető fel.
        Dim a = Adatlap(f)
        ' Same name and currency as the first item, so Rendben must return the uniqueness error.
        Kitolt(a, "Megnevezés", "Csavar M6", "Pénznem", "HUF")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        ' Cancel discards the refused sheet, so the next Adatlap call finds only the modification
        ' sheet.
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' Módosítás: a bruttó árból a nettó számolódik.
        Kijelol(f, "Megnevezés", "Csavar M6")
        ' Opens the modification sheet for the row that Kijelol just selected.
        a = Adatlap(f, True)
        ' A jobbra igazított ár szövegmezője nem nyúlik a léptetőgombok alá (ott a szám vége nem látszana).
        Dim nud = CType(Mezo(a, "Eladási nettó egységár"), NumericUpDown)
        ' The NumericUpDown is expected to hold exactly one TextBox and exactly one other child,
        ' the spin buttons. The text box's right edge must not pass the buttons' left edge.
        Assert.True(p.UI(Function() nud.Controls.OfType(Of TextBox)().Single().Right <= nud.Controls.Cast(Of Control)().Single(Function(c) Not TypeOf c Is TextBox).Left))
        ' Entering a gross price of 254 at 27% should recalculate the net price to 254 / 1.27 =
        ' 200.
        Kitolt(a, "Eladási bruttó egységár", 254)
        Assert.Equal("", Rendben(a))
        ' Rows are ordered by name and joined as name|currency|net|gross|service. Replace turns a
        ' decimal comma into a point, so 200,0000 and 200.0000 both compare equal whatever the
        ' culture.
        Assert.Equal("Csavar M6|HUF|200.0000|254.0000|False;Szerelési díj|HUF|5000.0000|6350.0000|True",
                     String.Join(";", p.Sql("SELECT t.[Megnevezés],t.[Pénznem],t.[Eladási nettó egységár],t.[Eladási bruttó egységár],t.[Szolgáltatás] FROM pt_t_tetel t JOIN pt_t_tetel_csoport c ON c.[id]=t.[pt_t_tetel_csoport_id] WHERE c.[Tétel csoport]='Csavarok' ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))).Replace(",", "."))
        ' The grid reload is waited for before the form is closed.
        p.Varj(Function() Oszlop(f, "Megnevezés").Contains("Szerelési díj"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Extra barcodes of an item must be unique. Neither the item's own main barcode nor another
    ''' item's main barcode may be added as an extra one.
    ''' </summary>
    <Fact>
    Public Sub J_MD_01_Tetel_tovabbi_vonalkodjai_egyediek()
        ' Two items with main barcodes: the first is used in the test, and the second's barcode is
        ' tried as a clash.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Vonalkód],[Aktív]) VALUES ('Vonalkódos tétel','HUF','5990000000017',TRUE),('Másik vonalkódos','HUF','5990000000024',TRUE)")
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        Kijelol(f, "Megnevezés", "Vonalkódos tétel")
        ' Opens the extra-barcode window for the row selected above.
        p.Indit(Sub() f.TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.PerformClick())
        Dim v = p.Ablak(Of frm_t_Torzskarbantarto_Vonalkodok)()
        ' Three attempts in a row: a new code, then the other item's main barcode, then this
        ' item's own main barcode. Only the first should be accepted.
        For Each cKod In {"5990000000031", "5990000000024", "5990000000017"}
            p.UI(Sub()
                     v.txt_Vonalkod.Text = cKod
                     v.cmd_Felvitel.PerformClick()
                 End Sub)
        Next
        ' Másik tétel fő vonalkódja és a saját fő vonalkód nem vihető fel.
        Assert.Equal("Ez a tétel fő vonalkódja.", p.UI(Function() v.ErrorProvider1.GetError(v.txt_Vonalkod)))
        p.UI(Sub()
                 v.txt_Vonalkod.Text = "5990000000024"
                 v.cmd_Felvitel.PerformClick()
             End Sub)
        ' Entering the other item's barcode again must produce an error that names that item.
        Assert.Contains("Másik vonalkódos", p.UI(Function() v.ErrorProvider1.GetError(v.txt_Vonalkod)))
        ' The window's grid and the database both have to contain only the one accepted code.
        Assert.Equal({"5990000000031"}, Oszlop(v.Usr_datagridview1, "Vonalkód"))
        Assert.Equal("5990000000031", p.SqlErtek("SELECT string_agg(b.[Vonalkód],',') FROM pt_t_tetel_vonalkodok b JOIN pt_t_tetel t ON t.[id]=b.[pt_t_tetel_id] WHERE t.[Megnevezés]='Vonalkódos tétel'"))
        Bezar(v)
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Egységes árváltoztatás ár nélküli tételre: hibát jelez, semmit sem módosít, és az adatlap újra kezelhető.
    <Fact>
    Public Sub J_MD_01_Egyseges_arvaltoztatas_ar_nelkuli_tetelre()
        ' A NULL net price is stored on purpose, so the uniform price change has nothing to
        ' multiply.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Eladási nettó egységár],[Aktív]) VALUES ('Ár nélküli tétel','HUF',NULL,TRUE)")
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        Kijelol(f, "Megnevezés", "Ár nélküli tétel")
        p.Indit(Sub() f.EgységesÁrváltoztatásToolStripMenuItem.PerformClick())
        Dim a = p.Ablak(Of frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap)()
        ' A 10 percent change is set on the price multiplier sheet before OK.
        p.UI(Sub() a.nud_ArvaltozasSz.Value = 10)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        ' p.VartHiba expects an error containing "Sikertelen".
        p.VartHiba("Sikertelen")
        ' After the failure no database transaction may stay open.
        Assert.False(p.UI(Function() pt.SQL.lTransactionActive))
        ' The sheet must be usable again: still visible, both buttons enabled, no wait cursor, and
        ' the main window's progress bar hidden.
        Assert.True(p.UI(Function() a.Visible AndAlso a.cmd_Rendben.Enabled AndAlso a.cmd_Megsem.Enabled AndAlso Not a.UseWaitCursor AndAlso Not p.Foablak.tsp_ProgressBar.Visible))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Keresztreferencia cikkszámok importja: a Mégsem a már felvitt sorokat is visszavonja, és a folyamatablak bezárul.
    <Fact>
    Public Sub J_MD_01_Keresztreferencia_import_megszakitasa()
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Aktív]) VALUES ('Keresztref tétel','HUF',TRUE)")
        ' A fixed file name under the temporary folder. CreateDirectory also succeeds when the
        ' folder already exists, so repeated runs reuse it.
        Dim cFajl = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "most_md_teszt")).FullName, "keresztref.txt")
        ' A header and 3000 rows, so the import is still running when Mégsem is pressed. Columns
        ' are separated by tabs.
        IO.File.WriteAllLines(cFajl, {"Megnevezés" & vbTab & "Keresztreferencia"}.Concat(Enumerable.Range(1, 3000).Select(Function(i) "Keresztref tétel" & vbTab & "KR-" & i)))
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        p.Indit(Sub() f.KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.PerformClick())
        ' Answers the prompt for the cross-reference note. The note text is later the key for
        ' counting the rows that were written.
        p.Beiras("Megjegyzés a keresztreferencia", "Megszakított import")
        p.FajlValasztas(cFajl)
        Dim d = p.Ablak(Of frm_X_Dolgozom)()
        ' Cancel is pressed only once the progress bar has moved, so some rows have already been
        ' processed.
        p.Varj(Function() p.UI(Function() d.Usr_ProgressBar1.ProgressBar1.Value > 0))
        p.Indit(Sub() d.cmd_Megsem.PerformClick())
        p.Valasz("Folyamat megszakítása", DialogResult.Yes)
        ' Waits until the transaction has ended and the progress window has closed or disposed.
        p.Varj(Function() p.UI(Function() Not pt.SQL.lTransactionActive AndAlso (d.IsDisposed OrElse Not d.Visible)))
        ' Zero rows with this note: the rows already written were rolled back along with the rest.
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel_keresztreferencia_cikkszam WHERE [Keresztreferencia megjegyzés]='Megszakított import'")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Létező tételek ármezőinek módosítása: a Mégsem megállítja a feldolgozást; a soronként (tranzakció nélkül) már módosított árak megmaradnak.
    <Fact>
    Public Sub J_MD_01_Letezo_tetelek_armezoinek_modositasa_megszakitasa()
        ' Seeds 3000 items, 'Ártétel 1' to 'Ártétel 3000', with generate_series.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Aktív]) SELECT 'Ártétel ' || g,'HUF',TRUE FROM generate_series(1,3000) g")
        Dim cFajl = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "most_md_teszt")).FullName, "armezok.txt")
        ' One line per item with purchase 10, sale 20 and web sale 30, so an updated row is easy
        ' to recognise.
        IO.File.WriteAllLines(cFajl, {"Megnevezés" & vbTab & "Pénznem" & vbTab & "Beszerzési nettó egységár" & vbTab & "Eladási nettó egységár" & vbTab & "Eladási nettó egységár weben"}.Concat(Enumerable.Range(1, 3000).Select(Function(i) "Ártétel " & i & vbTab & "HUF" & vbTab & "10" & vbTab & "20" & vbTab & "30")))
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        p.Indit(Sub() f.LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.PerformClick())
        p.Valasz("Legalább egy ár oszlop", DialogResult.Yes)
        p.FajlValasztas(cFajl)
        Dim d = p.Ablak(Of frm_X_Dolgozom)()
        ' Cancel waits until at least one row has been updated, polling the database and not the
        ' progress bar.
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel WHERE [Beszerzési nettó egységár]=10")) > 0)
        p.Indit(Sub() d.cmd_Megsem.PerformClick())
        p.Valasz("Folyamat megszakítása", DialogResult.Yes)
        ' The cancellation is reported with an OK message box containing "Megszakítva".
        p.Valasz("Megszakítva", DialogResult.OK)
        ' Between 1 and 2999 fully updated rows: some changes were kept because they were not
        ' rolled back, but the run did not finish all 3000.
        Assert.InRange(CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel WHERE [Megnevezés] LIKE 'Ártétel %' AND [Beszerzési nettó egységár]=10 AND [Eladási nettó egységár]=20 AND [Eladási nettó egységár weben]=30")), 1L, 2999L)
        Assert.False(p.UI(Function() pt.SQL.lTransactionActive))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Cikkszámok módosítása fájlból ('Jelenlegi cikkszám', 'Új cikkszám'): a túl kevés oszlopú fájlra hibát jelez, és a
    ' megkezdett tranzakció visszavonódik; a helyes fájlból a tétel az új cikkszámot kapja.
    <Fact>
    Public Sub J_MD_01_Cikkszamok_modositasa_fajlbol()
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám],[Pénznem],[Aktív]) VALUES ('Átszámozott tétel','RÉGI-1','HUF',TRUE)")
        Dim cFajl = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "most_md_teszt")).FullName, "cikkszamok.txt")
        Dim f = Torzs("TételekÉsSzolgáltatásokToolStripMenuItem")
        ' A file with one column only, used to trigger the column-count error.
        IO.File.WriteAllText(cFajl, "Cikkszám" & vbLf & "A-1" & vbLf)
        p.Indit(Sub() f.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.PerformClick())
        p.Valasz("Jelenlegi cikkszám", DialogResult.Yes)
        p.FajlValasztas(cFajl)
        ' The error text must contain "túl kevés oszlopot", and then no transaction may remain
        ' open.
        p.VartHiba("túl kevés oszlopot")
        Assert.False(p.UI(Function() pt.SQL.lTransactionActive))
        ' The progress window stays open after the error, so the test closes it before the second
        ' run.
        Bezar(p.Ablak(Of frm_X_Dolgozom)())
        ' Correct file: a header with both required columns and one row that renames 'RÉGI-1' to
        ' 'ÚJ-1'.
        IO.File.WriteAllText(cFajl, "Jelenlegi cikkszám" & vbTab & "Új cikkszám" & vbLf & "RÉGI-1" & vbTab & "ÚJ-1" & vbLf)
        p.Indit(Sub() f.CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.PerformClick())
        p.Valasz("Jelenlegi cikkszám", DialogResult.Yes)
        p.FajlValasztas(cFajl)
        ' The summary message must report exactly one modified item.
        p.Valasz("Módosított tételek száma: 1", DialogResult.OK)
        Assert.Equal("ÚJ-1", p.SqlErtek("SELECT [Cikkszám] FROM pt_t_tetel WHERE [Megnevezés]='Átszámozott tétel'"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Product-brand uniqueness: two different brands are saved, and a repeat is refused.
    ''' </summary>
    <Fact>
    Public Sub J_MD_03_Gyartmany_felvitele_egyedi_erteket_var()
        Dim f = Torzs("GyártmányToolStripMenuItem")
        Felvisz(f, "Gyártmány", "Bosch")
        Felvisz(f, "Gyártmány", "Makita")
        ' Ugyanaz a gyártmány másodszor nem vihető fel.
        Dim a = Adatlap(f)
        Kitolt(a, "Gyártmány", "Bosch")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The grid is sorted before comparison, because the grid's own order is not asserted.
        Assert.Equal({"Bosch", "Makita"}, Oszlop(f, "Gyártmány").OrderBy(Function(x) x))
        ' The database holds both names exactly once, so the refused repeat was not written.
        Assert.Equal(2L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel_gyartmany WHERE [Gyártmány] IN ('Bosch','Makita')")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Item groups require a name. The test also checks stored sort order, the Aktív flag and the
    ''' list filter.
    ''' </summary>
    <Fact>
    Public Sub J_MD_02_Tetelcsoportok_kotelezo_nev()
        Dim f = Torzs("TételÉsSzolgáltatásCsoportokToolStripMenuItem")
        Felvisz(f, "Tétel csoport", "Alkatrészek", "Rendezési sorrend", 2)
        ' Aktív is turned off here through the checkbox branch of Kitolt. The second group should
        ' therefore be stored as inactive.
        Felvisz(f, "Tétel csoport", "Munkadíjak", "Rendezési sorrend", 1, "Aktív", False)
        Dim a = Adatlap(f)
        ' An empty sheet must be refused with a missing-required-data error.
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Dim dt = p.Sql("SELECT [Tétel csoport],[Rendezési sorrend],[Aktív] FROM pt_t_tetel_csoport WHERE [Tétel csoport] IN ('Munkadíjak','Alkatrészek') ORDER BY [Rendezési sorrend]")
        ' Ordered by sort order, so 'Munkadíjak' with 1 comes before 'Alkatrészek' with 2. Only
        ' the group left at the default stays active.
        Assert.Equal("Munkadíjak|1|False;Alkatrészek|2|True", String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
        ' A lista szűrőmezője a tervezett szélességű, és a beírt szöveg (Enter) a listát szűkíti.
        p.Varj(Function() Oszlop(f, "Tétel csoport").Contains("Munkadíjak"))
        ' The filter box is expected to be 250 pixels wide.
        Assert.Equal(250, p.UI(Function() f.Usr_datagridview1.txt_Szures.Width))
        ' Types into the inner TextBox of the filter control with real key messages and then
        ' Enter, as a user would. Setting Text directly would not exercise the filtering path.
        Gepel(f.Usr_datagridview1.txt_Szures.TextBox, "Alkatr")
        ' After filtering, the grid must show exactly one row, the matching group.
        p.Varj(Function() Oszlop(f, "Tétel csoport").SequenceEqual({"Alkatrészek"}))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Units of measure with a NAV mapping. Only one unit may stay marked as default.
    ''' </summary>
    <Fact>
    Public Sub J_MD_04_Mennyisegi_egysegek_NAV_megfeleltetessel_egy_alapertelmezett()
        Dim f = Torzs("MennyiségiEgységekToolStripMenuItem")
        Felvisz(f, "Mértékegység", "Doboz", "NAV Mennyiségi egység", "Karton - CARTON", "Csak egész lehet", True, "Alapértelmezett", True)
        ' Saving 'Liter' as default must take the default flag away from 'Doboz', which was saved
        ' as default just before.
        Felvisz(f, "Mértékegység", "Liter", "NAV Mennyiségi egység", "Liter - LITER", "Alapértelmezett", True)
        Dim a = Adatlap(f)
        Kitolt(a, "Mértékegység", "Doboz", "NAV Mennyiségi egység", "Saját - OWN")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' 'Doboz' keeps its NAV mapping and its whole-number flag, but its default flag is now
        ' False.
        Assert.Equal("CARTON|True|False", String.Join("|", p.Sql("SELECT [NAV UnitOfMeasureType],[Csak egész lehet],[Alapértelmezett] FROM pt_v_t_mennyisegiegyseg WHERE [Mértékegység]='Doboz'").Rows(0).ItemArray))
        ' string_agg over every default row must give just 'Liter', which shows only one default
        ' remains.
        Assert.Equal("Liter", p.SqlErtek("SELECT string_agg([Mértékegység],',') FROM pt_t_mennyisegiegyseg WHERE [Alapértelmezett]"))
        Assert.Contains("Doboz", Oszlop(f, "Mértékegység"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Currency codes must be three characters long and are stored in upper case.
    ''' </summary>
    <Fact>
    Public Sub J_MD_05_Penznemek_harom_betus_kod()
        Dim f = Torzs("PénznemekÉsBankszámlákToolStripMenuItem")
        ' The code is entered in lower case ('usd'). The check below reads it back as 'USD'.
        Felvisz(f, "Pénznem", "usd", "Bankszámlaszám", "12345678-87654321", "Tizedesek használata", True)
        Dim a = Adatlap(f)
        ' A two-character code must be refused with the minimum-length error.
        Kitolt(a, "Pénznem", "CH")
        Assert.Contains("Legalább 3 karakter", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("12345678-87654321|True", String.Join("|", p.Sql("SELECT [Bankszámlaszám],[Tizedesek használata] FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='USD'").Rows(0).ItemArray))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Payment methods: two are saved, and a name that already exists is refused.
    ''' </summary>
    <Fact>
    Public Sub J_MD_06_Fizetesi_modok()
        Dim f = Torzs("FizetésiMódokToolStripMenuItem")
        Felvisz(f, "Fizetési mód", "Bankkártya", "Sárga csekk nyomtatása", "Nincs", "Számlát állítsa kifizetettre", True, "Alapértelmezett fizetési határidő napokban", 0)
        Felvisz(f, "Fizetési mód", "Halasztott", "Sárga csekk nyomtatása", "Nincs", "Alapértelmezett fizetési határidő napokban", 30)
        Dim a = Adatlap(f)
        ' The uniqueness error on 'Készpénz' means a payment method with that name already exists
        ' before this test.
        Kitolt(a, "Fizetési mód", "Készpénz")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' [eid]=[id] comes back as True for a newly created row, which is checked along with the
        ' deadline of 30 days and the paid flag.
        Assert.Equal("30|False|True", String.Join("|", p.Sql("SELECT [Alapértelmezett fizetési határidő napokban],[Számlát állítsa kifizetettre],[eid]=[id] FROM pt_t_fizetesimod WHERE [Fizetési mód]='Halasztott'").Rows(0).ItemArray))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_07_AFA_kulcsok_NAV_mentesseggel()
        Dim f = Torzs("ÁFAKulcsokToolStripMenuItem")
        Felvisz(f, "ÁFA neve", "12%", "ÁFA kulcs", 12)
        ' The exemption reason is chosen by its full list text in the combo box.
        Felvisz(f, "ÁFA neve", "KBAET", "ÁFA kulcs", 0, "NAV OSZ30 ÁFA mentesség oka jelentés", "vatExemption KBAET - Adómentes Közösségen belüli termékértékesítés")
        Dim a = Adatlap(f)
        ' The uniqueness error on '27%' means a VAT rate with that name already exists.
        Kitolt(a, "ÁFA neve", "27%", "ÁFA kulcs", 27)
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The join through pt_x_navosz30_vatrate0_case_id has to find the case whose Érték is
        ' 'KBAET'.
        Assert.Equal("KBAET", p.SqlErtek("SELECT c.[Érték] FROM pt_t_afakulcs a JOIN pt_x_navosz30_vatrate0_case c ON c.[id]=a.[pt_x_navosz30_vatrate0_case_id] WHERE a.[ÁFA neve]='KBAET'"))
        Assert.Equal(12D, CDec(p.SqlErtek("SELECT [ÁFA kulcs] FROM pt_t_afakulcs WHERE [ÁFA neve]='12%'")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' The user group with id 1 cannot be deleted, even after confirmation.
    ''' </summary>
    <Fact>
    Public Sub J_MD_12_Felhasznaloi_csoportok_a_rendszergazda_csoport_nem_torolheto()
        Dim f = Torzs("FelhasználóiCsoportokToolStripMenuItem")
        Felvisz(f, "Felhasználó csoport elnevezése", "Raktárosok")
        Felvisz(f, "Felhasználó csoport elnevezése", "Pénztárosok")
        ' The row is selected by its id value, so Kijelol uses the first visible cell if the id
        ' column is hidden.
        Kijelol(f, "id", "1")
        p.Indit(Sub() f.cmd_Torles.PerformClick())
        p.Valasz("sor lesz törölve", DialogResult.Yes)
        p.Valasz("A kijelölt sor nem törölhető!", DialogResult.OK)
        ' The expected 3 is the two groups added here plus group 1. It holds only if the table had
        ' a single row before this test.
        Assert.Equal(3L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_felhasznalocsoportok")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Menu-item permissions of a user group. Turning off viewing clears the other rights, and the
    ''' rights that are saved are checked in the database.
    ''' </summary>
    <Fact>
    Public Sub J_MD_14_Csoport_engedelyek_menupontonkent()
        p.Sql("INSERT INTO pt_t_felhasznalocsoportok ([Felhasználó csoport elnevezése],[Aktív]) VALUES ('Könyvelők',TRUE)")
        ' The group's generated id is read back so that it can be selected in the combo box and
        ' used in the SQL filter.
        Dim nCsoport = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalocsoportok WHERE [Felhasználó csoport elnevezése]='Könyvelők'"))
        p.Menu("EngedélyekToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_CsoportEngedelyek)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' A betöltés a csoportlistát is újratölti, ezért a választás addig ismétlődik, amíg a táblázat csak a csoportot mutatja.
        p.Varj(Function()
                   ' The group is selected again on every poll because loading can reset the combo
                   ' box.
                   p.UI(Sub() f.cmb_Csoport.SelectedValue = nCsoport)
                   ' The wait ends when the grid contains the 'Gyártmány' menu entry and shows
                   ' rows of only this group.
                   Return Oszlop(f.Usr_datagridview1, "Almenü elem szövege").Contains("Gyártmány") AndAlso Oszlop(f.Usr_datagridview1, "Felhasználó csoport elnevezése").Distinct().SequenceEqual({"Könyvelők"})
               End Function)
        ' A megtekintés tiltása a többi jogot is elveszi.
        Kijelol(f.Usr_datagridview1, "Almenü elem szövege", "Gyártmány")
        p.Indit(Sub() f.cmd_Modositas.PerformClick())
        Dim a = p.Ablak(Of frm_t_CsoportEngedelyek_Adatlap)()
        p.UI(Sub()
                 ' Turns on every right first, so that unchecking Megtekintés has something to
                 ' clear.
                 a.chk_OsszesEgy.Checked = True
                 a.chk_Megtekintes.Checked = False
             End Sub)
        ' With viewing off, adding, modifying and deleting must all be off.
        Assert.Equal("False|False|False", p.UI(Function() a.chk_Felvitel.Checked & "|" & a.chk_Modositas.Checked & "|" & a.chk_Torles.Checked))
        ' Turning adding back on should bring viewing back too, as the stored
        ' True|True|False|False below shows.
        p.UI(Sub() a.chk_Felvitel.Checked = True)
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The ? placeholder takes nCsoport as the parameter, and the first row of the view gives
        ' the four flags in the order of the SELECT.
        Assert.Equal("True|True|False|False", String.Join("|", p.Sql("SELECT e.[Megtekintés],e.[Felvitel],e.[Módosítás],e.[Törlés] FROM pt_v_t_felhasznalocsoportok_engedelyek e WHERE e.[pt_t_felhasznalocsoportok_id]=? AND e.[Almenü elem szövege]='Gyártmány'", nCsoport).Rows(0).ItemArray))
        ' A rendszergazda csoportnak nincs soronkénti engedélye.
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_felhasznalocsoportok_engedelyek WHERE [pt_t_felhasznalocsoportok_id]=1")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_14_Korlatozott_csoport_csak_az_engedelyezett_menupontokat_eri_el()
        ' Logs in with a restricted user. Finally restarts the program even if an assertion fails,
        ' so later tests do not run under the restricted login.
        Try
            p.PultosBelepes()
            ' The four menu items must have Enabled False, False, True, True in this order: the
            ' first two hidden from the restricted group, the last two allowed.
            Assert.Equal("False|False|True|True", String.Join("|", {"FelhasználóAdataiToolStripMenuItem", "RaktárToolStripMenuItem", "ÚjSzámlaKészítéseToolStripMenuItem", "TételekÉsSzolgáltatásokToolStripMenuItem"}.Select(Function(c) p.UI(Function() p.MenuElem(c).Enabled))))
            p.Menu("TételekÉsSzolgáltatásokToolStripMenuItem")
            Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
            ' The allowed screen must open and finish loading without error.
            p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
            Bezar(f)
            p.NincsHiba()
        Finally
            p.Ujrainditas()
        End Try
    End Sub

    <Fact>
    Public Sub J_MD_15_Hazipenztar_alapadatok()
        Dim f = Torzs("HázipénztárAlapadatokToolStripMenuItem")
        ' Kitolt receives 150.5 as a Double and passes it to the NumericUpDown through CDec. The
        ' database returns it with two decimals.
        Felvisz(f, "Pénztár neve", "Valuta pénztár", "Pénztár jel", "V1", "Pénznem", "EUR", "Első bevételi bizonylat sorszáma", 1, "Első kiadási bizonylat sorszáma", 1, "Kezdő pénzkészlet", 150.5)
        Dim a = Adatlap(f)
        ' Same cash-desk code 'V1' with a different name, so the uniqueness check is on the code.
        Kitolt(a, "Pénztár neve", "Valuta pénztár 2", "Pénztár jel", "V1", "Pénznem", "EUR")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The decimal separator is normalised with Replace, so "150,50" and "150.50" compare the
        ' same.
        Assert.Equal("EUR|150.50", String.Join("|", p.Sql("SELECT [Pénznem],[Kezdő pénzkészlet] FROM pt_t_hazipenztar_alapadatok WHERE [Pénztár jel]='V1'").Rows(0).ItemArray).Replace(",", "."))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_16_Raktarak()
        Dim f = Torzs("RaktárakToolStripMenuItem")
        ' Aktív is not filled in here, but the check below expects True, so a new warehouse is
        ' active by default.
        Felvisz(f, "Raktár elnevezése", "Külső raktár", "Raktár ország ISO Kód2", "HU", "Raktár helység", "Zalaegerszeg", "Negatív készlet megengedett", True)
        Dim a = Adatlap(f)
        Kitolt(a, "Raktár elnevezése", "Külső raktár")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' Country code, town, the negative-stock flag and the default Aktív, joined with |.
        Assert.Equal("HU|Zalaegerszeg|True|True", String.Join("|", p.Sql("SELECT [Raktár ország ISO Kód2],[Raktár helység],[Negatív készlet megengedett],[Aktív] FROM pt_t_raktarak WHERE [Raktár elnevezése]='Külső raktár'").Rows(0).ItemArray))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_19_Keszlet_korrekcio_okok()
        Dim f = Torzs("RaktárKészletKorrekcióOkokToolStripMenuItem")
        Felvisz(f, "Korrekció megjegyzés", "Selejtezés")
        Felvisz(f, "Korrekció megjegyzés", "Leltárhiány", "Alapértelmezett", True)
        Dim a = Adatlap(f)
        ' An empty sheet must be refused with the missing-required-data error.
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' ORDER BY 1 over the whole table, with no filter, so exactly these two reasons must exist
        ' in the table.
        Assert.Equal("Leltárhiány|True;Selejtezés|False", String.Join(";", p.Sql("SELECT [Korrekció megjegyzés],[Alapértelmezett] FROM pt_t_raktarak_leltarkorrekcio_megjegyzes ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_20_Arkategoria_elnevezesek()
        Dim f = Torzs("ÁrkategóriaElnevezésekToolStripMenuItem")
        ' Display weight decides the order of the check below: 'Nagyker' with 1 comes before
        ' 'Kisker' with 2.
        Felvisz(f, "Árkategória", "Nagyker", "Pénznem", "HUF", "Súly a megjelenítéshez", 1)
        Felvisz(f, "Árkategória", "Kisker", "Pénznem", "HUF", "Súly a megjelenítéshez", 2, "Alapértelmezett", True)
        Dim a = Adatlap(f)
        ' A name with no currency must be refused with the missing-required-data error.
        Kitolt(a, "Árkategória", "Export")
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("Nagyker|HUF|False;Kisker|HUF|True", String.Join(";", p.Sql("SELECT [Árkategória],[Pénznem],[Alapértelmezett] FROM pt_t_arkategoria_csoport WHERE [Árkategória] IN ('Nagyker','Kisker') ORDER BY [Súly a megjelenítéshez]").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_25_Akcios_arak_tetelenkent_egyszer()
        ' Seeds an item priced at net 10000 and gross 12700 with a 27% VAT rate, which is looked
        ' up by its rate.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Eladási nettó egységár],[Eladási bruttó egységár],[Aktív],[pt_t_afakulcs_id]) SELECT 'Akciós fúró','HUF',10000,12700,TRUE,[id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 LIMIT 1")
        Dim nTetel = CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='Akciós fúró'"))
        Dim f = Torzs("AkciósÁrakToolStripMenuItem")
        For Each nAr In {8000, 7000}
            Dim a = Adatlap(f)
            ' The item is chosen through usr_ComboKeresovel.SelectedValue with the id, not through
            ' Kitolt.
            p.UI(Sub() CType(Mezo(a, "Megnevezés"), usr_ComboKeresovel).SelectedValue = nTetel)
            ' Starts yesterday and ends in a week, so the promotion is valid now. That validity is
            ' what the customer price check at the end relies on.
            Kitolt(a, "Megjegyzés", "Téli akció", "Kezdő időpont", Now.AddDays(-1), "Befejező időpont", Now.AddDays(7), "Akciós ár nettó", nAr)
            If nAr = 8000 Then
                ' The first pass checks that the sheet takes the VAT rate from the item and
                ' computes the gross price: 8000 × 1.27 = 10160.
                Assert.Equal("27%|10160", p.UI(Function() Mezo(a, "ÁFA neve").Text & "|" & CType(Mezo(a, "Akciós ár bruttó"), NumericUpDown).Value.ToString("0")))
                Assert.Equal("", Rendben(a))
            Else
                ' Egy tételnek egyszerre egy akciós ára lehet.
                Assert.Contains("Egyedi értéket vár", Rendben(a))
                p.UI(Sub() a.cmd_Megsem.PerformClick())
            End If
        Next
        ' The view shows the saved promotion with net 8000.00, gross 10160.00 and the VAT name.
        Assert.Equal("Téli akció|8000.00|10160.00|27%", String.Join("|", p.Sql("SELECT [Megjegyzés],[Akciós ár nettó],[Akciós ár bruttó],[ÁFA neve] FROM pt_v_t_tetel_akciosar WHERE [pt_t_tetel_id]=?", nTetel).Rows(0).ItemArray).Replace(",", "."))
        ' Az érvényes akciós ár az ügyfélnek adható ár.
        Assert.Equal(8000D, CDec(p.SqlErtek("SELECT ugyfelegyedinettoara(0,?,'HUF')", nTetel)))
        p.Varj(Function() Oszlop(f, "Megnevezés").Contains("Akciós fúró"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_26_Orszaglista_ISO_kodok()
        Dim f = Torzs("OrszágListaToolStripMenuItem")
        ' ISO codes are entered in lower case ('at', 'aut') and read back as 'AT' and 'AUT'.
        Felvisz(f, "Ország", "Ausztria", "Ország ENG", "Austria", "Saját nyelvén", "Österreich", "ISO Kód2", "at", "ISO Kód3", "aut", "EU tagállam", True)
        Dim a = Adatlap(f)
        ' The one-letter ISO2 code 'R' must be refused with the minimum-length error.
        Kitolt(a, "Ország", "Szerbia", "Ország ENG", "Serbia", "Saját nyelvén", "Srbija", "ISO Kód2", "R", "ISO Kód3", "SRB")
        Assert.Contains("Legalább 2 karakter", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("AT|AUT|True", String.Join("|", p.Sql("SELECT [ISO Kód2],[ISO Kód3],[EU tagállam] FROM pt_t_orszag WHERE [Ország]='Ausztria'").Rows(0).ItemArray))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_27_Telepulesjegyzek()
        Dim f = Torzs("TelepülésJegyzékToolStripMenuItem")
        Felvisz(f, "Irányítószám", "8999", "Település neve", "Zalalövő", "Ország", "Magyarország")
        Dim a = Adatlap(f)
        ' Only the town name is given, so the postcode is missing and a required-data error is
        ' expected.
        Kitolt(a, "Település neve", "Csesztreg")
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("Zalalövő", p.SqlErtek("SELECT [Település neve] FROM pt_t_telepules WHERE [Irányítószám]='8999'"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_28_Osszeallitasi_listak()
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Aktív]) VALUES ('Szerelt asztal','HUF',TRUE),('Asztalláb','HUF',TRUE),('Asztallap','HUF',TRUE)")
        ' Looks up an item id by name. It is called inside p.UI in the loop below.
        Dim Id = Function(c As String) CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]=?", c))
        Dim f = Torzs("ÖsszeállításiListákToolStripMenuItem")
        ' Three passes: legs with 4, top with 1, and a last pass with no child item, which must be
        ' refused.
        For Each sor In {New With {.Gyermek = "Asztalláb", .Db = 4D}, New With {.Gyermek = "Asztallap", .Db = 1D}, New With {.Gyermek = "", .Db = 2D}}
            Dim a = Adatlap(f)
            p.UI(Sub()
                     ' The parent item is set on every pass through the searchable combo box.
                     CType(Mezo(a, "Szülő megnevezés"), usr_ComboKeresovel).SelectedValue = Id("Szerelt asztal")
                     If sor.Gyermek <> "" Then CType(Mezo(a, "Gyermek megnevezés"), usr_ComboKeresovel).SelectedValue = Id(sor.Gyermek)
                 End Sub)
            ' The quantity goes into the NumericUpDown through Kitolt as a Decimal.
            Kitolt(a, "Beépülő mennyiség", sor.Db)
            If sor.Gyermek <> "" Then
                Assert.Equal("", Rendben(a))
            Else
                ' A beépülő tétel nélkül nem menthető: a választó jelzi.
                p.UI(Sub() a.cmd_Rendben.PerformClick())
                Dim u = CType(Mezo(a, "Gyermek megnevezés"), usr_ComboKeresovel)
                ' Without a child item the error is shown on the combo box's own lbl_Kivalaszt,
                ' not in the sheet's ErrorProvider. Rendben would therefore not report it, and
                ' this pass clicks OK directly instead.
                Assert.Contains("Nincs kiválasztva", p.UI(Function() u.ErrorProvider1.GetError(u.lbl_Kivalaszt)))
                p.UI(Sub() a.cmd_Megsem.PerformClick())
            End If
        Next
        ' ORDER BY 2 DESC sorts by quantity, so legs (4.00) come before the top (1.00).
        Assert.Equal("Asztalláb|4.00;Asztallap|1.00", String.Join(";", p.Sql("SELECT [Gyermek megnevezés],[Beépülő mennyiség] FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő megnevezés]='Szerelt asztal' ORDER BY 2 DESC").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))).Replace(",", "."))
        p.Varj(Function() Oszlop(f, "Gyermek megnevezés").Contains("Asztallap"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_29_Gepkocsik_egyedi_rendszam()
        Dim f = Torzs("GépkocsiToolStripMenuItem")
        Felvisz(f, "Rendszám", "ABC-123", "Megjegyzés", "Furgon")
        Dim a = Adatlap(f)
        ' The same registration number again must be refused as not unique.
        Kitolt(a, "Rendszám", "ABC-123")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("Furgon|True", String.Join("|", p.Sql("SELECT [Megjegyzés],[Aktív] FROM pt_t_szallitoeszkoz WHERE [Rendszám]='ABC-123'").Rows(0).ItemArray))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_34_Veteli_jegy_tombok()
        Dim f = Torzs("VételiJegyTömbökToolStripMenuItem")
        ' The first number is 100, the prefix 'VJ-' and the deduction percentage 10.
        Felvisz(f, "Tömb elnevezése", "Vételi jegyek 2026", "Pénznem", "HUF", "Első bizonylat sorszáma", 100, "Sorszám előtag", "VJ-", "1-levonás százaléka", 10)
        Dim a = Adatlap(f)
        ' The same name and currency again must give the uniqueness error.
        Kitolt(a, "Tömb elnevezése", "Vételi jegyek 2026", "Pénznem", "HUF")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' No WHERE clause, and Rows(0), so the check assumes this is the only purchase-ticket book
        ' in the table.
        Assert.Equal("HUF|100|VJ-|10.00", String.Join("|", p.Sql("SELECT [Pénznem],[Első bizonylat sorszáma],[Sorszám előtag],[1-levonás százaléka] FROM pt_t_vetelijegy_tomb").Rows(0).ItemArray).Replace(",", "."))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_35_Rogzitett_arfolyamok()
        Dim f = Torzs("RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem")
        ' Selling rate 400.5 and buying rate 390.25, both passed as Double and converted with CDec
        ' in Kitolt.
        Felvisz(f, "Pénznem", "EUR", "Rögzített eladási árfolyam", 400.5, "Rögzített vételi árfolyam", 390.25)
        Dim a = Adatlap(f)
        ' The currency is the unique key: a second EUR row is refused even with a different rate.
        Kitolt(a, "Pénznem", "EUR", "Rögzített eladási árfolyam", 1)
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' Single fails if more than one EUR row exists, so the refused row must not have been
        ' written.
        Dim r = p.Sql("SELECT [Rögzített eladási árfolyam],[Rögzített vételi árfolyam] FROM pt_t_rogzitett_arfolyam WHERE [Pénznem]='EUR'").Rows.Cast(Of DataRow).Single()
        Assert.Equal({400.5D, 390.25D}, {CDec(r(0)), CDec(r(1))})
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_08_Bizonylat_tombok_modositasa_uj_valtozatot_hoz_letre()
        Dim f = Torzs("BizonylatTömbökToolStripMenuItem")
        ' A new book in USD with first number 100 and prefix 'EX-'.
        Felvisz(f, "Bizonylattípus megnevezése", "Számla", "Tömb elnevezése", "Export számlák", "Pénznem", "USD", "Első bizonylat sorszáma", 100, "Sorszám előtti egyéb karakterek", "EX-")
        Dim a = Adatlap(f)
        ' No currency is given, so the save must be refused.
        Kitolt(a, "Bizonylattípus megnevezése", "Számla", "Tömb elnevezése", "Üres pénznem")
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Dim nId = CInt(p.SqlErtek("SELECT [id] FROM pt_t_bizonylat_tombok WHERE [Tömb elnevezése]='Export számlák'"))
        ' A freshly created book has eid equal to its own id.
        Assert.Equal(nId, CInt(p.SqlErtek("SELECT [eid] FROM pt_t_bizonylat_tombok WHERE [id]=?", nId)))
        ' A díjbekérő tömb kikapcsolása: új változat (azonos eid), a régi Módosítva jelet kap, a táblázatban csak az új látszik.
        Dim nDijbekero = CInt(p.SqlErtek("SELECT [id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=1 AND NOT [Módosítva]"))
        Kijelol(f, "id", CStr(nDijbekero))
        a = Adatlap(f, True)
        ' Modifying this book with Aktív off should produce a new version and not overwrite the
        ' existing row.
        Kitolt(a, "Aktív", False)
        Assert.Equal("", Rendben(a))
        ' Ordered by id under the same eid: the old row becomes Módosítva True and stays Aktív
        ' True, and the new row is Módosítva False and Aktív False.
        Assert.Equal("True|True;False|False", String.Join(";", p.Sql("SELECT [Módosítva],[Aktív] FROM pt_t_bizonylat_tombok WHERE [eid]=? ORDER BY [id]", nDijbekero).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))))
        ' The grid must stop showing the old id once it has reloaded.
        p.Varj(Function() Not Oszlop(f, "id").Contains(CStr(nDijbekero)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_09_Bizonylat_tombok_engedelyei()
        Dim f = Torzs("BizonylatTömbökEngedélyeiToolStripMenuItem")
        ' The book is chosen by its list text with the currency in brackets, while the database
        ' stores only the bare name.
        Felvisz(f, "Felhasználó csoport elnevezése", "Rendszergazdák", "Tömb elnevezése", "HUF számlák (HUF)")
        Assert.Equal("HUF számlák", p.SqlErtek("SELECT t.[Tömb elnevezése] FROM pt_t_bizonylat_tombok_engedelyek e JOIN pt_t_bizonylat_tombok t ON t.[id]=e.[pt_t_bizonylat_tombok_id] WHERE e.[pt_t_felhasznalocsoportok_id]=1"))
        ' The grid of this screen must contain only the one book.
        Assert.Equal({"HUF számlák"}, Oszlop(f, "Tömb elnevezése"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_10_Bizonylatzaro_szovegek_alapertelmezett_bizonylattipusonkent()
        Dim f = Torzs("BizonylatzáróSzövegekToolStripMenuItem")
        ' A default closing text for the invoice type, entered into a usr_RichTextBox field
        ' through Kitolt.
        Felvisz(f, "Bizonylattípus megnevezése", "Számla", "Bizonylatzáró szöveg megnevezése", "Köszönet", "Szöveg", "Köszönjük a vásárlást!", "Alapértelmezett", True)
        ' A default for the quotation type as well. Each document type keeps its own default.
        Felvisz(f, "Bizonylattípus megnevezése", "Árajánlat", "Bizonylatzáró szöveg megnevezése", "Érvényesség", "Szöveg", "Az ajánlat 30 napig érvényes.", "Alapértelmezett", True)
        Dim a = Adatlap(f)
        Kitolt(a, "Bizonylattípus megnevezése", "Számla", "Bizonylatzáró szöveg megnevezése", "Üres")
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' A szöveg formázott (RTF) alakban tárolódik, ahogy az új bizonylat és a nyomtatás olvassa.
        Dim aSzoveg = p.Sql("SELECT [Szöveg] FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id] IN (3,4) AND [Alapértelmezett] ORDER BY [pt_x_bizonylattipus_id]").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
        ' Each stored value is turned back into plain text with pt.Sql2Rtf and pt.Rtf2Txt inside
        ' p.UI, then trimmed.
        Assert.Equal({"Köszönjük a vásárlást!", "Az ajánlat 30 napig érvényes."}, p.UI(Function() aSzoveg.Select(Function(c) pt.Rtf2Txt(pt.Sql2Rtf(c)).Trim()).ToArray()))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Az adatlapon megadott alapértelmezett számla zárószöveg: az új számla tétellel rögzíthető, és ez a zárószövege.
    <Fact>
    Public Sub J_MD_10_Alapertelmezett_zaroszoveg_az_uj_szamlan()
        Dim f = Torzs("BizonylatzáróSzövegekToolStripMenuItem")
        Felvisz(f, "Bizonylattípus megnevezése", "Számla", "Bizonylatzáró szöveg megnevezése", "Viszontlátás", "Szöveg", "Viszontlátásra, köszönjük!", "Alapértelmezett", True)
        Bezar(f)
        ' Creates an invoice with one item line and returns the id of its header row.
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Zárószöveges Vevő Kft."), p.Tetel("Zárószöveges tétel", 500D), 1)
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?", nFej)))
        Dim cZaro = CStr(p.SqlErtek("SELECT [Bizonylatzáró szöveg] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        ' The stored closing text of the new invoice, turned back to plain text, must equal the
        ' default saved above.
        Assert.Equal("Viszontlátásra, köszönjük!", p.UI(Function() pt.Rtf2Txt(pt.Sql2Rtf(cZaro)).Trim()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_11_Bizonylatkisero_szovegek_emailben()
        Dim f = Torzs("BzonylatkísárőSzövegekEmailbenToolStripMenuItem")
        ' The subject 'Számla', the payment method 'Utalás' and the default flag are all set.
        Felvisz(f, "Bizonylattípus megnevezése", "Számla", "Bizonylatkísérő szöveg megnevezése", "Utalásos", "Fizetési mód", "Utalás", "Tárgy", "Számla", "Szöveg", "Csatolva küldjük számlánkat.", "Alapértelmezett", True)
        Dim a = Adatlap(f)
        ' No subject is given, so the save must be refused with the missing-required-data error.
        Kitolt(a, "Bizonylattípus megnevezése", "Számla", "Bizonylatkísérő szöveg megnevezése", "Tárgy nélkül", "Szöveg", "x")
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' A szöveg formázott (RTF) alakban tárolódik, ahogy a bizonylat e-mailben küldése olvassa.
        Dim r = p.Sql("SELECT [Tárgy],[Szöveg],[Fizetési mód],[Alapértelmezett] FROM pt_v_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=3 AND [Bizonylatkísérő szöveg megnevezése]='Utalásos'").Rows(0)
        ' Subject, plain text, payment method and default flag joined with |. Only the text column
        ' needs the RTF conversion.
        Assert.Equal("Számla|Csatolva küldjük számlánkat.|Utalás|True", String.Join("|", r(0), p.UI(Function() pt.Rtf2Txt(pt.Sql2Rtf(CStr(r(1)))).Trim()), r(2), r(3)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Az adatlapon megadott számla kísérőszöveg: a Bizonylat műveletekből e-mailben küldött számla levelének szövege.
    <Fact>
    Public Sub J_MD_11_Kiseroszoveg_az_emailben_kuldott_szamlan()
        ' Deletes every existing invoice cover text first, so the one added next is the only
        ' candidate.
        p.Sql("DELETE FROM pt_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=3 RETURNING [id]")
        Dim f = Torzs("BzonylatkísárőSzövegekEmailbenToolStripMenuItem")
        Felvisz(f, "Bizonylattípus megnevezése", "Számla", "Bizonylatkísérő szöveg megnevezése", "Levél", "Fizetési mód", "Utalás", "Tárgy", "Számlánk", "Szöveg", "Tisztelt Partnerünk! Mellékelten küldjük számlánkat.", "Alapértelmezett", True)
        Bezar(f)
        ' A local SMTP receiver is used for the duration of the block and disposed when it ends.
        Using smtp As New SmtpFogado()
            Dim cSorszam As String = Nothing
            ' Prepares an invoice for the customer that uses the receiver's port, and returns the
            ' form used for sending in b.
            Dim b = p.LevelezettSzamla(smtp.Port, "Kísérőszöveges Vevő Kft.", "kisero@pelda.example", cSorszam)
            p.Indit(Sub() b.BizonylatKüléseEmailMellékletbenToolStripMenuItem.PerformClick())
            Dim m = p.Ablak(Of frm_X_EmailKuldese)(120)
            p.Indit(Sub() m.cmd_Rendben.PerformClick())
            ' Waits until the receiver holds a message.
            p.Varj(Function() smtp.Uzenet <> "", 60)
            ' The received mail text, trimmed, must be exactly the cover text saved above.
            Assert.Equal("Tisztelt Partnerünk! Mellékelten küldjük számlánkat.", smtp.Szoveg.Trim())
            ' The send dialog must close before the document form is closed.
            p.Varj(Function() p.UI(Function() m.IsDisposed OrElse Not m.Visible))
            Bezar(b)
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_13_Felhasznalok_uj_felhasznalo_kezdo_jelszava()
        Dim f = Torzs("FelhasználókToolStripMenuItem")
        ' A new user in the administrator group with the purchase price hidden. No password is
        ' entered on the sheet.
        Felvisz(f, "Név", "Kovács Anna", "Bejelentkező név", "kanna", "Felhasználó csoport elnevezése", "Rendszergazdák", "Email", "anna@example.com", "Beszerzési árak elrejtése", True)
        Dim a = Adatlap(f)
        ' A different name with the same login must be refused: the login name is the unique
        ' field.
        Kitolt(a, "Név", "Másik Anna", "Bejelentkező név", "kanna", "Felhasználó csoport elnevezése", "Rendszergazdák")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Dim r = p.Sql("SELECT [Jelszó],[Beszerzési árak elrejtése],[Aktív],[pt_t_felhasznalocsoportok_id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]='kanna'").Rows.Cast(Of DataRow).Single()
        ' Without an entered password the stored value equals pt.EncryptData("1234").
        Assert.Equal(pt.EncryptData("1234"), CStr(r(0)))
        ' Skip(1) drops the password column, leaving the hidden-price flag, Aktív and group id 1.
        Assert.Equal("True|True|1", String.Join("|", r.ItemArray.Skip(1)))
        ' Általános beállítás: az 1234 jelszó tiltása.
        p.Indit(Sub() f.cmd_Extra2.PerformClick())
        Dim b = p.Ablak(Of frm_t_Torzskarbantarto_FelhasznalokAltalanosBeallitasai_Adatlap)()
        p.UI(Sub() b.chk_1234JelszoTiltasa.Checked = True)
        p.UI(Sub() b.cmd_Rendben.PerformClick())
        ' Ticking the option stores "1" under "1234_JelszoTiltasa".
        Assert.Equal("1", p.UI(Function() CStr(pt.RegRead_AB("1234_JelszoTiltasa", "0", True, 0))))
        ' Resets the value to "0" right away, so later logins and tests are not affected by the
        ' setting.
        p.UI(Sub() pt.RegWrite_AB("1234_JelszoTiltasa", "0", True, 0))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_17_Raktarak_engedelyei()
        Dim f = Torzs("RaktárakEngedélyeiToolStripMenuItem")
        ' Uses the warehouse with the lowest id, since its name is unknown beforehand.
        Dim cRaktar = CStr(p.SqlErtek("SELECT [Raktár elnevezése] FROM pt_t_raktarak ORDER BY [id] LIMIT 1"))
        Felvisz(f, "Raktár elnevezése", cRaktar, "Felhasználó csoport elnevezése", "Rendszergazdák")
        ' The view must hold exactly one permission row for this warehouse and group 1.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_v_t_raktarak_engedelyek WHERE [Raktár elnevezése]=? AND [pt_t_felhasznalocsoportok_id]=1", cRaktar)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_18_Raktar_polchelyek()
        Dim f = Torzs("RaktárPolchelyekToolStripMenuItem")
        Dim cRaktar = CStr(p.SqlErtek("SELECT [Raktár elnevezése] FROM pt_t_raktarak ORDER BY [id] LIMIT 1"))
        ' Two shelf places are saved for the same warehouse.
        Felvisz(f, "Raktár elnevezése", cRaktar, "Polchely", "A-01-03")
        Felvisz(f, "Raktár elnevezése", cRaktar, "Polchely", "B-02-01")
        Dim a = Adatlap(f)
        ' Only the warehouse is given and the shelf place is missing, so the save is refused.
        Kitolt(a, "Raktár elnevezése", cRaktar)
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The grid is sorted before comparing, so only its contents are checked.
        Assert.Equal({"A-01-03", "B-02-01"}, Oszlop(f, "Polchely").OrderBy(Function(x) x))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_21_Tetelek_arkategoria_arai_es_arszorzo()
        ' Two price categories. The first one inserted gets the smaller id, which fixes the order
        ' of the final check.
        p.Sql("INSERT INTO pt_t_arkategoria_csoport ([Árkategória],[Pénznem],[Aktív],[Súly a megjelenítéshez]) VALUES ('Viszonteladó','HUF',TRUE,1),('Export ár','HUF',TRUE,2)")
        ' 'Ütvefúró' has a base price of 1000 and 'Fúrószár' a base price of 0.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Eladási nettó egységár],[Aktív]) VALUES ('Ütvefúró','HUF',1000,TRUE),('Fúrószár','HUF',0,TRUE)")
        Dim nViszont = CInt(p.SqlErtek("SELECT [id] FROM pt_t_arkategoria_csoport WHERE [Árkategória]='Viszonteladó'"))
        Dim nExport = CInt(p.SqlErtek("SELECT [id] FROM pt_t_arkategoria_csoport WHERE [Árkategória]='Export ár'"))
        p.Menu("TételekÁrkategóriaÁraiToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_TelelTorzs_ArkategoriaArak)()
        p.Varj(Function() Oszlop(f.Usr_datagridview1, "Megnevezés").Contains("Ütvefúró"))
        ' Ár adatlap: a viszonteladói ár.
        Kijelol(f.Usr_datagridview1, "Megnevezés", "Ütvefúró")
        p.Indit(Sub() f.cmd_Modositas.PerformClick())
        Dim a = p.Ablak(Of frm_t_TelelTorzs_ArkategoriaArak_Adatlap)()
        ' Each category's field is named "nud_Arkategoria_" followed by the category id.
        p.UI(Sub() CType(a.Controls.Find("nud_Arkategoria_" & nViszont, True).Single(), NumericUpDown).Value = 850)
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The grid shows the category price formatted, so it is trimmed before it is compared with
        ' "850.00".
        p.Varj(Function() Oszlop(f.Usr_datagridview1, "Viszonteladó HUF").Any(Function(x) x.Trim() = "850.00"))
        ' Árszorzó: az export ár az alapár 1,2-szerese; a forrás és a cél nem lehet azonos; a 0 alapárú tétel kimarad.
        p.UI(Sub()
                 For Each r As DataGridViewRow In f.Usr_datagridview1.DataGridView1.Rows
                     ' Selects exactly the two test items and clears the selection on every other
                     ' row.
                     r.Selected = {"Ütvefúró", "Fúrószár"}.Contains(CStr(r.Cells("Megnevezés").Value))
                 Next
             End Sub)
        ' Button1 opens the price multiplier sheet for the selected rows.
        p.Indit(Sub() f.Button1.PerformClick())
        Dim sz = p.Ablak(Of frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap)()
        p.UI(Sub()
                 sz.cmb_Arkategoria.SelectedValue = nExport
                 sz.cmb_Forras.SelectedValue = nExport
                 sz.nud_Szorzo.Value = 1.2D
                 sz.cmd_Rendben.PerformClick()
             End Sub)
        ' Using the same category as both target and source is refused with an error on the source
        ' combo box.
        Assert.Contains("nem lehet azonos", p.UI(Function() sz.ErrorProvider1.GetError(sz.cmb_Forras)))
        ' Index 0 is the first entry of the source list, and it yields the base price. 1000 × 1.2
        ' = 1200 for 'Ütvefúró'.
        p.UI(Sub() sz.cmb_Forras.SelectedIndex = 0)
        p.Indit(Sub() sz.cmd_Rendben.PerformClick())
        ' Only one price is recorded, and the message lists skipped items, because 'Fúrószár' has
        ' a base price of 0.
        Assert.Contains("Kihagyott tételek", p.Valasz("Rögzített árak száma: 1", DialogResult.OK))
        ' Ordered by category id: 850.0000 (reseller, entered by hand) and then 1200.0000 (export,
        ' from the multiplier).
        Assert.Equal("850.0000|1200.0000", String.Join("|", p.Sql("SELECT a.[Eladási nettó egységár] FROM pt_t_tetel_arkategoria_csoport a JOIN pt_t_tetel t ON t.[id]=a.[pt_t_tetel_id] WHERE t.[Megnevezés]='Ütvefúró' ORDER BY a.[pt_t_arkategoria_csoport_id]").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))).Replace(",", "."))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_22_Arkategoria_es_tetelcsoport_arres()
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport],[Aktív]) VALUES ('Árrés csoport 1',TRUE),('Árrés csoport 2',TRUE)")
        p.Sql("INSERT INTO pt_t_arkategoria_csoport ([Árkategória],[Pénznem],[Aktív],[Súly a megjelenítéshez]) VALUES ('Árrés nagyker','HUF',TRUE,1),('Árrés kisker','HUF',TRUE,2)")
        Dim f = Torzs("ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem")
        ' A 15% margin for group 1 in the 'nagyker' category.
        Felvisz(f, "Tétel csoport", "Árrés csoport 1", "Árkategória", "Árrés nagyker", "Árrés százalék", 15)
        ' Minden tételcsoportra azonos árrés a kisker árkategóriában.
        p.Indit(Sub() f.cmd_Extra2.PerformClick())
        ' cmd_Extra2 opens the sheet that writes the same margin for every item group.
        Dim o = p.Ablak(Of frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra)()
        p.UI(Sub()
                 o.cmb_Arkategoria.SelectedIndex = o.cmb_Arkategoria.FindStringExact("Árrés kisker")
                 ' 25% in the 'kisker' category, applied to every group.
                 o.nud_ArresSzazalek.Value = 25
             End Sub)
        p.UI(Sub() o.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() o.IsDisposed OrElse Not o.Visible))
        ' Group 1 keeps 15% in 'nagyker', and both groups get 25% in 'kisker'. Sorting by group
        ' and then category makes the order fixed.
        Assert.Equal("Árrés csoport 1|Árrés kisker|25.00;Árrés csoport 1|Árrés nagyker|15.00;Árrés csoport 2|Árrés kisker|25.00",
                     String.Join(";", p.Sql("SELECT [Tétel csoport],[Árkategória],[Árrés százalék] FROM pt_v_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres WHERE [Tétel csoport] LIKE 'Árrés%' ORDER BY 1,2").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))).Replace(",", "."))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' A "Beszerzési árból tételcsoportonként százalékosan képezzen eladási árat" beállítással az árkategóriás
    ' ügyfél számláján a tétel ára a beszerzési ár (300) és az árkategória tételcsoportra beállított árrése (15 %).
    <Fact>
    Public Sub J_MD_22_Arres_alapu_eladasi_ar_a_szamlan()
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport],[Aktív]) VALUES ('Csoport A (árrés)',TRUE)")
        p.Sql("INSERT INTO pt_t_arkategoria_csoport ([Árkategória],[Pénznem],[Aktív],[Súly a megjelenítéshez]) VALUES ('Nagyker (árrés)','HUF',TRUE,9)")
        Dim nCsoport = CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel_csoport WHERE [Tétel csoport]='Csoport A (árrés)'"))
        Dim nArkategoria = CInt(p.SqlErtek("SELECT [id] FROM pt_t_arkategoria_csoport WHERE [Árkategória]='Nagyker (árrés)'"))
        p.Sql("INSERT INTO pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres ([pt_t_tetel_csoport_id],[pt_t_arkategoria_csoport_id],[Árrés százalék]) VALUES (?,?,15) RETURNING [id]", nCsoport, nArkategoria)
        Dim nUgyfel = p.Ugyfel("Nagyker Vevő Kft.")
        p.Sql("UPDATE pt_t_ugyfel SET [pt_t_arkategoria_csoport_id]=? WHERE [id]=? RETURNING [id]", nArkategoria, nUgyfel)
        ' An item with list price 500. The comment gives its purchase price as 300, which the
        ' expected 345 relies on.
        Dim nTetel = p.Tetel("Epsilon lab", 500D)   ' beszerzési ára 300
        p.Sql("UPDATE pt_t_tetel SET [pt_t_tetel_csoport_id]=? WHERE [id]=? RETURNING [id]", nCsoport, nTetel)
        ' A beállítás bekapcsolása; a teszt végén a korábbi árképzés kerül vissza.
        Dim b = p.Beallitasok()
        ' Remembers which radio button of GroupBox5 was checked, or set_sql_rdo_UtolsoAr_NeKeresse
        ' when none was, so the setting can be restored.
        Dim cEredeti = p.UI(Function() If(b.GroupBox5.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)?.Name, b.set_sql_rdo_UtolsoAr_NeKeresse.Name))
        p.UI(Sub() b.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.Checked = True)
        p.BeallitasokRendben(b)
        ' Opens a new invoice editor and, from it, the item sheet for the price-category customer.
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        Dim ta = p.TetelAdatlap(f, nUgyfel)
        p.UI(Sub() ta.Usrcmb_Tetel.SelectedValue = nTetel)
        ' The net price the item sheet offers: 300 × 1.15 = 345 from the purchase price and the
        ' 15% margin.
        Dim nAr = p.UI(Function() ta.nud_EarNetto.Value)
        p.UI(Sub() ta.cmd_Megsem.PerformClick())
        p.UI(Sub() f.Close())
        b = p.Beallitasok()
        ' Restores the original setting before the assertion, so a wrong price does not leave the
        ' changed setting behind for later tests.
        p.UI(Sub() CType(b.GroupBox5.Controls(cEredeti), RadioButton).Checked = True)
        p.BeallitasokRendben(b)
        Assert.Equal(345D, nAr)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_23_Ugyfel_egyedi_arak()
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód]) VALUES ('Egyedi Ár Kft.','EA1')")
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Eladási nettó egységár],[Eladási bruttó egységár],[Aktív],[pt_t_afakulcs_id]) SELECT 'Sarokcsiszoló','HUF',20000,25400,TRUE,[id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 LIMIT 1")
        Dim nUgyfel = CInt(p.SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='EA1'"))
        Dim nTetel = CInt(p.SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='Sarokcsiszoló'"))
        ' Egy már lejárt és egy még érvényes korábbi ár: az új ár a még érvényeset a kezdőnap előtti
        ' napon lezárja, a lejártat nem változtatja.
        p.Sql("INSERT INTO pt_t_tetel_ugyfel_egyediarak ([pt_t_ugyfel_id],[pt_t_tetel_id],[Pénznem],[Eladási nettó egységár],[Eladási bruttó egységár],[Érvényesség első napja],[Érvényesség utolsó napja]) " &
              "VALUES (?,?,'HUF',7000,8890,CURRENT_DATE-60,CURRENT_DATE-31+TIME '23:59:59'),(?,?,'HUF',8000,10160,CURRENT_DATE-30,'9999-12-31 23:59:59') RETURNING [id]", nUgyfel, nTetel, nUgyfel, nTetel)
        p.Menu("ÜgyfélEgyediÁrakToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_UgyfelEgyediArak)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' The customer has to be selected before Felvitel, so that the new price belongs to this
        ' customer.
        p.UI(Sub() f.Usrcmb_Ugyfel.SelectedValue = nUgyfel)
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        Dim a = p.Ablak(Of frm_t_UgyfelEgyediArak_Adatlap)()
        p.Varj(Function() p.UI(Function() Not a.tmr_Load.Enabled))
        p.UI(Sub()
                 a.Usrcmb_Tetel.SelectedValue = nTetel
                 a.nud_NettoEgysegar.Value = 18000
                 ' Sets the end date one day before the start, which the sheet must refuse.
                 a.dtp_Ig.Value = a.dtp_Tol.Value.AddDays(-1)
                 a.cmd_Rendben.PerformClick()
             End Sub)
        ' A záró nap nem lehet a kezdő előtt.
        Assert.Equal("A beállított intervallum hibás.", p.UI(Function() a.ErrorProvider1.GetError(a.dtp_Ig)))
        ' The gross price is already computed on the sheet: 18000 × 1.27 = 22860.
        Assert.Equal(22860D, p.UI(Function() a.nud_BruttoEgysegar.Value))
        p.UI(Sub()
                 ' A valid one-year interval is then set and saved.
                 a.dtp_Ig.Value = a.dtp_Tol.Value.AddYears(1)
                 a.cmd_Rendben.PerformClick()
             End Sub)
        ' Strips everything but digits from the grid text, so "18 000,00" becomes "1800000" and
        ' still starts with "18000".
        p.Varj(Function() Oszlop(f.Usr_datagridview1, "Ügyfél egyedi nettó egységár").Any(Function(c) New String(c.Where(AddressOf Char.IsDigit).ToArray()).StartsWith("18000")))
        Assert.Equal("18000.0000|22860.0000|HUF", String.Join("|", p.Sql("SELECT [Eladási nettó egységár],[Eladási bruttó egységár],[Pénznem] FROM pt_t_tetel_ugyfel_egyediarak WHERE [pt_t_ugyfel_id]=? AND [pt_t_tetel_id]=? ORDER BY [id] DESC", nUgyfel, nTetel).Rows(0).ItemArray).Replace(",", "."))
        ' The open-ended earlier price is closed on the day before the new start (Today − 1),
        ' while the expired one keeps its end date of Today − 31. This assumes the sheet's start
        ' date defaults to today.
        Assert.Equal("7000.0000|" & Today.AddDays(-31).ToString("yyyy-MM-dd") & ";8000.0000|" & Today.AddDays(-1).ToString("yyyy-MM-dd"),
                     String.Join(";", p.Sql("SELECT [Eladási nettó egységár],to_char([Érvényesség utolsó napja],'YYYY-MM-DD') FROM pt_t_tetel_ugyfel_egyediarak WHERE [pt_t_ugyfel_id]=? AND [Eladási nettó egységár]<18000 ORDER BY 1", nUgyfel).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray))).Replace(",", "."))
        ' Az egyedi ár az ügyfélnek adható ár (a bizonylatok ármezőjének forrása).
        Assert.Equal(18000D, CDec(p.SqlErtek("SELECT ugyfelegyedinettoara(?,?,'HUF')", nUgyfel, nTetel)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Import tabulátorral tagolt UTF8 fájlból, a kérdésben megnevezett oszlopokkal.
    <Fact>
    Public Sub J_MD_23_Ugyfel_egyedi_arak_importja()
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód]) VALUES ('Import Ár Kft.','EA2')")
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Pénznem],[Eladási nettó egységár],[Eladási bruttó egységár],[Aktív],[pt_t_afakulcs_id]) SELECT 'Importált fúró','HUF',10000,12700,TRUE,[id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 LIMIT 1")
        Dim cFajl = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "most_md_teszt")).FullName, "egyedi_arak.txt")
        ' A tab-separated file with a header row of the three required columns and one data row.
        IO.File.WriteAllText(cFajl, "Ügyfélkód" & vbTab & "Megnevezés" & vbTab & "Eladási nettó egységár" & vbLf & "EA2" & vbTab & "Importált fúró" & vbTab & "9000" & vbLf)
        p.Menu("ÜgyfélEgyediÁrakToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_UgyfelEgyediArak)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        p.Indit(Sub() f.cmd_Import.PerformClick())
        ' The message listing the required columns must name all three, quoted and in this order.
        Assert.Contains("'Ügyfélkód', 'Megnevezés', 'Eladási nettó egységár'", p.Valasz("A fájl kötelező tartalma", DialogResult.Yes))
        p.FajlValasztas(cFajl)
        p.Valasz("Felvitt / módosított sorok száma: 1", DialogResult.OK)
        ' Net 9000 is stored with gross 9000 × 1.27 = 11430 and currency HUF.
        Assert.Equal("9000.0000|11430.0000|HUF", String.Join("|", p.Sql("SELECT e.[Eladási nettó egységár],e.[Eladási bruttó egységár],e.[Pénznem] FROM pt_t_tetel_ugyfel_egyediarak e JOIN pt_t_ugyfel u ON u.[id]=e.[pt_t_ugyfel_id] WHERE u.[Ügyfélkód]='EA2'").Rows(0).ItemArray).Replace(",", "."))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_24_Ugyfel_kedvezmenyek_tetelcsoportokra()
        p.Sql("INSERT INTO pt_t_tetel_csoport ([Tétel csoport],[Aktív]) VALUES ('Kedvezmény csoport',TRUE)")
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név]) VALUES ('Kedvezményes Bt.'),('Másik Kft.')")
        Dim cUgyfel = "Kedvezményes Bt."
        Dim f = Torzs("ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem")
        ' A 12.5% discount for an existing customer on the group.
        Felvisz(f, "Számlázási név", cUgyfel, "Tétel csoport", "Kedvezmény csoport", "Kedvezmény", 12.5)
        Dim a = Adatlap(f)
        ' An unknown customer name and a negative discount; the save must be refused with the
        ' missing-required-data error.
        Kitolt(a, "Számlázási név", "Nincs ilyen ügyfél", "Tétel csoport", "Kedvezmény csoport", "Kedvezmény", -5)
        Assert.Contains("Kötelező adat hiányzik", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The view gives back 12.5 for the saved customer and group.
        Assert.Equal(12.5D, CDec(p.SqlErtek("SELECT [Kedvezmény] FROM pt_v_t_ugyfel_tetelcsoport_kedvezmeny WHERE [Számlázási név]=? AND [Tétel csoport]='Kedvezmény csoport'", cUgyfel)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_30_Dokumentum_kitolto_sablonok()
        p.Menu("DokumentumKitöltőSablonokToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_DokumentumKitoltoSablonok)()
        ' Adatforrás nélkül nincs új sablon.
        p.UI(Sub() f.cmd_Felvitel.PerformClick())
        ' Without a data source, Felvitel shows an error on the data source combo box and opens no
        ' sheet.
        Assert.Contains("adatforrást", p.UI(Function() f.ErrorProvider1.GetError(f.cmb_BizonylatAlapja)))
        p.UI(Sub() f.cmb_BizonylatAlapja.SelectedValue = 1)
        ' The same template name is saved twice. The first pass must succeed and the second must
        ' be refused.
        For Each cNev In {"Megbízási szerződés", "Megbízási szerződés"}
            p.Indit(Sub() f.cmd_Felvitel.PerformClick())
            Dim a = p.Ablak(Of frm_t_DokumentumKitoltoSablonok_Adatlap)()
            ' Waits for the load timer and for the data field list to have more than one item
            ' before selecting from it.
            p.Varj(Function() p.UI(Function() Not a.tmr_Load.Enabled AndAlso a.cmb_Adatmezo.Items.Count > 1))
            p.UI(Sub()
                     a.txt_DokuSablonNeve.Text = cNev
                     a.Usr_RichTextBox1.RichTextBox1.Text = "Megbízó: "
                     a.Usr_RichTextBox1.RichTextBox1.SelectionStart = a.Usr_RichTextBox1.RichTextBox1.TextLength
                     ' Selects the first item after the "---" entry and inserts it at the end of
                     ' the text as a placeholder.
                     a.cmb_Adatmezo.SelectedIndex = a.cmb_Adatmezo.Items.IndexOf("---") + 1
                     a.cmd_Beszur.PerformClick()
                     a.cmd_Rendben.PerformClick()
                 End Sub)
            ' If the sheet is still visible after OK, the name was refused. This is expected only
            ' on the second pass.
            If p.UI(Function() a.Visible) Then
                Assert.Equal("Van már ilyen elnevezésű sablon.", p.UI(Function() a.ErrorProvider1.GetError(a.txt_DokuSablonNeve)))
                p.UI(Sub() a.cmd_Megsem.PerformClick())
            End If
            p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Next
        ' Single requires exactly one stored template with this name, so the duplicate was not
        ' written.
        Dim r = p.Sql("SELECT [BizonylatAlapja id],[Szöveg],[Aktív] FROM pt_t_dokumentum_sablon WHERE [Dokumentum sablon elnevezése]='Megbízási szerződés'").Rows.Cast(Of DataRow).Single()
        Assert.Equal(1, CInt(r(0)))
        ' The stored text must be "Megbízó: " followed by a placeholder inside angle brackets.
        Assert.Matches("^Megbízó: <.+>$", CStr(r(1)).Trim())
        p.Varj(Function() Oszlop(f.Usr_datagridview1, "Dokumentum sablon elnevezése").Contains("Megbízási szerződés"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_31_Termekdij_dijtetelek()
        p.Menu("DíjtételekToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_termekdij_tetel)()
        ' Az üres törzs a beépített díjtétel-listával töltődik.
        p.Varj(Function() p.UI(Function() f.Usr_datagridview1.DataGridView1.RowCount) > 100)
        Dim nDb = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_termekdijtetelek"))
        ' 'A' clashes with a built-in entry with the same code group and position, while 'X9' is
        ' new.
        For Each cKod In {"A", "X9"}
            p.Indit(Sub() f.cmd_Felvitel.PerformClick())
            Dim a = p.Ablak(Of frm_t_termekdij_tetel_adatlap)()
            p.UI(Sub()
                     a.cmb_Kodcsoport.Text = "CSK"
                     a.txt_Pozicio.Text = "1"
                     a.txt_Kod.Text = cKod
                     a.txt_Megnevezes.Text = "Saját csomagolószer"
                     a.cmd_Rendben.PerformClick()
                 End Sub)
            If cKod = "A" Then
                ' Kódcsoport, pozíció és kód együtt egyedi.
                Assert.Contains("már szerepel", p.UI(Function() a.ErrorProvider1.GetError(a.txt_Kod)))
                p.UI(Sub() a.cmd_Megsem.PerformClick())
            End If
            p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Next
        ' Exactly one row more than before: only 'X9' was written.
        Assert.Equal(nDb + 1, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_termekdijtetelek")))
        p.Varj(Function() Oszlop(f.Usr_datagridview1, "Kód").Contains("X9"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_32_ADR_UN_szamok_osztalyok_kategoriak()
        Dim f = Torzs("UNSzámokToolStripMenuItem")
        ' Two UN numbers in class 3.
        Felvisz(f, "UN-szám", "1203", "UN szerinti megnevezés", "Benzin", "UN osztály", "3", "Szállítási kategória", "2", "Szorzó", 3)
        Felvisz(f, "UN-szám", "1202", "UN szerinti megnevezés", "Gázolaj", "UN osztály", "3", "Szállítási kategória", "3", "Szorzó", 1)
        Dim a = Adatlap(f)
        ' The same UN number again must be refused as not unique.
        Kitolt(a, "UN-szám", "1203", "UN szerinti megnevezés", "Benzin", "UN osztály", "3", "Szállítási kategória", "2")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Bezar(f)
        p.Menu("UNSzerintiOsztályokToolStripMenuItem")
        Dim o = p.Ablak(Of frm_x_datagridview)()
        ' The first row of the class list shows 2 UN numbers, the two added above.
        Assert.Equal("2", p.UI(Function() CStr(o.Usr_datagridview1.DataGridView1.Rows(0).Cells("UN számok száma").Value)))
        Bezar(o)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_MD_33_ADR_fuvarokmany_szovege()
        p.Menu("ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem")
        Dim b = p.Ablak(Of frm_x_SzovegBeker)()
        ' The text to print on the transport document is entered into the text prompt.
        p.UI(Sub() b.TextBox1.Text = "Szállítás az ADR 1.1.3.6 szerint")
        p.UI(Sub() b.cmd_Rendben.PerformClick())
        ' A menü kezelője a párbeszéd bezárulása után írja az értéket: megvárjuk.
        p.Varj(Function() p.UI(Function() CStr(pt.RegRead_AB("ADR_fuvarokmany_szovege", "", True, 0))) = "Szállítás az ADR 1.1.3.6 szerint")
        p.NincsHiba()
    End Sub

End Class
