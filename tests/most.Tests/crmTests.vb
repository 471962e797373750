' Drives the customer, CRM, service and document-management screens end to end through menus,
' buttons and form controls, then checks each outcome with SQL against the database or in the text
' of a printed PDF. Every test gets a fresh instance whose constructor first closes leftover
' visible forms, so each test starts from the main window. The private helpers form a chain: Torzs
' opens a generic master-data list, Adatlap opens its record form, Kitolt fills fields by caption,
' Rendben submits and returns the validation text, and Felvisz combines the three. Customer
' screens have their own pair, UjUgyfel and UgyfelAdatlap, while Hibajegy and Iktatokonyv seed
' service tickets and filing books directly with SQL. SmsAtjaro, at the end, reroutes the SMS
' provider's web requests to a local responder while its shared cCel is set.
Imports most

''' <summary>
''' Ügyfelek, CRM, ügyfélhívó (J-CRM-*), szerviz (J-SRV-*) és dokumentumkezelés (J-DMS-*): a menüből,
''' a képernyők vezérlőin át, ahogy a felhasználó; az eredmény az adatbázisban vagy a nyomtatott PDF-ben.
''' </summary>
<Collection("Most")>
Public Class crmTests

    ''' <summary>
    ''' Set once in the constructor from the MostProgram that xUnit injects for the "Most"
    ''' collection, and used by every helper and test below.
    ''' </summary>
    Private ReadOnly p As MostProgram

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this cleanup runs before every test. It closes
    ''' each visible form except p.Foablak and the frm_x_MostAsztal and frm_X_Dolgozom forms.
    ''' Otherwise a window left open by an earlier failed test could be the one that a later p.Ablak
    ''' lookup finds.
    ''' </summary>
    Public Sub New(program As MostProgram)
        p = program
        p.UI(Sub()
                 ' ToList takes a snapshot, because closing a form removes it from
                 ' Application.OpenForms while the loop is still running. Reverse walks that
                 ' collection back to front, so later-opened dialogs close before the windows
                 ' listed ahead of them.
                 For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                     If f IsNot p.Foablak AndAlso Not TypeOf f Is frm_x_MostAsztal AndAlso Not TypeOf f Is frm_X_Dolgozom AndAlso f.Visible Then f.Close()
                 Next
             End Sub)
    End Sub

