' Configures a general table-maintenance form after it has loaded. The setup depends on the table
' or view named in cSqlTableName, on the enabled modules and on company settings. The one-shot
' timer tick shows or hides menu items, filter panels and up to fourteen extra buttons, then packs
' the visible buttons from the left and fills the grid. The extra-button click handler checks for
' a selected row, then dispatches on cSqlTableName to per-table actions, some of which open
' dialogs and write through SQL transactions. Helpers forward grid Enter and double-click to the
' modify button, decide whether mass deletion is barred, and queue the deletions that belong to a
' document registry book.
Imports Devart.Data.PostgreSql
Imports most.pt_fm

Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Private Sub tmr_Load_Tick(sender As Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is disabled first so this setup runs only once; a second pass would add
        ' "Megnevezés" and "Cikkszám" to the duplicate-filter combo again, because that list is
        ' never cleared.
        tmr_Load.Enabled = False

        TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem.Enabled = VanIlyenModul(ppPt_t_modul_Enum.WebshopToMost)
        ' Only the first eight characters of the company tax number are compared, so any tax
        ' number starting with this value shows the menu item.
        If SLeft(drPt_t_cegadatok("Adószám"), 8) = "23887408" Then
            TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Visible = True
        Else
            TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Visible = False
        End If


        pt_crm.EgyediMezokKipakolasaHaVannak(Me)

        If CegQuaviNix() Or CegObnoVik() Then
            HivatalosListaárImportálásaToolStripMenuItem.Visible = True
            EgyediBeszállítóiÁrImportToolStripMenuItem.Visible = True
        Else
            HivatalosListaárImportálásaToolStripMenuItem.Visible = False
            EgyediBeszállítóiÁrImportToolStripMenuItem.Visible = False
        End If
        ' This repeats the condition above; in the else branch the CarTruck item is hidden. It is
        ' never set visible here, so when the condition holds it keeps its designer visibility.
        If CegQuaviNix() Or CegObnoVik() Then
            MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Visible = True
        Else
            MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Visible = False
            CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Visible = False
            EgyediBeszállítóiÁrImportToolStripMenuItem.Visible = False

        End If

        ' The webshop filter panel is shown and its combo filled only when lKod_es_webaruhazak is
        ' set; the empty else leaves the designer state unchanged.
        If lKod_es_webaruhazak = True Then
            grp_Szures.Visible = True
            pnl_WebaruhazraSzures.Visible = True
            WebaruhazakCmbFeltolt(cmb_Webaruhazak)
        Else
        End If

        If cSqlTableName = "pt_v_t_tetel" Then

            grp_Szures.Visible = True
            pnl_Pt_t_tetel_szures.Visible = True

            ' "Megnevezés" is always index 0, and "Cikkszám" becomes index 1 only when article
            ' numbers are in use, so SelectedIndex 0 always starts on the name.
            cmb_DuplikalttetelekSzurese.Items.Add("Megnevezés")
            If Cikkszamhasznalata() Then
                cmb_DuplikalttetelekSzurese.Items.Add("Cikkszám")
            End If
            cmb_DuplikalttetelekSzurese.SelectedIndex = 0

            usrcmb_TetelCsoport.Ini({"Tétel csoport", "id"}, "pt_t_tetel_csoport", , "Tétel csoport")

            ' LIMIT 1 is enough because only the column types are read. Every DateTime column of
            ' the view becomes a date filter choice after the leading "no filter" entry, which
            ' stays at index 0.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel LIMIT 1")
            cmb_DatumMezoSzureshez.Items.Clear()
            cmb_DatumMezoSzureshez.Items.Add(" Ne legyen szűrés")
            For Each dc As DataColumn In dt.Columns
                If dc.DataType Is GetType(DateTime) Then cmb_DatumMezoSzureshez.Items.Add(dc.ColumnName)
            Next
            cmb_DatumMezoSzureshez.SelectedIndex = 0

            dt.Dispose()

        End If
        If cSqlTableName = "pt_v_t_ugyfel_szerzodes" Then

            grp_Szures.Visible = True
            pnl_UgyfelSzerzodesSzuro.Visible = True

            cmb_UgyfelSzerzodesDatumMezo.SelectedIndex = 0

        End If

        ' This must follow every branch that can show grp_Szures. When no filter group is visible,
        ' the grid moves up to the group's top and grows by its height to take the freed space.
        If grp_Szures.Visible = False Then
            Usr_datagridview1.Top = grp_Szures.Top
            Usr_datagridview1.Height += grp_Szures.Height
        End If


        ' For the user view, the services button appears only with the Galrera module, while the
        ' general settings button is always shown.
        If cSqlTableName = "pt_v_t_felhasznalo" Then
            If VanIlyenModul(ppPt_t_modul_Enum.Galrera) Then
                cmd_Extra1.Text = "Szolgáltatások"
                ToolTip1.SetToolTip(cmd_Extra1, "Azon szolgáltatások bejelölése amelyeket a felhasználó nyújt.")
                cmd_Extra1.Image = ImageList1.Images("Handle-With-Care_32.png")
                cmd_Extra1.Visible = True
            End If
            cmd_Extra2.Text = "Általános"
            ToolTip1.SetToolTip(cmd_Extra2, "Egyéb összes felhasználóra vonatkozó általános beállítások.")
            cmd_Extra2.Image = ImageList1.Images("Edit_32.png")
            cmd_Extra2.Visible = True
        End If

        If cSqlTableName = "pt_v_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres" Then
            cmd_Extra1.Text = "Tételcsoportra"
            ToolTip1.SetToolTip(cmd_Extra1, "Tételcsopotonként egy sorban árkategóriák nézet.")
            cmd_Extra1.Image = ImageList1.Images("Show_32.png")
            cmd_Extra1.Visible = True

            cmd_Extra2.Text = "Összes tételcsoportra"
            ToolTip1.SetToolTip(cmd_Extra2, "Minden tételcsoportra azonos árrés százalék felrögzítése")
            cmd_Extra2.Image = ImageList1.Images("OLAP List_06_48px.png")
            cmd_Extra2.Visible = True
            cmd_Extra2.Enabled = True
        End If

        ' The item view sets up most of the extra buttons. Some images are picked by ImageList
        ' index and others by key, so reordering ImageList1 changes the indexed icons.
        If cSqlTableName = "pt_v_t_tetel" Then
            cmd_Extra1.Text = "ÁFA módosítás"
            ToolTip1.SetToolTip(cmd_Extra1, "Kijelölt tételek ÁFA-jának módosítása.")
            cmd_Extra1.Image = ImageList1.Images(0)
            cmd_Extra1.Visible = True

            cmd_Extra2.Text = "Képek"
            ToolTip1.SetToolTip(cmd_Extra2, "Tételhez tartozó képek, fotók.")
            cmd_Extra2.Image = ImageList1.Images(2)
            cmd_Extra2.Visible = True

            lnk_Extra2.Text = "Import"
            ToolTip1.SetToolTip(lnk_Extra2, pt_dic.x("Képek beolvasása fájlból."))
            lnk_Extra2.Visible = True

            If VanIlyenModul(ppPt_t_modul_Enum.valvodex_doku_iktato) Then
                cmd_Extra3.Text = "Dokumentum"
                ToolTip1.SetToolTip(cmd_Extra3, "Dokumentum nyomtatása a tételhez.")
                cmd_Extra3.Image = ImageList1.Images(3)
                cmd_Extra3.Visible = True
            End If

            cmd_Extra4.Text = "Árkezelés"
            ToolTip1.SetToolTip(cmd_Extra4, "Akciós árak és időszakok beállítása kijelölt termékekre.")
            cmd_Extra4.Image = ImageList1.Images("Discount-02_32.png")
            cmd_Extra4.Visible = True
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_IFA_bekapcsolva") Then
                cmd_Extra5.Text = pt_dic.x("IFA")
                ToolTip1.SetToolTip(cmd_Extra5, pt_dic.x("Az idegenforgalmi adó mértékének vagy értékének beállítása."))
                cmd_Extra5.Image = ImageList1.Images(5)
                cmd_Extra5.Visible = True

            End If

            cmd_Extra6.Text = pt_dic.x("Vonalkód")
            ToolTip1.SetToolTip(cmd_Extra6, pt_dic.x("Vonalkód műveletek."))
            cmd_Extra6.Image = ImageList1.Images(4)
            cmd_Extra6.Visible = True

            cmd_Extra7.Text = pt_dic.x("Szótár")
            ToolTip1.SetToolTip(cmd_Extra7, pt_dic.x("Tételek megnevezések tömeges fordítása."))
            cmd_Extra7.Image = ImageList1.Images("Book-05.png")
            cmd_Extra7.Visible = True

            If CegQuaviNix() Then

                cmd_Extra8.Text = "TP->TR"
                ToolTip1.SetToolTip(cmd_Extra8, "QuaviNix tételek és/vagy árak küldése ObnoVikbe")
                cmd_Extra8.Image = ImageList1.Images(9)
                cmd_Extra8.Visible = True
            End If

            If VanIlyenModul(ppPt_t_modul_Enum.valvodex) Then
                cmd_Extra9.Text = "Dokumentumok"
                ToolTip1.SetToolTip(cmd_Extra9, "Tételhez kapcsolódó domumentumok, fájlok.")
                cmd_Extra9.Image = ImageList1.Images("Attachment - 01_32.png")
                cmd_Extra9.Visible = True

            End If

            ' Both the module and a positive webshop type are required; AndAlso skips
            ' WebaruhazTipusa when the module is missing.
            If VanIlyenModul(ppPt_t_modul_Enum.WebshopToMost) AndAlso WebaruhazTipusa() > 0 Then
                cmd_Extra10.Text = pt_dic.x("Webáruház")
                ToolTip1.SetToolTip(cmd_Extra10, pt_dic.x("Webáruház adatillesztéssel kapcsolatos műveletek."))
                cmd_Extra10.Image = ImageList1.Images("Web_32.png")
                cmd_Extra10.Visible = True
            End If

            ' And and Or here do not short-circuit, so the setting and both module checks are all
            ' evaluated. The button and its "Összes" link appear only when article numbers are on
            ' and at least one export module exists.
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata") And (VanIlyenModul(ppPt_t_modul_Enum.hav_nav_export) Or VanIlyenModul(ppPt_t_modul_Enum.Fenradex_nav_export)) Then
                cmd_Extra11.Text = pt_dic.x("Cikkszámok")
                ToolTip1.SetToolTip(cmd_Extra11, pt_dic.x("Partneroldali cikkszámok megadása."))
                cmd_Extra11.Image = ImageList1.Images("Road-Median_32px.png")
                cmd_Extra11.Visible = True

                lnk_Extra11.Text = pt_dic.x("Összes")
                lnk_Extra11.Left = Me.cmd_Extra11.Left
                ToolTip1.SetToolTip(lnk_Extra11, pt_dic.x("Összes partner összes cikkszámának megtekintése, szerkesztése."))
                lnk_Extra11.Visible = True
            End If

            cmd_Extra12.Text = pt_dic.x("Adatminőség")
            ToolTip1.SetToolTip(cmd_Extra12, pt_dic.x("Tételadatok tömeges karbantartása."))
            cmd_Extra12.Image = ImageList1.Images("Check_32.png")
            cmd_Extra12.Visible = True

            If VanIlyenModul(ppPt_t_modul_Enum.Fenradex_nav_export) Then
                cmd_Extra13.Text = pt_dic.x("EDI")
                ToolTip1.SetToolTip(cmd_Extra13, pt_dic.x("Tétel alapú EDI adatkommunikáció."))
                cmd_Extra13.Image = ImageList1.Images("Data-Replace_32px.png")
                cmd_Extra13.Visible = True
            End If

            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva") Then
                cmd_Extra14.Text = pt_dic.x("Visszaváltás")
                ToolTip1.SetToolTip(cmd_Extra14, pt_dic.x("Újrahasznosítható palackok, visszaváltási díjak beállítása, DRS."))
                cmd_Extra14.Image = ImageList1.Images("Synchronize_32px.png")
                cmd_Extra14.Visible = True
            End If

        End If
        If cSqlTableName = "pt_t_hazipenztar_alapadatok" Then
            cmd_Extra1.Text = "Engedélyek"
            ToolTip1.SetToolTip(cmd_Extra1, "Pénztárhoz kapcsolódó engedélyek.")
            cmd_Extra1.Image = ImageList1.Images(8)
            cmd_Extra1.Visible = True
        End If

        ' The slot width is the designer gap between cmd_Extra1 and cmd_Extra2, read before either
        ' moves. Visible buttons are packed left in numeric order and hidden ones are skipped. For
        ' example, with Extra1 at 10 and Extra2 at 90 the width is 80, so if only buttons 1, 2 and
        ' 4 are visible they land at 10, 90 and 170.
        Dim nButtonWidth As Integer = cmd_Extra2.Left - cmd_Extra1.Left
        Dim nlActX As Integer = cmd_Extra1.Left
        Dim cb As Button
        Dim cl As LinkLabel
        For i As Integer = 1 To 14
            cb = GetControl(Me, "cmd_Extra" & i)
            ' Every cmd_ExtraN from 1 to 14 must exist, because cb is used without a Nothing
            ' check. A missing lnk_ExtraN is allowed; when present it is placed under its button
            ' whether or not that button is visible.
            cl = GetControl(Me, "lnk_Extra" & i)
            If cb.Visible Then
                cb.Left = nlActX
                cb.Top = 0
                nlActX += nButtonWidth
            Else
            End If
            If Not IsNothing(cl) Then
                cl.Left = cb.Left
                cl.Width = cb.Width
                cl.Top = cb.Top + cb.Height
            End If
        Next

        GombokEgyebekPozicionalasa(Me)

        ' An empty key field name falls back to "Megnevezés".
        If cTetelKulcsMezoneve = "" Then cTetelKulcsMezoneve = "Megnevezés"

        lLoaded = True
        ' Fillgrid runs only after every filter combo has its initial SelectedIndex and lLoaded is
        ' set.
        Fillgrid()
        Dolgozom(Me, False)

        Usr_datagridview1.DataGridView1.Focus()

        ' Import follows the insert button, so a user who cannot add rows cannot import them
        ' either.
        cmd_Import.Enabled = cmd_Felvitel.Enabled
    End Sub
    ''' <summary>
    ''' Replaces the set of services linked to the selected user. Current links are read into
    ''' t_tetel_ids, which grows by one per row and stays Nothing when there are none. A checked
    ''' list of bookable services is shown with those ids pre-checked. On OK, one transaction
    ''' deletes all of the user's links and inserts one row per checked id; if nothing is checked,
    ''' only the delete remains.
    ''' </summary>
    Public Sub FelhasznalohozSzolgaltatasokKapcsolasa()
        Dim t_tetel_ids() As Integer
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM  pt_t_felhasznalo_szolgaltatas WHERE [pt_t_felhasznalo_id]=" & Sval(Usr_datagridview1.GetID("id")))
        For i As Integer = 0 To dt.Rows.Count - 1
            If IsNothing(t_tetel_ids) Then
                ReDim t_tetel_ids(0)
            Else
                ReDim Preserve t_tetel_ids(UBound(t_tetel_ids) + 1)
            End If
            t_tetel_ids(UBound(t_tetel_ids)) = dt.Rows(i)("pt_t_tetel_id")
        Next

        Dim csql As String = ""
        csql += "SELECT pt_t_tetel.[Megnevezés],pt_i_foglalhato_szolgaltatas.[pt_t_tetel_id] AS [id] "
        csql += "FROM pt_i_foglalhato_szolgaltatas "
        csql += "LEFT JOIN pt_t_tetel ON pt_t_tetel.id=pt_i_foglalhato_szolgaltatas.pt_t_tetel_id "
        csql += "ORDER BY pt_t_tetel.[Megnevezés]"

        Dim frm As New usr_CheckedListbox
        frm.Kotelezo = False
        frm.aBejeloltSorokId = t_tetel_ids
        ' The hint text names the main-menu item where the bookable service list is edited, so it
        ' reads the menu text live from frm_Main_ref.
        frm.Ini("Szolgáltatások listája", "Ha ez a lista üres, vagy hiányos, akkor az " & frm_Main_ref.IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1.Text & " menüpontban lehet szerkeszteni.", csql, False)
        If frm.Kinyit() = DialogResult.OK Then
            SQL.BeginTransaction(R(cmd_Extra1.Text))
            SQL.Add2Transaction("DELETE FROM pt_t_felhasznalo_szolgaltatas WHERE [pt_t_felhasznalo_id]=" & Sval(Usr_datagridview1.GetID("id")))
            If Not IsNothing(frm.aBejeloltSorokId) Then
                For i As Integer = 0 To UBound(frm.aBejeloltSorokId)
                    SQL.Add2Transaction("INSERT INTO pt_t_felhasznalo_szolgaltatas SET [pt_t_felhasznalo_id]=" & Sval(Usr_datagridview1.GetID("id")) & ",[pt_t_tetel_id]=" & frm.aBejeloltSorokId(i))
                Next
            End If
            SQL.EndTransaction()
        End If
    End Sub
    ''' <summary>
    ''' Builds a crosstab of margin percentages, with one row per item group and one column per
    ''' active price category. Each category i gets its own LEFT JOIN alias arres i, matched on
    ''' group id and that category's id, so a missing margin shows as an empty cell. For example,
    ''' active categories "A" (id 3) and "B" (id 5) give the columns [A árkategória %] and [B
    ''' árkategória %] from arres0 and arres1. Commas go only between fields, and with no active
    ''' category only [Tétel csoport] is selected.
    ''' </summary>
    Private Sub Tetel_csoport_es_pt_t_arkategoria_csoport_arres_arkategoriara(cCim As String)

        Dim dtcs As DataTable = SQL.Sql2DataTable("SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez],[Árkategória]")
        Dim cMezok As String = ""
        Dim cJoinok As String = ""
        For i As Integer = 0 To dtcs.Rows.Count - 1
            cMezok += "arres" & i & ".[Árrés százalék] AS [" & dtcs.Rows(i)("Árkategória") & " árkategória %]"
            cJoinok += "LEFT JOIN pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres AS arres" & i & " ON arres" & i & ".pt_t_tetel_csoport_id=pt_t_tetel_csoport.id And  arres" & i & ".pt_t_arkategoria_csoport_id=" & dtcs.Rows(i)("id") & " "
            If i < dtcs.Rows.Count - 1 Then
                cMezok += ","
            End If
        Next
        Dim csql As String = ""
        csql += "SELECT [Tétel csoport]" & If(cMezok = "", "", ",")
        csql += cMezok & " "
        csql += "FROM pt_t_tetel_csoport "
        csql += cJoinok


        pt.SqlMutat(csql, cCim)

    End Sub
    Private Sub cmd_Extra1_Click(sender As Object, e As System.EventArgs) Handles cmd_Extra1.Click
        ErrorProvider1.Clear()

        ' A current row with a positive id is also marked selected, so a row that only has focus
        ' still counts as a selection below.
        If Usr_datagridview1.GetID("id") > 0 Then
            Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
        End If

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            SetError(cmd_Extra1, ErrorProvider1, "Nincs kijelölve egyetlen sor sem a művelethez.")
            Exit Sub
        End If

        If cSqlTableName = "pt_v_t_felhasznalo" Then
            If VanIlyenModul(ppPt_t_modul_Enum.Galrera) Then
                FelhasznalohozSzolgaltatasokKapcsolasa()
            End If
        End If

        ' This branch and the warehouse branch exit early, skipping the Dolgozom call at the end.
        ' The tooltip text doubles as the result window title.
        If cSqlTableName = "pt_v_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres" Then
            Tetel_csoport_es_pt_t_arkategoria_csoport_arres_arkategoriara(ToolTip1.GetToolTip(sender))
            Exit Sub
        End If

        If cSqlTableName = "pt_t_raktarak" Then
            GombhozTartozoMenuMegjelenitese(sender, cmnu_RaktarUrites, True)
            Exit Sub
        End If

        If cSqlTableName = "pt_t_hazipenztar_alapadatok" Then

            Dim frm As New frm_x_FelhasznaloBejelolgeto
            frm.cPt_t_felhasznalo_id_tabla_neve = "pt_t_hazipenztar_alapadatok_engedelyek"
            frm.nkapcsolodoIdmezoErteke = Usr_datagridview1.GetID("id")
            frm.cKapcsolodoIdmezoNeve = "pt_t_hazipenztar_alapadatok_id"
            ShowForm(frm, ToolTip1, Me, cmd_Extra1)
        End If

        If cSqlTableName = "pt_v_t_tetel" Then
            Dim frm As New frm_t_TelelTorzs_AfaModositas_Adatlap
            frm.oSelectedRows = Usr_datagridview1.DataGridView1.SelectedRows
            frm.Text = ToolTip1.GetToolTip(cmd_Extra1)
            ' The grid is refreshed only when the VAT dialog confirms with OK.
            If frm.ShowDialog = DialogResult.OK Then
                Usr_datagridview1.AdatFrissites(False)
            End If
        End If
        Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Import_Click(sender As Object, e As System.EventArgs) Handles cmd_Import.Click
        If cSqlTableName = "pt_v_t_tetel" Then
            ' For the item view, an import menu opens just above the button, offset upward by its
            ' height; other tables import directly.
            cmnu_teteltorzsImportok.Show(cmd_Import, 0, (-1) * cmd_Import.Height)
        Else
            Importalas()
        End If
    End Sub


    ''' <summary>
    ''' Enter in the grid acts as the modify button, but only while modifying is enabled.
    ''' </summary>
    Private Sub Usr_datagridview1_EntertNyomtak() Handles Usr_datagridview1.EntertNyomtak
        If cmd_Modositas.Enabled = True Then
            cmd_Modositas.PerformClick()
        End If
    End Sub

    Private Sub Usr_datagridview1_GotFocus(sender As Object, e As System.EventArgs) Handles Usr_datagridview1.GotFocus
    End Sub
    Private Sub Usr_datagridview1_GotFocusGrid() Handles Usr_datagridview1.GotFocusGrid
    End Sub

    Private Sub Usr_datagridview1_Leave(sender As Object, e As System.EventArgs) Handles Usr_datagridview1.Leave
    End Sub

    Private Sub Usr_datagridview1_Load(sender As System.Object, e As System.EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Usr_datagridview1_LostFocusGrid() Handles Usr_datagridview1.LostFocusGrid
    End Sub

    ''' <summary>
    ''' Returns False, meaning mass deletion is allowed, when the base table name of cSqlTableName
    ''' is found inside the exception list; otherwise it returns True. The match is by substring
    ''' position, not by exact name.
    ''' </summary>
    Public Function TomegesTorlesNemMegengedett() As Boolean
        Dim ckivetel As String = "pt_t_tetel,pt_t_ugyfel"
        If InStr(ckivetel, View2TableName(cSqlTableName)) > 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Double-click behaves like Enter and opens the modify action only when it is enabled.
    ''' </summary>
    Private Sub Usr_datagridview1_TablazatonDuplaKlikk() Handles Usr_datagridview1.TablazatonDuplaKlikk
        If cmd_Modositas.Enabled = True Then
            cmd_Modositas.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Only queues statements with Add2Transaction and never begins or ends a transaction, so the
    ''' caller must open one first and commit it afterward. Child rows of each registration are
    ''' queued first: recipients, views and stored files. Book-level permission, viewer and subject
    ''' rows follow, and the registrations themselves come last.
    ''' </summary>
    Public Sub KapcsolodokTorlese_pt_t_doku_iktatokonyv(nPt_t_doku_iktatokonyv_id As Integer)

        Dim dtIktatas As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_doku_iktatas WHERE pt_t_doku_iktatokonyv_id=" & nPt_t_doku_iktatokonyv_id)
        For i As Integer = 0 To dtIktatas.Rows.Count - 1
            SQL.Add2Transaction("DELETE FROM pt_doku_iktatas_kaptak WHERE [pt_doku_iktatas_id]=" & dtIktatas.Rows(i)("id"))
            SQL.Add2Transaction("DELETE FROM pt_doku_iktatas_megtekintes WHERE [pt_doku_iktatas_id]=" & dtIktatas.Rows(i)("id"))
            ' Stored files are matched by name prefix: "D_" plus the registration id padded to
            ' eight digits. For example, id 42 gives the pattern 'D_00000042_%'.
            SQL.Add2Transaction("DELETE FROM pt_fajltarolo WHERE [Megnevezés] Like 'D_" & Format(dtIktatas.Rows(i)("id"), "00000000") & "_%' ")
        Next

        SQL.Add2Transaction("DELETE FROM pt_t_doku_iktatokonyv_iktathatnak WHERE [pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id)
        SQL.Add2Transaction("DELETE FROM pt_t_doku_iktatokonyv_megtekinthetik WHERE [pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id)
        SQL.Add2Transaction("DELETE FROM pt_t_doku_iktatokonyv_targy WHERE [pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id)
        SQL.Add2Transaction("DELETE FROM pt_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id)

    End Sub
End Class
