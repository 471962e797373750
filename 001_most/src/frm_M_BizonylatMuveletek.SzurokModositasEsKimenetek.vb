' Handles the document list's filter controls, the item-edit and document-edit menus, document
' exports (PDF, NAV XML, remote print, signed e-invoice, e-mail) and the aggregated printed lists.
' Every filter change goes to FillGrid(False). Edit and export actions take the current header id
' from Get_pt_m_bizonylat_fej_id, or every selected id from the grid, and do nothing when it is
' zero or less. The quantity edit runs its updates inside one pt.SQL transaction and recalculates
' the header totals only when the commit succeeds. Long steps sit between pt.Dolgozom(Me, True)
' and pt.Dolgozom(Me, False), and the summary lists reuse the class-level filter text cW.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A betöltés a Shown eseményben fut; addig homokóra (a Shown végén kapcsol ki).
    ''' </summary>
    Private Sub frm_M_BizonylatMuveletek_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.Dolgozom(Me, True)
    End Sub

#Region "Szűrők"

    ''' <summary>
    ''' The date range, like every filter handler below, reloads the grid on each change, so several
    ''' quick edits cause one reload per change.
    ''' </summary>
    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid(False)
    End Sub

    Private Sub cmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfel.SelectedValueChanged
        FillGrid(False)
    End Sub

    Private Sub cmb_AFA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFA.SelectedIndexChanged
        FillGrid(False)
    End Sub

    Private Sub cmb_Atvett_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Atvett.SelectedIndexChanged
        FillGrid(False)
    End Sub

    Private Sub cmb_Teteles_ArukSzolgaltatasok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Teteles_ArukSzolgaltatasok.SelectedIndexChanged
        FillGrid(False)
    End Sub

    ''' <summary>
    ''' Háromállapotú szűrő (köztes: mindegy); a kattintás a bejelölt-köztes váltást is jelzi.
    ''' </summary>
    Private Sub chk_Teljesitheto_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Teljesitheto.CheckedChanged, chk_Teljesitheto.Click
        FillGrid(False)
    End Sub

    ''' <summary>
    ''' A főkönyvi számok listája az első használatkor töltődik a tételeken szereplő számokból.
    ''' </summary>
    Private Sub cmb_FokonyviSzam_GotFocus(sender As Object, e As EventArgs) Handles cmb_FokonyviSzam.GotFocus
        ' Acts as a load-once cache: while the list already has items, no query runs, so account
        ' numbers added later appear only after the form is reopened.
        If cmb_FokonyviSzam.Items.Count > 0 Then Exit Sub
        ' Only non-empty account numbers are listed, one row per distinct value, and the constant
        ' 0 fills the query's second column.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Főkönyvi szám],0 FROM pt_m_bizonylat_tetel WHERE [Főkönyvi szám]<>'' ORDER BY 1", cmb_FokonyviSzam, Nothing, True, "", "Összes")
    End Sub

    Private Sub cmb_FokonyviSzam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FokonyviSzam.SelectedIndexChanged
        FillGrid(False)
    End Sub

    ''' <summary>
    ''' A költséghely szűrő (5 pozíció) kilépéskor, illetve teljesen kitöltve azonnal érvényesül.
    ''' </summary>
    Private Sub txt_TR_Koltseghely_Leave(sender As Object, e As EventArgs) Handles txt_TR_Koltseghely.Leave
        ' Leaving the box applies partial or cleared input, which the five-character rule in
        ' TextChanged never does.
        FillGrid(False)
    End Sub

    Private Sub txt_TR_Koltseghely_TextChanged(sender As Object, e As EventArgs) Handles txt_TR_Koltseghely.TextChanged
        ' Only a full five-character entry triggers a reload while typing, so entering 1, 2, 3 and
        ' 4 characters does not re-query.
        If txt_TR_Koltseghely.Text.Length = 5 Then FillGrid(False)
    End Sub

#End Region