#Region "Segédek"
    ''' <summary>
    ''' Opens a generic master-data list from a menu item. It returns only after tmr_Load has
    ''' stopped and cmd_Felvitel is enabled, so callers can press the buttons right away.
    ''' </summary>
    Private Function Torzs(cMenu As String) As frm_t_Torzskarbantarto
        p.Menu(cMenu)
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        ' Both conditions are needed: the timer shows that loading has finished, and the enabled
        ' Felvitel button shows that the list accepts input.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        Return f
    End Function

    ''' <summary>
    ''' Presses Felvitel, or Modositas when lModositas is True, on the list and returns the record
    ''' form that opens. With Modositas the record edited is whichever row is current in the list.
    ''' </summary>
    Private Function Adatlap(f As frm_t_Torzskarbantarto, Optional lModositas As Boolean = False) As frm_t_Torzskarbantarto_Adatlap
        ' The click goes through p.Indit, not p.UI, because the record form opens as a window the
        ' test then works in. p.Ablak then fetches that form by its type.
        p.Indit(Sub() If lModositas Then f.cmd_Modositas.PerformClick() Else f.cmd_Felvitel.PerformClick())
        Return p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
    End Function

    ''' <summary>
    ''' Maps a field caption to its input control. It finds the caption's index in a.k_mind and
    ''' looks up the control named "input_" plus that index. For example, if "Sorrend" is the second
    ''' entry, the control is input_1.
    ''' </summary>
    Private Function Mezo(a As frm_t_Torzskarbantarto_Adatlap, cText As String) As Control
        Dim i As Integer = Array.FindIndex(a.k_mind, Function(k) k.cText = cText)
        ' An unknown caption fails here with a readable message, before Single would throw for an
        ' empty result.
        Assert.True(i >= 0, "Nincs ilyen mező: " & cText)
        ' Single also fails if more than one nested control has this name, so each index must name
        ' exactly one control on the form.
        Return a.Controls.Find("input_" & i, True).Single()
    End Function

    ' {felirat, érték} párok a felhasználó módján.
    Private Sub Kitolt(a As frm_t_Torzskarbantarto_Adatlap, ParamArray aErtekek() As Object)
        ' The values come in pairs, and n steps by 2. With ("Rendszám", "ABC-123", "Típus",
        ' "FH16"), n=0 fills Rendszám and n=2 fills Típus. An odd count makes aErtekek(n+1) run
        ' past the end of the array and throw.
        p.UI(Sub()
                 For n As Integer = 0 To aErtekek.Length - 1 Step 2
                     Dim c = Mezo(a, CStr(aErtekek(n))), v = aErtekek(n + 1)
                     ' The order of the type checks matters. usr_ComboKeresovel is tested before
                     ' the generic ComboBox branch and takes an id through CInt, so callers pass
                     ' record ids for these fields (see J_CRM_11).
                     If TypeOf c Is usr_ComboKeresovel Then
                         CType(c, usr_ComboKeresovel).SelectedValue = CInt(v)
                     ElseIf TypeOf c Is CheckBox Then
                         CType(c, CheckBox).Checked = CBool(v)
                     ElseIf TypeOf c Is NumericUpDown Then
                         CType(c, NumericUpDown).Value = CDec(v)
                     ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                         Dim cmb = CType(c, ComboBox), k = cmb.FindStringExact(CStr(v))
                         Assert.True(k >= 0, "Nincs ilyen választás: " & CStr(v) & " (" & CStr(aErtekek(n)) & ")")
                         cmb.SelectedIndex = k
                     ElseIf TypeOf c Is DateTimePicker Then
                         ' CDate accepts a Date or a parsable string. A value outside the picker's
                         ' MinDate/MaxDate range throws.
                         CType(c, DateTimePicker).Value = CDate(v)
                     Else
                         ' Every other control type, including container user controls, only gets
                         ' its Text set. Composite fields such as usr_CimAdat therefore need to be
                         ' filled by hand, as J_CRM_11 does.
                         c.Text = CStr(v)
                     End If
                 Next
             End Sub)
    End Sub

    ' Rendben: sikeres mentésnél "", különben a hibajelzések szövege.
    Private Function Rendben(a As frm_t_Torzskarbantarto_Adatlap) As String
        ' The click goes through p.UI, so any validation errors are already set by the time the
        ' wait below starts.
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        ' The wait ends on any of three outcomes: the form was disposed, the form was hidden, or
        ' at least one field shows an error. A form that stays open without any error keeps this
        ' wait going.
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible OrElse HibaSzoveg(a) <> ""))
        ' A closed or hidden form means the save went through and gives "". Otherwise the joined
        ' error text is returned, so callers can assert on a substring such as "Egyedi értéket
        ' vár".
        Return p.UI(Function() If(a.IsDisposed OrElse Not a.Visible, "", HibaSzoveg(a)))
    End Function

    Private Function HibaSzoveg(a As frm_t_Torzskarbantarto_Adatlap) As String
        ' For each entry of k_mind, it takes the input control with the same index, skips indexes
        ' that have no control, and reads that control's ErrorProvider1 message. Empty messages
        ' are dropped. Two fields with errors "A" and "B" give "A; B"; no errors give "".
        Return String.Join("; ", a.k_mind.Select(Function(k, i) a.Controls.Find("input_" & i, True).FirstOrDefault()).Where(Function(c) c IsNot Nothing).Select(Function(c) a.ErrorProvider1.GetError(c)).Where(Function(c) c <> ""))
    End Function

    ''' <summary>
    ''' Adds one record to a master-data list with the given caption/value pairs and asserts that
    ''' the save produced no validation text.
    ''' </summary>
    Private Sub Felvisz(f As frm_t_Torzskarbantarto, ParamArray aErtekek() As Object)
        Dim a = Adatlap(f)
        Kitolt(a, aErtekek)
        Assert.Equal("", Rendben(a))
        ' It then waits until the list drops its wait cursor and no record form of this type is
        ' open. A following Adatlap call therefore finds the new form, not the old one.
        p.Varj(Function() p.UI(Function() Not f.UseWaitCursor AndAlso Application.OpenForms.OfType(Of frm_t_Torzskarbantarto_Adatlap)().Count() = 0))
    End Sub

    ''' <summary>
    ''' Selects the row whose cOszlop cell shows cErtek as text. It waits for the row first, because
    ''' lists can refresh after a save. Values are compared as strings, so numeric columns need
    ''' their displayed text.
    ''' </summary>
    Private Sub Kijelol(g As DataGridView, cOszlop As String, cErtek As String)
        p.Varj(Function() p.UI(Function() g.Rows.Cast(Of DataGridViewRow)().Any(Function(x) CStr(x.Cells(cOszlop).Value) = cErtek)))
        p.UI(Sub()
                 Dim r = g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(x) CStr(x.Cells(cOszlop).Value) = cErtek)
                 Assert.True(r IsNot Nothing, "Nincs ilyen sor: " & cErtek)
                 ' ClearSelection comes first, so after the CurrentCell and Selected settings the
                 ' matched row is the only selected row and also the current one.
                 g.ClearSelection()
                 g.CurrentCell = r.Cells(cOszlop)
                 r.Selected = True
             End Sub)
    End Sub

    Private Sub Bezar(f As Form)
        ' Closing runs through p.UI. It does not wait for the form to go away.
        p.UI(Sub() f.Close())
    End Sub

    ' Sorok "a|b;c|d" alakban.
    Private Function Sorok(cSql As String, ParamArray aErtekek() As Object) As String
        ' Runs the query through p.Sql and flattens the result. Fields are joined with "|" and
        ' rows with ";", using each value's ToString. Rows (1, "x") and (2, "y") give "1|x;2|y".
        ' Booleans come out as "True"/"False", DBNull as "", and an empty result as "".
        Return String.Join(";", p.Sql(cSql, aErtekek).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ' Ügyfél felvitele az ügyféltörzsben (Felvitel, név, irányítószám, Rendben); a lista nyitva marad.
    Private Function UjUgyfel(cNev As String, Optional cIrszam As String = "8900") As frm_t_Ugyfel
        ' Opens the customer list, enters a customer with fixed address and phone, and presses
        ' Rendben. The default postal code is "8900".
        p.Menu("ÜgyfelekToolStripMenuItem")
        Dim l = p.Ablak(Of frm_t_Ugyfel)()
        ' UgyfelAdatlap waits until the form has finished loading, so the text typed here is not
        ' overwritten by the form's own loading.
        Dim a = UgyfelAdatlap(Sub() l.cmd_Felvitel.PerformClick())
        p.UI(Sub()
                 a.txt_Ugyfelneve.Text = cNev
                 a.cmb_Irszam.Text = cIrszam
                 ' Focus moves to txt_Cim only after the postal code is set, as when a user tabs
                 ' out of that field. J_CRM_01 expects the settlement to be filled in at that
                 ' point.
                 a.txt_Cim.Focus()
                 a.txt_Cim.Text = "Kossuth u. 1."
                 a.txt_Telefon.Text = "+36301234567"
             End Sub)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        ' Only the customer form's closing is awaited, not the list's refresh. Callers that need
        ' the new row wait for it with Kijelol or an explicit p.Varj.
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Return l
    End Function

    ''' <summary>
    ''' Starts the form-opening action through p.Indit and returns the customer form once tmr_Load
    ''' has stopped and the loading label is hidden. aGomb is Felvitel for a new customer or
    ''' Modositas for the current row.
    ''' </summary>
    Private Function UgyfelAdatlap(aGomb As Action) As frm_t_Ugyfel_Adatlap
        p.Indit(aGomb)
        Dim a = p.Ablak(Of frm_t_Ugyfel_Adatlap)()
        p.Varj(Function() p.UI(Function() Not a.tmr_Load.Enabled AndAlso Not a.lbl_BetoltesFolymatban.Visible))
        Return a
    End Function

    ' Saját kis mappa a csatolandó fájloknak: a fájlválasztó ablak a mappát listázza, a zsúfolt /tmp lassú.
    Private Shared Function TesztMappa() As String
        ' CreateDirectory returns the existing folder when it already exists, so repeated calls
        ' across tests share one folder.
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "most_crm_teszt")).FullName
    End Function

    ' A nyomtatási kép Nyomtatás gombja, a nyomtató választása (Print) Rendben, majd a kép bezárása.
    Private Sub ElonezetNyomtatasa()
        ' Expects a PrintPreviewDialog to be already open; the caller clicks the list's print
        ' button first.
        Dim d = p.Ablak(Of PrintPreviewDialog)()
        ' d.Document.Print runs through p.Indit because it brings up the printer-selection dialog,
        ' which the test then has to answer.
        p.Indit(Sub() d.Document.Print())
        Dim pd As Form = Nothing
        p.Varj(Function()
                   ' The printer dialog is found as a visible form whose type is nested in
                   ' CommonDialog and whose caption is "Print". The match depends on these
                   ' captions, including "OK" below.
                   pd = p.UI(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog) AndAlso x.Text = "Print"))
                   Return pd IsNot Nothing
               End Function)
        ' pd is assigned inside the wait lambda, so after p.Varj it holds the dialog that
        ' satisfied the condition.
        p.Indit(Sub() pd.Controls.OfType(Of Button).First(Function(x) x.Text = "OK").PerformClick())
        p.Varj(Function() p.UI(Function() pd.IsDisposed OrElse Not pd.Visible))
        ' The preview is closed only after the printer dialog is gone. The PDF search that follows
        ' therefore runs after the print was sent.
        p.UI(Sub() d.Close())
    End Sub
#End Region

    ''' <summary>
    ''' Customer life cycle: enter with a bad then a valid tax number, check the stored row, rename,
    ''' print the list to PDF, and delete after confirmation.
    ''' </summary>
    <Fact>
    Public Sub J_CRM_01_04_Ugyfel_felvitele_adoszam_ellenorzes_modositas_torles()
        ' Fills the form inline rather than through UjUgyfel, because a tax number and email must
        ' be set before the first Rendben.
        p.Menu("ÜgyfelekToolStripMenuItem")
        Dim l = p.Ablak(Of frm_t_Ugyfel)()
        Dim a = UgyfelAdatlap(Sub() l.cmd_Felvitel.PerformClick())
        p.UI(Sub()
                 a.txt_Ugyfelneve.Text = "Próba Kft."
                 a.cmb_Irszam.Focus()
                 a.cmb_Irszam.Text = "8900"
                 a.txt_Cim.Focus()
                 a.txt_Cim.Text = "Kossuth u. 1."
                 a.txt_Adoszam.Text = "1234"
                 a.txt_Email.Text = "proba@example.com"
             End Sub)
        ' J-CRM-03: az irányítószámhoz a település a településtörzsből.
        Assert.Equal("Zalaegerszeg", p.UI(Function() a.cmb_Telepules.Text))
        ' J-CRM-04: hibás adószám formátum: nem ment.
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        ' "1234" fails the tax-number format check. The form stays open and shows the message on
        ' txt_Adoszam.
        Assert.Contains("Hibás adószám", p.UI(Function() a.ErrorProvider1.GetError(a.txt_Adoszam)))
        p.UI(Sub() a.txt_Adoszam.Text = "12345678-2-20")
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The expected row also holds the billing name and street address in the postal fields, so
        ' a save without separate postal data copies them from billing. The country is filled
        ' without being typed.
        Assert.Equal("Próba Kft.|Magyarország|8900|Zalaegerszeg|Kossuth u. 1.|12345678-2-20|Próba Kft.|Kossuth u. 1.",
                     Sorok("SELECT [Számlázási név],[Számlázási ország],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Adószám],[Postázási név],[Postázási cím] FROM pt_t_ugyfel WHERE [Számlázási név]='Próba Kft.'"))
        ' The list needs a selected row before Modositas, otherwise another customer would be
        ' edited.
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Próba Kft.")
        ' Módosítás: a név változik.
        a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        ' The reopened form shows the stored tax number, which proves that the edit loads the
        ' saved record.
        Assert.Equal("12345678-2-20", p.UI(Function() a.txt_Adoszam.Text))
        p.UI(Sub() a.txt_Ugyfelneve.Text = "Próba és Társa Kft.")
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' Exactly one row carries the new name, so the edit updated the record rather than adding
        ' a second one.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_ugyfel WHERE [Számlázási név]='Próba és Társa Kft.'")))
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Próba és Társa Kft.")
        ' Az ügyfél lista nyomtatása (nyomtatási képből a PDF nyomtatóra).
        Dim dKezdes = Now
        p.Indit(Sub() l.cmd_Nyomtatas.PerformClick())
        ElonezetNyomtatasa()
        Assert.Contains("12345678-2-20", MostProgram.UjPdfSzoveg(dKezdes, "Próba és Társa Kft."))
        ' The row is selected again because the print round trip may have moved the grid's current
        ' row before Torles acts on it.
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Próba és Társa Kft.")
        ' Törlés megerősítéssel.
        p.Indit(Sub() l.cmd_Torles.PerformClick())
        ' The confirmation text includes the number of rows to delete; answering Yes goes ahead
        ' with the deletion.
        Assert.Contains("Sorok száma: 1", p.Valasz("Sorok száma", DialogResult.Yes))
        ' LIKE 'Próba%' covers both the original and the renamed name, so it proves that no record
        ' of either remains.
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_ugyfel WHERE [Számlázási név] LIKE 'Próba%'")) = 0, 10)
        Bezar(l)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_10_Ugyfel_csoportok_egyedi_nevvel()
        ' Customer groups: two distinct names are saved and a third that repeats one of them is
        ' rejected.
        Dim f = Torzs("ÜgyfélCsoportokToolStripMenuItem")
        Felvisz(f, "Ügyfél csoport elnevezése", "Viszonteladók")
        Felvisz(f, "Ügyfél csoport elnevezése", "Törzsvásárlók")
        Dim a = Adatlap(f)
        Kitolt(a, "Ügyfél csoport elnevezése", "Viszonteladók")
        ' A repeated name keeps the form open with the uniqueness error. Mégse then discards it.
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' ORDER BY 1 sorts alphabetically, so the expected order does not depend on insertion
        ' order. Exactly two rows prove the duplicate was not stored.
        Assert.Equal("Törzsvásárlók;Viszonteladók", Sorok("SELECT [Ügyfél csoport elnevezése] FROM pt_t_ugyfel_csoport ORDER BY 1"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_DMS_04_Iktatasi_torzsek()
        ' Each inner array holds a menu item followed by caption/value pairs. The filing-book
        ' subject row refers to the filing book entered by the first array, so the order of the
        ' arrays matters.
        For Each m As Object() In {New Object() {"IktatókönyvekToolStripMenuItem", "Iktatókönyv neve", "Bejövő levelek", "Iktatókönyv jele", "BL"}, New Object() {"IktatókönyvTárgyakToolStripMenuItem", "Iktatókönyv neve", "Bejövő levelek", "Tárgy", "Számla"},
                                   New Object() {"DokumentumFormátumokToolStripMenuItem", "Formátum megnevezés", "Papír"}, New Object() {"DokumentumElhelyezéselToolStripMenuItem", "Elhelyezés megnevezés", "Irattár 1. polc"}}
            Dim f = Torzs(CStr(m(0)))
            ' Skip(1).ToArray() gives an Object() that is passed as the ParamArray itself, not
            ' wrapped inside another array.
            Felvisz(f, m.Skip(1).ToArray())
            ' Az új iktatókönyvet még senki sem használhatja: minden felhasználó engedélyt kaphat.
            If CStr(m(0)) = "IktatókönyvekToolStripMenuItem" Then p.Valasz("Szeretne minden felhasználónak engedélyt adni", DialogResult.Yes)
            Bezar(f)
        Next
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_doku_iktatokonyv_iktathatnak")))
        ' Each subquery aggregates one table with string_agg, so each table is expected to hold
        ' one row. The subject view joins book name and subject with ':'.
        Assert.Equal("Bejövő levelek:Számla|Papír|Irattár 1. polc", Sorok("SELECT (SELECT string_agg([Iktatókönyv neve] || ':' || [Tárgy],',') FROM pt_v_t_doku_iktatokonyv_targy),(SELECT string_agg([Formátum megnevezés],',') FROM pt_t_doku_formatum),(SELECT string_agg([Elhelyezés megnevezés],',') FROM pt_t_doku_elhelyezes)"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_06_01_Szerviz_torzsek_es_uj_ugyfeligeny_nyomtatassal()
        ' Service setup through the UI: two statuses, one service with its first worksheet number
        ' and template text, and the current user's service. Then a new customer request is
        ' entered from the menu and printed.
        Dim f = Torzs("SzervizStátuszokToolStripMenuItem")
        ' The Sorrend values are entered out of order, 2 before 1. The new request below is
        ' expected in "Bejelentve", the status given Sorrend 1.
        Felvisz(f, "Szerviz státusz", "Javítás alatt", "Sorrend", 2)
        Felvisz(f, "Szerviz státusz", "Bejelentve", "Sorrend", 1)
        Bezar(f)
        f = Torzs("TöbbSzervizKezeléseToolStripMenuItem")
        ' First worksheet number 100 shows up in the expected worksheet number "<year>/M100". The
        ' template text appears later in the printed worksheet.
        Felvisz(f, "Szerviz megnevezés", "Központi szerviz", "Első munkalap sorszáma", 100, "Munkalap sablonszövege", "A gépet átvettem.", "Aktív", True)
        Bezar(f)
        ' A felhasználó szervize a felhasználók törzsében.
        f = Torzs("FelhasználókToolStripMenuItem")
        ' The user record edited is the current row of the users list, as Adatlap(f, True) presses
        ' Modositas without first selecting a row.
        Dim a = Adatlap(f, True)
        Kitolt(a, "Szerviz megnevezés", "Központi szerviz", "Szervizes munkatárs", True)
        Assert.Equal("", Rendben(a))
        Bezar(f)
        UgyfelFelvitelUtanBezar("Szervizes Kft.")
        p.Menu("ÚjÜgyféligényRögzítéseToolStripMenuItem")
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("Szervizes Kft."))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() sz.TextBox1.Text = "Nem kapcsol be a gép.")
        p.Indit(Sub() sz.cmd_Rendben.PerformClick())
        Dim r = p.Ablak(Of frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas)()
        ' The ticket and worksheet numbers carry the current year as a prefix; with Year(Now) =
        ' 2025 they would be "2025/H1" and "2025/M100". The first ticket gets sequence 1.
        Assert.Equal("Szervizes Kft.|Központi szerviz|Bejelentve|1|" & Year(Now) & "/H1|" & Year(Now) & "/M100|Nem kapcsol be a gép.",
                     Sorok("SELECT [Számlázási név],[Szerviz megnevezés],[Szerviz státusz],[Sorszám],[Hibajegy sorszáma],[Munkalap sorszáma],[Feljegyzés, hiba leírása] FROM pt_v_sz_bejelentetthiba WHERE [Szerviz megnevezés]='Központi szerviz'"))
        ' Nincs kiválasztva nyomtatvány: hibajelzés; a munkalap nyomtatása a PDF nyomtatóra.
        p.UI(Sub()
                 ' With both print options cleared, Rendben keeps the form open and marks
                 ' chk_HibafelveteliLap with "Nincs kiválasztva.".
                 r.chk_HibafelveteliLap.Checked = False
                 r.chk_Munkalap.Checked = False
                 r.cmd_Rendben.PerformClick()
             End Sub)
        Assert.Equal("Nincs kiválasztva.", p.UI(Function() r.ErrorProvider1.GetError(r.chk_HibafelveteliLap)))
        Dim dKezdes = Now
        p.UI(Sub() r.chk_Munkalap.Checked = True)
        p.Indit(Sub() r.cmd_Rendben.PerformClick())
        ' Printing the worksheet closes the form. The second argument to p.Varj is larger here
        ' than in most other waits in this file.
        p.Varj(Function() p.UI(Function() r.IsDisposed OrElse Not r.Visible), 60)
        Dim c = MostProgram.UjPdfSzoveg(dKezdes, "Szervizes Kft.")
        Assert.Contains("Nem kapcsol be a gép.", c)
        ' The template text entered for the service appears in the worksheet along with the
        ' reported fault.
        Assert.Contains("A gépet átvettem.", c)
        p.NincsHiba()
    End Sub

    ' Hibajegy munkalap sorszámmal a "Műhely" szervizben (SQL-lel felvitt előfeltétel); az id-vel tér vissza.
    Private Function Hibajegy(cMunkalap As String) As Integer
        ' The service and the status are created only if missing, so repeated calls in one
        ' database reuse them. The customer insert below has no such guard and adds a new customer
        ' on every call.
        p.Sql("INSERT INTO pt_t_sz_szerviz ([Szerviz megnevezés],[Aktív]) SELECT 'Műhely',TRUE WHERE NOT EXISTS (SELECT 1 FROM pt_t_sz_szerviz WHERE [Szerviz megnevezés]='Műhely')")
        p.Sql("INSERT INTO pt_t_sz_statusz ([Szerviz státusz],[Sorrend]) SELECT 'Műhelyben',9 WHERE NOT EXISTS (SELECT 1 FROM pt_t_sz_statusz WHERE [Szerviz státusz]='Műhelyben')")
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Aktív]) VALUES ('Műhely ügyfele',TRUE)")
        ' The ticket takes MAX(id) from the customers, i.e. the one just inserted as long as ids
        ' grow. The ticket number is "H-" plus the worksheet number: "M-88" gives "H-M-88", which
        ' later tests use to find the PDF. RETURNING hands back the new id.
        Return CInt(p.SqlErtek("INSERT INTO pt_sz_bejelentetthiba ([Kelt],[pt_t_ugyfel_id],[pt_t_sz_szerviz_id],[pt_t_sz_statusz_id],[Hibajegy sorszáma],[Munkalap sorszáma],[Feljegyzés, hiba leírása]) " &
                               "SELECT CURRENT_DATE,(SELECT MAX([id]) FROM pt_t_ugyfel),(SELECT [id] FROM pt_t_sz_szerviz WHERE [Szerviz megnevezés]='Műhely'),(SELECT [id] FROM pt_t_sz_statusz WHERE [Szerviz státusz]='Műhelyben'),@p0,@p1,'Zörög.' RETURNING [id]", "H-" & cMunkalap, cMunkalap))
    End Function

    ' A menüpont szövegbekérőjébe írt szöveg, Rendben.
    Private Sub MenuSzoveggel(cMenu As String, cSzoveg As String)
        ' Opens a menu item that asks for one line of text, types cSzoveg and confirms. The
        ' resulting message or form is left to the caller.
        p.Menu(cMenu)
        Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() sz.TextBox1.Text = cSzoveg)
        p.Indit(Sub() sz.cmd_Rendben.PerformClick())
    End Sub

    <Fact>
    Public Sub J_SRV_03_Munkalap_kiadasa_es_visszavetele()
        ' Issue and return of a worksheet by number: an unknown number is reported, the first read
        ' issues it to a user, and a second read offers to take it back.
        Dim nId = Hibajegy("M-77")
        MenuSzoveggel("MunkalapKiadásaÉsVisszavételeToolStripMenuItem", "M-99")
        p.Valasz("Nincs ilyen sorszámú munkalap: M-99", DialogResult.OK)
        MenuSzoveggel("MunkalapKiadásaÉsVisszavételeToolStripMenuItem", "M-77")
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("Rendszergazda"))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        p.Valasz("A munkalap kiadva.", DialogResult.OK)
        ' One history row names the receiving user, and its NULL return time, shown as "True",
        ' means the worksheet is still out.
        Assert.Equal("Rendszergazda|True", Sorok("SELECT f.[Név],t.[Visszavét időpontja] IS NULL FROM pt_sz_munkalap_tortenet t JOIN pt_t_felhasznalo f ON f.[id]=t.[Átvevő pt_t_felhasznalo_id] WHERE t.[pt_sz_bejelentetthiba_id]=@p0", nId))
        ' Újra beolvasva: ki van adva, visszavétel.
        MenuSzoveggel("MunkalapKiadásaÉsVisszavételeToolStripMenuItem", "M-77")
        ' The question carries who holds the worksheet. Yes records its return.
        Assert.Contains("Ez a munkalap már kiadva: Rendszergazda.", p.Valasz("Visszaveszi a munkalapot?", DialogResult.Yes))
        p.Valasz("A munkalap visszavéve.", DialogResult.OK)
        ' The return time is now filled, so the IS NULL test reads "False".
        Assert.Equal("False", Sorok("SELECT [Visszavét időpontja] IS NULL FROM pt_sz_munkalap_tortenet WHERE [pt_sz_bejelentetthiba_id]=@p0", nId))
        p.NincsHiba()
    End Sub

    ' A tegnapelőtt kiadott, vissza nem hozott munkalapot a Bejelentett hibák megnyitása automatán visszaveszi,
    ' és a mai beosztás kezdetével (07:00) újra kiadja az átvevőnek.
    <Fact>
    Public Sub J_SRV_03_Automatan_visszavett_munkalap_ujra_kiadasa()
        ' Seeds a worksheet issued two days ago at 08:00 and never returned, plus the receiving
        ' user's shifts for that day (08:00–16:00) and for today (07:00–15:00).
        Dim nId = Hibajegy("M-AV")
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Név]='Rendszergazda'"))
        p.Sql("INSERT INTO pt_i_munkabeosztas ([Dátum],[Kezdés időpont],[Befejezés időpont],[pt_t_felhasznalo_id]) VALUES (CURRENT_DATE-2,'08:00','16:00',@p0),(CURRENT_DATE,'07:00','15:00',@p0)", nFelh)
        p.Sql("INSERT INTO pt_sz_munkalap_tortenet ([pt_sz_bejelentetthiba_id],[Kiadás időpontja],[Kiadást rögzítette pt_t_felhasznalo_id],[Átvevő pt_t_felhasznalo_id]) VALUES (@p0,CURRENT_DATE-2+TIME '08:00',@p1,@p1)", nId, nFelh)
        ' Clearing the stored last-run day lets the automatic return/reissue run again when the
        ' service list opens.
        p.UI(Sub() pt.RegWrite_AB("SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa_UtolsoFutasNapja", ""))
        p.Beallitas(Sub(b)
                        b.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked = True
                        b.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Checked = True
                    End Sub)
        ' The Finally turns the automatic-return setting back off even if an assert fails. It is
        ' the only setting reset here.
        Try
            p.Menu("BejelentettHibákToolStripMenuItem")
            Dim f = p.Ablak(Of frm_sz_AdatokBongeszese)()
            p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
            ' Ordered by id. The first row is the original issue, returned at 16:00, the end of
            ' that day's shift, and flagged as automatic. The second is a new issue at today's
            ' 07:00 start, still open and not automatic.
            Assert.Equal("08:00|16:00|True;07:00||False", Sorok("SELECT to_char([Kiadás időpontja],'HH24:MI'),COALESCE(to_char([Visszavét időpontja],'HH24:MI'),''),[Automatán visszavett] FROM pt_sz_munkalap_tortenet WHERE [pt_sz_bejelentetthiba_id]=@p0 ORDER BY [id]", nId))
            p.Tetlen()
            Bezar(f)
        Finally
            p.Beallitas(Sub(b) b.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked = False)
        End Try
        p.NincsHiba()
    End Sub

    ' Munkalap nyomtatása, a fizetendő összeg bruttóban is: a ráfordítások táblázatában a nettó érték is ott van.
    <Fact>
    Public Sub J_SRV_02_Munkalap_nyomtatasa_netto_es_brutto_ertekkel()
        ' Számmal adott munkalap sorszám: a nyomtatás nem kér újat.
        Dim nId = Hibajegy("4711")
        ' A bruttó egységár a ráfordítás számlatételéből jön.
        Dim nSzamlaTetel = CInt(p.SqlErtek("INSERT INTO pt_m_bizonylat_tetel ([Tétel megnevezés],[Tétel bruttó egységár]) VALUES ('Munkalap alkatrész',1270) RETURNING [id]"))
        ' The cost line is linked both to an item from p.Tetel and to the invoice line above. It
        ' records quantity 2 at net 1000, with tmp FALSE.
        p.Sql("INSERT INTO pt_sz_bejelentetthiba_raforditas ([pt_sz_bejelentetthiba_id],[pt_t_tetel_id],[Mennyiség],[Tétel nettó egységár],[Ráfordítás kelt],[tmp],[pt_m_bizonylat_tetel_id]) VALUES (@p0,@p1,2,1000,CURRENT_DATE,FALSE,@p2)", nId, p.Tetel("Munkalap alkatrész", 1000D), nSzamlaTetel)
        p.Beallitas(Sub(b)
                        b.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Checked = True
                        b.set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs.Checked = True
                    End Sub)
        ' Only the first of the two settings is reset in Finally.
        Try
            p.Menu("BejelentettHibákToolStripMenuItem")
            Dim f = p.Ablak(Of frm_sz_AdatokBongeszese)()
            ' Kijelol waits until the seeded ticket appears, then selects it for the print menu
            ' item.
            Kijelol(f.usrgrd_pt_v_sz_bejelentetthiba.DataGridView1, "Munkalap sorszáma", "4711")
            Dim dKezdes = Now
            p.Indit(Sub() f.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.PerformClick())
            ElonezetNyomtatasa()
            Dim c = MostProgram.UjPdfSzoveg(dKezdes, "Munkalap alkatrész")
            ' Both column headings must appear in the printed PDF, which is found by the item name
            ' printed on it.
            Assert.Contains("Nettó érték", c)
            Assert.Contains("Bruttó érték", c)
            Bezar(f)
        Finally
            p.Beallitas(Sub(b) b.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Checked = False)
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_02_Bejelentett_hibak_bongeszese_hibafelveteli_lap()
        ' Browsing reported faults and printing the intake sheet of a seeded ticket.
        Dim nId = Hibajegy("M-88")
        p.Menu("BejelentettHibákToolStripMenuItem")
        Dim f = p.Ablak(Of frm_sz_AdatokBongeszese)()
        Dim g = f.usrgrd_pt_v_sz_bejelentetthiba.DataGridView1
        ' Same wait as the one inside Kijelol; the row has to be present before anything else acts
        ' on the grid.
        p.Varj(Function() p.UI(Function() g.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Munkalap sorszáma").Value) = "M-88")))
        Kijelol(g, "Munkalap sorszáma", "M-88")
        Dim dKezdes = Now
        p.Indit(Sub() f.mnu_HibafelveteliLapNyomtatasa.PerformClick())
        ElonezetNyomtatasa()
        ' "H-M-88" is the ticket number that Hibajegy built from "M-88", and it is used to find
        ' the new PDF.
        Dim c = MostProgram.UjPdfSzoveg(dKezdes, "H-M-88")
        Assert.Contains("Hibafelvételi lap", c)
        Assert.Contains("Műhely ügyfele", c)
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Bejelentett hibák, Ráfordítások fül egy bejelölt státusszal (Műhelyben): a hibajegy ráfordítása a listában.
    <Fact>
    Public Sub J_SRV_02_Bejelentett_hibak_raforditasai_statuszra_szurve()
        ' Filters the reported-faults list to one status and checks that the ticket's cost line
        ' shows on the costs tab.
        Dim nId = Hibajegy("M-66")
        ' tmp FALSE matters for the cost line. J_SRV_02 and J_SRV_04 seed their cost lines the
        ' same way.
        p.Sql("INSERT INTO pt_sz_bejelentetthiba_raforditas ([pt_sz_bejelentetthiba_id],[pt_t_tetel_id],[Mennyiség],[Tétel nettó egységár],[Ráfordítás kelt],[tmp]) VALUES (@p0,@p1,2,1000,CURRENT_DATE,FALSE)", nId, p.Tetel("Teszt szervizmunka", 1000D))
        p.Menu("BejelentettHibákToolStripMenuItem")
        Dim f = p.Ablak(Of frm_sz_AdatokBongeszese)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
        ' Minden státusz kijelölése megfordítva (egy sem), majd a Műhelyben bejelölése; a Ráfordítások fül.
        p.UI(Sub() MostProgram.Kattint(f.lnk_SzervizKijelolesForditva))
        p.UI(Sub()
                 Dim n = f.chklst_SzervizStatusz.FindStringExact("Műhelyben")
                 f.chklst_SzervizStatusz.SetItemChecked(n, True)
                 ' The status is both ticked and selected, as a user clicking the item would do.
                 ' The costs tab is then chosen.
                 f.chklst_SzervizStatusz.SelectedIndex = n
                 f.TabControl1.SelectedTab = f.tp_Raforditasok
             End Sub)
        ' Succeeds once the Megnevezés column of the costs grid contains the seeded item name.
        p.Varj(Function() p.RacsErtekek(f.Usrgrd_Raforditasok, "Megnevezés").Contains("Teszt szervizmunka"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ' Iktatókönyv, amelybe a Rendszergazda iktathat (SQL-lel felvitt előfeltétel).
    Private Sub Iktatokonyv(cNev As String)
        ' The code is the first three characters of the name: "Kimenő levelek" gives "Kim". A name
        ' shorter than three characters makes Substring throw.
        p.Sql("INSERT INTO pt_t_doku_iktatokonyv ([Iktatókönyv neve],[Iktatókönyv jele]) VALUES (@p0,@p1)", cNev, cNev.Substring(0, 3))
        ' Permission goes to the filing book with the highest id, i.e. the one just inserted, for
        ' the user named Rendszergazda.
        p.Sql("INSERT INTO pt_t_doku_iktatokonyv_iktathatnak ([pt_t_doku_iktatokonyv_id],[pt_t_felhasznalo_id]) SELECT (SELECT MAX([id]) FROM pt_t_doku_iktatokonyv),[id] FROM pt_t_felhasznalo WHERE [Név]='Rendszergazda'")
    End Sub

    <Fact>
    Public Sub J_DMS_01_Iktatas_csatolt_fajllal_targy_kotelezo()
        ' Filing by hand: the subject is required, a file is attached through the file chooser,
        ' and the stored record, keyword and file content are checked.
        Iktatokonyv("Kimenő levelek")
        Dim cFajl = IO.Path.Combine(TesztMappa(), "crm_ajanlat.txt")
        IO.File.WriteAllText(cFajl, "Árajánlat szövege")
        p.Menu("IktatásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_D_Iktatas)()
        p.UI(Sub() f.cmb_Iktatokonyv.SelectedIndex = f.cmb_Iktatokonyv.FindStringExact("Kimenő levelek"))
        ' Without a subject, Rendben leaves an error on cmb_Targy. Only its presence is asserted,
        ' not its wording.
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        Assert.NotEqual("", p.UI(Function() f.ErrorProvider1.GetError(f.cmb_Targy)))
        p.UI(Sub()
                 f.cmb_Targy.Text = "Árajánlat"
                 f.cmb_Kulcsszo1.Text = "ajánlat"
             End Sub)
        ' cmd_Csatolas opens the file chooser, so it runs through p.Indit and p.FajlValasztas
        ' answers it.
        p.Indit(Sub() f.Usr_FileSzkennelVagyCsatol1.cmd_Csatolas.PerformClick())
        p.FajlValasztas(cFajl)
        Assert.Equal(1, p.UI(Function() f.Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count))
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' The first filing in a new book gets sequence 1, and the confirmation message names the
        ' book.
        Assert.Contains("Kimenő levelek, sorszám: 1", p.Valasz("Az iktatás megtörtént.", DialogResult.OK))
        ' Stored files are linked to filings by name: "D_", the filing id padded to eight digits,
        ' then "_001". Id 7 gives D_00000007_001. The content is cut to the recorded byte size and
        ' decoded as UTF-8 to compare with the text written to disk.
        Assert.Equal("1|Árajánlat|ajánlat|1|crm_ajanlat.txt|Árajánlat szövege",
                     Sorok("SELECT i.[Sorszám],i.[Tárgy],i.[Kulcsszó 1],i.[Csatolt dokumentumok száma],f.[Fájl neve],convert_from(substring(f.[Fájl tartalma] from 1 for f.[Fájl mérete (bájt)]),'UTF8') FROM pt_doku_iktatas i JOIN pt_t_doku_iktatokonyv k ON k.[id]=i.[pt_t_doku_iktatokonyv_id] " &
                           "JOIN pt_fajltarolo f ON f.[Megnevezés]='D_' || LPAD(i.[id]::text,8,'0') || '_001' WHERE k.[Iktatókönyv neve]='Kimenő levelek'"))
        ' The keyword also gets its own row in the keyword table.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_doku_iktatas_kulcsszo WHERE [Kulcsszó]='ajánlat'")))
        p.NincsHiba()
    End Sub

    ' Számla két csatolt fájllal és "Csatolt dokumentumok iktatása dokumentumkezelőbe": a Kész ablak
    ' félig iktatott képe az iktató adatlapot a tömb nevével (tárgy), az ügyféllel és a két fájllal
    ' nyitja; a Rendben iktatja őket, és az előkészített adatok ezzel elfogynak.
    <Fact>
    Public Sub J_DMS_01_Szamla_csatolt_fajljainak_iktatasa()
        ' Seeds a filing book, a customer, an item and two files, then builds an invoice that
        ' carries the files.
        Iktatokonyv("Kimenő számlák")
        Dim nUgyfel = p.Ugyfel("Iktatott Vevő Kft.")
        Dim nTetel = p.Tetel("Iktatott szolgáltatás", 1000D)
        ' Full paths are kept, because the filing form is later expected to list exactly these
        ' paths.
        Dim aFajl = {"crm_teljesitesi_igazolas.pdf", "crm_szerzodes.pdf"}.Select(Function(c) IO.Path.Combine(TesztMappa(), c)).ToArray()
        For Each c In aFajl
            IO.File.WriteAllText(c, "%PDF " & IO.Path.GetFileName(c))
        Next
        Dim f = p.Szerkeszto("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák")
        p.ElsoTetelsor(f, nUgyfel, nTetel, 1)
        ' The invoice header id is read before saving and later used to fetch the invoice number.
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        For Each c In aFajl
            p.Indit(Sub() MostProgram.Kattint(f.lnk_Csatol))
            p.FajlValasztas(c)
        Next
        Assert.Equal(2, p.UI(Function() f.lst_CsatoltFajlok.Items.Count))
        p.UI(Sub()
                 ' Sending the attachments into the e-invoice is turned off and filing them is
                 ' turned on, so the finished window offers the partly filed documents.
                 f.chk_CsatoltDokumentumokKuldeseEszamlaba.Checked = False
                 f.chk_DokumentumokIktatsaDokumentumkezelobe.Checked = True
             End Sub)
        p.Indit(Sub() f.cmd_BizonylatNyomtatása.PerformClick())
        Dim rn = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat)()
        p.Indit(Sub() rn.cmd_Rendben.PerformClick())
        ' The argument 120 is passed only on this lookup, which waits for the window shown after
        ' saving and printing.
        Dim k = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz)(120)
        Assert.True(p.UI(Function() k.pct_DokumentumFeligIktatva.Visible))
        ' A PictureBox has no PerformClick, so the protected Control.OnClick is invoked through
        ' reflection. That raises the control's Click event as a mouse click would.
        p.Indit(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k.pct_DokumentumFeligIktatva, {EventArgs.Empty}))
        Dim d = p.Ablak(Of frm_D_Iktatas)()
        ' The filing form opens prefilled: the subject is the invoice block name, the customer and
        ' the files come from the invoice, and the first keyword is the invoice number.
        Assert.Equal("HUF számlák", p.UI(Function() d.cmb_Targy.Text))
        Assert.Equal(nUgyfel, p.UI(Function() CInt(d.usrcmb_Ugyfel.SelectedValue)))
        Assert.Equal(aFajl, p.UI(Function() d.Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Cast(Of String)().ToArray()))
        ' The invoice number is read from the database rather than from the form, so the prefilled
        ' keyword is compared with the stored value.
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        Assert.Equal(cSorszam, p.UI(Function() d.cmb_Kulcsszo1.Text))
        p.UI(Sub() d.cmb_Iktatokonyv.SelectedIndex = d.cmb_Iktatokonyv.FindStringExact("Kimenő számlák"))
        p.Indit(Sub() d.cmd_Rendben.PerformClick())
        p.Valasz("Az iktatás megtörtént.", DialogResult.OK)
        ' The partly-filed picture disappears once filing has finished.
        p.Varj(Function() p.UI(Function() Not k.pct_DokumentumFeligIktatva.Visible))
        p.Indit(Sub() k.cmd_Bezar.PerformClick())
        ' Closing the finished window also closes the invoice editor, so the test waits until no
        ' editor of that type is visible.
        p.Varj(Function() p.UI(Function() Not Application.OpenForms.OfType(Of frm_M_UjBizonylatRogzitese)().Any(Function(x) x.Visible)))
        ' Both files belong to the one filing and are numbered under its id. Ordered by file name
        ' they come out as the first and second attachment, each with the count 2 and its own
        ' content.
        Assert.Equal($"HUF számlák|Iktatott Vevő Kft.|{cSorszam}|2|crm_teljesitesi_igazolas.pdf|%PDF crm_teljesitesi_igazolas.pdf;HUF számlák|Iktatott Vevő Kft.|{cSorszam}|2|crm_szerzodes.pdf|%PDF crm_szerzodes.pdf",
                     Sorok("SELECT i.[Tárgy],u.[Számlázási név],i.[Kulcsszó 1],i.[Csatolt dokumentumok száma],f.[Fájl neve],convert_from(substring(f.[Fájl tartalma] from 1 for f.[Fájl mérete (bájt)]),'UTF8') FROM pt_doku_iktatas i JOIN pt_t_doku_iktatokonyv k ON k.[id]=i.[pt_t_doku_iktatokonyv_id] " &
                           "JOIN pt_t_ugyfel u ON u.[id]=i.[pt_t_ugyfel_id] JOIN pt_fajltarolo f ON f.[Megnevezés] LIKE 'D_' || LPAD(i.[id]::text,8,'0') || '_%' WHERE k.[Iktatókönyv neve]='Kimenő számlák' ORDER BY f.[Megnevezés]"))
        ' Az előkészített adatok elfogytak: a menüből nyitott iktatás üres.
        p.Menu("IktatásToolStripMenuItem")
        ' After use, the prefilled data is cleared, so a filing form opened from the menu starts
        ' with no subject and no files.
        d = p.Ablak(Of frm_D_Iktatas)()
        Assert.Equal("", p.UI(Function() d.cmb_Targy.Text))
        Assert.Equal(0, p.UI(Function() d.Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count))
        p.Indit(Sub() d.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() d.IsDisposed OrElse Not d.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_DMS_02_Kereses_targy_szerint_csatolt_fajlok()
        ' Search by subject among seeded filings, opening the attachment list, then adding a note
        ' with apostrophes.
        Iktatokonyv("Szerződések")
        ' The filing is seeded with Rendszergazda as both filer and recipient and with one
        ' attached document. The next line also adds Rendszergazda to the recipients table.
        Dim nId = CInt(p.SqlErtek("INSERT INTO pt_doku_iktatas ([pt_t_doku_iktatokonyv_id],[Sorszám],[Tárgy],[Kelt],[Érkezés-küldés dátuma],[Iktatás dátuma],[pt_t_felhasznalo_id],[Címzett pt_t_felhasznalo_id],[Csatolt dokumentumok száma]) " &
                                  "SELECT (SELECT MAX([id]) FROM pt_t_doku_iktatokonyv),1,'Bérleti szerződés',CURRENT_DATE,CURRENT_DATE,CURRENT_DATE,[id],[id],1 FROM pt_t_felhasznalo WHERE [Név]='Rendszergazda' RETURNING [id]"))
        p.Sql("INSERT INTO pt_doku_iktatas_kaptak ([pt_doku_iktatas_id],[pt_t_felhasznalo_id],[Címzett]) SELECT @p0,[id],TRUE FROM pt_t_felhasznalo WHERE [Név]='Rendszergazda'", nId)
        ' The stored file follows the "D_" + eight-digit id + "_001" naming that links files to
        ' filings. Its 5-byte content matches the recorded size.
        p.Sql("INSERT INTO pt_fajltarolo ([Fájl neve],[Fájl mérete (bájt)],[Fájl tartalma],[Megnevezés]) VALUES ('berlet.txt',5,'abcde'::bytea,@p0)", "D_" & nId.ToString("00000000") & "_001")
        p.Menu("KeresésToolStripMenuItem")
        Dim f = p.Ablak(Of frm_D_Kereses)()
        Dim g = f.Usr_datagridview2.DataGridView1
        p.UI(Sub() f.cmb_Targy.SelectedIndex = f.cmb_Targy.FindStringExact("Bérleti szerződés"))
        ' Choosing the subject filters the results to that single filing.
        p.Varj(Function() p.UI(Function() g.Rows.Count = 1 AndAlso CStr(g.Rows(0).Cells("Tárgy").Value) = "Bérleti szerződés"))
        Assert.Equal("Szerződések", p.UI(Function() CStr(g.Rows(0).Cells("Iktatókönyv neve").Value)))
        Kijelol(g, "Tárgy", "Bérleti szerződés")
        p.Indit(Sub() f.cmd_CsatoltFileok.PerformClick())
        Dim c = p.Ablak(Of frm_D_Kereses_CsatoltFileok)()
        p.Varj(Function() p.UI(Function() c.ListView1.Items.Count = 1))
        Assert.Contains("berlet.txt", p.UI(Function() c.ListView1.Items(0).Text))
        ' Closing the attachment list returns to the search form for the note step.
        Bezar(c)
        ' Aposztrófos új feljegyzés: a szövegbe egyszeres aposztróffal kerül.
        p.Indit(Sub() f.cmd_Feljegyzes.PerformClick())
        Dim a = p.Ablak(Of frm_D_FeljegyzesSzerkesztes_Adatlap)()
        p.UI(Sub() a.txt_Ujfeljegyzes.Text = "Az ügyfél 'sürgős' választ kér.")
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The first wait lets the save finish. The second read then checks that the note is
        ' appended after the author's name, the stored prefix text and a CRLF, with the
        ' apostrophes kept as typed.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Szöveges feljegyzés] FROM pt_doku_iktatas WHERE [id]=@p0", nId)) <> "")
        Assert.EndsWith("Rendszergazda:  " & vbCrLf & "Az ügyfél 'sürgős' választ kér.", CStr(p.SqlErtek("SELECT [Szöveges feljegyzés] FROM pt_doku_iktatas WHERE [id]=@p0", nId)))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_06_08_Szallitasi_cim_es_boritek_nyomtatasa()
        ' Delivery addresses and envelope printing. A new customer cannot get a delivery address
        ' before it is saved; the saved one can, and an envelope is printed.
        Dim l = UjUgyfel("Boríték Bt.")
        ' Új, még nem mentett ügyfélhez nem vehető fel szállítási cím.
        Dim a = UgyfelAdatlap(Sub() l.cmd_Felvitel.PerformClick())
        ' On the Felvitel form the link only puts an error on itself and adds nothing.
        p.UI(Sub() MostProgram.Kattint(a.lnk_SzallCimUj))
        Assert.Contains("Előbb az ügyfél adatait", p.UI(Function() a.ErrorProvider1.GetError(a.lnk_SzallCimUj)))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The list is refreshed with the customer saved by UjUgyfel before the row is selected.
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Számlázási név").Value) = "Boríték Bt.")))
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Boríték Bt.")
        a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        p.UI(Sub() MostProgram.Kattint(a.lnk_SzallCimUj))
        ' Clicking the link on the saved customer creates a delivery address straight away from
        ' the billing data: its label is settlement plus street, and name, postal code and
        ' settlement are copied.
        Assert.Equal("Zalaegerszeg Kossuth u. 1.|Boríték Bt.|8900|Zalaegerszeg", Sorok("SELECT s.[Szállítási cím megnevezése],s.[Név],s.[Irányítószám],s.[Helység] FROM pt_t_ugyfel_szallitasicim s JOIN pt_t_ugyfel u ON u.[id]=s.[pt_t_ugyfel_id] WHERE u.[Számlázási név]='Boríték Bt.'"))
        p.Varj(Function() p.UI(Function() a.usrgrd_SzallitasiCimek.DataGridView1.Rows.Count = 1))
        ' Boríték a PDF nyomtatóra.
        Dim dKezdes = Now
        p.Indit(Sub() a.cmd_Boritek.PerformClick())
        Dim b = p.Ablak(Of frm_X_BoritekNyomtatasa)()
        Assert.Contains("Boríték Bt.", p.UI(Function() b.txt_Cim.Text))
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        ' The envelope print closes its form. The PDF is then found by the customer name and must
        ' contain the postal code.
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible), 60)
        Dim c = MostProgram.UjPdfSzoveg(dKezdes, "Boríték Bt.")
        Assert.Contains("8900", c)
        ' Mégse leaves the customer form. The delivery address was already stored by the link.
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Bezar(l)
        p.NincsHiba()
    End Sub

    ' A mentett ügyfél adatlapján (Módosítás) a szállítási cím felvehető, a szállítólevél kínálja, és a
    ' rögzített szállítólevél a címet a telefonszámával és a kapcsolattartójával együtt őrzi.
    <Fact>
    Public Sub J_CRM_06_Szallitasi_cim_a_mentett_ugyfel_adatlapjan_a_szallitolevel_kinalja()
        ' The delivery address added on a saved customer is offered on a new delivery note and
        ' copied into it together with its phone and contact.
        Dim l = UjUgyfel("Címzett Kft.")
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Címzett Kft.")
        Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        ' The tab holding the delivery addresses is selected first, as a user would do, and the
        ' link must be enabled there.
        p.UI(Sub() a.TabControl1.SelectedTab = a.TabPage5)
        Assert.True(p.UI(Function() a.lnk_SzallCimUj.Enabled), "Az Új cím felvitele nem választható.")
        p.UI(Sub() MostProgram.Kattint(a.lnk_SzallCimUj))
        p.Varj(Function() p.UI(Function() a.usrgrd_SzallitasiCimek.DataGridView1.Rows.Count = 1))
        ' Cells are written into the row whose Helység is the seeded settlement. Only one row
        ' exists at this point.
        p.RacsCellaBeiras(a.usrgrd_SzallitasiCimek, "Helység", "Zalaegerszeg", "Telefon", "06 92 111 222")
        p.RacsCellaBeiras(a.usrgrd_SzallitasiCimek, "Helység", "Zalaegerszeg", "Kapcsolattartó neve", "Kiss Anna")
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Bezar(l)
        ' Nothing is passed as the second argument of p.Szerkeszto here, while the invoice test
        ' passes a block name.
        Dim f = p.Szerkeszto("ÚjSzállítólevélToolStripMenuItem", Nothing)
        p.ElsoTetelsor(f, p.Ugyfel("Címzett Kft."), p.Tetel("Címkézés", 1000), 1)
        ' The address list fills in after the customer is chosen, so the test waits for the
        ' offered entry before selecting it.
        p.Varj(Function() p.UI(Function() f.cmb_SzallitasiCim.FindStringExact("Zalaegerszeg Kossuth u. 1.") >= 0))
        p.UI(Sub() f.cmb_SzallitasiCim.SelectedIndex = f.cmb_SzallitasiCim.FindStringExact("Zalaegerszeg Kossuth u. 1."))
        Dim nFej As Integer = p.UI(Function() f.nPt_m_bizonylat_fej_id)
        p.Rogzites(f)
        ' The delivery note keeps its own copy of the address in a header table, including the
        ' phone and contact typed into the customer's grid.
        Assert.Equal("Zalaegerszeg|06 92 111 222|Kiss Anna", Sorok("SELECT [Helység],[Telefon],[Kapcsolattartó neve] FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=?", nFej))
        p.NincsHiba()
    End Sub

    ' A Számlatovábbítás fülön választott mód (PDF emailben, EDI, papír) az újra megnyitott adatlapon is az.
    <Fact>
    Public Sub J_CRM_05_Szamlatovabbitas_modja_megmarad()
        ' Each of the three invoice delivery modes is saved and then read back on a reopened form.
        Dim l = UjUgyfel("Továbbított Kft.")
        ' Each selector returns the radio button on whichever form instance it is given, because
        ' each round opens a new form.
        For Each SzamlaModja In New Func(Of frm_t_Ugyfel_Adatlap, RadioButton)() {Function(x) x.rdo_SzamlaModjaEmailbenPdf, Function(x) x.rdo_SzamlaModjaEDI, Function(x) x.rdo_SzamlaModjaNormal}
            Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Továbbított Kft.")
            Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
            p.UI(Sub()
                     SzamlaModja(a).Checked = True
                     ' The email box is filled only when the chosen mode enables it, so a mode
                     ' that needs an address can still be saved.
                     If a.txt_SzamlaTovabbitasEmail.Enabled Then a.txt_SzamlaTovabbitasEmail.Text = "szamla@example.com"
                 End Sub)
            p.Indit(Sub() a.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
            Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Továbbított Kft.")
            a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
            ' The message names the radio button that was expected, taken from its caption.
            Assert.True(p.UI(Function() SzamlaModja(a).Checked), "Nem a mentett mód: " & p.UI(Function() SzamlaModja(a).Text))
            p.UI(Sub() a.cmd_Megsem.PerformClick())
        Next
        Bezar(l)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_07_Gepjarmu_torzs_kategoriaval_egyedi_rendszam()
        ' Vehicle register: a make is added as a category, a vehicle is linked to a seeded
        ' customer, and a repeated plate is rejected.
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Aktív]) VALUES ('Fuvaros Kft.',TRUE)")
        Dim f = Torzs("mnu_GepjarmuKategoriak")
        Felvisz(f, "Gyártmány", "Volvo")
        Bezar(f)
        f = Torzs("GépjárműTörzsToolStripMenuItem")
        ' Gyártmány is a drop-down list matched by text, and Számlázási név is matched the same
        ' way by the customer name.
        Felvisz(f, "Rendszám", "ABC-123", "Gyártmány", "Volvo", "Számlázási név", "Fuvaros Kft.", "Típus", "FH16")
        Dim a = Adatlap(f)
        Kitolt(a, "Rendszám", "ABC-123")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The query joins the make and the operator customer, so the stored foreign keys must
        ' point at the rows entered above.
        Assert.Equal("ABC-123|Volvo|FH16|Fuvaros Kft.", Sorok("SELECT j.[Rendszám],g.[Gyártmány],j.[Típus],u.[Számlázási név] FROM pt_t_jarmu j JOIN pt_t_tetel_gyartmany g ON g.[id]=j.[pt_t_tetel_gyartmany_id] JOIN pt_t_ugyfel u ON u.[id]=j.[Üzembentartó pt_t_ugyfel_id]"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_08_Sablon_szovegek()
        ' Template texts: an intake-sheet closing text chosen per service, and the single "repair
        ' finished" email text.
        p.Sql("INSERT INTO pt_t_sz_szerviz ([Szerviz megnevezés],[Aktív]) VALUES ('Kerékpár szerviz',TRUE)")
        p.Menu("HIbafelvételilapZárószövegeToolStripMenuItem")
        Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
        p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("Kerékpár szerviz"))
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        Dim sz = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() sz.TextBox1.Text = "A kerékpárt átvettem: ......")
        p.Indit(Sub() sz.cmd_Rendben.PerformClick())
        ' Saving may finish after the input window closes, so the database value is awaited rather
        ' than read once.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Hibafelvételilap sablonszövege] FROM pt_t_sz_szerviz WHERE [Szerviz megnevezés]='Kerékpár szerviz'")) = "A kerékpárt átvettem: ......")
        MenuSzoveggel("ElkészültJavításEmailÉrtesítőjeToolStripMenuItem", "Kedves Ügyfelünk! A javítás elkészült.")
        ' The query has no WHERE, so the template table is read as a single row.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Elkészült javítás email értesítője] FROM pt_t_sz_sablonszoveg")) = "Kedves Ügyfelünk! A javítás elkészült.")
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_05_Regi_szerviz_adatok_torlese()
        ' Two tickets are seeded. The old one is moved back 730 days and gets a cost line and a
        ' history row; the new one keeps today's date.
        Dim nRegi = Hibajegy("M-REGI"), nUj = Hibajegy("M-UJ")
        p.Sql("UPDATE pt_sz_bejelentetthiba SET [Kelt]=CURRENT_DATE-730 WHERE [id]=@p0", nRegi)
        p.Sql("INSERT INTO pt_sz_bejelentetthiba_raforditas ([pt_sz_bejelentetthiba_id]) VALUES (@p0)", nRegi)
        p.Sql("INSERT INTO pt_sz_munkalap_tortenet ([pt_sz_bejelentetthiba_id]) VALUES (@p0)", nRegi)
        ' The first round finds the old ticket and deletes it after confirmation. The second finds
        ' nothing, so the deletion cannot be repeated.
        For Each lVan As Boolean In {True, False}
            p.Menu("SzervizAdatokTörléseToolStripMenuItem")
            Dim d = p.Ablak(Of frm_x_DatumBekerese)()
            ' The date form suggests exactly one year back. The 730-day-old ticket falls before
            ' that date and today's ticket after it.
            Assert.Equal(Today.AddYears(-1), p.UI(Function() d.dtp_Datum.Value.Date))
            p.Indit(Sub() d.cmd_Rendben.PerformClick())
            If lVan Then
                Assert.Contains("1 hibajegy", p.Valasz("Biztosan törli?", DialogResult.Yes))
                p.Valasz("Törölve: 1 hibajegy.", DialogResult.OK)
            Else
                p.Valasz("Nincs törölhető hibajegy.", DialogResult.OK)
            End If
        Next
        ' Zero rows remain for the old ticket and for its cost and history rows, while the new
        ' ticket is kept: "0|0|0|1".
        Assert.Equal("0|0|0|1", Sorok("SELECT (SELECT COUNT(*) FROM pt_sz_bejelentetthiba WHERE [id]=@p0),(SELECT COUNT(*) FROM pt_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=@p0)," &
                                      "(SELECT COUNT(*) FROM pt_sz_munkalap_tortenet WHERE [pt_sz_bejelentetthiba_id]=@p0),(SELECT COUNT(*) FROM pt_sz_bejelentetthiba WHERE [id]=@p1)", nRegi, nUj))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_SRV_04_Szerviz_szamlazas_a_munkalap_tetelei()
        ' Invoicing a ticket: its cost lines become invoice lines, and discarding the invoice
        ' leaves the ticket uninvoiced.
        Dim nId = Hibajegy("M-SZ")
        ' A számlához a napi EUR árfolyam kell (a bank szerverét a teszt nem éri el).
        p.Sql("UPDATE pt_t_ugyfel SET [Alapértelmezett fizetési mód id]=(SELECT [id] FROM pt_t_fizetesimod WHERE [Fizetési mód]='Készpénz' LIMIT 1) WHERE [id]=(SELECT [pt_t_ugyfel_id] FROM pt_sz_bejelentetthiba WHERE [id]=@p0)", nId)
        ' A mennyiségi egységek NAV megfeleltetése (Törzsadatok / Mennyiségi egységek) megvan.
        p.Sql("UPDATE pt_t_mennyisegiegyseg SET [pt_x_nav_mennyisegi_egyseg_id]=(SELECT MIN([id]) FROM pt_x_nav_mennyisegi_egyseg) WHERE COALESCE([pt_x_nav_mennyisegi_egyseg_id],0)=0")
        ' Today's EUR rate is added only if none exists, so a rate already present stays as it is.
        p.Sql("INSERT INTO pt_arfolyam ([Dátum],[Pénznem],[Bázis pénznem],[Árfolyam]) SELECT CURRENT_DATE,'EUR','HUF',400 WHERE NOT EXISTS (SELECT 1 FROM pt_arfolyam WHERE [Dátum]=CURRENT_DATE AND [Pénznem]='EUR')")
        ' The labour item gets a VAT key of 27 and the first unit of measure, both needed on
        ' invoice lines.
        p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám],[Szolgáltatás],[pt_t_afakulcs_id],[pt_t_mennyisegiegyseg_id],[Aktív]) " &
              "SELECT 'Javítási munkadíj','SZ-MD',TRUE,(SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 ORDER BY [id] LIMIT 1),(SELECT [id] FROM pt_t_mennyisegiegyseg ORDER BY [id] LIMIT 1),TRUE")
        ' MAX(id) picks the item just added even if an earlier run left one with the same item
        ' number.
        p.Sql("INSERT INTO pt_sz_bejelentetthiba_raforditas ([pt_sz_bejelentetthiba_id],[pt_t_tetel_id],[Mennyiség],[Tétel nettó egységár],[tmp]) SELECT @p0,MAX([id]),2,5000,FALSE FROM pt_t_tetel WHERE [Cikkszám]='SZ-MD'", nId)
        p.Menu("SzervizSzámlázásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_sz_Szamlazas)()
        Dim g = f.Usr_datagridview1.DataGridView1
        p.Varj(Function() p.UI(Function() g.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Munkalap sorszáma").Value) = "M-SZ")))
        Kijelol(g, "Munkalap sorszáma", "M-SZ")
        ' Selecting the ticket loads its single cost line into the items grid, which has to happen
        ' before Szamlazas.
        p.Varj(Function() p.UI(Function() f.grd_Tetelek.Rows.Count = 1))
        p.Indit(Sub() f.cmd_Szamlazas.PerformClick())
        ' Több számlatömb közül a forintos.
        Dim t = p.Ablak(Of frm_M_UjBizonylatElottiTombvalaszto)()
        ' The block chooser lists several invoice blocks. The test waits for the forint one to
        ' appear, then selects it.
        p.Varj(Function() p.UI(Function() t.lst_Tombok.FindStringExact("HUF számlák") >= 0))
        p.UI(Sub() t.lst_Tombok.SelectedIndex = t.lst_Tombok.FindStringExact("HUF számlák"))
        p.Indit(Sub() t.cmd_UjBizonylat.PerformClick())
        Dim b = p.Ablak(Of frm_M_UjBizonylatRogzitese)()
        p.Varj(Function() p.UI(Function() b.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
        ' A számla tételei a munkalap ráfordításai; a rögzítés és nyomtatás a számlázó képernyő dolga.
        Assert.Equal("Javítási munkadíj|2|5000|Műhely ügyfele", Sorok("SELECT t.[Tétel megnevezés],ROUND(t.[Mennyiség]),ROUND(t.[Tétel nettó egységár]),f.[Ügyfél neve] FROM pt_m_bizonylat_tetel t JOIN pt_m_bizonylat_fej f ON f.[id]=t.[pt_m_bizonylat_fej_id] WHERE f.[id]=@p0", p.UI(Function() b.nPt_m_bizonylat_fej_id)))
        ' Eldobva a munkalap számlázatlan marad.
        p.Indit(Sub() b.Close())
        ' Closing an invoice in progress asks for confirmation, and Yes discards it.
        p.Valasz("Eldobja a megkezdett bizonylatot?", DialogResult.Yes)
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        p.UI(Sub() f.cmd_Frissites.PerformClick())
        ' After a refresh the ticket is still listed, so the discarded invoice did not mark it as
        ' invoiced.
        Assert.True(p.UI(Function() g.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Munkalap sorszáma").Value) = "M-SZ")))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_DMS_05_Iktatokonyv_engedelyei()
        ' Filing-book permissions through the view and filing menus.
        Iktatokonyv("Pénzügy")
        For Each m In {"MegtekinthetikToolStripMenuItem", "IktathatnakToolStripMenuItem"}
            p.Menu(m)
            Dim v = p.Ablak(Of frm_x_ComboFormValaszt)()
            p.UI(Sub() v.ComboBox1.SelectedIndex = v.ComboBox1.FindStringExact("Pénzügy"))
            p.Indit(Sub() v.cmd_Rendben.PerformClick())
            Dim c = p.Ablak(Of frm_x_CheckedListbox)()
            p.Varj(Function() p.UI(Function() c.CheckedListBox1.Items.Count > 0))
            ' Megtekintés: a Rendszergazda bejelölve; iktatás: a meglévő engedélye kivéve.
            p.UI(Sub() c.CheckedListBox1.SetItemChecked(c.CheckedListBox1.FindStringExact("Rendszergazda"), m = "MegtekinthetikToolStripMenuItem"))
            p.Indit(Sub() c.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() c.IsDisposed OrElse Not c.Visible))
        Next
        ' One view permission and no filing permission remain for this book. The second argument
        ' to p.Varj is 10.
        p.Varj(Function() "1|0" = Sorok("SELECT (SELECT COUNT(*) FROM pt_t_doku_iktatokonyv_megtekinthetik m JOIN pt_t_doku_iktatokonyv k ON k.[id]=m.[pt_t_doku_iktatokonyv_id] WHERE k.[Iktatókönyv neve]='Pénzügy')," &
                                  "(SELECT COUNT(*) FROM pt_t_doku_iktatokonyv_iktathatnak m JOIN pt_t_doku_iktatokonyv k ON k.[id]=m.[pt_t_doku_iktatokonyv_id] WHERE k.[Iktatókönyv neve]='Pénzügy')"), 10)
        ' The main window is enabled again and not showing a wait cursor after both lists close.
        Assert.True(p.UI(Function() p.Foablak.Enabled AndAlso Not p.Foablak.UseWaitCursor))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_DMS_03_Fajlok_tomeges_csatolasa()
        ' Bulk attaching: a filing that already has file _001 gets one more file from the chooser.
        Iktatokonyv("Beérkező számlák")
        Dim nId = CInt(p.SqlErtek("INSERT INTO pt_doku_iktatas ([pt_t_doku_iktatokonyv_id],[Sorszám],[Tárgy],[Kelt]) SELECT MAX([id]),1,'Szállítói számla',CURRENT_DATE FROM pt_t_doku_iktatokonyv RETURNING [id]"))
        ' The seeded file uses suffix _001, so a newly attached file has to take a later name to
        ' sort after it.
        p.Sql("INSERT INTO pt_fajltarolo ([Fájl neve],[Fájl mérete (bájt)],[Fájl tartalma],[Megnevezés]) VALUES ('elso.txt',1,'a'::bytea,@p0)", "D_" & nId.ToString("00000000") & "_001")
        Dim cFajl = IO.Path.Combine(TesztMappa(), "crm_melleklet.txt")
        IO.File.WriteAllText(cFajl, "melléklet")
        p.Menu("FájlokTömegesCsatolásaToolStripMenuItem")
        Dim v = p.Ablak(Of frm_x_GriddelValaszt)()
        Dim g = v.Usr_datagridview1.DataGridView1
        p.Varj(Function() p.UI(Function() g.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Tárgy").Value) = "Szállítói számla")))
        Kijelol(g, "Tárgy", "Szállítói számla")
        p.Indit(Sub() v.cmd_Rendben.PerformClick())
        p.FajlValasztas(cFajl)
        p.Valasz("Csatolt fájlok száma: 1", DialogResult.OK)
        ' Sorting by the stored name lists the seeded file first and the new file second. Neither
        ' was replaced.
        Assert.Equal("elso.txt;crm_melleklet.txt", Sorok("SELECT [Fájl neve] FROM pt_fajltarolo WHERE [Megnevezés] LIKE @p0 ORDER BY [Megnevezés]", "D_" & nId.ToString("00000000") & "_%"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_11_Ugyfel_szerzodesek_egyedi_szerzodesszam()
        ' Customer contracts: a contract with service, start date and service location, followed
        ' by a rejected duplicate contract number for the same customer.
        Dim nUgyfel = CInt(p.SqlErtek("INSERT INTO pt_t_ugyfel ([Számlázási név],[Aktív]) VALUES ('Őrzött Kft.',TRUE) RETURNING [id]"))
        Dim nSzolg = CInt(p.SqlErtek("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám],[Szolgáltatás],[Aktív]) VALUES ('Vagyonőrzés','SZ-OR',TRUE,TRUE) RETURNING [id]"))
        Dim f = Torzs("ÜgyfélSzerződésekToolStripMenuItem")
        Dim a = Adatlap(f)
        ' Searchable combos take the customer and item ids, and the date picker takes a Date,
        ' matching the branches in Kitolt.
        Kitolt(a, "Számlázási név", nUgyfel, "Szerződés száma", "SZ-2026/1", "Szolgáltatás", nSzolg, "Számlázási időszak első napja", New Date(2026, 1, 1))
        p.UI(Sub()
                 ' The service location is a usr_CimAdat field, so its inner text boxes are set
                 ' directly; Kitolt would only set the container's Text.
                 Dim h = CType(Mezo(a, "Szolgáltatás helye"), usr_CimAdat)
                 h.txt_Telepules.Text = "Zalaegerszeg"
                 h.txt_Cim.Text = "Fő út 3."
             End Sub)
        Assert.Equal("", Rendben(a))
        a = Adatlap(f)
        Kitolt(a, "Számlázási név", nUgyfel, "Szerződés száma", "SZ-2026/1")
        ' The same customer with the same contract number is rejected, so the number must be
        ' unique.
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        ' The start date is formatted with to_char, so the comparison does not depend on the
        ' client's date format.
        Assert.Equal("Őrzött Kft.|SZ-2026/1|Vagyonőrzés|2026-01-01|Zalaegerszeg|Fő út 3.", Sorok("SELECT u.[Számlázási név],s.[Szerződés száma],t.[Megnevezés],to_char(s.[Számlázási időszak első napja],'YYYY-MM-DD'),s.[Szolgáltatás helye település],s.[Szolgáltatás helye cím] FROM pt_t_ugyfel_szerzodes s " &
                                                                                             "JOIN pt_t_ugyfel u ON u.[id]=s.[pt_t_ugyfel_id] JOIN pt_t_tetel t ON t.[id]=s.[pt_t_tetel_id Szolgáltatás]"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_02_05_Ugyfel_megjegyzes_fizetesi_mod_szamlazas_modja()
        ' Notes, default payment mode and invoice delivery mode of a customer, followed by a Mégse
        ' check that nothing unsaved is stored.
        Dim l = UjUgyfel("Megjegyzett Zrt.")
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Számlázási név").Value) = "Megjegyzett Zrt.")))
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Megjegyzett Zrt.")
        Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        p.UI(Sub()
                 a.txt_Megjegyzes.Text = "Csak előre utalással."
                 a.chk_MegjegyzesJelenjenmeg.Checked = True
                 a.txt_BeszallitoiAdatok.Text = "Szállítói kódunk: 77"
                 ' A felhasználó választása: a fizetési mód határideje is átjön.
                 a.cmb_AlapertelmezettFizetesiMod.SelectedIndex = a.cmb_AlapertelmezettFizetesiMod.FindStringExact("Utalás")
                 ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the
                 ' protected handler is invoked through reflection. Otherwise the payment mode's
                 ' deadline would not be copied, which the fifth column below checks.
                 GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a.cmb_AlapertelmezettFizetesiMod, {EventArgs.Empty})
                 a.rdo_SzamlaModjaEDI.Checked = True
             End Sub)
        ' Choosing EDI enables the EDI parameter panel.
        Assert.True(p.UI(Function() a.pnl_EDIparameterek.Enabled))
        p.UI(Sub()
                 a.txt_UgyfelEdiKodja.Text = "5990000000001"
                 a.rdo_SzamlaModjaEszamla.Checked = True
             End Sub)
        ' Switching to e-invoice disables the EDI panel and enables the delivery email box. The
        ' EDI code typed before is still saved.
        Assert.Equal("False|True", p.UI(Function() a.pnl_EDIparameterek.Enabled & "|" & a.txt_SzamlaTovabbitasEmail.Enabled))
        p.UI(Sub() a.txt_SzamlaTovabbitasEmail.Text = "szamla@example.com")
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        ' The fifth column compares the customer's deadline days with those of the chosen payment
        ' mode, so "True" means the deadline was copied.
        Assert.Equal("Csak előre utalással.|True|Szállítói kódunk: 77|Utalás|True|True|szamla@example.com|5990000000001",
                     Sorok("SELECT u.[Megjegyzés],u.[Megjegyzés megjelenítése bizonylat készítésekor],u.[Beszállítói adataink],f.[Fizetési mód],u.[Alapértelmezett fizetési határidő napokban]=f.[Alapértelmezett fizetési határidő napokban]," &
                           "u.[Elektronikus számla kiállítása],u.[Számlatovábbítás email],u.[EDI kód] FROM pt_t_ugyfel u JOIN pt_t_fizetesimod f ON f.[id]=u.[Alapértelmezett fizetési mód id] WHERE u.[Számlázási név]='Megjegyzett Zrt.'"))
        ' Mégsem: a módosítás nem kerül mentésre.
        a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        ' The reopened form shows the saved e-invoice mode. The note typed afterwards is thrown
        ' away by Mégse.
        Assert.True(p.UI(Function() a.rdo_SzamlaModjaEszamla.Checked))
        p.UI(Sub() a.txt_Megjegyzes.Text = "eldobott")
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal("Csak előre utalással.", CStr(p.SqlErtek("SELECT [Megjegyzés] FROM pt_t_ugyfel WHERE [Számlázási név]='Megjegyzett Zrt.'")))
        Bezar(l)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_07_Email_es_SMS_az_ugyfelnek()
        ' Email and SMS links on the customer form. The results depend on whether mail and SMS
        ' sending are set up, and each case is checked.
        Dim l = UjUgyfel("Levelező Kft.")
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Számlázási név").Value) = "Levelező Kft.")))
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Levelező Kft.")
        Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        ' Email cím nélkül nincs kinek küldeni.
        p.UI(Sub() MostProgram.Kattint(a.lnk_EmailKuldes))
        Assert.NotEqual("", p.UI(Function() a.ErrorProvider1.GetError(a.txt_Email)))
        p.UI(Sub() a.txt_Email.Text = "levelezo@pelda.example")
        p.Indit(Sub() MostProgram.Kattint(a.lnk_EmailKuldes))
        ' The outcome depends on the stored SMTP server setting. When it is empty, the program
        ' asks whether to set it up, and answering No leaves no email form open.
        If p.UI(Function() CStr(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", ""))) = "" Then
            ' A levelezőszerver (Fájl / Beállítások / Email) nincs megadva: a program felajánlja a beállítását.
            p.Valasz("email küldéshez kötelezően szükséges adatok nincsenek megadva", DialogResult.No)
            Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_X_EmailKuldese)().Where(Function(x) x.Visible).ToList()))
        Else
            ' Beállított szerverrel a levél ablaka az ügyfél címével nyílik.
            Dim m = p.Ablak(Of frm_X_EmailKuldese)()
            Assert.Equal("levelezo@pelda.example", p.UI(Function() CStr(m.lst_EmailCimlista.Items(0))))
            p.UI(Sub() m.cmd_Megsem.PerformClick())
        End If
        ' SMS: a szöveg bekérése az ügyfél (első) telefonszámával; a küldés a szolgáltatóé.
        p.Indit(Sub() MostProgram.Kattint(a.LinkLabel5))
        If p.UI(Function() pt.SmsKuldesBeallitva(True)) Then
            Dim sms = p.Ablak(Of frm_x_SmsSzovegBekeresEsKuldes)()
            Assert.Contains("301234567", p.UI(Function() sms.cmb_Telefonszam.Text))
            p.UI(Sub() sms.cmd_Megsem.PerformClick())
        Else
            p.Valasz("SMS küldés nincs beállítva", DialogResult.OK)
        End If
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Bezar(l)
        p.NincsHiba()
    End Sub

    ' SMS az ügyfélnek szóközökkel írt belföldi számára, háromszor egymás után: a szolgáltató (a rögzített
    ' címe helyett helyi fogadó, amely a kapcsolatot nyitva hagyja) mindegyiket a szám számjegyeivel kapja,
    ' és az SMS napló is azt őrzi.
    <Fact>
    Public Sub J_CRM_07_SMS_szokozokkel_irt_telefonszamra()
        ' The local responder answers every request with "result=OK". Registering SmsAtjaro for
        ' the provider's fixed address sends the program's requests to it while cCel is set.
        Using atjaro As New HttpValaszolo(Function(k) "result=OK")
            Net.WebRequest.RegisterPrefix(SmsAtjaro.Cim, New SmsAtjaro())
            SmsAtjaro.cCel = atjaro.Url
            Try
                p.Beallitas(Sub(b)
                                ' The provider is chosen by its list text, and the stored
                                ' credentials make SMS sending count as set up for this test.
                                b.set_sql_cmb_SmsSzolgaltato.SelectedIndex = b.set_sql_cmb_SmsSzolgaltato.FindStringExact("Bip! Kampámy")
                                b.set_sql_txt_SmsEmailFelhasznalonev.Text = "sms@pelda.example"
                                b.set_sql_txt_SmsJelszo.Text = "sms-jelszo"
                            End Sub)
                Dim l = UjUgyfel("SMS Címzett Kft.")
                ' The phone number is written with spaces straight into the database, the form a
                ' user might have typed.
                p.Sql("UPDATE pt_t_ugyfel SET [Telefon]='06 20 333 4444' WHERE [Számlázási név]='SMS Címzett Kft.'")
                ' Three sends in a row on new forms. Each must reach the responder, so a
                ' connection left open by one send must not block the next.
                For n = 1 To 3
                    Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "SMS Címzett Kft.")
                    Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
                    p.Indit(Sub() MostProgram.Kattint(a.LinkLabel5))
                    Dim sms = p.Ablak(Of frm_x_SmsSzovegBekeresEsKuldes)()
                    Assert.Equal("06 20 333 4444", p.UI(Function() sms.cmb_Telefonszam.Text))
                    p.UI(Sub() sms.txt_SmsSzovege.Text = "Megérkezett a rendelése. " & n)
                    p.Indit(Sub() sms.cmd_Rendben.PerformClick())
                    p.Varj(Function() p.UI(Function() sms.IsDisposed OrElse Not sms.Visible), 60)
                    ' Waiting for the request count to reach n ties each assert to the request of
                    ' the current round.
                    p.Varj(Function() atjaro.Keresek.Count = n)
                    ' The request carries the number as digits only: "06 20 333 4444" becomes
                    ' 06203334444.
                    Assert.Contains("&number=06203334444&", atjaro.Keresek.Last())
                    ' The SMS log stores the same digits-only number for the message of this
                    ' round, looked up by its text.
                    Assert.Equal("06203334444", CStr(p.SqlErtek("SELECT [Telefonszám] FROM pt_sms_naplo WHERE [Üzenet szövege]=?", "Megérkezett a rendelése. " & n)))
                    p.UI(Sub() a.cmd_Megsem.PerformClick())
                Next
                Bezar(l)
                ' The provider is set back to "Nincs" at the end, but the cleanup in Finally only
                ' clears the redirect.
                p.Beallitas(Sub(b) b.set_sql_cmb_SmsSzolgaltato.SelectedIndex = b.set_sql_cmb_SmsSzolgaltato.FindStringExact("Nincs"))
            Finally
                ' The prefix registration stays in WebRequest's process-wide table. Clearing cCel
                ' makes SmsAtjaro pass later requests to their real address.
                SmsAtjaro.cCel = Nothing
            End Try
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_09_Webes_jelszo_es_belepesi_adatok_levele()
        ' Web password: without one the credentials email is refused; a mismatched pair is
        ' rejected, a matching one is stored as MD5, and the email contains it.
        Dim l = UjUgyfel("Webvásárló Bt.")
        p.Varj(Function() p.UI(Function() l.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("Számlázási név").Value) = "Webvásárló Bt.")))
        Kijelol(l.Usr_datagridview1.DataGridView1, "Számlázási név", "Webvásárló Bt.")
        Dim a = UgyfelAdatlap(Sub() l.cmd_Modositas.PerformClick())
        ' Jelszó nélkül nincs mit elküldeni.
        p.UI(Sub() a.txt_Email.Text = "vasarlo@pelda.example")
        ' The credentials link puts the "no web password" error on itself and sends nothing.
        p.UI(Sub() MostProgram.Kattint(a.LinkLabel3))
        Assert.Contains("nincs webes jelszava", p.UI(Function() a.ErrorProvider1.GetError(a.LinkLabel3)))
        ' First round: the two boxes differ, and the message is confirmed. Second round: both hold
        ' the same password, which is saved.
        For Each c In {"Masik123", "Titok123"}
            p.Indit(Sub() MostProgram.Kattint(a.lnk_WebesJelszoMegvaltoztatasa))
            Dim j = p.Ablak(Of frm_t_Ugyfel_Adatlap_WebesJelszoMegvaltoztatasa)()
            p.UI(Sub()
                     j.txt_Jelszo1.Text = "Titok123"
                     j.txt_Jelszo2.Text = c
                 End Sub)
            p.Indit(Sub() j.cmd_Rendben.PerformClick())
            If c = "Masik123" Then p.Valasz("a két beírt jelszó nem egyezik", DialogResult.OK)
            p.Varj(Function() p.UI(Function() j.IsDisposed OrElse Not j.Visible))
        Next
        ' The comparison runs in SQL, and its Boolean result comes back as the string "True" once
        ' the hash matches.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [Webes jelszó MD5]=md5('Titok123') FROM pt_t_ugyfel WHERE [Számlázási név]='Webvásárló Bt.'")) = "True")
        p.Indit(Sub() MostProgram.Kattint(a.LinkLabel3))
        ' As in J_CRM_07, the outcome depends on whether an SMTP server is set up. With a server,
        ' the opened email must contain the password.
        If p.UI(Function() CStr(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", ""))) = "" Then
            p.Valasz("email küldéshez kötelezően szükséges adatok nincsenek megadva", DialogResult.No)
        Else
            Dim m = p.Ablak(Of frm_X_EmailKuldese)()
            Assert.Contains("Titok123", p.UI(Function() m.UsrRichText_Szoveg.RichTextBox1.Text))
            p.UI(Sub() m.cmd_Megsem.PerformClick())
        End If
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Bezar(l)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_CRM_16_Bemutato_Ugyfelhivo_modul_az_Ugyfelhivo_menut_engedi()
        ' The customer-caller module is switched off and then on in the demo module list. After
        ' each save both module checks read by pt.VanIlyenModul must follow the switch.
        For Each lBe In {False, True}
            p.Menu("SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem")
            Dim d = p.Ablak(Of frm_x_DemoModulokBeKiKapcsolasa)()
            p.UI(Sub() d.chklst_Modulok.SetItemChecked(d.chklst_Modulok.Items.IndexOf("Ügyfélhívó"), lBe))
            p.Indit(Sub() d.cmd_Rendben.PerformClick())
            p.Valasz("A beállítás mentve.", DialogResult.OK)
            ' And on two Booleans evaluates both checks, so both must be True when switched on and
            ' at least one False when switched off.
            Assert.Equal(lBe, p.UI(Function() pt.VanIlyenModul(65) And pt.VanIlyenModul(1000)))
        Next
        ' After a restart the main window's customer-caller menu item must be enabled, the
        ' module's last state being on.
        p.Ujrainditas()
        Assert.True(p.UI(Function() p.Foablak.ÜgyfélhívóToolStripMenuItem.Enabled))
        p.NincsHiba()
    End Sub

    ' A szolgáltatás kategóriák Felvitel / Módosítás gombja: a struktúra adatlap, a név, Rendben.
    Private Sub Kategoria(f As frm_t_Torzskarbantarto, cGomb As String, cNev As String, Optional lGyoker As Boolean = False)
        ' Chooses the button from the text "Felvitel"; any other value presses Modositas on the
        ' current row.
        p.Indit(Sub() If cGomb = "Felvitel" Then f.cmd_Felvitel.PerformClick() Else f.cmd_Modositas.PerformClick())
        Dim s = p.Ablak(Of frm_uh_szolgaltatas_struktura_adatlap)()
        p.UI(Sub()
                 ' The root option is ticked only when asked. Otherwise the new category goes
                 ' under the row selected in the list.
                 If lGyoker Then s.chk_UjGyokerElem.Checked = True
                 s.txt_SzolgaltatasKategoria.Text = cNev
                 s.cmd_Rendben.PerformClick()
             End Sub)
        ' An empty name is rejected with the "Kötelező adat hiányzik." error on the name label,
        ' and the form is cancelled so the wait below still ends.
        If cNev = "" Then
            Assert.Equal("Kötelező adat hiányzik.", p.UI(Function() s.ErrorProvider1.GetError(s.lbl_SzolgaltatasKategoria)))
            p.UI(Sub() s.cmd_Megsem.PerformClick())
        End If
        p.Varj(Function() p.UI(Function() s.IsDisposed OrElse Not s.Visible))
    End Sub

    <Fact>
    Public Sub J_CRM_16_Szolgaltatas_kategoriak_fa_utvonala_a_szolgaltatasoknal()
        ' Category paths: a root, a child, renaming the root, and a service whose full path is
        ' derived.
        Dim f = Torzs("SzolgáltatásKategóriákToolStripMenuItem")
        Dim g = f.Usr_datagridview1.DataGridView1
        ' An empty root name is rejected first, so the list still has no root when Ügyintézés is
        ' added.
        Kategoria(f, "Felvitel", "", True)
        Kategoria(f, "Felvitel", "Ügyintézés", True)
        Kijelol(g, "Szolgáltatás kategória megnevezés", "Ügyintézés")
        Kategoria(f, "Felvitel", "Lakossági")
        ' The child's stored path is the parent name, " / ", then its own name: "Ügyintézés /
        ' Lakossági".
        Assert.Equal("Ügyintézés / Lakossági", p.SqlErtek("SELECT [Útvonal] FROM pt_uh_szolgaltatas_kategoria WHERE [Szolgáltatás kategória megnevezés]='Lakossági'"))
        ' A szülő átnevezése az alkategória útvonalát is változtatja.
        Kijelol(g, "Szolgáltatás kategória megnevezés", "Ügyintézés")
        Kategoria(f, "Módosítás", "Ügyfélszolgálat")
        ' Renaming the parent rewrites the stored path of the child.
        Assert.Equal("Ügyfélszolgálat / Lakossági", p.SqlErtek("SELECT [Útvonal] FROM pt_uh_szolgaltatas_kategoria WHERE [Szolgáltatás kategória megnevezés]='Lakossági'"))
        Bezar(f)
        f = Torzs("SzolgáltatásokToolStripMenuItem")
        ' The service is placed by picking the category path as text.
        Felvisz(f, "Szolgáltatás megnevezés", "Csomagfelvétel", "Útvonal", "Ügyfélszolgálat / Lakossági")
        ' The view appends the service name to its category path with the same " / " separator.
        Assert.Equal("Ügyfélszolgálat / Lakossági / Csomagfelvétel", p.SqlErtek("SELECT [Szolgáltatás útvonal és megnevezés] FROM pt_v_uh_szolgaltatas WHERE [Szolgáltatás megnevezés]='Csomagfelvétel'"))
        Bezar(f)
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Adds a customer through UjUgyfel and closes the customer list it leaves open.
    ''' </summary>
    Private Sub UgyfelFelvitelUtanBezar(cNev As String)
        Bezar(UjUgyfel(cNev))
    End Sub

End Class

''' <summary>
''' Az SMS szolgáltató rögzített (https) címére menő kéréseket a program folyamatában a tesztben megadott
''' helyi fogadóhoz irányítja (cCel); cCel nélkül a kérés a valódi címre megy.
''' </summary>
Public Class SmsAtjaro
    Implements Net.IWebRequestCreate

    ''' <summary>
    ''' The provider's fixed address that is registered as the prefix this class handles.
    ''' </summary>
    Public Const Cim As String = "https://api.bipkampany.hu/"
    ''' <summary>
    ''' Target base address while a test sets it. Nothing lets requests through to the real address.
    ''' It is shared across all instances and threads.
    ''' </summary>
    Public Shared cCel As String

    ''' <summary>
    ''' Builds the actual request. CreateDefault is used instead of WebRequest.Create, so the call
    ''' does not come back to this registered creator.
    ''' </summary>
    Public Function Create(uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
        ' The leading slash of the path is trimmed and the rest is appended to cCel, so cCel has
        ' to end with its own separator. For a request path "/send?x=1" the new URI is cCel
        ' followed by "send?x=1".
        Return Net.WebRequest.CreateDefault(If(cCel Is Nothing, uri, New Uri(cCel & uri.PathAndQuery.TrimStart("/"c))))
    End Function
End Class
