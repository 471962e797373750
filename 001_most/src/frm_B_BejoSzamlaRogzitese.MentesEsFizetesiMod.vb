' Saves an incoming supplier invoice and keeps the payment-related controls of the entry form in
' step with each other. On save, the form is validated first and the VAT of each of the four rate
' rows is computed. One transaction then writes an optional filing record, the invoice header, one
' item per non-zero row and, when marked paid, a payment row. Only after a successful commit are
' the attached files, custom fields and cash desk payout written. Choosing a supplier sets the
' payment mode, which sets the due date, the paid flag and cash payment; the cash checkbox in turn
' drives the paid flag, the print option and the cash desk choice. The NAV link fills xSzamla,
' sNavSzamlaAdatok and the first four VAT rows.
Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A bejövő számla rögzítése egy tranzakcióban: iktatás (ha van csatolt fájl), fejléc, az ÁFA
    ''' soronkénti tételek (a nem nulla bruttójú sorok) és "Fizetve" esetén a kifizetés. Utána a
    ''' csatolt fájlok, az egyedi mezők és a pénztári kifizetés (kérésre bizonylatnyomtatással).
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If Usrcmb_Ugyfel.NincsKivalasztva Then Exit Sub
        If Not BejovoSzamlaSorszamaOk() Then Exit Sub
        If pt.TextBoxUres(txt_BejovoSzamlaSorszama_belso, ErrorProvider1, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_Penznem, ErrorProvider1, False, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_FizetesiMod, ErrorProvider1, False, lbl_FizetesiMod) Then Exit Sub
        ' The four arrays are parallel: index i always refers to the rate, gross,
        ' deductible-percent and VAT-journal controls of the same VAT row.
        Dim aAfa() As ComboBox = {cmb_AFAkulcs1, cmb_AFAkulcs2, cmb_AFAkulcs3, cmb_AFAkulcs4}
        Dim aBrutto() As NumericUpDown = {nud_Brutto1, nud_Brutto2, nud_Brutto3, nud_Brutto4}
        Dim aLevonhato() As NumericUpDown = {nud_LevonhatoSz1, nud_LevonhatoSz2, nud_LevonhatoSz3, nud_LevonhatoSz4}
        Dim aNaploKod() As ComboBox = {cmb_AFANaploKod1, cmb_AFANaploKod2, cmb_AFANaploKod3, cmb_AFANaploKod4}
        For i As Integer = 0 To 3
            ' A VAT rate is required only on rows with a non-zero gross value; empty rows are
            ' ignored here and in every later loop.
            If aBrutto(i).Value <> 0 AndAlso pt.ComboBoxUres(aAfa(i), ErrorProvider1, False, Nothing) Then Exit Sub
        Next
        If chk_PennztarbolKifizesse.Checked AndAlso pt.ComboBoxUres(cmb_Penztar, ErrorProvider1, False, Nothing) Then Exit Sub
        ' Attached files are filed into a filing book, so a book must be chosen. The tab holding
        ' it is brought forward so the error marker is visible.
        If Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count > 0 AndAlso pt.ComboBoxUres(cmb_IktatoKonyv, ErrorProvider1, False, Nothing) Then
            TabControl1.SelectedTab = TabPage2
            Exit Sub
        End If
        ' Missing required custom fields stop the save and show their tab.
        If Not Usr_EgyediMezok1.KotelezokRendben() Then
            TabControl1.SelectedTab = tp_egyedimezo
            Exit Sub
        End If
        ' Automatikus belső sorszámnál a mentés pillanatában érvényes következő számot kapja.
        If lBelsoSorszamAutomata Then txt_BejovoSzamlaSorszama_belso.Text = BelsoSzamlaSorszam()

        ' Soronként: ÁFA = bruttó / (100 + kulcs) * kulcs, levonható = ÁFA * levonható %.
        Dim aAfaErtek(3), aLevonhatoErtek(3) As Decimal
        ' Header totals are sums over the non-zero rows only.
        Dim nNetto, nAfa, nBrutto, nLevonhato As Decimal
        For i As Integer = 0 To 3
            If aBrutto(i).Value = 0 Then Continue For
            ' Gross includes VAT, so VAT is gross / (100 + rate) * rate, rounded to 2 decimals:
            ' gross 1270 at rate 27 gives 1270 / 127 * 27 = 270.00.
            aAfaErtek(i) = Math.Round(aBrutto(i).Value / (100 + pt.Sval(aAfa(i).SelectedValue)) * pt.Sval(aAfa(i).SelectedValue), 2)
            ' Deductible VAT is a percentage of the row's VAT: 270.00 at 50 % gives 135.00.
            aLevonhatoErtek(i) = Math.Round(aAfaErtek(i) * aLevonhato(i).Value / 100, 2)
            nBrutto += aBrutto(i).Value
            nAfa += aAfaErtek(i)
            nLevonhato += aLevonhatoErtek(i)
        Next
        ' Net is derived as gross minus summed VAT, never summed separately. This keeps the header
        ' net equal to the sum of the item nets written below (1270 - 270 = 1000).
        nNetto = nBrutto - nAfa
        Dim nUgyfel As Integer = Usrcmb_Ugyfel.SelectedValue
        ' The current user's id comes from the first row of dtPt_v_t_felhasznalo.
        Dim nFelhasznalo As Integer = pt.dtPt_v_t_felhasznalo.Rows(0)("id")

        ' Every exit after this point calls Dolgozom(Me, False) again, both on commit failure and
        ' at the end.
        pt.Dolgozom(Me, True)
        Dim nPt_doku_iktatas_id As Integer = 0
        ' The transaction is named after the button's tooltip text.
        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Rendben), IsolationLevel.ReadCommitted, Nothing)
        ' Without attached files no filing record is written, nPt_doku_iktatas_id stays 0, and the
        ' header stores 0 as its filing id.
        If Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count > 0 Then
            ' The new filing number is the highest number already in the chosen book plus one,
            ' read inside the transaction.
            Dim nSorszam As Integer = pt.Sval(pt.SQL.Sql2DataTableTranzakciobanP("SELECT MAX([Sorszám]) FROM pt_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id]=?", {CInt(pt.Sval(cmb_IktatoKonyv.SelectedValue))}).Rows(0)(0)) + 1
            Dim nCimzett As Integer = pt.Sval(cmb_CimzettFelhasznalo.SelectedValue)
            ' Direction is fixed at id 1. Látta a címzett is true when the user files to
            ' themselves. The supplier's invoice number becomes the external number (max 30
            ' chars), the subject is cut to 255 chars and the keywords stay blank.
            pt.SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas SET [Iktatás dátuma]=?,[Kelt]=?,[Sorszám]=?,[Csatolt dokumentumok száma]=?,[pt_t_felhasznalo_id]=?" &
                                   ",[Címzett pt_t_felhasznalo_id]=?,[Látta a címzett]=?,[pt_x_irany_id]=1,[pt_t_doku_iktatokonyv_id]=?,[Érkezés-küldés dátuma]=?" &
                                   ",[pt_t_ugyfel_id]=?,[Egyedi külső sorszám]=?,[Tárgy]=?,[Kulcsszó 1]='',[Kulcsszó 2]='',[Kulcsszó 3]='',[Szöveges feljegyzés]=?",
                                   {Today, dtp_Kelt.Value.Date, nSorszam, Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count, nFelhasznalo, nCimzett, nCimzett = nFelhasznalo,
                                    CInt(pt.Sval(cmb_IktatoKonyv.SelectedValue)), Today, nUgyfel, pt.SLeft(pt.Strim(txt_BejovoSzamlaSorszama.Text), 30), pt.SLeft(pt.Strim(cmb_IktatokonyvTargy.Text), 255),
                                    pt.Strim(txt_Megjegyzes.Text)}, nPt_doku_iktatas_id)
            ' The recipient gets a pt_doku_iktatas_kaptak row flagged as Címzett and not yet
            ' handled, linked by the id passed into the previous insert.
            pt.SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=?,[pt_t_felhasznalo_id]=?,[Dátum]=?,[Elintézve vagy átadva]=FALSE,[Címzett]=TRUE", {nPt_doku_iktatas_id, nCimzett, Today})
        End If

        ' The header stores the supplier's number cut to 20 chars and the supplier's billing name
        ' looked up by id. It also stores the first 3 chars of the currency text, the company's
        ' bookkeeping currency and the rate from the exchange-rate control. The header id passed
        ' last is what the item and payment inserts refer to.
        pt.SQL.Add2TransactionP("INSERT INTO pt_bejovoszamla_fej SET [Bizonylat belső sorszám]=?,[Bizonylat sorszám]=?,[Bizonylat tárgya]=?,[Költséghely]=?,[Megjegyzés]=?" &
                               ",[Kelt]=?,[Teljesítés dátuma]=?,[Fizetési határidő]=?,[Rögzítés dátuma]=?,[pt_doku_iktatas_id]=?,[pt_t_ugyfel_id]=?,[Ügyfél neve]=?" &
                               ",[Fizetési mód]=?,[pt_t_fizetesimod_id]=?,[Pénznem]=?,[Pénznem KV]=?,[Árfolyam]=?" &
                               ",[Bizonylat nettó érték]=?,[Bizonylat ÁFA érték]=?,[Bizonylat bruttó érték]=?,[Bizonylat levonható ÁFA]=?,[pt_t_felhasznalo_id]=?",
                               {pt.Strim(txt_BejovoSzamlaSorszama_belso.Text), pt.SLeft(pt.Strim(txt_BejovoSzamlaSorszama.Text), 20), pt.Strim(cmb_szamla_targya.Text), pt.Strim(cmb_Koltseghely.Text), pt.Strim(txt_Megjegyzes.Text),
                                dtp_Kelt.Value.Date, dtp_TeljesitesDatuma.Value.Date, dtp_FizetesiHatarido.Value.Date, Today, nPt_doku_iktatas_id, nUgyfel, pt.Strim(pt.Id2Megnevezes(nUgyfel, "pt_t_ugyfel", "Számlázási név")),
                                pt.Strim(cmb_FizetesiMod.Text), CInt(pt.Sval(cmb_FizetesiMod.SelectedValue)), pt.Strim(pt.SLeft(cmb_Penznem.Text, 3)), pt.Strim(pt.drPt_t_cegadatok("Könyvvezetés pénznem")), pt.Sval(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda),
                                nNetto, nAfa, nBrutto, nLevonhato, nFelhasznalo}, nPt_bejovoszamla_fej_id)
        ' Skipping zero rows exactly as in the totals loop keeps the item values summing to the
        ' header totals.
        For i As Integer = 0 To 3
            If aBrutto(i).Value = 0 Then Continue For
            pt.SQL.Add2TransactionP("INSERT INTO pt_bejovoszamla_tetel SET [pt_bejovoszamla_fej_id]=?,[ÁFA napló kód]=?,[ÁFA kulcs]=?,[Nettó érték]=?,[ÁFA érték]=?,[Bruttó érték]=?,[Levonható ÁFA]=?",
                                   {nPt_bejovoszamla_fej_id, pt.Strim(aNaploKod(i).Text), pt.Sval(aAfa(i).SelectedValue), aBrutto(i).Value - aAfaErtek(i), aAfaErtek(i), aBrutto(i).Value, aLevonhatoErtek(i)})
        Next
        ' A paid invoice is recorded as paid in full: the whole gross total, dated today.
        If chk_Fizetve.Checked Then
            pt.SQL.Add2TransactionP("INSERT INTO pt_bejovoszamla_kifizetett_osszegek SET [pt_bejovoszamla_fej_id]=?,[Kifizetett összeg]=?,[Kifizetetés dátuma]=?", {nPt_bejovoszamla_fej_id, nBrutto, Today})
        End If
        ' When the commit fails, the form stays open and nothing after this point is written: no
        ' files, no custom fields, no cash desk entry.
        If Not pt.SQL.EndTransaction() Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If

        ' Files are stored after the commit, outside the transaction, under D_ + 8-digit filing id
        ' + _ + 3-digit index from 1. For id 42 that gives D_00000042_001, D_00000042_002. When no
        ' files are attached the loop does not run, so id 0 is never used here.
        For n As Integer = 0 To Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count - 1
            pt.SaveFile2Database(Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items(n), -1, "D_" & Format(nPt_doku_iktatas_id, "00000000") & "_" & Format(n + 1, "000"))
        Next
        ' Custom field values are keyed by the newly created header id, so this must follow the
        ' commit.
        Usr_EgyediMezok1.KiirasAdatbazisba(nPt_bejovoszamla_fej_id)
        ' The print checkbox state is remembered as its integer CheckState, under the form name
        ' plus control name.
        pt.RegWrite(Me.Name & "_" & chk_PenztarbizonylatNyomtatasa.Name, CStr(CInt(chk_PenztarbizonylatNyomtatasa.CheckState)))
        If chk_PennztarbolKifizesse.Checked Then
            ' The cash desk entry is for the full gross total. A positive returned receipt number
            ' means it was created, and only then is printing offered.
            Dim nPenztarbizonylat As Integer = pt_hazipenztar.KpPenztarBeKi(cmb_Penztar.SelectedValue, Usrcmb_Ugyfel.Text, "Bejövő számla kifizetése", txt_BejovoSzamlaSorszama.Text, "", nBrutto, -1)
            If nPenztarbizonylat > 0 And chk_PenztarbizonylatNyomtatasa.Checked Then pt_PenztarbizonylatNyomtatasa.PenztarbizonylatNyomtatasa(nPenztarbizonylat)
        End If
        pt.Dolgozom(Me, False)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txt_BejovoSzamlaSorszama_LostFocus(sender As Object, e As EventArgs) Handles txt_BejovoSzamlaSorszama.LostFocus
        ' Leaving an empty number field does not trigger the duplicate check; the save path checks
        ' it anyway.
        If txt_BejovoSzamlaSorszama.Text <> "" Then BejovoSzamlaSorszamaOk()
    End Sub

    Private Sub txt_BejovoSzamlaSorszama_TextChanged(sender As Object, e As EventArgs) Handles txt_BejovoSzamlaSorszama.TextChanged
        ' Any edit clears the error marker set by the number check.
        ErrorProvider1.SetError(txt_BejovoSzamlaSorszama, "")
    End Sub

    ''' <summary>
    ''' Kézzel begépelt belső sorszámot a mentés már nem számolja újra.
    ''' </summary>
    Private Sub txt_BejovoSzamlaSorszama_belso_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_BejovoSzamlaSorszama_belso.KeyUp
        lBelsoSorszamAutomata = False
    End Sub

    Private Sub txt_BejovoSzamlaSorszama_belso_TextChanged(sender As Object, e As EventArgs) Handles txt_BejovoSzamlaSorszama_belso.TextChanged
        ' Editing clears a previous "required" marker on the internal number.
        ErrorProvider1.SetError(txt_BejovoSzamlaSorszama_belso, "")
    End Sub

    ''' <summary>
    ''' A szállító törzsben beállított alapértelmezett fizetési módja, és a már megadott számlaszám
    ''' ismételt ellenőrzése erre a szállítóra.
    ''' </summary>
    Private Sub Usrcmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usrcmb_Ugyfel.SelectedValueChanged
        ' Nothing is looked up until a real supplier is selected.
        If Usrcmb_Ugyfel.SelectedValue <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Alapértelmezett fizetési mód id] FROM pt_t_ugyfel WHERE [id]=? LIMIT 1", {Usrcmb_Ugyfel.SelectedValue})
        ' The supplier's default is applied only when it is a positive id and the payment mode
        ' list is filled.
        If dt.Rows.Count = 1 AndAlso pt.Sval(dt.Rows(0)(0)) > 0 AndAlso cmb_FizetesiMod.Items.Count > 0 Then
            cmb_FizetesiMod.SelectedValue = CInt(dt.Rows(0)(0))
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
            ' dependent settings are applied explicitly.
            FizetesiModBeallitasai()
        End If
        If txt_BejovoSzamlaSorszama.Text <> "" Then BejovoSzamlaSorszamaOk()
    End Sub

    Private Sub cmb_FizetesiMod_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_FizetesiMod.SelectionChangeCommitted
        ' Only a user's choice reaches this handler; code-driven changes call
        ' FizetesiModBeallitasai directly.
        FizetesiModBeallitasai()
    End Sub

    ''' <summary>
    ''' A fizetési mód törzs szerint: határidő a kelttől számolva, "Számlát állítsa kifizetettre" esetén
    ''' fizetve, "Befizetés pénztárba" esetén pénztárból kifizetés (ha a pénztár modul elérhető).
    ''' </summary>
    Private Sub FizetesiModBeallitasai()
        If cmb_FizetesiMod.SelectedIndex < 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Alapértelmezett fizetési határidő napokban],[Számlát állítsa kifizetettre],[Befizetés pénztárba] FROM pt_t_fizetesimod WHERE [id]=? LIMIT 1", {CInt(pt.Sval(cmb_FizetesiMod.SelectedValue))})
        If dt.Rows.Count = 0 Then Exit Sub
        ' The due date is the invoice date plus the mode's default days, for example Kelt plus 8
        ' days.
        dtp_FizetesiHatarido.Value = dtp_Kelt.Value.Date.AddDays(pt.Sval(dt.Rows(0)(0)))
        chk_Fizetve.Checked = pt.BVal(dt.Rows(0)(1))
        ' Cash payment is only switched when the checkbox is enabled; when it is disabled, its
        ' EnabledChanged handler keeps it unchecked.
        If chk_PennztarbolKifizesse.Enabled Then chk_PennztarbolKifizesse.Checked = pt.BVal(dt.Rows(0)(2))
    End Sub

    Private Sub cmb_AFAkulcs4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFAkulcs4.SelectedIndexChanged
        ' Recomputes the displayed bookkeeping-currency gross and VAT of row 4 from that row's
        ' rate and gross.
        Afaszamolas(cmb_AFAkulcs4, nud_Brutto4, txt_BruttoKonyvvezetesiPenznem4, txt_AFAErtekeKonyvvezetesiPenznem4)
    End Sub

    Private Sub nud_Brutto4_ValueChanged(sender As Object, e As EventArgs) Handles nud_Brutto4.ValueChanged
        ' A gross change on row 4 recomputes the same row's displayed values.
        Afaszamolas(cmb_AFAkulcs4, nud_Brutto4, txt_BruttoKonyvvezetesiPenznem4, txt_AFAErtekeKonyvvezetesiPenznem4)
    End Sub

    Private Sub nud_LevonhatoSz1_ValueChanged(sender As Object, e As EventArgs) Handles nud_LevonhatoSz1.ValueChanged
        ' A deductible-percent change recomputes row 1, passing that row's rate, gross and two
        ' display boxes.
        Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
    End Sub

    Private Sub nud_LevonhatoSz2_ValueChanged(sender As Object, e As EventArgs) Handles nud_LevonhatoSz2.ValueChanged
        ' Same recomputation for row 2.
        Afaszamolas(cmb_AFAkulcs2, nud_Brutto2, txt_BruttoKonyvvezetesiPenznem2, txt_AFAErtekeKonyvvezetesiPenznem2)
    End Sub

    Private Sub nud_LevonhatoSz3_ValueChanged(sender As Object, e As EventArgs) Handles nud_LevonhatoSz3.ValueChanged
        ' Same recomputation for row 3.
        Afaszamolas(cmb_AFAkulcs3, nud_Brutto3, txt_BruttoKonyvvezetesiPenznem3, txt_AFAErtekeKonyvvezetesiPenznem3)
    End Sub

    Private Sub nud_LevonhatoSz4_ValueChanged(sender As Object, e As EventArgs) Handles nud_LevonhatoSz4.ValueChanged
        ' Same recomputation for row 4.
        Afaszamolas(cmb_AFAkulcs4, nud_Brutto4, txt_BruttoKonyvvezetesiPenznem4, txt_AFAErtekeKonyvvezetesiPenznem4)
    End Sub

    Private Sub txt_Megjegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.GotFocus
        ' Többsoros megjegyzésben az ENTER új sort kezd, nem rögzít.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_Megjegyzes_LostFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.LostFocus
        ' Restores ENTER as save once the note field loses focus, pairing with the GotFocus
        ' handler.
        Me.AcceptButton = cmd_Rendben
    End Sub

    ''' <summary>
    ''' Pénztárból kifizetett számla fizetettnek számít; a kiadási bizonylat nyomtatása csak ekkor választható.
    ''' </summary>
    Private Sub chk_PennztarbolKifizesse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_PennztarbolKifizesse.CheckedChanged
        ' The print option is available only while paying from the cash desk; unchecking also
        ' disables it.
        chk_PenztarbizonylatNyomtatasa.Enabled = chk_PennztarbolKifizesse.Checked
        If Not chk_PennztarbolKifizesse.Checked Then Exit Sub
        chk_Fizetve.Checked = True
        ' With exactly one cash desk and none selected, that one is chosen automatically.
        If cmb_Penztar.SelectedIndex < 0 And cmb_Penztar.Items.Count = 1 Then cmb_Penztar.SelectedIndex = 0
    End Sub

    Private Sub chk_PennztarbolKifizesse_EnabledChanged(sender As Object, e As EventArgs) Handles chk_PennztarbolKifizesse.EnabledChanged
        ' A disabled cash-payment checkbox is always unchecked, which through CheckedChanged also
        ' disables the print option.
        If Not chk_PennztarbolKifizesse.Enabled Then chk_PennztarbolKifizesse.Checked = False
    End Sub

    Private Sub cmb_Penztar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penztar.SelectedIndexChanged
        ' A felhasználó által választott pénztár a pénztárból kifizetést jelenti.
        If cmb_Penztar.Focused And cmb_Penztar.SelectedIndex >= 0 And chk_PennztarbolKifizesse.Enabled Then chk_PennztarbolKifizesse.Checked = True
    End Sub

    ''' <summary>
    ''' A tárgy lista az iktatókönyv korábbi tárgyaiból; a beírt tárgy megmarad.
    ''' </summary>
    Private Sub cmb_IktatoKonyv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_IktatoKonyv.SelectedIndexChanged
        If cmb_IktatoKonyv.SelectedIndex < 0 Then Exit Sub
        ' The subject typed so far is kept, because refilling the list would replace it.
        Dim cTargy As String = cmb_IktatokonyvTargy.Text
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Tárgy] FROM pt_doku_iktatas WHERE [Tárgy]<>'' AND [pt_t_doku_iktatokonyv_id]=" & pt.Sval(cmb_IktatoKonyv.SelectedValue) & " ORDER BY [Tárgy]", cmb_IktatokonyvTargy, Nothing, False, "", "Összes")
        cmb_IktatokonyvTargy.Text = cTargy
    End Sub

    Private Sub lnk_DokuCsatolasMindigEzLegyen_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_DokuCsatolasMindigEzLegyen.LinkClicked
        ' Stores the current filing book, recipient and subject as defaults under
        ' form-name_control-name keys.
        pt.RegWrite_AB(Me.Name & "_" & cmb_IktatoKonyv.Name, pt.Sval(cmb_IktatoKonyv.SelectedValue), False, 0)
        pt.RegWrite_AB(Me.Name & "_" & cmb_CimzettFelhasznalo.Name, pt.Sval(cmb_CimzettFelhasznalo.SelectedValue), False, 0)
        pt.RegWrite_AB(Me.Name & "_" & cmb_IktatokonyvTargy.Name, cmb_IktatokonyvTargy.Text, False, 0)
    End Sub

    ''' <summary>
    ''' A szállító egy számlája a NAV Online Számla rendszeréből: fejléc adatok és az ÁFA összesítő
    ''' első négy sora (kulcs, bruttó érték), a számla képe a NAV fülön.
    ''' </summary>
    Private Sub lnk_NavLeker_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NavLeker.LinkClicked
        Dim nUjUgyfel As Integer = 0
        ' Passes -1 when no supplier is selected. The call may return a newly created supplier id
        ' in nUjUgyfel.
        If Not pt_nav.BejovoUgyfelEgySzamlajanakKivalasztasaHaVan(IIf(Usrcmb_Ugyfel.SelectedValue > 0, Usrcmb_Ugyfel.SelectedValue, -1), xSzamla, nUjUgyfel) Then Exit Sub
        If IsNothing(xSzamla) Then Exit Sub
        pt.Dolgozom(Me, True)
        If nUjUgyfel > 0 Then
            ' The supplier list is refilled first, so the new supplier exists in it before being
            ' selected.
            FillUgyfelCombo(Usrcmb_Ugyfel, False)
            Usrcmb_Ugyfel.SelectedValue = nUjUgyfel
        End If
        ' The parsed header data is kept in sNavSzamlaAdatok and then applied to the controls.
        sNavSzamlaAdatok = pt_nav.NavSzamlaXml2nav_osz_szamlaadatok(xSzamla)
        NavSzamlaAdatokAlapjanVezerlokBeallitasa(sNavSzamlaAdatok)
        Dim s As pt_nav.nav_osz_szamlaosszesito = pt_nav.NavSzamlaXml2nav_osz_szamlaosszesito(xSzamla)
        Dim aAfa() As ComboBox = {cmb_AFAkulcs1, cmb_AFAkulcs2, cmb_AFAkulcs3, cmb_AFAkulcs4}
        Dim aBrutto() As NumericUpDown = {nud_Brutto1, nud_Brutto2, nud_Brutto3, nud_Brutto4}
        If Not IsNothing(s.aAfak) Then
            ' At most four VAT summary lines fit the form: with five lines only indexes 0-3 are
            ' used.
            For i As Integer = 0 To Math.Min(UBound(s.aAfak), 3)
                pt.CmbSelect(aAfa(i), s.aAfak(i).cAfaNeve, True)
                ' The form works with gross values, so net + VAT is entered (1000 + 270 = 1270).
                ' Setting Value raises that row's ValueChanged handler where one exists.
                aBrutto(i).Value = CDec(s.aAfak(i).nNetto + s.aAfak(i).nAfa)
            Next
        End If
        ' Shows the invoice XML on the NAV tab.
        Usr_NavOnlineSzamlaXmlNezo1.Ini(xSzamla)
        pt.Dolgozom(Me, False)
    End Sub

End Class