#Region "Módosítás"

    Private Sub cmd_TetelModositasa_Click(sender As Object, e As EventArgs) Handles cmd_TetelModositasa.Click
        ' The menu's Opening handler decides which items are enabled each time it appears.
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_Modositas, True)
    End Sub

    ''' <summary>
    ''' Mennyiség módosítása csak a Tételes fülön (TetelModositasEngedTilt), a bizonylat módosítása
    ''' módosítási joggal, számlán kívül (kiállított számla nem módosítható).
    ''' </summary>
    Private Sub cmnu_Modositas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_Modositas.Opening
        ' TetelModositasEngedTilt runs first, and the rights check after it can only switch the
        ' quantity item off, never back on.
        TetelModositasEngedTilt()
        If Not lVanJogaModositas Then MennyiségMódosításaToolStripMenuItem.Enabled = False
        ' Document editing needs the modify right and a selected document type other than
        ' pt.Biztip.Szamla, compared through pt.Sval.
        BizonylatMódosításaToolStripMenuItem.Enabled = lVanJogaModositas And pt.Sval(cmb_BizonylatTipusok.SelectedValue) <> pt.Biztip.Szamla
    End Sub

    ''' <summary>
    ''' A kiválasztott bizonylat megnyitása módosításra (fejléc, szállítási cím), utána a lista frissül.
    ''' </summary>
    Private Sub BizonylatMódosításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatMódosításaToolStripMenuItem.Click
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        ' Zero or less means there is no current document row.
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [pt_t_bizonylat_tombok_id] FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_fej_id}, False)
        ' If the header row no longer exists, the edit form is not opened.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim frm As New frm_M_UjBizonylatRogzitese
        frm.lModositasMod = True
        frm.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
        ' The edit form receives the document's own block id from its header row, so it does not
        ' depend on which block the list is filtered by.
        frm.nPt_t_bizonylat_tombok_id = dt.Rows(0)("pt_t_bizonylat_tombok_id")
        pt.ShowForm(frm, frm.ToolTip1, Me, sender, True, True)
        ' Both grids reload after ShowForm returns, because header changes can also show in the
        ' item view.
        UsrGrd_Bizonylatok.AdatFrissites(False)
        UsrGrd_TetelesMegjelenites.AdatFrissites(False)
    End Sub

    ''' <summary>
    ''' A kiválasztott tételsor mennyiségének módosítása (értékek újraszámolva, a sor "Mennyiség
    ''' módosítva" jelölést kap); raktárból vont tételnél a különbözet a forrás raktár készletét
    ''' korrigálja. Utána a bizonylat fejléc összesítői frissülnek.
    ''' </summary>
    Private Sub MennyiségMódosításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MennyiségMódosításaToolStripMenuItem.Click
        ' Works on the current row of the item grid, not on the document grid.
        Dim nTetelId As Integer = UsrGrd_TetelesMegjelenites.GetID("id")
        If nTetelId <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Tétel megnevezés],[Mennyiség],[Forrás pt_t_raktarak_id],[pt_t_tetel_id],[Lejárati dátum],[LOT szám],[pt_m_bizonylat_fej_id] FROM pt_m_bizonylat_tetel WHERE [id]=? LIMIT 1", {nTetelId}, False)
        If dt.Rows.Count = 0 Then Exit Sub
        ' The old quantity is read from the database rather than the grid, and it is also the
        ' InputBox default.
        Dim nRegi As Decimal = pt.Sval(dt.Rows(0)("Mennyiség"))
        Dim cUj As String = InputBox(pt.Strim(dt.Rows(0)("Tétel megnevezés"), "", False) & vbCrLf & pt_dic.x("Új mennyiség") & ":", MennyiségMódosításaToolStripMenuItem.Text, CStr(nRegi))
        ' An empty answer, which InputBox also returns on Cancel, makes no change.
        If pt.Strim(cUj, "", False) = "" Then Exit Sub
        Dim nUj As Decimal = pt.Sval(cUj)
        ' An unchanged quantity writes nothing and leaves the "quantity modified" flag unset.
        If nUj = nRegi Then Exit Sub

        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(MennyiségMódosításaToolStripMenuItem.Text)
        ' The values from unit prices are recomputed from the new quantity. The HUF and KV columns
        ' are scaled by new/old quantity, since SQL reads the old [Mennyiség] on the right side.
        ' Example: old 4, new 6, HUF net 1000 becomes ROUND(1000*6/4,2) = 1500. An old quantity of
        ' 0 sets those columns to 0. The eleven parameters are the new quantity ten times, then
        ' the item id.
        pt.SQL.Add2TransactionP("UPDATE pt_m_bizonylat_tetel SET [Mennyiség]=?,[Mennyiség módosítva]=TRUE" &
                               ",[Tétel nettó érték]=ROUND([Tétel nettó egységár]*?,2),[Tétel bruttó érték]=ROUND([Tétel bruttó egységár]*?,2)" &
                               ",[Tétel ÁFA érték]=ROUND([Tétel bruttó egységár]*?,2)-ROUND([Tétel nettó egységár]*?,2)" &
                               ",[Tétel nettó érték HUF]=CASE WHEN [Mennyiség]<>0 THEN ROUND([Tétel nettó érték HUF]*?/[Mennyiség],2) ELSE 0 END" &
                               ",[Tétel bruttó érték HUF]=CASE WHEN [Mennyiség]<>0 THEN ROUND([Tétel bruttó érték HUF]*?/[Mennyiség],2) ELSE 0 END" &
                               ",[Tétel nettó érték KV]=CASE WHEN [Mennyiség]<>0 THEN ROUND([Tétel nettó érték KV]*?/[Mennyiség],2) ELSE 0 END" &
                               ",[Tétel ÁFA érték KV]=CASE WHEN [Mennyiség]<>0 THEN ROUND([Tétel ÁFA érték KV]*?/[Mennyiség],2) ELSE 0 END" &
                               ",[Tétel bruttó érték KV]=CASE WHEN [Mennyiség]<>0 THEN ROUND([Tétel bruttó érték KV]*?/[Mennyiség],2) ELSE 0 END" &
                               " WHERE [id]=?", {nUj, nUj, nUj, nUj, nUj, nUj, nUj, nUj, nUj, nUj, nTetelId})
        ' Only items with a source warehouse id above zero touch stock.
        If pt.Sval(dt.Rows(0)("Forrás pt_t_raktarak_id")) > 0 Then
            ' Passes the negated difference while the transaction is open: raising 4 to 6 passes
            ' -2, and lowering 6 to 4 passes +2. The lot number and expiry date identify the stock
            ' row.
            pt_raktar.KeszletModosit(CInt(dt.Rows(0)("Forrás pt_t_raktarak_id")), CInt(dt.Rows(0)("pt_t_tetel_id")), -(nUj - nRegi), Nothing,
                                     IIf(IsDBNull(dt.Rows(0)("Lejárati dátum")), Nothing, dt.Rows(0)("Lejárati dátum")), pt.Strim(dt.Rows(0)("LOT szám"), "", False))
        End If
        ' Header totals and the item grid are updated only if EndTransaction reports success. The
        ' busy state is cleared in either case.
        If pt.SQL.EndTransaction() Then
            pt.BizonylatNettoAfaBruttoErteke(CInt(dt.Rows(0)("pt_m_bizonylat_fej_id")), , , , True)
            UsrGrd_TetelesMegjelenites.AdatFrissites(False)
        End If
        pt.Dolgozom(Me, False)
    End Sub

