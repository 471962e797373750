' Loads, validates and saves one customer record and keeps the address fields in step with each
' other. Loading is deferred: becoming visible enables tmr_Load, whose tick fills the pick lists
' and then either reads customer nID or applies new-customer defaults, and sets lLoaded only at
' the very end. The lookup handlers for duplicate names, postcode and settlement completion, and
' the tax-number flag reset do nothing until lLoaded is set, so values written during loading do
' not trigger them. nID greater than 0 means an existing customer; saving an insert moves the new
' id into nID and nPt_t_ugyfel_id_uj. While the postal-address-same-as-billing box is checked,
' billing edits are mirrored into the postal fields and copied once more before saving. Delivery
' addresses, the web password and envelope printing all require a saved customer (nID greater than
' 0).
Partial Public Class frm_t_Ugyfel_Adatlap
    Inherits System.Windows.Forms.Form

    Private Sub frm_t_Ugyfel_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Each time the form becomes visible the timer is enabled again, and the tick disables it
        ' as its first step, so loading runs once per showing.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' A választólisták feltöltése, majd módosításnál (nID) az ügyfél adatai, új ügyfélnél az
    ''' alapértékek (Magyarország, alapértelmezett fizetési mód). A hívó által előre beírt név megmarad.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        ' The label is refreshed immediately so it is painted before the slow list queries block
        ' the UI thread.
        lbl_BetoltesFolymatban.Visible = True
        lbl_BetoltesFolymatban.Refresh()
        ' Any name the opener put in the box is kept here and written back for a new customer
        ' after the lists are filled; for an existing customer the stored name replaces it.
        Dim cNev As String = txt_Ugyfelneve.Text
        ' The billing and postal country lists are filled by the same query, so both offer the
        ' same countries.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ország] FROM pt_t_telepules ORDER BY [Ország]", cmb_Orszag, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ország] FROM pt_t_telepules ORDER BY [Ország]", cmb_Orszag_p, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod WHERE [Aktív]=TRUE ORDER BY [Fizetési mód]", cmb_AlapertelmezettFizetesiMod, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Árkategória]", cmb_Arkategoria, Nothing, True, "", "Nincs")
        ' The display text joins the currency, a space (CHR(32)) and the account number, and ORDER
        ' BY 1 sorts by that joined text.
        pt.SQL.Sql2ComboBox("SELECT [Pénznem]||CHR(32)||[Bankszámlaszám],[id] FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE ORDER BY 1", cmb_AlapertelmezettPenznem, Nothing, True, "", "Nincs")
        ' The custom fields are bound to nID before the record is read, also for a new customer
        ' whose nID is 0 or less.
        Usr_EgyediMezok1.Ini("pt_t_ugyfel", "id", nID)

        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_t_ugyfel WHERE [id]=? LIMIT 1", {nID}, False)
        ' The Else branch runs both for a new customer and when the id matches no row, so a
        ' missing record opens with the new-customer defaults.
        If nID > 0 And dt.Rows.Count = 1 Then
            With dt.Rows(0)
                txt_Ugyfelkod.Text = pt.Strim(.Item("Ügyfélkód"), "", False)
                txt_Ugyfelneve.Text = pt.Strim(.Item("Számlázási név"), "", False)
                cmb_Orszag.Text = pt.Strim(.Item("Számlázási ország"), "", False)
                cmb_Irszam.Text = pt.Strim(.Item("Számlázási irányítószám"), "", False)
                cmb_Telepules.Text = pt.Strim(.Item("Számlázási település"), "", False)
                txt_Cim.Text = pt.Strim(.Item("Számlázási cím"), "", False)
                ' The box is checked when both the postal name and postal address are empty, or
                ' when the postal name, address, settlement and postcode all equal the billing
                ' values; the postal country is not compared. Checking it fires the CheckedChanged
                ' handler, which copies the billing fields into the postal ones.
                chk_PostacimAzonosSzamlazassal.Checked = pt.Strim(.Item("Postázási név"), "", False) & pt.Strim(.Item("Postázási cím"), "", False) = "" Or
                    (pt.Strim(.Item("Postázási név"), "", False) = txt_Ugyfelneve.Text And pt.Strim(.Item("Postázási cím"), "", False) = txt_Cim.Text And
                     pt.Strim(.Item("Postázási település"), "", False) = cmb_Telepules.Text And pt.Strim(.Item("Postázási irányítószám"), "", False) = cmb_Irszam.Text)
                ' Only a separate postal address is loaded into the postal fields; otherwise they
                ' already hold the copied billing values.
                If Not chk_PostacimAzonosSzamlazassal.Checked Then
                    txt_Ugyfelneve_p.Text = pt.Strim(.Item("Postázási név"), "", False)
                    cmb_Orszag_p.Text = pt.Strim(.Item("Postázási ország"), "", False)
                    cmb_Irszam_p.Text = pt.Strim(.Item("Postázási irányítószám"), "", False)
                    cmb_Telepules_p.Text = pt.Strim(.Item("Postázási település"), "", False)
                    txt_Cim_p.Text = pt.Strim(.Item("Postázási cím"), "", False)
                End If
                txt_Adoszam.Text = pt.Strim(.Item("Adószám"), "", False)
                txt_EuAdoszam.Text = pt.Strim(.Item("Adószám közösségi"), "", False)
                txt_CsoportazonositoSzam.Text = pt.Strim(.Item("Csoportazonosító szám"), "", False)
                txt_CegjegyzekSzama.Text = pt.Strim(.Item("Cégjegyzék száma"), "", False)
                txt_SzemelyiIgazolvanySzama.Text = pt.Strim(.Item("Személyi igazolvány száma"), "", False)
                txt_AdoazonositoJele.Text = pt.Strim(.Item("Adóazonosító jele"), "", False)
                txt_Foglalkozas.Text = pt.Strim(.Item("Foglalkozás"), "", False)
                txt_KapcsolattartoNeve.Text = pt.Strim(.Item("Kapcsolattartó neve"), "", False)
                txt_Telefon.Text = pt.Strim(.Item("Telefon"), "", False)
                txt_Email.Text = pt.Strim(.Item("Email"), "", False)
                txt_Megjegyzes.Text = pt.Strim(.Item("Megjegyzés"), "", False)
                chk_MegjegyzesJelenjenmeg.Checked = pt.BVal(.Item("Megjegyzés megjelenítése bizonylat készítésekor"))
                txt_BeszallitoiAdatok.Text = pt.Strim(.Item("Beszállítói adataink"), "", False)
                txt_FokonyviSzam.Text = pt.Strim(.Item("Főkönyvi szám"), "", False)
                txt_SzallitoKodPartnerRenszereben.Text = pt.Strim(.Item("Szállító kód a partner rendszerében"), "", False)
                chk_FolyamatosSzolgaltatastVeszIgenybe.Checked = pt.BVal(.Item("Folyamatos szolgáltatást vesz igénybe"))
                ' A stored payment-mode id of 0 means "none". The combo is then left unselected
                ' and the box is checked instead.
                chk_AlapertelmezettFizetesiModNincs.Checked = pt.Sval(.Item("Alapértelmezett fizetési mód id")) = 0
                If Not chk_AlapertelmezettFizetesiModNincs.Checked Then pt.CmbSelectByValue(cmb_AlapertelmezettFizetesiMod, pt.Sval(.Item("Alapértelmezett fizetési mód id")))
                ' The day count is capped at the control's Maximum, because a NumericUpDown throws
                ' when Value is set above it. Example: with a Maximum of 365, a stored 400 shows
                ' as 365.
                nud_AlapertelmezettFizetesihataridoNapokban.Value = Math.Min(pt.Sval(.Item("Alapértelmezett fizetési határidő napokban")), nud_AlapertelmezettFizetesihataridoNapokban.Maximum)
                chk_CsakEzzelFizetesiModdal.Checked = pt.BVal(.Item("Alapértelmezett fizetési mód kötelező használata"))
                nud_KedvezmenySzazalek.Value = pt.Sval(.Item("Kedvezmény százaléka"))
                chk_KedvezmenyCsakSzamlanKeruljonLevonasra.Checked = pt.BVal(.Item("Kedvezmény csak a számlán legyen egyben levonva"))
                pt.CmbSelectByValue(cmb_Arkategoria, pt.Sval(.Item("pt_t_arkategoria_csoport_id")))
                pt.CmbSelectByValue(cmb_AlapertelmezettPenznem, pt.Sval(.Item("Alapértelmezett pt_t_penznemekesbankszamlak_id")))
                txt_BankSzamlaszam.Text = pt.Strim(.Item("Ügyfél bankszámla száma"), "", False)
                txt_BankNeve.Text = pt.Strim(.Item("Ügyfél bank neve"), "", False)
                txt_BankSWIFT.Text = pt.Strim(.Item("Ügyfél bank SWIFT"), "", False)
                txt_bankIBAN.Text = pt.Strim(.Item("Ügyfél bank IBAN"), "", False)
                chk_ElsoPeldanyKuldeseEmailben.Checked = pt.BVal(.Item("Ügyfél példány küldése emailben"))
                ' The stored transmission mode is an index into SzamlaModjai; for example, 3
                ' checks rdo_SzamlaModjaEDI.
                SzamlaModjai()(pt.Sval(.Item("Számla továbbítás módja"))).Checked = True
                ' The electronic-invoice flag wins over the stored mode and checks the e-invoice
                ' radio.
                If pt.BVal(.Item("Elektronikus számla kiállítása")) Then rdo_SzamlaModjaEszamla.Checked = True
                txt_SzamlaTovabbitasEmail.Text = pt.Strim(.Item("Számlatovábbítás email"), "", False)
                txt_UgyfelEdiKodja.Text = pt.Strim(.Item("EDI kód"), "", False)
                txt_UgyfelEdiKodja_fogadashoz.Text = pt.Strim(.Item("EDI kód fogadáshoz"), "", False)
                txt_UgyfelEdiKodja_kuldeshez.Text = pt.Strim(.Item("Számlabefogadó GLN"), "", False)
                chk_EditesztUzemmod.Checked = pt.BVal(.Item("EDI teszt üzemmód"))
                chk_WebaruhazbaBelephet.Checked = pt.BVal(.Item("Webes regisztráció"))
                chk_Aktiv.Checked = pt.BVal(.Item("Aktív"))
            End With
        Else
            ' New customers default to Hungary as the billing country.
            cmb_Orszag.Text = "Magyarország"
            If cNev <> "" Then txt_Ugyfelneve.Text = cNev
            ' Only the first payment method flagged as the default for new customers is used.
            ' Without such a row, the payment method and its deadline keep their initial values.
            Dim dtFm As DataTable = pt.SQL.Sql2DataTable("SELECT [id],[Alapértelmezett fizetési határidő napokban] FROM pt_t_fizetesimod WHERE [Új ügyfél esetén ez az alapértelmezett]=TRUE LIMIT 1", False, Nothing)
            If dtFm.Rows.Count = 1 Then
                pt.CmbSelectByValue(cmb_AlapertelmezettFizetesiMod, dtFm.Rows(0)("id"))
                nud_AlapertelmezettFizetesihataridoNapokban.Value = Math.Min(pt.Sval(dtFm.Rows(0)(1)), nud_AlapertelmezettFizetesihataridoNapokban.Maximum)
            End If
        End If
        ' The webshop group is usable only when pt.VanIlyenModul(105, False) returns True.
        grp_Webaruhaz.Enabled = pt.VanIlyenModul(105, False)
        grp_SzallitasiCimek.Enabled = nID > 0 ' szállítási cím a már rögzített ügyfélhez vehető fel
        ' The delivery-address grid is filled for the current nID.
        SzallitasiCimekMutatasa()
        ' Applied explicitly because the radio states set above may not fire the two wired
        ' CheckedChanged handlers.
        SzamlaModjaBeallitasa()
        ' Set only after every field is filled, so the handlers guarded by lLoaded ignore the
        ' programmatic changes made above.
        lLoaded = True
        lbl_BetoltesFolymatban.Visible = False
        pt.Dolgozom(Me, False)
        ' Focus goes to the name box once loading has finished.
        txt_Ugyfelneve.Focus()
    End Sub

    ''' <summary>
    ''' Az ügyfél adatainak mentése (új ügyfélnél felvitel), egyedi mezői és a településtörzs frissítése.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Checks run in the order name, tax number, email format, required custom fields. Each
        ' failure switches to the tab that holds the field, and no data is written.
        If pt.TextBoxUres(txt_Ugyfelneve, ErrorProvider1, Nothing) Then
            TabControl1.SelectedTab = TabPage1
            Exit Sub
        End If
        If Not AdoszamRendben() Then
            TabControl1.SelectedTab = TabPage1
            Exit Sub
        End If
        If Not pt.EmailErvenyes(txt_Email.Text, True) Then
            TabControl1.SelectedTab = TabPage1
            pt.SetError(txt_Email, ErrorProvider1, pt_dic.x("Hibás email cím formátum."))
            Exit Sub
        End If
        If Not Usr_EgyediMezok1.KotelezokRendben() Then
            TabControl1.SelectedTab = egyedimezo
            Exit Sub
        End If
        ' Copying again before saving keeps the postal columns equal to the billing ones even if a
        ' billing value changed without reaching a mirroring handler, for example a country typed
        ' without a selection change.
        If chk_PostacimAzonosSzamlazassal.Checked Then PostacimMasolasa()

        ' One SET list serves both INSERT and UPDATE. The ? placeholders must stay in exactly the
        ' order of aErtekek, and the id is added last only for the UPDATE's WHERE. The
        ' last-modified time comes from NOW() in both cases.
        Dim c As String = IIf(nID > 0, "UPDATE pt_t_ugyfel SET ", "INSERT INTO pt_t_ugyfel SET ") &
            "[Ügyfélkód]=?,[Számlázási név]=?," &
            "[Számlázási ország]=?,[Számlázási irányítószám]=?,[Számlázási település]=?,[Számlázási cím]=?," &
            "[Postázási név]=?,[Postázási ország]=?,[Postázási irányítószám]=?,[Postázási település]=?,[Postázási cím]=?," &
            "[Adószám]=?,[Adószám közösségi]=?,[Csoportazonosító szám]=?," &
            "[Cégjegyzék száma]=?,[Személyi igazolvány száma]=?,[Adóazonosító jele]=?,[Foglalkozás]=?," &
            "[Kapcsolattartó neve]=?,[Telefon]=?,[Email]=?," &
            "[Megjegyzés]=?,[Megjegyzés megjelenítése bizonylat készítésekor]=?," &
            "[Beszállítói adataink]=?,[Főkönyvi szám]=?,[Szállító kód a partner rendszerében]=?," &
            "[Folyamatos szolgáltatást vesz igénybe]=?," &
            "[Alapértelmezett fizetési mód id]=?," &
            "[Alapértelmezett fizetési határidő napokban]=?," &
            "[Alapértelmezett fizetési mód kötelező használata]=?," &
            "[Kedvezmény százaléka]=?,[Kedvezmény csak a számlán legyen egyben levonva]=?," &
            "[pt_t_arkategoria_csoport_id]=?,[Alapértelmezett pt_t_penznemekesbankszamlak_id]=?," &
            "[Ügyfél bankszámla száma]=?,[Ügyfél bank neve]=?,[Ügyfél bank SWIFT]=?,[Ügyfél bank IBAN]=?," &
            "[Ügyfél példány küldése emailben]=?," &
            "[Elektronikus számla kiállítása]=?,[Számla továbbítás módja]=?,[Számlatovábbítás email]=?," &
            "[EDI kód]=?,[EDI kód fogadáshoz]=?,[Számlabefogadó GLN]=?," &
            "[EDI teszt üzemmód]=?,[Webes regisztráció]=?," &
            "[Aktív]=?,[Utolsó módosítás időpontja]=NOW()" &
            IIf(nID > 0, " WHERE [id]=?", "")
        ' Some values are cut with SLeft: the customer code and both tax numbers to 30 characters,
        ' the supplier data to 255. The payment mode is stored as 0 when "none" is checked. The
        ' transmission mode is the index of the checked radio in SzamlaModjai, and Array.FindIndex
        ' gives -1 when none is checked.
        Dim aErtekek As New List(Of Object) From {pt.SLeft(pt.Strim(txt_Ugyfelkod.Text), 30), pt.Strim(txt_Ugyfelneve.Text),
            pt.Strim(cmb_Orszag.Text), pt.Strim(cmb_Irszam.Text), pt.Strim(cmb_Telepules.Text), pt.Strim(txt_Cim.Text),
            pt.Strim(txt_Ugyfelneve_p.Text), pt.Strim(cmb_Orszag_p.Text), pt.Strim(cmb_Irszam_p.Text), pt.Strim(cmb_Telepules_p.Text), pt.Strim(txt_Cim_p.Text),
            pt.SLeft(pt.Strim(txt_Adoszam.Text), 30), pt.SLeft(pt.Strim(txt_EuAdoszam.Text), 30), pt.Strim(txt_CsoportazonositoSzam.Text),
            pt.Strim(txt_CegjegyzekSzama.Text), pt.Strim(txt_SzemelyiIgazolvanySzama.Text), pt.Strim(txt_AdoazonositoJele.Text), pt.Strim(txt_Foglalkozas.Text),
            pt.Strim(txt_KapcsolattartoNeve.Text), pt.Strim(txt_Telefon.Text), pt.Strim(txt_Email.Text),
            pt.Strim(txt_Megjegyzes.Text), chk_MegjegyzesJelenjenmeg.CheckState = CheckState.Checked,
            pt.SLeft(pt.Strim(txt_BeszallitoiAdatok.Text), 255), pt.Strim(txt_FokonyviSzam.Text), pt.Strim(txt_SzallitoKodPartnerRenszereben.Text),
            chk_FolyamatosSzolgaltatastVeszIgenybe.CheckState = CheckState.Checked,
            CInt(IIf(chk_AlapertelmezettFizetesiModNincs.Checked, 0, pt.Sval(cmb_AlapertelmezettFizetesiMod.SelectedValue))),
            nud_AlapertelmezettFizetesihataridoNapokban.Value,
            chk_CsakEzzelFizetesiModdal.CheckState = CheckState.Checked,
            nud_KedvezmenySzazalek.Value, chk_KedvezmenyCsakSzamlanKeruljonLevonasra.CheckState = CheckState.Checked,
            CInt(pt.Sval(cmb_Arkategoria.SelectedValue)), CInt(pt.Sval(cmb_AlapertelmezettPenznem.SelectedValue)),
            pt.Strim(txt_BankSzamlaszam.Text), pt.Strim(txt_BankNeve.Text), pt.Strim(txt_BankSWIFT.Text), pt.Strim(txt_bankIBAN.Text),
            chk_ElsoPeldanyKuldeseEmailben.CheckState = CheckState.Checked,
            rdo_SzamlaModjaEszamla.Checked, Array.FindIndex(SzamlaModjai(), Function(r) r.Checked), pt.Strim(txt_SzamlaTovabbitasEmail.Text),
            pt.Strim(txt_UgyfelEdiKodja.Text), pt.Strim(txt_UgyfelEdiKodja_fogadashoz.Text), pt.Strim(txt_UgyfelEdiKodja_kuldeshez.Text),
            chk_EditesztUzemmod.CheckState = CheckState.Checked, chk_WebaruhazbaBelephet.CheckState = CheckState.Checked,
            chk_Aktiv.CheckState = CheckState.Checked}
        If nID > 0 Then aErtekek.Add(nID)
        Dim nUjId As Integer = 0
        ' Any result other than one affected row keeps the form open, with nID and the dialog
        ' result unchanged.
        If pt.SQL.Sql2ExecuteP(c, aErtekek.ToArray, False, nUjId) <> 1 Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        ' For an insert the new id comes back in nUjId. It must be in nID before the custom fields
        ' and the settlement register are updated, because both calls take this id.
        If nID <= 0 Then nID = nUjId
        nPt_t_ugyfel_id_uj = nID
        Usr_EgyediMezok1.KiirasAdatbazisba(nID)
        pt.TelepulesTorzsAktualizalUgyfelAlapjan(nID)
        pt.Dolgozom(Me, False)
        ' OK tells the opener that the record was saved, while Cancel from cmd_Megsem_Click tells
        ' it that nothing was saved.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Név, cím, postázási cím"

    ''' <summary>
    ''' Azonos postázási cím esetén a postázási mezők a számlázásiakat követik.
    ''' </summary>
    Private Sub PostacimMasolasa()
        txt_Ugyfelneve_p.Text = txt_Ugyfelneve.Text
        cmb_Orszag_p.Text = cmb_Orszag.Text
        cmb_Irszam_p.Text = cmb_Irszam.Text
        cmb_Telepules_p.Text = cmb_Telepules.Text
        txt_Cim_p.Text = txt_Cim.Text
    End Sub

    Private Sub chk_PostacimAzonosSzamlazassal_CheckedChanged(sender As Object, e As EventArgs) Handles chk_PostacimAzonosSzamlazassal.CheckedChanged
        ' l is True when the postal address is separate; the postal controls are editable only
        ' then.
        Dim l As Boolean = Not chk_PostacimAzonosSzamlazassal.Checked
        txt_Ugyfelneve_p.Enabled = l
        cmb_Orszag_p.Enabled = l
        cmb_Irszam_p.Enabled = l
        cmb_Telepules_p.Enabled = l
        txt_Cim_p.Enabled = l
        ' Switching the box on overwrites any postal values already typed with the billing ones.
        If chk_PostacimAzonosSzamlazassal.Checked Then PostacimMasolasa()
    End Sub

    ''' <summary>
    ''' A név másik ügyfélnél is szerepel: figyelmeztető jel a mező mellett.
    ''' </summary>
    Private Sub txt_Ugyfelneve_TextChanged(sender As Object, e As EventArgs) Handles txt_Ugyfelneve.TextChanged
        ' The mirroring runs before the lLoaded check, so it also follows the name written during
        ' loading.
        If chk_PostacimAzonosSzamlazassal.Checked Then txt_Ugyfelneve_p.Text = txt_Ugyfelneve.Text
        If Not lLoaded Then Exit Sub
        ' Counts other customers with exactly this billing name; for a new customer nID is 0 or
        ' less, so every row is compared. Example: typing the name of an existing customer shows
        ' the warning picture. The query runs on every text change once loading has finished.
        pct_EgyediErtek_UgyfelNeve.Visible = pt.Sval(pt.SQL.Sql2DataTableP("SELECT COUNT(*) FROM pt_t_ugyfel WHERE [Számlázási név]=? AND [id]<>?", {pt.Strim(txt_Ugyfelneve.Text), nID}, False).Rows(0)(0)) > 0
    End Sub

    Private Sub txt_Ugyfelneve_p_TextChanged(sender As Object, e As EventArgs) Handles txt_Ugyfelneve_p.TextChanged
        ' Typing in the postal name clears any error mark on it.
        ErrorProvider1.SetError(txt_Ugyfelneve_p, "")
    End Sub

    Private Sub txt_Cim_TextChanged(sender As Object, e As EventArgs) Handles txt_Cim.TextChanged
        If chk_PostacimAzonosSzamlazassal.Checked Then txt_Cim_p.Text = txt_Cim.Text
    End Sub

    Private Sub txt_Cim_p_TextChanged(sender As Object, e As EventArgs) Handles txt_Cim_p.TextChanged
        ErrorProvider1.SetError(txt_Cim_p, "")
    End Sub

    ''' <summary>
    ''' Az ország irányítószámai és települései kerülnek a választólistákba; a beírt érték megmarad.
    ''' </summary>
    Private Sub TelepulesListak(cmbOrszag As ComboBox, cmbIrszam As ComboBox, cmbTelepules As ComboBox)
        ' The typed postcode and settlement are kept because refilling the combos would replace
        ' their text; both are written back afterwards.
        Dim cIrszam As String = cmbIrszam.Text, cTelepules As String = cmbTelepules.Text
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Irányítószám] FROM pt_t_telepules WHERE [Ország]='" & pt.SqlT(cmbOrszag.Text) & "' ORDER BY [Irányítószám]", cmbIrszam, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Település neve] FROM pt_t_telepules WHERE [Ország]='" & pt.SqlT(cmbOrszag.Text) & "' ORDER BY [Település neve]", cmbTelepules, Nothing, False, "", "Összes")
        cmbIrszam.Text = cIrszam
        cmbTelepules.Text = cTelepules
    End Sub

    ''' <summary>
    ''' Irányítószámhoz a település (üres vagy nem illő település esetén) a településtörzsből.
    ''' </summary>
    Private Sub TelepulesIrszamAlapjan(cmbOrszag As ComboBox, cmbIrszam As ComboBox, cmbTelepules As ComboBox)
        ' Does nothing before loading has finished or when the postcode is empty.
        If Not lLoaded Or pt.Strim(cmbIrszam.Text, "", False) = "" Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Település neve] FROM pt_t_telepules WHERE [Ország]=? AND [Irányítószám]=? ORDER BY [Település neve]", {pt.Strim(cmbOrszag.Text), pt.Strim(cmbIrszam.Text)}, False)
        ' An unknown postcode leaves the settlement untouched.
        If dt.Rows.Count = 0 Then Exit Sub
        For Each r As DataRow In dt.Rows
            ' If the current settlement is one of those listed for this postcode, it is kept.
            If pt.Strim(r(0), "", False) = cmbTelepules.Text Then Exit Sub
        Next
        ' Otherwise the alphabetically first settlement is set. Example: for a postcode listed
        ' with "A" and "B", a box holding "B" stays "B", and one holding "X" becomes "A".
        cmbTelepules.Text = pt.Strim(dt.Rows(0)(0), "", False)
    End Sub

    ''' <summary>
    ''' Településhez az irányítószám, ha a településnek egy irányítószáma van és az nincs még megadva.
    ''' </summary>
    Private Sub IrszamTelepulesAlapjan(cmbOrszag As ComboBox, cmbIrszam As ComboBox, cmbTelepules As ComboBox)
        If Not lLoaded Or pt.Strim(cmbTelepules.Text, "", False) = "" Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT DISTINCT [Irányítószám] FROM pt_t_telepules WHERE [Ország]=? AND [Település neve]=?", {pt.Strim(cmbOrszag.Text), pt.Strim(cmbTelepules.Text)}, False)
        ' A postcode is filled in only when the settlement has exactly one and the postcode box is
        ' empty. A settlement with three postcodes, or a postcode already typed, leaves the box as
        ' it is.
        If dt.Rows.Count = 1 And pt.Strim(cmbIrszam.Text, "", False) = "" Then cmbIrszam.Text = pt.Strim(dt.Rows(0)(0), "", False)
    End Sub

    Private Sub cmb_Orszag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Orszag.SelectedIndexChanged
        TelepulesListak(cmb_Orszag, cmb_Irszam, cmb_Telepules)
        ' Only the billing country is mirrored to the postal country, and only while the addresses
        ' are the same.
        If chk_PostacimAzonosSzamlazassal.Checked Then cmb_Orszag_p.Text = cmb_Orszag.Text
    End Sub

    Private Sub cmb_Orszag_p_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Orszag_p.SelectedIndexChanged
        TelepulesListak(cmb_Orszag_p, cmb_Irszam_p, cmb_Telepules_p)
    End Sub

    ''' <summary>
    ''' Billing postcode changes also recopy the whole postal set, whereas the postal handlers below
    ''' never touch the billing fields.
    ''' </summary>
    Private Sub cmb_Irszam_Valtozott(sender As Object, e As EventArgs) Handles cmb_Irszam.LostFocus, cmb_Irszam.SelectedIndexChanged
        TelepulesIrszamAlapjan(cmb_Orszag, cmb_Irszam, cmb_Telepules)
        If chk_PostacimAzonosSzamlazassal.Checked Then PostacimMasolasa()
    End Sub

    Private Sub cmb_Irszam_p_LostFocus(sender As Object, e As EventArgs) Handles cmb_Irszam_p.LostFocus
        ' The postal postcode reacts only to LostFocus, not to a list selection as the billing
        ' postcode does.
        TelepulesIrszamAlapjan(cmb_Orszag_p, cmb_Irszam_p, cmb_Telepules_p)
    End Sub

    Private Sub cmb_Telepules_Valtozott(sender As Object, e As EventArgs) Handles cmb_Telepules.LostFocus, cmb_Telepules.SelectedIndexChanged
        ' A settlement picked from the list or left by the user may fill in an empty postcode,
        ' which is then mirrored as well.
        IrszamTelepulesAlapjan(cmb_Orszag, cmb_Irszam, cmb_Telepules)
        If chk_PostacimAzonosSzamlazassal.Checked Then PostacimMasolasa()
    End Sub

    Private Sub cmb_Telepules_p_Valtozott(sender As Object, e As EventArgs) Handles cmb_Telepules_p.LostFocus, cmb_Telepules_p.SelectedIndexChanged
        IrszamTelepulesAlapjan(cmb_Orszag_p, cmb_Irszam_p, cmb_Telepules_p)
    End Sub

