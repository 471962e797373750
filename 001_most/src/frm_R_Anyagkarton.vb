' Shows the stock movement history of one item, read from pt_v_raktar_mozgas_tetel, in a grid with
' date, direction, warehouse, customer and recording-user filters. The caller sets nPt_t_tetel_id,
' and optionally nAlap_pt_t_raktarak_id, before the form loads. Load fills the filter combos, sets
' the window title from the item's pt_t_tetel row and picks a default date range. It then sets
' lLoaded and calls FillGrid, which every filter-change handler also calls. FillGrid builds one
' SQL statement and reloads the grid only when that statement differs from the last one stored in
' cESQL.
Imports System.Data
Imports Devart.Data.PostgreSql
Imports System.Windows.Forms.DataGridViewCellStyle

Public Class frm_R_Anyagkarton
    ''' <summary>
    ''' Every query filters on this item id, and Load reads the item's pt_t_tetel row with it to
    ''' build the title.
    ''' </summary>
    Public nPt_t_tetel_id As Integer
    ''' <summary>
    ''' Warehouse to preselect in cmb_AlapRaktar; a value of 0 or less leaves the combo on its
    ''' default entry.
    ''' </summary>
    Public nAlap_pt_t_raktarak_id As Integer = 0
    ''' <summary>
    ''' Last SQL handed to the grid; an identical rebuilt query skips the reload, so data changed
    ''' elsewhere appears only after a filter actually changes.
    ''' </summary>
    Dim cESQL As String = ""
    ''' <summary>
    ''' Kept False while Load fills combos and sets dates, so the change events raised during setup
    ''' do not run queries against half-initialised filters.
    ''' </summary>
    Dim lLoaded As Boolean = False

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_R_Anyagkarton_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' Dátumok beállítása az aktuális évre
        Usr_DatumTolIg1.AktualisEvKivalaszt()

        ' KimenőBejövő order_oszlop inicializációja
        cmb_Irany.SelectedIndex = 0

        ' Limits the warehouse combo to the warehouses the user is permitted; an empty result
        ' means no restriction, so no WHERE is added.
        Dim cWR As String = pt.W_RaktarakEngedelyei("id")
        If cWR <> "" Then cWR = "WHERE " & cWR
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak " & cWR & " ORDER BY [Raktár elnevezése]", cmb_AlapRaktar, Nothing, True, "", "Mindegy")
        If nAlap_pt_t_raktarak_id > 0 Then pt.CmbSelectByValue(cmb_AlapRaktar, nAlap_pt_t_raktarak_id)

        pt.FillUgyfelCombo(UsrCmb_Ugyfel, True)
        pt.SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo ORDER BY [Név]", cmb_Rogzitette, Nothing, True, "", "Összes")

        Me.Text = pt_dic.x("Történet")

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Megnevezés],[Cikkszám] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1")
        Me.Text &= " - " & pt.Strim(dt.Rows(0).Item("Megnevezés"))
        If pt.Strim(dt.Rows(0).Item("Cikkszám")) <> "" Then Me.Text &= " - " & pt.Strim(dt.Rows(0).Item("Cikkszám"))

        ' Alapértelmezett szűrések
        Usr_DatumTolIg1.UtóbbiEgyÉvesIdőszakToolStripMenuItem.PerformClick()

        ' Set only after every default is in place, so this explicit call builds the first query.
        lLoaded = True
        FillGrid()

    End Sub


    Private Sub FillGrid()
        If lLoaded = False Then Exit Sub

        pt.Dolgozom(Me)

        ' A value of 0 or less means no warehouse is chosen, which switches the direction and
        ' balance logic below to plain mode.
        Dim AlapRaktarId As Integer = pt.Sval(cmb_AlapRaktar.SelectedValue)

        Dim cSzuresW As String = ""
        ' cSzuresW goes inside the mozgasok CTE and decides which rows feed the running balance,
        ' while cSzuresW2 is applied only to the final SELECT, so date, direction, customer and
        ' user filters hide rows without altering the balance shown on the remaining ones.
        cSzuresW &= "[pt_t_tetel_id]=" & nPt_t_tetel_id & " "
        cSzuresW &= "AND [tmp]=FALSE "

        ' Klasszikus kiszűrések, ha van beállított AlapRaktar. Ha nincs, akkor érvényesek maradnak a felhasználó raktáraiba való mozgások és a célraktár bevételezte jogosultság mellőzésével minden érintett mozgás kilistázásra kerül.
        If AlapRaktarId > 0 Then

            ' With warehouse 5 chosen, a row whose base warehouse is 5 is always kept, but a row
            ' where 5 is the partner warehouse is kept only when [Célraktár bevételezte] is TRUE,
            ' with NULL counted as FALSE.
            cSzuresW &= "AND ([Alap pt_t_raktarak_id]=" & AlapRaktarId & " OR (([Partner pt_t_raktarak_id]=" & AlapRaktarId & " OR [Bizonylat nélküli alap pt_t_raktarak_id]=" & AlapRaktarId & ") AND COALESCE([Célraktár bevételezte],FALSE)=TRUE)) "

        End If

        Dim w As String = pt.W_RaktarakEngedelyei("Alap pt_t_raktarak_id")
        ' The permission filter on the base warehouse column applies whether or not a warehouse is
        ' chosen.
        If w <> "" Then cSzuresW = cSzuresW & "AND " & w & " "

        ' Irány számítása és kontrollmező számítás AlapRaktar-tól függően
        Dim cIrany As String
        Dim cKeszletHatas As String
        Dim cKontroll_keszlet As String
        Dim cKontroll_keszlet_SQL As String
        If AlapRaktarId > 0 Then
            ' Rows seen from the partner side get their direction negated, so a row based in
            ' warehouse 3 with [Irány] -1 and warehouse 5 as partner shows as +1 (Bejövő) when 5
            ' is chosen.
            cIrany = "CASE WHEN [Alap pt_t_raktarak_id]=" & AlapRaktarId & " THEN [Irány] ELSE [Irány]*-1 END"
            ' Only rows based in the chosen warehouse, or in it as the document-less base, change
            ' its balance; rows matched only through the partner warehouse contribute 0.
            cKeszletHatas = "CASE WHEN [Alap pt_t_raktarak_id]=" & AlapRaktarId & " THEN [Mennyiség]*[Irány] WHEN [Bizonylat nélküli alap pt_t_raktarak_id]=" & AlapRaktarId & " THEN [Mennyiség]*[Irány]*-1 ELSE 0::numeric END"
            ' Current stock of the item in the chosen warehouse, used as the starting point when
            ' the balance is walked back through older rows.
            cKontroll_keszlet_SQL = "COALESCE((SELECT SUM(rk.[Mennyiség]) FROM pt_raktar_keszlet rk where rk.[pt_t_tetel_id]=" & nPt_t_tetel_id & " AND rk.[pt_t_raktarak_id]=" & AlapRaktarId & "),0::numeric)"
            ' Rows based in the chosen warehouse show their stored [Új készlet]; other kept rows
            ' show the computed value instead.
            cKontroll_keszlet = "CASE WHEN [Alap pt_t_raktarak_id]=" & AlapRaktarId & " THEN [Új készlet] ELSE [Számított új készlet] END AS [Új készlet],"
        Else
            ' Without a chosen warehouse there is no sign flip and no computed balance, and the
            ' stored [Új készlet] is shown as is.
            cIrany = "[Irány]"
            cKeszletHatas = "0::numeric"
            cKontroll_keszlet_SQL = "0::numeric"
            cKontroll_keszlet = "[Új készlet],"
        End If

        ' További szűrések
        Dim cSzuresW2 As String = ""
        cSzuresW2 &= Usr_DatumTolIg1.SqlBetween("Rögzítés időpontja")
        ' Filters on [Raktári irány], so the choice follows the direction as seen from the chosen
        ' warehouse, not the stored [Irány].
        Select Case cmb_Irany.SelectedIndex
            Case 0
                'nincs szűrés
            Case 1
                cSzuresW2 &= "AND [Raktári irány]=1 "
            Case 2
                cSzuresW2 &= "AND [Raktári irány]=-1 "
        End Select

        If pt.Sval(UsrCmb_Ugyfel.SelectedValue) > 0 Then cSzuresW2 &= "AND [Partner pt_t_ugyfel_id]=" & pt.Sval(UsrCmb_Ugyfel.SelectedValue) & " "
        If pt.Sval(cmb_Rogzitette.SelectedValue) > 0 Then cSzuresW2 &= "AND [pt_t_felhasznalo_id]=" & pt.Sval(cmb_Rogzitette.SelectedValue) & " "

        ' Each optional column fragment ends with a comma because the next column is concatenated
        ' directly after it.
        Dim cAttrib As String = ""
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese") Then cAttrib &= "[Lejárati dátum],"
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese") Then cAttrib &= "[LOT szám],"
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata") Then cAttrib &= "[Gyári szám],"
        If pt.BVal(pt.drPt_v_t_felhasznalo_akt("Beszerzési árak elrejtése")) = False Then
            ' [Nettó érték] uses [Raktári irány], so its sign matches the displayed quantity.
            cAttrib &= "[Tétel nettó egységár],[Tétel bruttó egységár],[Mennyiség]*[Raktári irány]*[Tétel nettó egységár] AS [Nettó érték],"
        End If

        Dim cSQl As String = ""
        cSQl &= "WITH mozgasok AS (SELECT m.*," & cIrany & " AS [Raktári irány]," & cKeszletHatas & " AS [Raktári készletváltozás] FROM pt_v_raktar_mozgas_tetel m where " & cSzuresW & "),"
        ' Rows are ordered newest first, and the window sums the changes of all newer rows while
        ' excluding the current one: with current stock 10 and newer rows of +3 then -2, the
        ' newest row gets 10, and the next row gets 10-3=7.
        cSQl &= "szamolt AS (SELECT mozgasok.*," & cKontroll_keszlet_SQL & " - COALESCE(SUM([Raktári készletváltozás]) OVER (order by [Rögzítés időpontja] DESC,[id] DESC ROWS BETWEEN UNBOUNDED PRECEDING AND 1 PRECEDING),0::numeric) AS [Számított új készlet] FROM mozgasok) "
        ' The output column order matters to the grid formatting, which reads [Irány Be/Ki] by
        ' name to colour rows.
        cSQl &= "SELECT [Kelt],[Rögzítés időpontja]," & cAttrib & "[Mennyiség]*[Raktári irány] AS [Mennyiség]," & cKontroll_keszlet & "[Pénznem],[Bizonylat sorszáma],[Külső bizonylat sorszáma],[Bizonylat megjegyzés],[Érvénytelen],[Rögzítette],[Alap raktár elnevezése],[Partner raktár elnevezése],[Partner ügyfél neve],CASE WHEN [Raktári irány]=1 THEN 'Bejövő' WHEN [Raktári irány]=-1 THEN 'Kimenő' END AS [Irány Be/Ki],[Raktárbizonylat ID],[id] FROM szamolt WHERE " & cSzuresW2 & "ORDER BY [Rögzítés időpontja] DESC,[id] DESC"

        ' Ha nem változott a lekérdezes állapota, akkor nem kell frissíteni
        If cESQL <> cSQl Then
            cESQL = cSQl

            Usr_datagridview1.Adatfeltoltes(cSQl)
        End If

        ' Releases the busy state set at the start of FillGrid once the grid reload, if any, is
        ' finished.
        pt.Dolgozom(Me, False)

    End Sub

    Private Sub FillGrid_20260824_ig()
        If lLoaded = False Then Exit Sub

        pt.Dolgozom(Me)

        Dim cAttrib As String = ""
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese") Then cAttrib &= "[Lejárati dátum],"
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese") Then cAttrib &= "[LOT szám],"
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata") Then cAttrib &= "[Gyári szám],"
        If pt.BVal(pt.drPt_v_t_felhasznalo_akt("Beszerzési árak elrejtése")) = False Then
            cAttrib &= "[Tétel nettó egységár],[Tétel bruttó egységár],[Mennyiség]*[Irány]*[Tétel nettó egységár] AS [Nettó érték],"
        End If
        'minden select mezőnév/kifejezés végére vesszőt kell tenni!

        Dim cSzurW As String = ""
        cSzurW &= Usr_DatumTolIg1.SqlBetween("Rögzítés időpontja")
        cSzurW &= "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " "
        If pt.Sval(cmb_AlapRaktar.SelectedValue) > 0 Then cSzurW += "AND ([Alap pt_t_raktarak_id]=" & cmb_AlapRaktar.SelectedValue & " OR [Partner pt_t_raktarak_id]=" & cmb_AlapRaktar.SelectedValue & ") "

        Select Case cmb_Irany.SelectedIndex
            Case 0
                'nincs szűrés
            Case 1
                cSzurW &= "And [Irány]=1 "
            Case 2
                cSzurW &= "And [Irány]=-1 "
        End Select

        If UsrCmb_Ugyfel.SelectedValue > 0 Then cSzurW &= CStr("And [Partner pt_t_ugyfel_id]=" & pt.Sval(UsrCmb_Ugyfel.SelectedValue) & " ")

        Dim ws As String = pt.W_RaktarakEngedelyei("Alap pt_t_raktarak_id")
        If ws <> "" Then cSzurW &= CStr("And " & ws & " ")

        If pt.Sval(cmb_Rogzitette.SelectedValue) > 0 Then cSzurW += "And [pt_t_felhasznalo_id]=" & cmb_Rogzitette.SelectedValue & " "

        Dim cSQl As String = ""
        cSQl &= "Select [Kelt],[Rögzítés időpontja]," & cAttrib & "[Mennyiség] * [Irány] * IIF([Alap pt_t_raktarak_id]=" & nAlap_pt_t_raktarak_id & ",1,-1)  As [Mennyiség],[Új készlet],[Pénznem],[Bizonylat sorszáma],[Külső bizonylat sorszáma],[Bizonylat megjegyzés],[Érvénytelen],[Rögzítette],[Alap raktár elnevezése],[Partner raktár elnevezése],[Partner ügyfél neve],CASE "
        cSQl &= " When [Irány]=1 Then 'Bejövő' "
        cSQl &= " WHEN [Irány]=-1 THEN 'Kimenő' "
        cSQl &= "END AS [Irány Be/Ki],[Raktárbizonylat ID],[id] FROM pt_v_raktar_mozgas_tetel "
        cSQl &= "WHERE " & cSzurW & "AND [tmp]=FALSE ORDER BY [Rögzítés időpontja] DESC,[id] DESC"

        If cESQL <> cSQl Then
            cESQL = cSQl

            Usr_datagridview1.Adatfeltoltes(cSQl)
        End If

        pt.Dolgozom(Me, False)

    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    ''' <summary>
    ''' Every filter handler just calls FillGrid, which does nothing before Load finishes and skips
    ''' the reload when the query text is unchanged.
    ''' </summary>
    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmb_Irany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Irany.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub cmb_AlapRaktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AlapRaktar.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub UsrCmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.Load

    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub cmb_Rogzitette_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Rogzitette.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        ' Any error, such as a row index of -1 or a missing column, is cleared silently and leaves
        ' the row's default colour.
        On Error GoTo L2

        Dim dg As DataGridView = CType(sender, DataGridView)
        Dim r As DataGridViewRow = dg.Rows(e.RowIndex)

        ' Incoming rows are coloured green and outgoing rows red; rows with no direction label
        ' keep their current colour.
        Select Case pt.UA(r.Cells("Irány Be/Ki").Value)
            Case "BEJÖVŐ"
                r.DefaultCellStyle.ForeColor = Color.Green
            Case "KIMENŐ"
                r.DefaultCellStyle.ForeColor = Color.Red
        End Select
        Exit Sub
L2:
        Err.Clear()

    End Sub


    Private Sub cmb_PartnerRaktar_SelectedIndexChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub
End Class