#End Region

#Region "Bizonylat kimenetek"

    Private Sub AktuálisBizonylatPDFbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisBizonylatPDFbeToolStripMenuItem.Click
        ' Allowed only while the document list or the itemised tab is selected.
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub
        KijeloltSzamlakatPdfbe()
    End Sub

    Private Sub AlapértelmezettNAVSzámlaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlapértelmezettNAVSzámlaToolStripMenuItem.Click
        ' False exports the basic data, True the extended data.
        BizonylatXmlMentese(False)
    End Sub

    Private Sub BizonylatBővítettAdatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatBővítettAdatokToolStripMenuItem.Click
        BizonylatXmlMentese(True)
    End Sub

    ''' <summary>
    ''' Az aktuális bizonylat NAV XML (2005) fájlba: csak alapadatok, vagy bővített adatokkal.
    ''' </summary>
    Private Sub BizonylatXmlMentese(lBovitett As Boolean)
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        Dim dlg As New SaveFileDialog
        dlg.DefaultExt = "xml"
        dlg.Filter = "XML|*.xml"
        ' The suggested name is the PDF name with ".pdf" replaced by ".xml", so both exports share
        ' a base name. The replacement is case-sensitive.
        dlg.FileName = Replace(bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id, "", "", False, False), ".pdf", ".xml")
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        pt.Dolgozom(Me, True)
        pt.BizonylatKimasolasaXmlFileba(nPt_m_bizonylat_fej_id, dlg.FileName, lBovitett)
        pt.Dolgozom(Me, False)
        ' The containing folder is opened after the export, without checking the export's outcome.
        pt.FajltTartalmazoMappaNyitasa(dlg.FileName)
    End Sub

    Private Sub AktuálisSzámlaTávnyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Click
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' Sends only after the user answers Yes to the confirmation.
        If pt_MsgBox.MsgBox(pt.K(AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Text), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.Dolgozom(Me, True)
        pt.TavszamlaKuldes(nPt_m_bizonylat_fej_id)
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' A kijelölt (papír alapú) számlák elektronikus aláírása és elküldése az ügyfél e-számla címére.
    ''' </summary>
    Private Sub SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Click
        ' With no selection, the current row counts as the selection, so a single-row list still
        ' works.
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        Dim aId() As Integer = GetOsszesKijelolt_pt_m_bizonylat_fej_id()
        If aId.Length = 0 Then Exit Sub
        If pt_MsgBox.MsgBox(SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.ToolTipText & vbCrLf & pt_dic.x("Kijelölt számlák száma") & ": " & aId.Length, MsgBoxStyle.YesNo + MsgBoxStyle.Question, SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim ESz As New cls_ZaldaVikEszamla
        ' If the e-invoice object does not report lNewOk, the method stops quietly before the busy
        ' state is set.
        If Not ESz.lNewOk Then Exit Sub
        Dim db As Integer = 0
        pt.Dolgozom(Me, True)
        For Each nId As Integer In aId
            Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nId}, False)
            ' A selected id with no header row is skipped and not counted as sent.
            If dt.Rows.Count = 0 Then Continue For
            ' The customer's e-invoice address string is split on ';' into recipients. Only calls
            ' that return True are counted.
            If ESz.EszamlaElkeszitEsKuldEmalben(nId, Split(pt.UgyfelEszamlaEmailCime(dt.Rows(0)("pt_t_ugyfel_id")), ";"), True) Then db += 1
        Next
        pt.Dolgozom(Me, False)
        ' Reports successes out of the selected count, e.g. 3 / 5 when two failed or were skipped.
        pt_MsgBox.MsgBox(pt_dic.x("Aláírt és elküldött számlák száma") & ": " & db & " / " & aId.Length, MsgBoxStyle.Information, SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Text)
        UsrGrd_Bizonylatok.AdatFrissites(False)
    End Sub

    Private Sub lnk_NavOnlineSzamlaStatusz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NavOnlineSzamlaStatusz.LinkClicked
        ' Opens the NAV online invoice menu anchored to the link.
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_NAV_OnlineSzamla, False)
    End Sub

    Private Sub cmd_EmailKuldes_Click(sender As Object, e As EventArgs) Handles cmd_EmailKuldes.Click
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_EmailKuldes, True)
    End Sub

    ''' <summary>
    ''' Általános e-mail a kijelölt bizonylatok ügyfeleinek (címenként egyszer).
    ''' </summary>
    Private Sub ÁltalánosEmailKüldéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁltalánosEmailKüldéseToolStripMenuItem.Click
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' The customer ids come from the "Ügyfél ID" column of every selected row, and ids can
        ' repeat across documents.
        Dim aUgyfel() As Integer = UsrGrd_Bizonylatok.GetIDFromAllSelectedRows("Ügyfél ID")
        If IsNothing(aUgyfel) OrElse aUgyfel.Length = 0 Then Exit Sub
        pt.Dolgozom(Me, True)
        ' DISTINCT and the non-empty filter mean each address gets one message, even when it is
        ' shared by several customers or documents.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT DISTINCT [Email] FROM pt_t_ugyfel WHERE [Email]<>'' AND [id] IN " & pt.SQL.Array2WhereInhez(aUgyfel) & " ORDER BY [Email]", False, Nothing)
        pt.Dolgozom(Me, False)
        pt.EmailKuldesSok(dt, "", "", "")
    End Sub

#End Region

#Region "Listák"

    ''' <summary>
    ''' A listák fejlécében a szűrés fő adatai.
    ''' </summary>
    Private Function ListaFejlecAdatai() As cls_printing.str_CimkeAdattal()
        ' p(1) gives two entries, indexes 0 and 1: the document type and the period.
        Dim p(1) As cls_printing.str_CimkeAdattal
        p(0).cCimke = pt.R(lbl_BizonylatTipus.Text)
        p(0).cErtek = cmb_BizonylatTipusok.Text
        p(1).cCimke = "Időszak:"
        ' Both dates are printed as yyyy.MM.dd joined by "-", e.g. 2024.01.01-2024.01.31.
        p(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
        Return p
    End Function

    Private Sub TételekÖsszesítettListájaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételekÖsszesítettListájaToolStripMenuItem.Click
        ' cW is placed between FROM and GROUP BY, so it must be empty or a complete WHERE clause
        ' ending in whitespace. Quantities and KV values are summed per item name, item number and
        ' unit.
        pt_print.Sql2Print("SELECT [Tétel megnevezés],[Cikkszám],[Mértékegység],SUM([Mennyiség]) AS [Mennyiség],SUM([Tétel nettó érték KV]) AS [Nettó érték KV],SUM([Tétel bruttó érték KV]) AS [Bruttó érték KV] " &
                           "FROM pt_v_m_bizonylat_tetel " & cW & "GROUP BY [Tétel megnevezés],[Cikkszám],[Mértékegység] ORDER BY [Tétel megnevezés]",
                           TételekÖsszesítettListájaToolStripMenuItem.Text, ListaFejlecAdatai(), "", {"Nettó érték KV", "Bruttó érték KV"})
    End Sub

    Private Sub ÁFAÖsszesítőListaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁFAÖsszesítőListaToolStripMenuItem.Click
        ' One row per VAT name, with net, VAT and gross KV sums.
        pt_print.Sql2Print("SELECT [ÁFA neve],SUM([Tétel nettó érték KV]) AS [Nettó érték KV],SUM([Tétel ÁFA érték KV]) AS [ÁFA érték KV],SUM([Tétel bruttó érték KV]) AS [Bruttó érték KV] " &
                           "FROM pt_v_m_bizonylat_tetel " & cW & "GROUP BY [ÁFA neve] ORDER BY [ÁFA neve]",
                           ÁFAÖsszesítőListaToolStripMenuItem.Text, ListaFejlecAdatai(), "", {"Nettó érték KV", "ÁFA érték KV", "Bruttó érték KV"})
    End Sub

    ''' <summary>
    ''' Az aktuális bizonylat tételei besorolási szám (VTSZ, SZJ) szerint összevonva, súllyal (mennyiség × egységsúly).
    ''' </summary>
    Private Sub BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Click
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' Weight is summed as quantity times unit weight, e.g. 10 pieces of 0.5 give 5. The header
        ' id is an Integer written straight into the SQL.
        pt_print.Sql2Print("SELECT [Besorolási szám],SUM([Mennyiség]) AS [Mennyiség],SUM([Mennyiség]*[Egységsúly]) AS [Súly],SUM([Tétel nettó érték]) AS [Nettó érték],SUM([Tétel bruttó érték]) AS [Bruttó érték] " &
                           "FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " GROUP BY [Besorolási szám] ORDER BY [Besorolási szám]",
                           BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Text & " - " & pt.Id2Megnevezes(nPt_m_bizonylat_fej_id, "pt_m_bizonylat_fej", "Bizonylat sorszám"), Nothing, "", {"Súly", "Nettó érték", "Bruttó érték"})
    End Sub

    ''' <summary>
    ''' Az aktuális bizonylat NETA tételei: adó = mennyiség × termékegység mennyisége × NETA mértéke.
    ''' </summary>
    Private Sub NETAÖsszesítésBizonylatraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NETAÖsszesítésBizonylatraToolStripMenuItem.Click
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' The tax is rounded once, after summing. Example: quantity 10 × unit amount 0.5 × rate 57
        ' = 285. Rows with a zero rate are excluded. Grouping by rate keeps one item with two
        ' rates on separate lines.
        pt_print.Sql2Print("SELECT [Tétel megnevezés],[NETA mértéke],SUM([Mennyiség]) AS [Mennyiség],SUM([Mennyiség]*[NETA számításhoz termékegység mennyisége]) AS [NETA alap mennyiség]," &
                           "ROUND(SUM([Mennyiség]*[NETA számításhoz termékegység mennyisége]*[NETA mértéke]),2) AS [NETA] " &
                           "FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [NETA mértéke]>0 GROUP BY [Tétel megnevezés],[NETA mértéke] ORDER BY [Tétel megnevezés]",
                           NETAÖsszesítésBizonylatraToolStripMenuItem.Text & " - " & pt.Id2Megnevezes(nPt_m_bizonylat_fej_id, "pt_m_bizonylat_fej", "Bizonylat sorszám"), Nothing, "", {"NETA"})
    End Sub

    Private Sub BizonylatTételekGyáriszámaiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatTételekGyáriszámaiToolStripMenuItem.Click
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' The WHERE on t drops serial numbers with no matching item, so the LEFT JOIN acts as an
        ' inner join. Rows follow item order, then serial number id.
        pt_print.Sql2Print("SELECT t.[Tétel megnevezés],t.[Cikkszám],g.[Gyári szám] FROM pt_m_bizonylat_tetel_gyariszam g " &
                           "LEFT JOIN pt_m_bizonylat_tetel t ON t.[id]=g.[pt_m_bizonylat_tetel_id] " &
                           "WHERE t.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY t.[Sorrend],g.[id]",
                           BizonylatTételekGyáriszámaiToolStripMenuItem.Text & " - " & pt.Id2Megnevezes(nPt_m_bizonylat_fej_id, "pt_m_bizonylat_fej", "Bizonylat sorszám"))
    End Sub

#End Region

End Class