#End Region

#Region "Adószám, megjegyzések, fizetés"

    ''' <summary>
    ''' Belföldi ügyfél megadott adószáma 12345678-1-12 formátumú legyen, hacsak nincs jelölve,
    ''' hogy a hibajelzés ellenére rendben van.
    ''' </summary>
    Private Function AdoszamRendben() As Boolean
        ' An empty tax number, or a checked override box, is accepted without any format check.
        If pt.Strim(txt_Adoszam.Text, "", False) = "" Or chk_AdoszaobvoZoizve.Checked Then Return True
        ' Only customers whose billing country counts as Hungary are checked; every other country
        ' passes.
        If Not pt.MagyarOrszag(cmb_Orszag.Text) Then Return True
        If pt.MagyarAdoszam(txt_Adoszam.Text) Then Return True
        ' The error text ends with Label6's text.
        pt.SetError(txt_Adoszam, ErrorProvider1, pt_dic.x("Hibás adószám formátum.") & " " & Label6.Text)
        Return False
    End Function

    Private Sub txt_Adoszam_LostFocus(sender As Object, e As EventArgs) Handles txt_Adoszam.LostFocus
        ' The return value is ignored here; leaving the box only shows or clears the error mark.
        AdoszamRendben()
    End Sub

    Private Sub txt_Adoszam_TextChanged(sender As Object, e As EventArgs) Handles txt_Adoszam.TextChanged
        ' Új adószámra a korábbi "Adószám jó!" jelölés nem érvényes.
        ErrorProvider1.SetError(txt_Adoszam, "")
        ' Guarded by lLoaded, so a tax number written during loading does not uncheck the override
        ' box.
        If lLoaded Then chk_AdoszaobvoZoizve.Checked = False
    End Sub

    Private Sub lnk_NavAfaAlanyokWebesKeresese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NavAfaAlanyokWebesKeresese.LinkClicked
        ' Opens whatever target is stored as this link's tooltip text.
        Process.Start(ToolTip1.GetToolTip(lnk_NavAfaAlanyokWebesKeresese))
    End Sub

    ''' <summary>
    ''' Többsoros mezőkben az ENTER új sort kezd, nem rögzít.
    ''' </summary>
    Private Sub TobbsorosMezo_GotFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.GotFocus, txt_BeszallitoiAdatok.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub TobbsorosMezo_Leave(sender As Object, e As EventArgs) Handles txt_Megjegyzes.Leave, txt_BeszallitoiAdatok.Leave
        ' Leaving a multi-line box makes cmd_Rendben the accept button again, so ENTER saves from
        ' the other fields.
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub txt_BeszallitoiAdatok_TextChanged(sender As Object, e As EventArgs) Handles txt_BeszallitoiAdatok.TextChanged
        ' A mező 255 karakteres; a túllépést jelezzük.
        If txt_BeszallitoiAdatok.Text.Length > 255 Then
            pt.SetError(txt_BeszallitoiAdatok, ErrorProvider1, pt_dic.x("Legfeljebb 255 karakter."))
        Else
            ErrorProvider1.SetError(txt_BeszallitoiAdatok, "")
        End If
    End Sub

    ''' <summary>
    ''' Fizetési mód választásakor a határidő a fizetési mód alapértelmezett napjai, és a "Ne legyen
    ''' beállítva" jelölés megszűnik.
    ''' </summary>
    Private Sub cmb_AlapertelmezettFizetesiMod_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_AlapertelmezettFizetesiMod.SelectionChangeCommitted
        ' Choosing a method clears the "none" box, and the deadline takes the method's default
        ' days, capped at the control's Maximum.
        chk_AlapertelmezettFizetesiModNincs.Checked = False
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Alapértelmezett fizetési határidő napokban] FROM pt_t_fizetesimod WHERE [id]=? LIMIT 1", {CInt(pt.Sval(cmb_AlapertelmezettFizetesiMod.SelectedValue))}, False)
        If dt.Rows.Count = 1 Then nud_AlapertelmezettFizetesihataridoNapokban.Value = Math.Min(pt.Sval(dt.Rows(0)(0)), nud_AlapertelmezettFizetesihataridoNapokban.Maximum)
    End Sub

#End Region

#Region "Számlázás módja"

    ''' <summary>
    ''' A számla továbbításának módjai a [Számla továbbítás módja] mező értéke (0, 1, …) szerinti sorrendben.
    ''' </summary>
    Private Function SzamlaModjai() As RadioButton()
        ' The order here is both read when loading and written as the stored index when saving, so
        ' reordering the array changes the meaning of values already stored.
        Return {rdo_SzamlaModjaNormal, rdo_SzamlaModjaEszamla, rdo_SzamlaModjaTavszamla, rdo_SzamlaModjaEDI, rdo_SzamlaModjaEmailbenPdf}
    End Function

    Private Sub SzamlaModjaBeallitasa()
        ' The EDI settings are enabled only for the EDI mode; the transmission email is enabled
        ' for every mode except the normal one.
        pnl_EDIparameterek.Enabled = rdo_SzamlaModjaEDI.Checked
        txt_SzamlaTovabbitasEmail.Enabled = Not rdo_SzamlaModjaNormal.Checked
        lbl_SzamlatovabbitasEmail.Enabled = txt_SzamlaTovabbitasEmail.Enabled
    End Sub

    ''' <summary>
    ''' Only the EDI and Normal radios are wired. That is enough because SzamlaModjaBeallitasa reads
    ''' only these two, and a switch between other modes leaves both unchanged.
    ''' </summary>
    Private Sub rdo_SzamlaModjaEDI_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SzamlaModjaEDI.CheckedChanged
        SzamlaModjaBeallitasa()
    End Sub

    Private Sub rdo_SzamlaModjaNormal_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SzamlaModjaNormal.CheckedChanged
        SzamlaModjaBeallitasa()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://most.zaldavik.example/elektronikus_szamla")
    End Sub

    Private Sub lnk_EdiKodMiEz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiKodMiEz.LinkClicked
        Process.Start("http://edi.example/edi_elektronikus_adatcsere_modul")
    End Sub

