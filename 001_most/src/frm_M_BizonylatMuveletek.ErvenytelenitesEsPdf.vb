' Drives invalidation, copying, printing and batch PDF export for the documents selected in this
' form's grids. Invalidation reads the selected header id and runs guard checks in a fixed order:
' tour sync, imported document, then register mode. It then branches on the chosen document type,
' either through the frm_M_BizonylatMuveletek_SzamlaErvenytelenites dialog or through direct
' UPDATEs on pt_m_bizonylat_fej with reservation cleanup by pt_raktar. PDF export has two parts:
' KijeloltSzamlakatPdfbe picks and stores a folder, then shows frm_X_Dolgozom, whose Dolgozz event
' runs KijeloltSzamlakatPdfbe_Dolgozz to write one file per selected id. Grids are refreshed only
' after a confirmed change.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits Form

    ''' <summary>
    ''' Each check below stops with a message or error mark and writes nothing, so a database change
    ''' happens only after every guard for the branch has passed and the user has confirmed.
    ''' </summary>
    Private Sub ErvenytelenitGombEsetekKezelese()
        Dim aktPt_m_bizonylat_fej_id As Integer
        Dim dt_pt_m_bizonylat_fej As DataTable
        Dim dt_pt_v_m_bizonylat_fej As DataTable
        ' Clears any error mark left from an earlier click so a stale icon does not remain beside
        ' the button.
        ErrorProvider1.Clear()
        aktPt_m_bizonylat_fej_id = Get_pt_m_bizonylat_fej_id()

        ' A zero or negative id means no usable row is selected; the click handler already filters
        ' 0, and this also catches negative values.
        If aktPt_m_bizonylat_fej_id <= 0 Then Return

        ' The sync check applies only when the parent form's name contains "_tura_"; a non-null
        ' sync timestamp blocks invalidation. Rows(0) assumes the header row exists.
        If InStr(Me.ParentForm.Name, "_tura_") > 0 Then
            dt_pt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT [Túra szinkronizálta időpont] FROM pt_m_bizonylat_fej WHERE [id]=" & aktPt_m_bizonylat_fej_id & " LIMIT 1")
            If Not IsDBNull(dt_pt_m_bizonylat_fej.Rows(0)("Túra szinkronizálta időpont")) Then
                pt.SetError(cmd_Ervenytelenit, ErrorProvider1, pt_dic.x("Ez a bizonylat nem érvényteleníthető mert már szinkronizálva van."))
                Return
            End If
        End If

        'Ha ez egy PT SZ-ból átvett bizonylat, akkor ezt itt nem érvényteleníthetjük!
        If pt.PTSZbolAtvettBizonylat(aktPt_m_bizonylat_fej_id) Then
            pt_MsgBox.MsgBox("Ez egy ZaldaVik Számlázó Program és Házipénztár Programból átvett bizonylat, ezért ez a funkció nem használható.", MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
            Return
        End If

        'Nyilvantartó üzemmód esetén
        dt_pt_v_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT [Bizonylatnyilvántartó üzemmód] FROM pt_v_m_bizonylat_fej WHERE [id]=" & aktPt_m_bizonylat_fej_id & " LIMIT 1")
        ' When the view reports register mode for this document, the header row is deleted
        ' outright after a yes/no question, and none of the type-specific checks in the Else
        ' branch run.
        If pt.BVal(dt_pt_v_m_bizonylat_fej.Rows(0)("Bizonylatnyilvántartó üzemmód")) Then
            If (pt_MsgBox.MsgBox(pt_dic.x("Valóban törölni szeretné bizonylatot a nyilvántartásból?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, pt.R(cmd_Ervenytelenit.Text)) = MsgBoxResult.Yes) Then
                pt.SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_fej WHERE [id]=" & aktPt_m_bizonylat_fej_id & " ")
                UsrGrd_Bizonylatok.AdatFrissites()
            End If
        Else
            'Nem nyilvantartó üzemmód esetén
            Select Case cmb_BizonylatTipusok.SelectedValue
                ' The branch is chosen by the document type selected in cmb_BizonylatTipusok, not
                ' by a type read from the row itself.
                Case pt.Biztip.Szamla
                    ' Header-level fields are read from the item view pt_v_m_bizonylat_tetel,
                    ' filtered by header id with LIMIT 1, so any one item row supplies them; a
                    ' document with no item rows leaves Rows(0) missing.
                    dt_pt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT [Érvénytelen],[pt_t_bizonylat_tombok_eid],[Végszámla bizonylat sorszáma],[Érvénytelenített számla pt_m_bizonylat_fej_id],[Helyesbített számla sorszáma],[Bizonylat sorszám] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & aktPt_m_bizonylat_fej_id & " LIMIT 1")
                    'Hogy ne legyen kétszer érvénytelenítve
                    If dt_pt_m_bizonylat_fej.Rows(0)("Érvénytelen") Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt számla már érvénytelenítve van!"), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If

                    'Érvénytelenítő számla érvénytelenítése itt tiltott művelet
                    If pt.Sval(dt_pt_m_bizonylat_fej.Rows(0)("Érvénytelenített számla pt_m_bizonylat_fej_id")) > 0 Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt számla egy érvénytelenítő számla, nem érvényteleníthető!"), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If

                    ' A non-empty corrected-number field marks this invoice as a correcting one,
                    ' which is refused, and the number is shown in the message.
                    If pt.Strim(dt_pt_m_bizonylat_fej.Rows(0)("Helyesbített számla sorszáma"), "") <> "" Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt számla egy helyesbítő számla, nem évényteleníthető. Helyesbített számla sorszáma:  " & pt_dic.x("Sorszám") & ": " & dt_pt_m_bizonylat_fej.Rows(0)("Helyesbített számla sorszáma")), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If

                    'Helyesbített-ek ellenőrzése
                    Dim dt_Sorszamok As DataTable
                    ' Looks for other headers of type id 3 whose corrected-number field equals
                    ' this document's number; any match blocks invalidation. SqlT prepares the
                    ' number for the quoted literal.
                    dt_Sorszamok = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [Helyesbített számla sorszáma]='" & pt.SqlT(dt_pt_m_bizonylat_fej.Rows(0)("Bizonylat sorszám")) & "' AND [pt_x_bizonylattipus_id]=" & 3 & " ORDER BY [Bizonylat sorszám]")
                    If dt_Sorszamok.Rows.Count > 0 Then
                        Dim StrEzt As String = ""
                        StrEzt = "Ez a számla nem érvényteleníthető mert helyesbítve van a következő sorszámú számlával: "
                        ' For two matches "A-1" and "A-2" the message ends "...: A-1, A-2."
                        ' because the comma is added only before the last entry.
                        For i1 As Integer = 0 To dt_Sorszamok.Rows.Count - 1
                            StrEzt = StrEzt + dt_Sorszamok.Rows(i1)("Bizonylat sorszám")
                            If i1 < dt_Sorszamok.Rows.Count - 1 Then StrEzt = StrEzt + ", "
                        Next
                        StrEzt = StrEzt + "."
                        pt_MsgBox.MsgBox(StrEzt, MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If

                    'Visszakeresés a végszámlához, hogy azt ne lehessen érvényteleníteni
                    If pt.Strim(dt_pt_m_bizonylat_fej.Rows(0)("Végszámla bizonylat sorszáma"), "") <> "" Then
                        Dim dt_VegszamlaErvenytelenites As DataTable
                        ' The final invoice is looked up by its number among type id 3 headers;
                        ' only a final invoice that is not yet invalid blocks this one. Rows(0)
                        ' requires that numbered document to exist.
                        dt_VegszamlaErvenytelenites = pt.SQL.Sql2DataTable("SELECT [Érvénytelen] FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & pt.SqlT(dt_pt_m_bizonylat_fej.Rows(0)("Végszámla bizonylat sorszáma")) & "' AND [pt_x_bizonylattipus_id]=" & 3 & " LIMIT 1")
                        If pt.BVal(dt_VegszamlaErvenytelenites.Rows(0)("Érvénytelen")) = False Then
                            pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt számlához tartozik nem érvénytelenített végszámla, ezért ez nem érvényteleníthető. Feltétlenül szükséges előbb a végszámla érvénytelenítése! " & pt_dic.x("Sorszám") & ": " & dt_pt_m_bizonylat_fej.Rows(0)("Végszámla bizonylat sorszáma")), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                            Return
                        Else
                            ' The lookup table is released here only on the path that continues.
                            dt_VegszamlaErvenytelenites.Dispose()
                        End If
                    End If

                    ' Takes the newest row (highest id) for the block's eid; when its Aktív flag
                    ' is false the block is closed and invoices in it may not be invalidated.
                    Dim dt_z1 As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [eid]=" & dt_pt_m_bizonylat_fej.Rows(0)("pt_t_bizonylat_tombok_eid") & " " & "ORDER BY id DESC " & "LIMIT 1")
                    If Not dt_z1.Rows(0)("Aktív") Then
                        pt_MsgBox.MsgBox(pt_dic.x("Ez a tömb zárva van, nem állítható ki és nem érvényteleníthető benne számla!"), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If
                    ' The block table is disposed only when the block is open, because the closed
                    ' case has already returned.
                    dt_z1.Dispose()

                    ' Final confirmation that includes the button's tooltip text via pt.K; any
                    ' answer other than Yes aborts before the dialog opens.
                    If Not (pt_MsgBox.MsgBox(
                            pt_dic.x("Ön most egy SZÁMLA érvénytelenítésére készül. Ez a művelet nem lesz visszavonható.") & vbCrLf & vbCrLf &
                            pt.K(ToolTip1.GetToolTip(cmd_Ervenytelenit)),
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                            pt_dic.x("FONTOS FIGYELMEZTETÉS")) = MsgBoxResult.Yes) Then
                        Return
                    End If

                    ' The dialog receives the header id and performs the invalidation itself; only
                    ' a DialogResult.OK triggers refreshing the three grids.
                    Dim frmProba As New frm_M_BizonylatMuveletek_SzamlaErvenytelenites
                    frmProba.Text = cmd_Ervenytelenit.Text
                    frmProba.nPt_m_bizonylat_fej_id = aktPt_m_bizonylat_fej_id

                    If frmProba.ShowDialog() = DialogResult.OK Then
                        UsrGrd_Bizonylatok.AdatFrissites()
                        UsrGrd_TetelreOsszevon.AdatFrissites()
                        UsrGrd_UgyfelreOsszevon.AdatFrissites()
                    End If

                ' Delivery notes reuse the invoice invalidation dialog with its cash-register
                ' options locked off, the date fixed to pt.Snow(False, False) and checked, and
                ' print suppression pre-checked but still editable. The form is then refilled with
                ' FillGrid(True).
                Case pt.Biztip.Szallito
                    dt_pt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT [Érvénytelen] FROM pt_m_bizonylat_fej WHERE [id]=" & aktPt_m_bizonylat_fej_id & " LIMIT 1")
                    If dt_pt_m_bizonylat_fej.Rows(0)("Érvénytelen") Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt szállítólevél már érvénytelenítve van!"), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If
                    Dim FrmProba As New frm_M_BizonylatMuveletek_SzamlaErvenytelenites
                    FrmProba.Text = cmd_Ervenytelenit.Text
                    FrmProba.nPt_m_bizonylat_fej_id = aktPt_m_bizonylat_fej_id
                    FrmProba.grp_Hazipenztar.Enabled = False
                    FrmProba.chk_KpMozgas.CheckState = CheckState.Unchecked
                    FrmProba.chk_LegyenKifizetettAllapotu.Enabled = False
                    FrmProba.chk_LegyenKifizetettAllapotu.CheckState = CheckState.Unchecked
                    FrmProba.dtp_ErvSzamlaTeljDatuma.Enabled = False
                    FrmProba.dtp_ErvSzamlaTeljDatuma.Value = pt.Snow(False, False)
                    FrmProba.dtp_ErvSzamlaTeljDatuma.Checked = True
                    FrmProba.chk_NeNyomtasson.Enabled = True
                    FrmProba.chk_NeNyomtasson.CheckState = CheckState.Checked

                    If FrmProba.ShowDialog() = DialogResult.OK Then
                        FillGrid(True)
                    End If
                ' Both types share one path in which the flag update and
                ' pt_raktar.ToroltBizonylat2Foglalas run inside one named transaction, so the flag
                ' and the reservation cleanup are committed together.
                Case pt.Biztip.BejovoRendeles, pt.Biztip.Dijbekero
                    dt_pt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT [Érvénytelen] FROM pt_m_bizonylat_fej WHERE [id]=" & aktPt_m_bizonylat_fej_id & " LIMIT 1")
                    If dt_pt_m_bizonylat_fej.Rows(0)("Érvénytelen") Then
                        pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt bizonylat már érvénytelenítve van!"), MsgBoxStyle.Exclamation, pt.R(cmd_Ervenytelenit.Text))
                        Return
                    End If

                    If pt_MsgBox.MsgBox("Bizonylat érvénytelenítése, kapcsolódó készlet foglalások és kirendelések végleges törlése?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                        pt.SQL.BeginTransaction("Bizonylat érvénytelenítése")
                        ' Besides the invalid flag, this clears Teljesíthető and records the time
                        ' and the current user's id from pt.drPt_v_t_felhasznalo_akt.
                        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Érvénytelen]=TRUE,[Teljesíthető]=FALSE,[Érvénytelenítés dátuma]=NOW(),[Érvénytelenítette pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & " " & "WHERE [id]=" & aktPt_m_bizonylat_fej_id)
                        pt_raktar.ToroltBizonylat2Foglalas(aktPt_m_bizonylat_fej_id)
                        ' The grid is refreshed only when EndTransaction reports success.
                        If pt.SQL.EndTransaction() Then UsrGrd_Bizonylatok.AdatFrissites()
                    End If

                Case Else

                    ' The stock warning is appended to the question only when pt.VanIlyenModul(40)
                    ' is true; otherwise it stays empty.
                    Dim cKeszletNemValtozikFigyelmeztetes As String = ""
                    If pt.VanIlyenModul(40) Then cKeszletNemValtozikFigyelmeztetes = vbCrLf & vbCrLf & pt_dic.x("Fontos: A készlet ezzel a művelettel nem változik, ez utóbbi változtatásához használja a Másolás funkciót. Folytatás készlet korrekció nélkül?")

                    If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Ervenytelenit)) & cKeszletNemValtozikFigyelmeztetes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, cmd_Ervenytelenit.Text) = MsgBoxResult.Yes Then
                        Dim er As Integer = 0
                        ' The condition AND [Érvénytelen]=FALSE makes the UPDATE serve as the
                        ' double-invalidation check. One affected row means it changed now, while
                        ' 0 means it was already invalid or the id matched nothing, which leads to
                        ' the Else message.
                        er = pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Érvénytelen]=TRUE,[Érvénytelenítette pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " " & "WHERE [id]=" & aktPt_m_bizonylat_fej_id & " " & "AND [Érvénytelen]=FALSE")
                        If er = 1 Then
                            ' Reservation cleanup runs in its own transaction after the flag
                            ' UPDATE has already executed, so the two are not committed as one
                            ' unit in this branch.
                            pt.SQL.BeginTransaction("ToroltBizonylat2Foglalas")
                            pt_raktar.ToroltBizonylat2Foglalas(aktPt_m_bizonylat_fej_id)
                            pt.SQL.EndTransaction()
                            FillGrid(False)
                            pt_MsgBox.MsgBox(pt_dic.x("A bizonylat érvénytelenítése megtörtént!"), MsgBoxStyle.Information, Me.Text)
                        Else
                            pt_MsgBox.MsgBox(pt_dic.x("Bizonylat már ÉRVÉNYTELEN státuszban van, ezért nem érvényteleníthető."), MsgBoxStyle.Exclamation, Me.Text)
                        End If
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Order matters: first the active tab must be one of the two allowed tabs, then a non-zero id
    ''' is required, and only then are the invalidation checks run.
    ''' </summary>
    Private Sub cmd_Ervenytelenit_Click(sender As Object, e As EventArgs) Handles cmd_Ervenytelenit.Click
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, {tp_Bizonylatok, tp_TetelesMegjelenites}) Then Return
        If Get_pt_m_bizonylat_fej_id() = 0 Then Return
        ErvenytelenitGombEsetekKezelese()
    End Sub

    ''' <summary>
    ''' Refills the grid so invalidated rows appear or disappear, then saves the checkbox state
    ''' through pt.EgyBeallitasMenteseVezerloAlapjan.
    ''' </summary>
    Private Sub chk_ErvenytelenitetteketIsMutassa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ErvenytelenitetteketIsMutassa.CheckedChanged
        FillGrid()
        pt.EgyBeallitasMenteseVezerloAlapjan(chk_ErvenytelenitetteketIsMutassa)
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter
    End Sub

    ''' <summary>
    ''' Despite its name, this handles cmd_Masolas. It opens the offer-fulfilment form unlinked,
    ''' with the selected id as the first entry of aPt_m_bizonylat_fej_id. On OK it opens a
    ''' new-document form on the id returned in nPt_m_bizonylat_fej_id_uj and the block chosen in
    ''' cmb_CelTomb.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_Masolas.Click
        Dim aktPt_m_bizonylat_fej_id As Integer
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, {tp_Bizonylatok, tp_TetelesMegjelenites}) Then Return
        ' The id passes through pt.Sval and CInt before the positive check, so a zero or negative
        ' result exits without opening anything.
        aktPt_m_bizonylat_fej_id = CInt(pt.Sval(Get_pt_m_bizonylat_fej_id()))
        If aktPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        Dim frmProba As New frm_M_BizonylatMuveletek_ArajanlatTeljesites
        frmProba.aPt_m_bizonylat_fej_id(0) = aktPt_m_bizonylat_fej_id 'Ez az ajanlat
        frmProba.lOsszekapcsolva = False
        frmProba.Text = cmd_Masolas.Text
        If pt.ShowForm(frmProba, frmProba.ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            Dim frmProba2 As New frm_M_UjBizonylatRogzitese
            frmProba2.nPt_t_bizonylat_tombok_id = frmProba.cmb_CelTomb.SelectedValue
            frmProba2.nPt_m_bizonylat_fej_id = frmProba.nPt_m_bizonylat_fej_id_uj
            frmProba2.cmd_Felvitel.Enabled = True
            frmProba2.cmd_Modositas.Enabled = True
            frmProba2.cmd_Torles.Enabled = True
            ' The new-document form opens with its edit buttons enabled and is shown with frm_Main
            ' as owner rather than this form.
            pt.ShowForm(frmProba2, frmProba2.ToolTip1, My.Forms.frm_Main, Nothing, False, True)
        End If
    End Sub

    Private Sub cmnu_Nyomtatas_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmnu_Nyomtatas.ItemClicked
        ' Only menu items tagged "DOKU" print; the item's text is passed as the template and the
        ' current id of UsrGrd_Bizonylatok as the document.
        If pt.Strim(e.ClickedItem.Tag) = "DOKU" Then
            pt.DokumentumNyomtatasSablonAlapjan(e.ClickedItem.Text, UsrGrd_Bizonylatok.GetID())
        End If
    End Sub

    Private Sub cmnu_Nyomtatas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_Nyomtatas.Opening
    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        ' Changing the currency refills the grid so the list matches the new currency filter.
        FillGrid()
    End Sub

    Private Sub ÖsszesítőListaNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖsszesítőListaNyomtatásaToolStripMenuItem.Click
        Dim AOsszegezendoOszlopok() As String
        Dim AOsszegekMindigRendezni() As String
        ErrorProvider1.Clear()
        ' The summary list requires a date range; when date filtering is switched off, an error is
        ' shown on the From label and nothing is printed.
        If Usr_DatumTolIg1.chk_NeLegyenDatumSzures.CheckState = CheckState.Checked Then
            pt.SetError(Usr_DatumTolIg1.lbl_Tol, ErrorProvider1, "Időszak megadása kötelező.")
        Else
            ' Parameterek(7) holds eight label/value pairs, indexes 0 to 7, describing the active
            ' filters for the report header.
            Dim Parameterek(7) As cls_printing.str_CimkeAdattal
            Parameterek(0).cCimke = "Pénznem"
            Parameterek(0).cErtek = cmb_Penznem.Text
            Parameterek(1).cCimke = "Időszak:"
            ' Both dates are formatted as yyyy.MM.dd and joined by a single "-".
            Parameterek(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
            Parameterek(2).cCimke = pt.R(lbl_BizonylatTipus.Text)
            Parameterek(2).cErtek = cmb_BizonylatTipusok.Text
            Parameterek(3).cCimke = pt.R(lbl_Tomb.Text)
            Parameterek(3).cErtek = cmb_Tomb.Text
            Parameterek(4).cCimke = pt.R(lbl_FizetesiMod.Text)
            Parameterek(4).cErtek = cmb_FizetesiMod.Text
            Parameterek(5).cCimke = pt.R("Érvenytelenített")
            Parameterek(5).cErtek = IIf(chk_ErvenytelenitetteketIsMutassa.CheckState = CheckState.Checked, "Igen", "Nem")
            Parameterek(6).cCimke = pt.R("Ügyfél")
            Parameterek(6).cErtek = cmb_Ugyfel.Text
            Parameterek(7).cCimke = pt.R(pt.Strim(lbl_KifizetesAllapota.Text))
            Parameterek(7).cErtek = cmb_KifizetesAllapota.Text

            ' These five columns are totalled, and Pénznem is always sorted so that totals are not
            ' mixed across currencies.
            AOsszegezendoOszlopok = {"Bizonylat nettó érték", "Bizonylat ÁFA érték", "Bizonylat bruttó érték", "Kifizetett összeg", "Hátralék"}
            AOsszegekMindigRendezni = {"Pénznem"}
            ' SELECT DISTINCT over the item view reduces the list to one line per document number.
            ' The date column is taken from cmb_DatumMezoAlapjan_HUN and shown under the
            ' cmb_DatumMezoAlapjan caption, and cW is inserted as the filter between FROM and
            ' ORDER BY. The E-számla column is added only when pt.VanIlyenModul(70) is true.
            pt_print.Sql2Print("SELECT DISTINCT [Bizonylat sorszám] AS [Sorszám],[" & cmb_DatumMezoAlapjan_HUN.Text & "] AS [" & cmb_DatumMezoAlapjan.Text & "],[Pénznem],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Kifizetett összeg],[Hátralék],[Ügyfél neve],IIFC([Ügyfél adószám közösségi]<>'',[Ügyfél adószám közösségi],[Ügyfél adószám]) AS [Adószám] " &
                                      IIf(pt.VanIlyenModul(70), ",IIFC([E-számla],'Igen','Nem') AS [E-számla]", "") & " " &
                                      "FROM pt_v_m_bizonylat_tetel " & cW & " " &
                               "ORDER BY [" & cmb_DatumMezoAlapjan_HUN.Text & "],[Bizonylat sorszám] ASC ", "Időszaki " & UCase(cmb_BizonylatTipusok.Text) & " lista.", Parameterek, , AOsszegezendoOszlopok, , , AOsszegekMindigRendezni)
        End If
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        cmb_Tomb.Sorted = Not cmb_Tomb.Sorted
    End Sub
    ''' <summary>
    ''' Runs as the Dolgozz handler of frm_X_Dolgozom and reads the target folder from the registry
    ''' value just written by KijeloltSzamlakatPdfbe. Ids come from the "Bizonylat ID" column of
    ''' whichever of the two tabs is active.
    ''' </summary>
    Private Sub KijeloltSzamlakatPdfbe_Dolgozz()
        Dim PdfFajlTeljesUtvonala As String
        Dim aUjDir As String = pt.RegRead("KijeloltSzamlakatPdfbeDir", "")
        Dim aNyomtatandoIDk() As Integer = Nothing
        Select Case TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name
                aNyomtatandoIDk = UsrGrd_Bizonylatok.GetIDFromAllSelectedRows("Bizonylat ID")
            Case tp_TetelesMegjelenites.Name
                aNyomtatandoIDk = UsrGrd_TetelesMegjelenites.GetIDFromAllSelectedRows("Bizonylat ID")
        End Select

        ' The progress bar is sized from the collected document ids.
        pt.ref_frm_X_Dolgozom.Usr_ProgressBar1.Start(UBound(aNyomtatandoIDk) + 1)
        ' The loop reads this button's Enabled state after each document, so once it becomes
        ' disabled the export stops after finishing the current file.
        pt.ref_frm_X_Dolgozom.cmd_Megsem.Enabled = True

        For i As Integer = 0 To UBound(aNyomtatandoIDk)
            If i + 1 = 0 Then pt.Delay(5000)
            ' Each file is placed in the chosen folder under the name from PdfFileNeve, and
            ' EgyBizonylatNyomtatasa writes the document to that path.
            PdfFajlTeljesUtvonala = aUjDir & "\" & bizonylat_nyomtatas.PdfFileNeve(aNyomtatandoIDk(i), "", "", False, False)
            bizonylat_nyomtatas.EgyBizonylatNyomtatasa(aNyomtatandoIDk(i), Nothing, PdfFajlTeljesUtvonala)
            If Not pt.ref_frm_X_Dolgozom.cmd_Megsem.Enabled Then Exit For
            pt.ref_frm_X_Dolgozom.Usr_ProgressBar1.Lepj()
        Next
        ' Closing the progress form ends the ShowDialog call waiting in KijeloltSzamlakatPdfbe.
        pt.ref_frm_X_Dolgozom.Close()
    End Sub
    ''' <summary>
    ''' Pre-selects the last folder stored in the registry. On OK it saves the new choice before the
    ''' export starts, because the worker method reads the folder from the registry and not from
    ''' this method.
    ''' </summary>
    Private Sub KijeloltSzamlakatPdfbe()
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim aUjDir As String = pt.RegRead("KijeloltSzamlakatPdfbeDir", "")
        If aUjDir <> "" Then FolderBrowserDialog1.SelectedPath = aUjDir
        FolderBrowserDialog1.Description = pt_dic.x("Könyvtár kiválasztása, ahová a PDF fájlok kerüljenek. Ha a fájl má létezik, akkor felül lesz írva!")
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            pt.RegWrite("KijeloltSzamlakatPdfbeDir", FolderBrowserDialog1.SelectedPath)
            aUjDir = FolderBrowserDialog1.SelectedPath
            pt.ref_frm_X_Dolgozom = New frm_X_Dolgozom
            ' The handler is attached before ShowDialog so that the Dolgozz event raised by the
            ' progress form reaches the export loop.
            AddHandler pt.ref_frm_X_Dolgozom.Dolgozz, AddressOf KijeloltSzamlakatPdfbe_Dolgozz
            pt.ref_frm_X_Dolgozom.ShowDialog()
            pt.Dolgozom(Me)
            ' Opens the folder in the shell; if that throws, it waits two seconds and retries
            ' once, and a second failure is ignored.
            Try
                Process.Start(aUjDir)
            Catch ex As Exception
                pt.Delay(2000)
                Try
                    Process.Start(aUjDir)
                Catch ex1 As Exception
                End Try
            End Try
        End If
    End Sub

End Class
