' Saves the NAV clause of the invoice being entered and runs the item grid's context-menu actions.
' NAV_ZaradekRogzitese reads the NAV tab controls and writes one clause row for the header held in
' nPt_m_bizonylat_fej_id. NavZaradekOnellenorzeseOk checks that tab against the invoice items. The
' item actions read the selected rows of ugrd_Tetelek and recompute unit prices, VAT and gross
' values with Brutto and Afa. They queue the row updates in one SQL transaction and then call
' TeteleketMutat to reload the grid. Option Strict Off allows the late-bound comparisons used
' here, such as a DataRow field compared with a Biztip value.
Option Strict Off
Option Explicit On

Imports Devart.Data.PostgreSql
Imports Newtonsoft
Imports System.ComponentModel

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless the document type is an invoice. Builds a single statement as text: a
    ''' leading INSERT or UPDATE clause, then one "[column]=value," pair for each field that
    ''' applies. The trailing comma is removed at the end, and the statement is run straight away,
    ''' outside any transaction of its own.
    ''' </summary>
    Public Sub NAV_ZaradekRogzitese()
        If Not dtPt_x_bizonylattipus.Rows(0)("id") = Biztip.Szamla Then Exit Sub

        Dim s As String = ""

        ' Looks for an existing clause row for this header. LIMIT 1 means later code sees either
        ' zero or one row.
        Dim dtZaradek As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej_nav_zaradek WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        If Not IsNothing(dtZaradek) Then
            ' With no row yet, the statement becomes an INSERT, and the header id is the first
            ' column written.
            If dtZaradek.Rows.Count = 0 Then
                s &= "INSERT INTO pt_m_bizonylat_fej_nav_zaradek SET "
                s &= "[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ","
            Else
                s &= "UPDATE pt_m_bizonylat_fej_nav_zaradek SET "
            End If
        Else
            s &= "UPDATE pt_m_bizonylat_fej_nav_zaradek SET "
        End If

        ' True when at least one item of this header has one of the three listed exemption-reason
        ' values. The count is reduced to "not zero".
        Dim ford_ado_e As Boolean = (Sval(SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND (  [NAV OSZ30 ÁFA mentesség oka érték]='EUFAD37' OR [NAV OSZ30 ÁFA mentesség oka érték]='EUFADE' OR [NAV OSZ30 ÁFA mentesség oka érték]='FAD' ) ", False, Nothing).Rows(0)(0)) <> 0)

        ' True when any item of this header has the exemption-reason type 'vatExemption'.
        Dim adoment_hiv_e As Boolean = (Sval(SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [NAV OSZ30 ÁFA mentesség oka típus]='vatExemption' ", False, Nothing).Rows(0)(0)) <> 0)

        ' These four columns are written on every call. The cash-accounting flag comes from the
        ' company data row, and onszamla is always stored as FALSE.
        s += "[penzforgelsz]=" & IIf(drPt_t_cegadatok("Pénzforgalmi elszámolás"), "TRUE", "FALSE") & "," &
             "[onszamla]=FALSE," &
             "[ford_ado]=" & IIf(ford_ado_e, "TRUE", "FALSE") & "," &
             "[adoment_hiv]=" & IIf(adoment_hiv_e, "TRUE", "FALSE") & ","

        ' Index 0 counts as "no choice", so the column is left out. The stored value is the list
        ' index itself; picking the third entry stores 2. Changing the item order in the combo
        ' therefore changes what gets saved.
        If cmb_NAV_kulonb_szer_szab.SelectedIndex > 0 Then
            s &= "[kulonb_szer_szab]=" & Sval(cmb_NAV_kulonb_szer_szab.SelectedIndex) & ","
        End If

        ' All product-fee fields below are written only while this box is ticked. When it is
        ' cleared, an UPDATE leaves those columns as they were rather than blanking them.
        If chk_NAV_TermekdijAtvallalas.CheckState = CheckState.Checked Then
            s &= "[termekdij_szlas_atvallalas]=" & Sval(nud_NAV_termekdij_szlas_atvallalas.Value) & ","
            If Strim(txt_NAV_bekezdes_pontja.Text) <> "" Then
                s &= "[termekdij_szerzes_atvallalas_bekezdes_pontja]='" & SqlT(txt_NAV_bekezdes_pontja.Text) & "',"
            End If
            If Strim(txt_NAV_bekezdes_alpontja.Text) <> "" Then
                s &= "[termekdij_szerzes_atvallalas_bekezdes_alpontja]='" & SqlT(txt_NAV_bekezdes_alpontja.Text) & "',"
            End If

            If Strim(txt_NAV_csk.Text) <> "" Then s &= "[vissz_igenytetel_csk]='" & SqlT(txt_NAV_csk.Text) & "',"
            If Strim(txt_NAV_kt.Text) <> "" Then s &= "[vissz_igenytetel_kt]='" & SqlT(txt_NAV_kt.Text) & "',"
            ' The fee amount is written when either of the two text fields above has text.
            If Strim(txt_NAV_kt.Text) <> "" Or Strim(txt_NAV_csk.Text) <> "" Then s &= "[vissz_igenytetel_termdij_osszeg]=" & SqlSzam(nud_NAV_termdij_osszeg.Value) & ","

            ' The picker's Checked flag gates the whole obligor block. Once it is ticked, name,
            ' tax number and every address part from the address control are written even when
            ' empty.
            If dtp_NAV_vissz_igeny_szla_kelte.Checked Then
                s &= "[vissz_igeny_szla_kelte]='" & SQL.SqlDatum(dtp_NAV_vissz_igeny_szla_kelte.Value) & "',"
                s &= "[vissz_igeny_szla]='" & SqlT(txt_NAV_vissz_igeny_szla.Text) & "',"
                s &= "[vissz_igeny_kotelezett_neve]='" & SqlT(txt_NAV_kotelezett_neve.Text) & "',"

                With Usr_NAV_kotelezett_cime
                    s &= "[vissz_igeny_kotelezett_cime_iranyitoszam]='" & SqlT(.txt_iranyitoszam.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_telepules]='" & SqlT(.txt_telepules.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_kerulet]='" & SqlT(.txt_kerulet.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_kozterulet_neve]='" & SqlT(.txt_kozterulet_neve.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_kozterulet_jellege]='" & SqlT(.txt_kozterulet_jellege.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_hazszam]='" & SqlT(.txt_hazszam.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_epulet]='" & SqlT(.txt_epulet.Text) & "',"
                    s &= "[vissz_igeny_kotelezett_cime_ajto]='" & SqlT(.txt_ajto.Text) & "',"
                End With

                s &= "[vissz_igeny_kotelezett_adoszama]='" & SqlT(txt_NAV_kotelezett_adoszama.Text) & "',"

                If chk_NAV_csomszer_forg_hoz.CheckState = CheckState.Checked Then
                    s &= "[csomszer_forg_hoz_termek_dij]=" & SqlSzam(nud_NAV_termek_dij.Value) & ","
                    s &= "[csomszer_forg_hoz_reszenkent_forg_hoz]=" & CheckState2SqlBool(chk_NAV_reszenkent_forg_hoz.CheckState) & ","
                    s &= "[vevo_nyilatkozat_vevo_nem_fizet]=" & CheckState2SqlBool(chk_NAV_vevo_nem_fizet.CheckState) & ","
                    s &= "[vevo_nyilatkozat_iktatott_idoszak]='" & SqlT(txt_NAV_iktatott_idoszak.Text) & "',"
                End If

                ' Numeric fields are stored only when greater than zero, so entering 0 does not
                ' overwrite an earlier value on update.
                If nud_NAV_reklam_papir.Value > 0 Then
                    s &= "[reklam_papir]=" & SqlSzam(nud_NAV_reklam_papir.Value) & ","
                End If

                If nud_NAV_energia_ado.Value > 0 Then
                    s &= "[energia_ado]=" & SqlSzam(nud_NAV_energia_ado.Value) & ","
                End If

                s &= "[neta]=" & CheckState2SqlBool(chk_NAV_neta.CheckState) & ","

                If Strim(txt_NAV_ahk.Text) <> "" Then
                    s &= "[ahk]='" & SqlT(txt_NAV_ahk.Text) & "',"
                End If

            End If
        End If

        If nud_NAV_csomagk_jovedeki_ado.Value > 0 Then
            s &= "[csomagk_jovedeki_ado]=" & SqlSzam(nud_NAV_csomagk_jovedeki_ado.Value) & ","
        End If

        ' Written on every call, taken from the check box state.
        s &= "[jovedeki_vamtarifa]=" & CheckState2SqlBool(chk_NAV_jovedeki_vamtarifa.CheckState) & ","

        If nud_NAV_eng_import_ado.Value > 0 Then
            s &= "[eng_import_ado]=" & SqlSzam(nud_NAV_eng_import_ado.Value) & ","
        End If

        If chk_NAV_gazolaj_beszerz.CheckState = CheckState.Checked Then
            s &= "[gazolaj_beszerz_rendszam]='" & SqlT(txt_NAV_gazolaj_beszerz_rendszam.Text) & "',"
            s &= "[gazolaj_beszerz_km_ora_allas]=" & SqlSzam(nud_NAV_gazolaj_beszerz_km_ora_allas.Value) & ","
        End If

        s &= "[jov_eng_ker]=" & CheckState2SqlBool(chk_NAV_jov_eng_ker.CheckState) & ","

        If chk_NAV_jov_eng_ker.CheckState = CheckState.Checked Then
            s &= "[jov_eng_keresk_jov_ert_eng_szam]='" & SqlT(txt_NAV_eng_szam.Text) & "',"
            s &= "[jov_eng_keresk_jov_ert_vevo_szam]='" & SqlT(txt_NAV_vevo_szam.Text) & "',"
        End If

        ' The two columns are always written as opposites, so exactly one of them is TRUE.
        If chk_NAV_jov_eng_keresk_szla.CheckState = CheckState.Checked Then
            s &= "[jov_eng_keresk_szla]=TRUE,"
            s &= "[nem_jov_eng_keresk_szla]=FALSE,"
        Else
            s &= "[jov_eng_keresk_szla]=FALSE,"
            s &= "[nem_jov_eng_keresk_szla]=TRUE,"
        End If

        ' Uses the CheckState of nud_NAV_import_vamtarifa, so that control must expose a check
        ' state.
        s &= "[import_vamtarifa]=" & CheckState2SqlBool(nud_NAV_import_vamtarifa.CheckState) & ","

        If nud_NAV_betet_dij.Value > 0 Then
            s &= "[betet_dij]=" & SqlSzam(nud_NAV_betet_dij.Value) & ","
        End If

        If nud_NAV_rezsicsokkentes.Value > 0 Then
            s &= "[rezsicsokkentes]=" & SqlSzam(nud_NAV_rezsicsokkentes.Value) & ","
        End If

        If chk_NAV_beszallokartya.CheckState = CheckState.Checked Then
            s &= "[beszallokartya_jaratszam]='" & SqlT(txt_NAV_jaratszam.Text) & "',"
            s &= "[beszallokartya_kedv_neve]='" & SqlT(txt_NAV_kedv_neve.Text) & "',"
            s &= "[beszallokartya_uticel]='" & SqlT(txt_NAV_uticel.Text) & "',"
        End If

        ' Every path appends at least the fixed columns, so the text always ends in a comma.
        ' Trimming first makes that comma the final character, and SLeft then cuts exactly that
        ' one character.
        s = Trim(s)
        s = SLeft(s, s.Length - 1)
        ' Only the UPDATE path gets a WHERE on the found row id. The INSERT needs none.
        If dtZaradek.Rows.Count = 1 Then s += " WHERE [id]=" & dtZaradek.Rows(0)("id")

        SQL.Sql2Execute(s)
    End Sub

    ''' <summary>
    ''' Saves the paragraph-point text under the text box's Name through RegWrite_AB, then confirms
    ''' with a balloon tip on the clicked link.
    ''' </summary>
    Private Sub lnk_NAV_bekezdes_pontja_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NAV_bekezdes_pontja.LinkClicked
        RegWrite_AB(txt_NAV_bekezdes_pontja.Name, txt_NAV_bekezdes_pontja.Text)
        BuborekTipp(sender, x("Rögzítve!"), x("Infó"), ToolTipIcon.Info)
    End Sub

    ''' <summary>
    ''' Same as the paragraph-point link, but for the sub-point text box.
    ''' </summary>
    Private Sub lnk_NAV_bekezdes_alpontja_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NAV_bekezdes_alpontja.LinkClicked
        RegWrite_AB(txt_NAV_bekezdes_alpontja.Name, txt_NAV_bekezdes_alpontja.Text)
        BuborekTipp(sender, x("Rögzítve!"), x("Infó"), ToolTipIcon.Info)
    End Sub

    ''' <summary>
    ''' The double-click on the modify button and the menu item both lead to TetelModositas.
    ''' </summary>
    Private Sub cmd_Modositas_DoubleClick(sender As Object, e As EventArgs) Handles cmd_Modositas.DoubleClick
        TetelModositas()
    End Sub

    Private Sub TételMódosításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételMódosításaToolStripMenuItem.Click
        TetelModositas()
    End Sub


    Private Sub NAVAdatszolgáltatásParamétereiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NAVAdatszolgáltatásParamétereiToolStripMenuItem.Click
        Nav_parameterek()
    End Sub

    ''' <summary>
    ''' Uses the id of the current grid row; a value of zero or less means no row, and nothing
    ''' opens. The item form is shown modally, and its OK result triggers no further action here.
    ''' </summary>
    Sub Nav_parameterek()
        Dim nTetelId As Integer = CInt(GridId(ugrd_Tetelek.DataGridView1))
        If Not nTetelId > 0 Then Exit Sub
        Dim frm As New frm_x_NAV_teteladatlap
        frm.nPt_m_bizonylat_tetel_id = nTetelId
        frm.Text = NAVAdatszolgáltatásParamétereiToolStripMenuItem.Text

        If ShowForm(frm, ToolTip1, Me, NAVAdatszolgáltatásParamétereiToolStripMenuItem, True, True) = DialogResult.OK Then

        End If
    End Sub


    ''' <summary>
    ''' Gives every selected item a new VAT rate and recalculates its gross unit price, VAT amount
    ''' and gross value.
    ''' </summary>
    Private Sub KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Click
        Dim nTetelId As Integer = CInt(GridId(ugrd_Tetelek.DataGridView1))
        If Not nTetelId > 0 Then Exit Sub

        ' If nothing is selected but the grid has a row, the current row is selected, so the loop
        ' below handles at least that row.
        ugrd_Tetelek.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        Dim nId = 0
        ' The selection dialog fills nId by reference. Work continues only when it returns True.
        If ComboFormalValaszt(
            "SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA neve]", "Új ÁFA kulcs", KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Text, "", nId, False, "Összes", True, -1) Then

            Dolgozom(Me, True)

            ' Reloads the chosen rate row so that both its percentage and its name can be copied
            ' onto each item.
            Dim dtÁFAkulcs = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & nId & " LIMIT 1")
            ' All item updates are queued and committed together by EndTransaction.
            SQL.BeginTransaction(KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Text)

            Dim dtTétel As DataTable
            Dim nBrutto As Double = 0
            Dim nAfa As Double = 0
            Dim nBruttoErtek As Double = 0
            For i = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
                dtTétel = SQL.Sql2DataTable("SELECT [Tétel nettó egységár],[Mennyiség],[id] FROM pt_m_bizonylat_tetel WHERE [id]=" & ugrd_Tetelek.GetIDFromSelectedRows(i, "id"))

                ' Gross unit price comes from the stored net unit price. VAT is computed on net
                ' unit price times quantity, and gross value is gross unit price times quantity.
                ' For example, if Brutto(1000, rate) gives 1270 and the quantity is 3, the gross
                ' value is 3810.
                nBrutto = Brutto(dtTétel.Rows(0)("Tétel nettó egységár"), dtÁFAkulcs.Rows(0)("ÁFA kulcs"))
                nAfa = Afa(dtTétel.Rows(0)("Tétel nettó egységár") * dtTétel.Rows(0)("Mennyiség"), dtÁFAkulcs.Rows(0)("ÁFA kulcs"))
                nBruttoErtek = nBrutto * dtTétel.Rows(0)("Mennyiség")

                ' The net values stay the same, so only the VAT-dependent columns and the copied
                ' rate id, value and name are changed.
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [pt_t_afakulcs_id]=" & nId &
                                    ",[Tétel bruttó egységár]=" & SqlSzam(nBrutto) &
                                    ",[Tétel ÁFA érték]=" & SqlSzam(nAfa) &
                                    ",[Tétel bruttó érték]=" & SqlSzam(nBruttoErtek) &
                                    ",[ÁFA kulcs]=" & SqlSzam(dtÁFAkulcs.Rows(0)("ÁFA kulcs")) &
                                    ",[ÁFA neve]='" & SqlT(dtÁFAkulcs.Rows(0)("ÁFA neve")) & "'" &
                                    " WHERE [id]=" & dtTétel.Rows(0)("id"),, False)
            Next
            SQL.EndTransaction()
            TeteleketMutat()
            Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Asks for an amount, with the button's tooltip as the prompt and 0 as the default. Only a
    ''' positive amount adds the discount line. The grid is reloaded only when the transaction
    ''' commits successfully.
    ''' </summary>
    Private Sub cmd_KedvezmenysorFelvitele_Click(sender As Object, e As EventArgs) Handles cmd_KedvezmenysorFelvitele.Click
        Dim OsszKezd As Single = 0
        OsszKezd = Sval(InputBox(ToolTip1.GetToolTip(cmd_KedvezmenysorFelvitele), cmd_KedvezmenysorFelvitele.Text, 0))
        If Sval(OsszKezd) > 0 Then
            SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_KedvezmenysorFelvitele))
            BizonylatvegehezEgyKedvezmenysorFelvitele(nPt_m_bizonylat_fej_id, OsszKezd)
            If SQL.EndTransaction() Then TeteleketMutat()
        End If
    End Sub


    ''' <summary>
    ''' A NAV záradék önellenőrzése. Visszatérési érték True=OK, False=Nem ok.
    ''' </summary>
    Private Function NavZaradekOnellenorzeseOk() As Boolean
        ' The checks are skipped (the result is True) for non-invoice documents, for a company
        ' whose tax number fails MagyarAdoszam, and when the NAV clause tab is disabled.
        If Not dtPt_x_bizonylattipus.Rows(0)("id") = Biztip.Szamla Then Return True
        If Not MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then Return True

        If Not tc_NavZaradekReszletek.Enabled Then Return True

        Dim itn As Integer = 0

        Dim s As String = ""

        ' If any item has the exemption value 'KAF', a value must be chosen in the combo.
        ' Otherwise the busy state is cleared, the NAV tab is brought forward, an error is shown
        ' on the combo and the save is refused.
        If Sval(SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " AND ([NAV OSZ30 ÁFA mentesség oka érték]='KAF' )").Rows(0)(0)) > 0 Then
            If cmb_NAV_kulonb_szer_szab.SelectedIndex = 0 Then
                Dolgozom(Me, False)
                TabControl1.SelectedTab = tp_NavZaradek
                SetError(cmb_NAV_kulonb_szer_szab, ErrorProvider1, "Különbözeti ÁFA esetében választani kell egy értéket.")
                Return False
            End If
        End If

        ' Collected differences are shown, and any answer other than Yes stops the save.
        If s.ToString <> "" Then
            If MsgBox("A számla tartalma és a NAV záradék kitöltése között eltérés van:" &
                      vbCrLf & vbCrLf & s.ToString & vbCrLf &
                      "Biztosan rögzíti a számlát?",
                      MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Return False
        End If

        Return True
    End Function

    Private Sub cmnu_TetelModosit_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_TetelModosit.Opening

    End Sub


    ''' <summary>
    ''' Replaces the prices of the selected items with the selected customer's own net prices, then
    ''' recalculates the gross and VAT values from each item's own rate.
    ''' </summary>
    Private Sub KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Click
        ErrorProvider1.Clear()
        ' Stops when no customer is selected. At least one item must be selected, or made
        ' current-and-selected by the next call.
        If cmb_Ugyfel.NincsKivalasztva Then Exit Sub

        ugrd_Tetelek.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If ugrd_Tetelek.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If MsgBox(K(KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Text) & vbCrLf &
                  x("Kijelölt tételsorok száma") & ": " & ugrd_Tetelek.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
            Dolgozom(Me, True)

            Dim dt As DataTable

            Dim nNettoEgysegar As Double = 0
            Dim nNettoErtek As Double = 0

            Dim i As Integer
            Dim where As String = ""
            ' Builds an OR list of the selected ids. For ids 5 and 9 it gives "([id]=5  OR [id]=9
            ' ) ", which is limited further to this header.
            For i = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
                where &= "[id]=" & ugrd_Tetelek.GetIDFromSelectedRows(i, "id") & " "
                If i < ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1 Then where &= " OR "
            Next

            where = "(" & where & ") "

            ' The database function UgyfelEgyediNettoAra receives the customer id, the item's
            ' product id and the first three characters of the currency combo text. It returns the
            ' net unit price used below.
            dt = SQL.Sql2DataTable("SELECT [ÁFA kulcs],[Mennyiség],[pt_t_tetel_id],UgyfelEgyediNettoAra(" & cmb_Ugyfel.SelectedValue & ",[pt_t_tetel_id],'" & SqlT(SLeft(cmb_Penznem.Text, 3)) & "') AS [Nettó eladási ár],[id] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND " & where)
            SQL.BeginTransaction(KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Text)
            For i = 0 To dt.Rows.Count - 1
                ' Net value is the new unit price times quantity. Gross unit price, VAT and gross
                ' value are then derived from that row's rate with Brutto and Afa.
                nNettoEgysegar = dt.Rows(i)("Nettó eladási ár")
                nNettoErtek = nNettoEgysegar * dt.Rows(i)("Mennyiség")
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Tétel nettó egységár]=" & SqlSzam(nNettoEgysegar) &
                                    ",[Tétel bruttó egységár]=" & SqlSzam(Brutto(nNettoEgysegar, dt.Rows(i)("ÁFA kulcs"))) &
                                    ",[Tétel nettó érték]=" & SqlSzam(nNettoErtek) &
                                    ",[Tétel ÁFA érték]=" & SqlSzam(Afa(nNettoErtek, dt.Rows(i)("ÁFA kulcs"))) &
                                    ",[Tétel bruttó érték]=" & SqlSzam(Brutto(nNettoErtek, dt.Rows(i)("ÁFA kulcs"))) &
                                    " WHERE [id]=" & dt.Rows(i)("id"),, False)
            Next
            SQL.EndTransaction()
            TeteleketMutat()

            Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the data-collector import form, and reloads the items only when that form returns OK.
    ''' </summary>
    Private Sub AdatgyujtorolCipherlab()
        Dim frm As New frm_M_UjBizonylatRogzitese_Adatgyujtorol
        If ShowForm(frm, ToolTip1, Me, AdatgyűjtőrőlCipherLabToolStripMenuItem1, True, True) = DialogResult.OK Then
            TeteleketMutat()
        End If
    End Sub

    Private Sub cmnu_TetelekImport_Opening(sender As Object, e As CancelEventArgs)

    End Sub

End Class
