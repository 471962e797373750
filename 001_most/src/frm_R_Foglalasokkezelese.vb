''' <summary>
''' Készlet foglalások kezelése (pt_gy_keszlet_foglalas): listázás tételre szűrve, a lefoglalási
''' idő meghosszabbítása és a foglalás megszüntetése. Az új foglalás sorát a két foglaló adatlap
''' (…_TeteltFoglalasbaTesz, …_TeteltFoglalasbaEsRendelesbeTesz) a FoglalasSql-lel rögzíti.
''' </summary>
Public Class frm_R_Foglalasokkezelese

    ''' <summary>Ha meg van adva, ennek a tételnek a foglalásai látszanak megnyitáskor.</summary>
    Public nPt_t_tetel_id_kivalasztasra As Object = Nothing
    ''' <summary>
    ''' Guards FillGrid until Load has finished setting up the item selector. Setting
    ''' UsrCmb_Tetel.SelectedValue in Load raises SelectedValueChanged, and without this flag that
    ''' would run the query early. Load sets the flag and then fills the grid once itself.
    ''' </summary>
    Private lBetoltve As Boolean = False

    ''' <summary>Alapértelmezett lefoglalási idő: ma + a beállított napok száma (0 vagy üres: 60 nap).</summary>
    Public Shared Function AlapertelmezettFoglalasVege() As Date
        ' Reads the day count setting by control name, with 60 passed alongside the name. For
        ' example, a stored 30 gives today plus 30 days.
        Dim nNap As Integer = CInt(pt.Sval(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_AutomataKeszletFoglalasHosszaNapokban", 60)))
        ' A stored 0 would otherwise make the reservation end today. The value falls back to 60
        ' instead.
        If nNap = 0 Then nNap = 60
        ' Now.Date drops the time of day, so the result is a plain date. This matches the
        ' date-only values that FoglalasSql and the extend handler store.
        Return Now.Date.AddDays(nNap)
    End Function

    ''' <summary>Egy foglalás sor INSERT utasítása (a bejelentkezett felhasználó nevében); az értékei az aErtekek-be kerülnek.</summary>
    Public Shared Function FoglalasSql(aErtekek As List(Of Object), nPt_t_tetel_id As Integer, nPt_t_raktarak_id As Integer, nMennyiseg As Decimal, nPt_t_ugyfel_id As Integer, dLefoglalvaEddig As Date,
                                       nKiajanlottAr As Decimal, cPenznem As String, cMegjegyzes As String, Optional nPt_m_bizonylat_tetel_id As Integer = 0, Optional nPt_t_jarmu_id As Integer = 0) As String
        ' The values are appended in exactly the order of the ? placeholders below. Note that the
        ' vehicle id comes before the document line id, which is the reverse of the parameter
        ' order. AddRange appends, so callers must pass an empty list, and both callers pass a new
        ' one. The user id is taken from the first row of pt.dtPt_v_t_felhasznalo.
        aErtekek.AddRange({pt.dtPt_v_t_felhasznalo.Rows(0)("id"), nPt_t_tetel_id, nPt_t_raktarak_id, nMennyiseg, nPt_t_ugyfel_id, nPt_t_jarmu_id, nPt_m_bizonylat_tetel_id,
                           dLefoglalvaEddig.Date, nKiajanlottAr, pt.Strim(cPenznem), pt.Strim(cMegjegyzes)})
        ' Kelt is filled by NOW() in the statement, so it has no entry in aErtekek. The 11
        ' placeholders match the 11 appended values one to one.
        Return "INSERT INTO pt_gy_keszlet_foglalas SET [Kelt]=NOW(),[pt_t_felhasznalo_id]=?,[pt_t_tetel_id]=?,[pt_t_raktarak_id]=?,[Lefoglalt mennyiség]=?," &
               "[pt_t_ugyfel_id]=?,[pt_t_jarmu_id]=?,[pt_m_bizonylat_tetel_id]=?,[Lefoglalva eddig]=?,[Kiajánlott nettó ár]=?,[Kiajánlott nettó ár pénznem]=?,[Megjegyzés]=?"
    End Function

    ''' <summary>Foglalható-e a szabad készletnél több (beállítás).</summary>
    Public Shared Function KeszletenFelulFoglalhato() As Boolean
        Return pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_RaktarFoglalasKeszletenFelul", 0))
    End Function

    Private Sub frm_R_Foglalasokkezelese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.TetelKivalasztoIni(UsrCmb_Tetel, True, 0, False, True, 0, 1, False, False, 0)
        UsrCmb_Tetel.lbl_Kivalaszt.Text = pt_dic.x("Tétel") & ":"
        ' The field is typed Object, hence the CInt conversion. Assigning the value raises
        ' SelectedValueChanged, but FillGrid ignores it here because lBetoltve is still False.
        If Not IsNothing(nPt_t_tetel_id_kivalasztasra) Then UsrCmb_Tetel.SelectedValue = CInt(pt.Sval(nPt_t_tetel_id_kivalasztasra))
        lBetoltve = True
        FillGrid()
    End Sub

    Private Sub FillGrid()
        If Not lBetoltve Then Exit Sub
        Dim cWhere As String = ""
        ' Each condition is prefixed with AND only when an earlier one exists. With an item chosen
        ' and "only expired" checked, the clause reads "[pt_t_tetel_id]=N AND [Lefoglalva
        ' eddig]<'…'". A selected value of 0 or less means no item filter.
        If UsrCmb_Tetel.SelectedValue > 0 Then cWhere &= IIf(cWhere = "", "", "AND ") & "[pt_t_tetel_id]=" & UsrCmb_Tetel.SelectedValue & " "
        If chk_CsakLejartak.Checked Then cWhere &= IIf(cWhere = "", "", "AND ") & "[Lefoglalva eddig]<'" & pt.SQL.SqlDatum(Now) & "' "
        ' The id and pt_t_tetel_id columns are selected because the extend and delete handlers
        ' read them from the selected rows. Newest reservations come first.
        Usr_datagridview1.Adatfeltoltes("SELECT [Kelt],[Lefoglalva eddig],[Megnevezés],[Cikkszám],[Raktár elnevezése],[Számlázási név],[Lefoglalt mennyiség],[Kiajánlott nettó ár],[Kiajánlott nettó ár pénznem],[Megjegyzés],[Név] AS [Rögzítette],[pt_t_tetel_id],[id] " &
                                        "FROM pt_v_gy_keszlet_foglalas " & IIf(cWhere = "", "", "WHERE " & cWhere) & "ORDER BY [Kelt] DESC", Nothing, "", Nothing, Nothing, "", "", "", "", True)
    End Sub

    Private Sub UsrCmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Tetel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub chk_CsakLejartak_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CsakLejartak.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmd_Frissites_Click(sender As Object, e As EventArgs) Handles cmd_Frissites.Click
        ' Reruns the current query as it stands. The filters are rebuilt only by FillGrid.
        Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Function KijeloltSorok(oHibaHelye As Object) As Boolean
        ' Clears earlier error markers so a stale message does not remain after a later valid
        ' click.
        ErrorProvider1.Clear()
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            ' The error is attached to the control passed in, which is the clicked button in both
            ' callers.
            pt.SetError(oHibaHelye, ErrorProvider1, pt_dic.x("Nincs kijelölve egyetlen sor sem."))
            Return False
        End If
        Return True
    End Function

    Private Sub cmd_Meghosszabbitas_Click(sender As Object, e As EventArgs) Handles cmd_Meghosszabbitas.Click
        If Not KijeloltSorok(sender) Then Exit Sub
        Dim f As New frm_x_DatumBekerese
        f.Text = cmd_Meghosszabbitas.Text
        f.lbl_Datum.Text = pt_dic.x("Lefoglalva eddig") & ":"
        f.lbl_Kiir.Text = pt_dic.x("Kijelölt foglalások száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count
        ' The date picker is preloaded with the same default end date that new reservations get.
        f.dtp_Datum.Value = AlapertelmezettFoglalasVege()
        If pt.ShowForm(f, ToolTip1, Me, sender, True, False) <> DialogResult.OK Then Exit Sub
        ' A single UPDATE covers every selected id. The time part is dropped so the stored value
        ' stays a plain date.
        pt.SQL.Sql2ExecuteP("UPDATE pt_gy_keszlet_foglalas SET [Lefoglalva eddig]=? WHERE [id] IN " & pt.SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")), {f.dtp_Datum.Value.Date}, False, -1, True, 60, -1, "", "id")
        ' Reloads the grid to show the new dates. With "only expired" checked, rows extended into
        ' the future drop out of the list.
        Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        If Not KijeloltSorok(sender) Then Exit Sub
        ' Any answer other than Yes aborts. The prompt combines the delete button's tooltip with
        ' the selected row count.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & pt_dic.x("Kijelölt foglalások száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question + MsgBoxStyle.YesNo, cmd_Torles.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.Dolgozom(Me, True)
        ' Item ids are read before the DELETE and refresh, while the rows are still in the grid.
        ' An item with several selected reservations appears more than once.
        Dim aTetelek() As Integer = Usr_datagridview1.GetIDFromAllSelectedRows("pt_t_tetel_id")
        pt.SQL.Sql2Execute("DELETE FROM pt_gy_keszlet_foglalas WHERE [id] IN " & pt.SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")), False, -1, True, 60, -1, "", "id")
        ' A felszabaduló készlet a webáruházban is megjelenik.
        pt_webaruhaz_illesztes.TetelMennyisegBeallitasWeben(aTetelek, False)
        Usr_datagridview1.AdatFrissites(True)
        pt.Dolgozom(Me, False)
    End Sub

End Class