#End Region

#Region "Szállítási címek"

    Private Sub SzallitasiCimekMutatasa()
        ' Lists only this customer's delivery addresses; the trailing id column is what
        ' GetID("id") reads for the edit and delete links.
        usrgrd_SzallitasiCimek.Adatfeltoltes("SELECT [Szállítási cím megnevezése],[Név],[Ország],[Irányítószám],[Helység],[Cím],[Kapcsolattartó neve],[Telefon],[EDI kód],[Email(ek)],[Email címre bizonylat küldése],[Alapértelmezett],[id] " &
                                             "FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & nID & " ORDER BY [Szállítási cím megnevezése]",
                                             {"Szállítási cím megnevezése", "Név", "Ország", "Irányítószám", "Helység", "Cím", "Kapcsolattartó neve", "Telefon", "EDI kód", "Email(ek)", "Email címre bizonylat küldése", "Alapértelmezett"},
                                             "", Nothing, Nothing, "pt_t_ugyfel_szallitasicim")
    End Sub

    ''' <summary>
    ''' Új szállítási cím az ügyfél számlázási adataival; a sor a táblázatban szerkeszthető.
    ''' </summary>
    Private Sub lnk_SzallCimUj_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SzallCimUj.LinkClicked
        ErrorProvider1.Clear()
        ' A delivery address needs the saved customer id.
        If nID <= 0 Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Előbb az ügyfél adatait rögzíteni kell."))
            Exit Sub
        End If
        ' The new row is filled from the billing values currently on screen, saved or not. Its
        ' label is the settlement and address joined with a space, and the country and postcode
        ' are cut to 50 characters.
        pt.SQL.Sql2ExecuteP("INSERT INTO pt_t_ugyfel_szallitasicim SET [pt_t_ugyfel_id]=?,[Szállítási cím megnevezése]=?,[Név]=?,[Ország]=?,[Irányítószám]=?,[Helység]=?,[Cím]=?,[Email(ek)]=?",
                           {nID, pt.Strim(cmb_Telepules.Text & " " & txt_Cim.Text), pt.Strim(txt_Ugyfelneve.Text), pt.SLeft(pt.Strim(cmb_Orszag.Text), 50), pt.SLeft(pt.Strim(cmb_Irszam.Text), 50),
                            pt.Strim(cmb_Telepules.Text), pt.Strim(txt_Cim.Text), pt.Strim(txt_Email.Text)})
        usrgrd_SzallitasiCimek.AdatFrissites(True)
    End Sub

    Private Sub lnk_SzallCimModositasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SzallCimModositasa.LinkClicked
        If usrgrd_SzallitasiCimek.GetID("id") <= 0 Then Exit Sub
        With usrgrd_SzallitasiCimek.DataGridView1
            ' Moves to the first cell of the current row and opens it for editing, so changes are
            ' made directly in the grid.
            .CurrentCell = .CurrentRow.Cells(0)
            .Focus()
            .BeginEdit(True)
        End With
    End Sub

    Private Sub lnk_SzallCimTorles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SzallCimTorles.LinkClicked
        Dim nSzallcimId As Integer = usrgrd_SzallitasiCimek.GetID("id")
        If nSzallcimId <= 0 Then Exit Sub
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_SzallCimTorles)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The customer id in the WHERE clause limits the delete to an address of this customer.
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_t_ugyfel_szallitasicim WHERE [id]=? AND [pt_t_ugyfel_id]=?", {nSzallcimId, nID})
        usrgrd_SzallitasiCimek.AdatFrissites(True)
    End Sub

#End Region

#Region "Webáruház"

    ''' <summary>
    ''' Az ügyfél webáruházas jelszava: kétszer beírva, a felhasználók jelszavához hasonlóan titkosítva
    ''' (a belépési adatok levelébe visszafejthetően) és MD5 kivonattal tárolódik.
    ''' </summary>
    Private Sub lnk_WebesJelszoMegvaltoztatasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WebesJelszoMegvaltoztatasa.LinkClicked
        ErrorProvider1.Clear()
        ' The password belongs to a stored customer row, so a saved customer is required.
        If nID <= 0 Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Előbb az ügyfél adatait rögzíteni kell."))
            Exit Sub
        End If
        Dim f As New frm_t_Ugyfel_Adatlap_WebesJelszoMegvaltoztatasa
        f.Text = lnk_WebesJelszoMegvaltoztatasa.Text
        If pt.ShowForm(f, Nothing, Me, Nothing, True, True) <> DialogResult.OK Then Exit Sub
        ' An empty first entry or two different entries store nothing.
        If f.txt_Jelszo1.Text = "" Or f.txt_Jelszo1.Text <> f.txt_Jelszo2.Text Then
            pt_MsgBox.MsgBox(pt_dic.x("A jelszó üres, vagy a két beírt jelszó nem egyezik. A jelszó nem változott."), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' The encrypted form and the MD5 hash are written in the same UPDATE.
        pt.SQL.Sql2ExecuteP("UPDATE pt_t_ugyfel SET [Webes jelszó]=?,[Webes jelszó MD5]=? WHERE [id]=?", {pt.EncryptData(f.txt_Jelszo1.Text), pt.Str2MD5(f.txt_Jelszo1.Text), nID})
    End Sub

    ''' <summary>
    ''' Levél az ügyfélnek a webáruházas belépés adataival (az email címe és a jelszava).
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_Email, ErrorProvider1, Nothing) Then Exit Sub
        ' Takes the first row's value, or Nothing when no row matches, for example for an unsaved
        ' customer, and passes it to DecryptData.
        Dim cJelszo As String = pt.DecryptData(pt.SQL.Sql2DataTableP("SELECT [Webes jelszó] FROM pt_t_ugyfel WHERE [id]=?", {nID}, False).Rows.Cast(Of DataRow).Select(Function(r) r(0)).FirstOrDefault())
        ' An empty result is taken to mean that no web password is set, and no email is sent.
        If cJelszo = "" Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Az ügyfélnek nincs webes jelszava (Webes jelszó megváltoztatása)."))
            Exit Sub
        End If
        ' A one-row table with an Email column holds the single recipient passed to
        ' EmailKuldesSok.
        Dim dt As New DataTable
        dt.Columns.Add("Email")
        dt.Rows.Add(txt_Email.Text)
        ' The body lists the email address as the user name and the decrypted password.
        pt.EmailKuldesSok(dt, pt_dic.x("Belépési adatok"), pt_dic.x("Felhasználónév") & ": " & pt.Strim(txt_Email.Text) & vbCrLf & pt_dic.x("Jelszó") & ": " & cJelszo, "")
    End Sub

#End Region

#Region "Kapcsolat az ügyféllel"

    Private Function ElsoTelefonszam() As String
        ' Returns the first entry of a semicolon-separated list; appending ";" still yields a
        ' first element for an empty box. Example: "1234; 5678" gives "1234", and "" gives "".
        Return Trim(Split(txt_Telefon.Text & ";", ";")(0))
    End Function

    Private Sub lnk_EmailKuldes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EmailKuldes.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_Email, ErrorProvider1, Nothing) Then Exit Sub
        Dim dt As New DataTable
        dt.Columns.Add("Email")
        dt.Rows.Add(txt_Email.Text)
        pt.EmailKuldesSok(dt, "", "", "")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ErrorProvider1.Clear()
        ' Each phone action stops early when its pt.VanIlyenModul check fails.
        If Not pt.VanIlyenModul(58) Then Exit Sub
        If pt.TextBoxUres(txt_Telefon, ErrorProvider1, Nothing) Then Exit Sub
        pt.UgyfelHivasaTelefonon(nID, ElsoTelefonszam())
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ErrorProvider1.Clear()
        If Not pt.VanIlyenModul(57) Then Exit Sub
        If Not pt.SmsKuldesBeallitva(False) Then Exit Sub
        If pt.TextBoxUres(txt_Telefon, ErrorProvider1, Nothing) Then Exit Sub
        pt.SmsSzovegBekeresEsKuldes(Me, ToolTip1, ElsoTelefonszam(), "", nID)
    End Sub

    ''' <summary>
    ''' A nyitott hívás adatlapjáról a hívó telefonszáma a telefonszámok közé kerül.
    ''' </summary>
    Private Sub lnk_Vonalban_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Vonalban.LinkClicked
        ErrorProvider1.Clear()
        ' Only the first open call-sheet form is used.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frm_Telefon_HivasAdatlap Then
                Dim cTel As String = Trim(CType(f, frm_Telefon_HivasAdatlap).txt_Hivotelefonszama.Text)
                ' An empty caller number stops the search and falls through to the "no call on
                ' line" error.
                If cTel = "" Then Exit For
                ' The number is added after a semicolon unless the box already contains it. The
                ' test is a substring search, so "1234" inside "91234" counts as present.
                If InStr(txt_Telefon.Text, cTel) = 0 Then txt_Telefon.Text = IIf(Trim(txt_Telefon.Text) = "", cTel, txt_Telefon.Text & ";" & cTel)
                Exit Sub
            End If
        Next
        pt.SetError(sender, ErrorProvider1, pt_dic.x("Nincs vonalban lévő hívás."))
    End Sub

    Private Sub cmd_Boritek_Click(sender As Object, e As EventArgs) Handles cmd_Boritek.Click
        ErrorProvider1.Clear()
        ' Envelope printing needs a saved customer id.
        If nID <= 0 Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Előbb az ügyfél adatait rögzíteni kell."))
            Exit Sub
        End If
        pt.BoritekNyomtatasa(nID)
    End Sub

#End Region

End Class
