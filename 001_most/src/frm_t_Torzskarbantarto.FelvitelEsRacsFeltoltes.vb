' Lists the rows of a configurable master-data table in a grid and opens a detail form to insert
' or edit single records. Fillgrid builds a SELECT from the k_mind field descriptors, which
' AddFormInputElem registers, plus the visible filter controls, and passes it to the grid.
' Felvitel, Modositas and the insert button all prepare the detail form the same way
' (Formepites_Fules, pt.AdatatlapFormaz, first tab caption) and then show it modally. After a
' successful insert the grid is refilled, and for some tables more database work follows. Fillgrid
' does nothing until lLoaded is set and at least one descriptor is registered.
Option Explicit On
Imports Devart.Data
Imports Devart.Data.PostgreSql

Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the detail form's dialog result and passes its nLastInsertedId back through the
    ''' ByRef argument. If an error is raised, HibaUz reports it and the function returns its
    ''' default value, DialogResult.None, leaving nLastInsertedId as the caller passed it.
    ''' </summary>
    Public Function Felvitel(Optional ByRef nLastInsertedId As Integer = 0, Optional cFejlec As String = "Felvitel") As DialogResult
        On Error GoTo hiba

        Dim hK_t_term_raktar_adatlap As New frm_t_Torzskarbantarto_Adatlap
        Me.Text = cFejlec
        Formepites_Fules(hK_t_term_raktar_adatlap)
        pt.AdatatlapFormaz(Me, hK_t_term_raktar_adatlap, "Felvitel")
        hK_t_term_raktar_adatlap.TabControl1.TabPages(0).Text = hK_t_term_raktar_adatlap.Text
        Felvitel = hK_t_term_raktar_adatlap.ShowDialog ' Modal form
        ' Read after the modal dialog has closed, so the caller gets whatever id the detail form
        ' holds, whatever the dialog result.
        nLastInsertedId = hK_t_term_raktar_adatlap.nLastInsertedId
        Exit Function
hiba:
        pt.HibaUz("Adatlap megjelenítése közben nem várt hiba történt.", Err.GetException, False, True, False, "")
    End Function

    ''' <summary>
    ''' Prepares the detail form like Felvitel, but has no error handler, so exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function Modositas(nId As Integer, Optional cFejlec As String = "Módosítás") As DialogResult
        Dim hK_t_term_raktar_adatlap As New frm_t_Torzskarbantarto_Adatlap
        Me.Text = cFejlec
        Formepites_Fules(hK_t_term_raktar_adatlap)
        pt.AdatatlapFormaz(Me, hK_t_term_raktar_adatlap, "Felvitel")
        ' The record id is handed to the detail form before it is shown, so the form knows which
        ' record it works on.
        hK_t_term_raktar_adatlap.nID = nId
        hK_t_term_raktar_adatlap.TabControl1.TabPages(0).Text = hK_t_term_raktar_adatlap.Text
        Modositas = hK_t_term_raktar_adatlap.ShowDialog ' Modal form
    End Function


    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ' Az ügyfélhívó szolgáltatás kategóriái fát alkotnak: az új kategória a kijelölt alá kerül.
        If cSqlTableName = "pt_uh_szolgaltatas_kategoria" Then
            ' The id of the selected grid row becomes the parent of the new category.
            Dim fKategoria As New frm_uh_szolgaltatas_struktura_adatlap With {.nPt_uh_szolgaltatas_id_szulo = Usr_datagridview1.GetID("id")}
            ' The grid is refreshed only on OK, and Exit Sub skips the generic insert path below.
            If pt.ShowForm(fKategoria, ToolTip1, Me, sender, True, True) = DialogResult.OK Then Fillgrid()
            Exit Sub
        End If
        Dim hK_t_term_raktar_adatlap As New frm_t_Torzskarbantarto_Adatlap
        ' nID is form-level state; setting -1 marks insert mode, and ModosithatoAdat builds its
        ' query from nID.
        nID = -1 ' Felvitel! -------------------------
        ' Holding Shift while clicking (or pressing Insert) with a row selected whose id is
        ' positive, say 57, makes that row the clone source through nID_klone.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            If Usr_datagridview1.GetID("id") > 0 Then
                hK_t_term_raktar_adatlap.nID_klone = Usr_datagridview1.GetID("id")
            End If
        End If
        Formepites_Fules(hK_t_term_raktar_adatlap)
        pt.AdatatlapFormaz(Me, hK_t_term_raktar_adatlap, "Felvitel")
        hK_t_term_raktar_adatlap.TabControl1.TabPages(0).Text = hK_t_term_raktar_adatlap.Text

        hK_t_term_raktar_adatlap.cSqlTableName_InsertInto = cSqlTableName_InsertInto

        If pt.ShowForm(hK_t_term_raktar_adatlap, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            Fillgrid()
            Dim vKeszlet_modositas As Integer
            ' `And` does not short-circuit, so VanIlyenModul is called even for other tables.
            ' Opening stock is booked only when all three conditions hold and the quantity is
            ' above zero.
            If cSqlTableName = "pt_v_t_tetel" And pt.VanIlyenModul(40, False) And hK_t_term_raktar_adatlap.nud_KeszletAdatok_Mennyiseg.Value > 0 Then
                ' The stock change and its voucher run inside one transaction, opened here and
                ' closed by EndTransaction.
                pt.SQL.BeginTransaction("", IsolationLevel.ReadCommitted, Nothing)
                ' Single-element arrays pair one item id, the newly inserted one, with one
                ' quantity. Currency HUF is given with rate 1.
                Call pt_raktar.KeszletModositasaEsBizonylatLetrehozasa_Tranzakcioban(CInt(hK_t_term_raktar_adatlap.cmb_KeszletAdatok_Raktar.SelectedValue),
                                                                                     1, {hK_t_term_raktar_adatlap.nLastInsertedId}, {CSng(hK_t_term_raktar_adatlap.nud_KeszletAdatok_Mennyiseg.Value)}, "Új tétel nyitó készlete", 0, "", vKeszlet_modositas, Nothing, Nothing, 0, Nothing, "HUF", 1.0F)
                pt.SQL.EndTransaction()
            End If
            If cSqlTableName = "pt_v_t_doku_iktatokonyv" Then
                ' Offers to grant every active user permission on the new register.
                If pt_MsgBox.MsgBox(pt_dic.x("Új iktatókönyv létrehozása megtörtént. Jelenleg senkinek nincs jogosultsága azt használni. A jogosultságok beállítása a Törzsadatok / Dokumentum kezelés / Iktatókönyvek engedélyei menüpontban lehetséges.") & vbCrLf & vbCrLf &
                    pt_dic.x("Szeretne minden felhasználónak engedélyt adni erre az iktató könyvre?"),
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' One INSERT runs per active user, each pairing that user's id with the id of
                    ' the new register.
                    For Each row As DataRow In pt.SQL.Sql2DataTable("SELECT * FROM pt_t_felhasznalo WHERE [Aktív]=TRUE", False, Nothing).Rows
                        pt.SQL.Sql2Execute("INSERT INTO pt_t_doku_iktatokonyv_iktathatnak SET [pt_t_felhasznalo_id]=" & row("id") & "," &
                                           "[pt_t_doku_iktatokonyv_id]=" & hK_t_term_raktar_adatlap.nLastInsertedId, False, -1, True, 60, -1, "", "id")
                    Next row
                End If
            End If

        End If

        ' Focus goes back to the grid, because the KeyDown handler acts on Insert and Delete only
        ' while the grid is focused.
        Usr_datagridview1.DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when field i lists no dependent tables. Otherwise each listed name has "_v_"
    ''' replaced by "_", and that table is searched for a row referencing nID. One hit returns
    ''' False. Example: with table pt_v_t_ugyfel, entry pt_v_t_szamla and nID 12, the query is
    ''' "SELECT * FROM pt_t_szamla WHERE pt_t_ugyfel_id=12 LIMIT 1".
    ''' </summary>
    Private Function ModosithatoAdat(i As Integer)
        Dim c As String
        Dim h As Integer
        Dim dt As DataTable

        If IsNothing(k_mind(i).aNemModosithatoHaVanRekordvalamelyikTablaban) Then
            ModosithatoAdat = True
            Exit Function
        End If
        For h = 0 To k_mind(i).aNemModosithatoHaVanRekordvalamelyikTablaban.Count - 1
            c = Replace(k_mind(i).aNemModosithatoHaVanRekordvalamelyikTablaban(h), "_v_", "_")
            Dim cTovabbiFeltetel As String = ""
            ' The extra condition is joined with OR after the id condition, so a row matching
            ' either one counts as a reference.
            If pt.View2TableName(cSqlTableName) = "pt_t_bizonylat_tombok" Then
                ' Törzs módosításánál, ha van olyan bizonylattömbje, ami anyagmozgatást tartalmaz, akkor is módosítható legyen.
                ' pl. munkalapokon lehessen rögzíteni, hogy mit használtak el.
                cTovabbiFeltetel = " OR " & pt.ID2EID_WhereOr(nID, pt.View2TableName(cSqlTableName), "")
            End If
            ' LIMIT 1 is enough, since only whether any row exists matters.
            dt = pt.SQL.Sql2DataTable("SELECT * FROM " & c & " WHERE " & Replace(cSqlTableName & "_id=", "_v_", "_") & nID & " " & cTovabbiFeltetel & " LIMIT 1", False, Nothing)
            If dt.Rows.Count > 0 Then
                ModosithatoAdat = False
                Exit Function
            End If
        Next
        ModosithatoAdat = True
    End Function

    ''' <summary>
    ''' Each call grows k_mind by one slot and stores k there, so the order of calls fixes the
    ''' column order in Fillgrid. k_mind(0) also carries the flag that Fillgrid reads. The ByRef
    ''' argument is then set to Nothing, clearing the caller's variable.
    ''' </summary>
    Public Sub AddFormInputElem(ByRef k As FormInputElem)

        If IsNothing(k_mind) Then
            ReDim k_mind(0)
        Else
            ReDim Preserve k_mind(UBound(k_mind) + 1)
        End If
        k_mind(UBound(k_mind)) = k
        k = Nothing
    End Sub

    ''' <summary>
    ''' When users were being maintained, the cached row of the user whose id is in the first cached
    ''' row is reloaded, so edits to that user take effect.
    ''' </summary>
    Private Sub frm_t_Torzskarbantarto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If cSqlTableName = "pt_v_t_felhasznalo" Then
            pt.dtPt_v_t_felhasznalo = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id"), False, Nothing) ' Jelenleg bejelentkezett felhasználó adatai
        End If
    End Sub

    ''' <summary>
    ''' Insert and Delete use PerformClick, so the same button handlers and their Enabled checks
    ''' apply as for a mouse click.
    ''' </summary>
    Private Sub frm_t_Torzskarbantarto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                If Usr_datagridview1.DataGridView1.Focused Then
                    If cmd_Felvitel.Enabled Then
                        cmd_Felvitel.PerformClick()
                    End If
                End If
            Case Keys.Delete
                If Usr_datagridview1.DataGridView1.Focused Then
                    If cmd_Torles.Enabled Then
                        cmd_Torles.PerformClick()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The load timer is re-enabled every time the form becomes visible.
    ''' </summary>
    Private Sub frm_t_Torzskarbantarto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub Fillgrid()
        If Not lLoaded Then Exit Sub
        If IsNothing(k_mind) Then Exit Sub
        ' Busy state on; it is switched off at the end of the method.
        pt.Dolgozom(Me, True)
        Dim cSelectFields As String = ""
        Dim c As Integer
        Dim cFilterWhere As String
        Dim lNyelvekEngedve As Boolean = False
        cSelectFields = cSelectFields & "SELECT "
        For c = 0 To k_mind.Count - 1
            ' Control type 6 never becomes a column. Type 11 is expanded into four address
            ' columns, whatever its hidden flag: for cText "Székhely" these are [Székhely ország],
            ' [Székhely irányítószám], [Székhely település] and [Székhely cím].
            If Not k_mind(c).lElrejteniGridben And Not k_mind(c).cKontroll = 6 And Not k_mind(c).cKontroll = 11 Then
                cSelectFields &= "[" & k_mind(c).cText & "],"
            End If
            If k_mind(c).cKontroll = 11 Then
                cSelectFields &= "[" & k_mind(c).cText & " ország],"
                cSelectFields &= "[" & k_mind(c).cText & " irányítószám],"
                cSelectFields &= "[" & k_mind(c).cText & " település],"
                cSelectFields &= "[" & k_mind(c).cText & " cím],"
            End If
            If k_mind(c).lNyelvekEngedve Then lNyelvekEngedve = True
            ' The language columns are appended once, in the iteration where c+1 equals Count-1.
            ' With 5 descriptors that is c=3, so they land before the last descriptor's columns.
            If c + 1 = k_mind.Count - 1 Then
                If lNyelvekEngedve Then cSelectFields &= "[ENG],[GER],[ITA],[ROM],[SLK],"
            End If
        Next c
        ' Removes the trailing comma that every column entry leaves.
        cSelectFields = pt.SLeft(cSelectFields, cSelectFields.Length - 1) & " " ' Utolsó vessző letörlése
        cFilterWhere = ""
        ' Only the first descriptor's flag decides whether rows marked as modified are hidden.
        If k_mind(0).lModositasEsetenUjRekordotHozzonletre Then
            cFilterWhere = "[" & "Módosítva" & "]=FALSE "
        End If
        If cSqlTableName = "pt_v_t_bizonylat_tombok" Then
            ' Each condition is joined with AND, with no AND before the first one.
            cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & pt.CsoportEgedelyTombokre("id") & " " ' A bizonylat tételeknél a csoportengedélyezés a pt.pt_v_t_bizonylat táblán keresztül történik. 
        End If
        If Not cSqlTableName_Where = "" Then
            cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & cSqlTableName_Where & " "
        End If
        If lKod_es_webaruhazak Then
            cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & "[" & "pt_kod_es_webaruhazak_id" & "]=" & pt.Sval(cmb_Webaruhazak.SelectedValue) & " "
        End If
        If pnl_Pt_t_tetel_szures.Visible Then
            If pt.Sval(usrcmb_TetelCsoport.SelectedValue) > 0 Then
                cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & "[" & "pt_t_tetel_csoport_id" & "]=" & pt.Sval(usrcmb_TetelCsoport.SelectedValue) & " "
            End If
            If chk_NemNullaEladásiArak.CheckState = CheckState.Checked Then
                cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & "([" & "Eladási nettó egységár" & "]<>0 or [" & "Eladási bruttó egységár" & "]<>0) "
            End If
            ' Tri-state check: Checked adds "=0", Unchecked adds "<>0", and Indeterminate adds no
            ' filter.
            If chk_MinimumKeszletBeallitva.CheckState <> CheckState.Indeterminate Then
                cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & "[" & "Készlet minimum" & "]" & IIf(chk_MinimumKeszletBeallitva.CheckState = CheckState.Checked, "=", "<>") & "0 "
            End If
            ' The logical-field filter is added whenever the item filter panel is visible.
            cFilterWhere &= IIf(cFilterWhere = "", "", " AND ") & Usr_LogikaiMezokSzureseGridben1.SqlWhere(cSqlTableName) & " "
            ' Index 0 means no date field is chosen, so no date range is applied.
            If cmb_DatumMezoSzureshez.SelectedIndex > 0 Then
                cFilterWhere &= IIf(cFilterWhere = "", "", " AND ") & Usr_DatumTolIg2.SqlBetween(cmb_DatumMezoSzureshez.Text, "") & " "
            End If

        End If
        If pnl_UgyfelSzerzodesSzuro.Visible Then
            If cmb_UgyfelSzerzodesDatumMezo.SelectedIndex > 0 Then
                cFilterWhere += IIf(cFilterWhere = "", "", " AND ") & Usr_DatumTolIg1.SqlBetween(cmb_UgyfelSzerzodesDatumMezo.Text, "") & " "
            End If
        End If
        ' WHERE is added only when at least one condition was built.
        If cFilterWhere <> "" Then cFilterWhere = "WHERE " & cFilterWhere
        Dim cDuplikalttetelekSzuresenekKiegeszitese As String = ""
        ' Joins a subquery of the values that occur more than once in pt_t_tetel in the chosen
        ' column. If two items are both named "Csavar", for example, both rows remain and unique
        ' ones drop out.
        If cmb_DuplikalttetelekSzurese.SelectedIndex > 0 Then
            cDuplikalttetelekSzuresenekKiegeszitese = "INNER JOIN ( " &
          "SELECT [" & cmb_DuplikalttetelekSzurese.Text & "] AS [DuplikaltMezo] " &
          "FROM pt_t_tetel " &
          "GROUP BY [" & cmb_DuplikalttetelekSzurese.Text & "] " &
          "HAVING COUNT(*) > 1 " &
          ") t2 ON pt_v_t_tetel.[" & cmb_DuplikalttetelekSzurese.Text & "] = t2.[DuplikaltMezo] "
        End If
        ' The JOIN is placed before the WHERE clause, as SQL requires.
        cSelectFields += "FROM " & cSqlTableName & " " & cDuplikalttetelekSzuresenekKiegeszitese & cFilterWhere & " "

        Dim cInsertTable As String = ""
        ' An insert table is given only for these two views; for any other table it stays empty.
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                cInsertTable = "pt_t_tetel"
            Case "pt_v_t_ugyfel"
                cInsertTable = "pt_t_ugyfel"
        End Select
        Usr_datagridview1.Adatfeltoltes(cSelectFields, Nothing, cInsertTable, Nothing, Nothing, "", "", "", "", False)

        ' The logical-field filter is re-initialised against the freshly filled grid.
        Usr_LogikaiMezokSzureseGridben1.Ini(Usr_datagridview1.DataGridView1)

        Select Case cSqlTableName
            Case "pt_v_t_bizonylat_tombok"
                frm_Main.NemAktivBizonylattipusokGombjainakKikapcsolasa() 'Csak azon bizonylattipushoz tartozó gombok engedélyezése, amelyhez tartozó sor ki van jelölve.
            Case "pt_v_t_tetel_partner_cikkszam"
                AzonosSorokBejelolese({"Számlázási név", "Megnevezés"})
                AzonosSorokBejelolese({"Számlázási név", "Partner oldali cikkszám"})
        End Select

        pt.Dolgozom(Me, False)
    End Sub



End Class
