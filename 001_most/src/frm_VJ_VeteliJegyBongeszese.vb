' Lists purchase tickets (vételi jegyek) from pt_v_vetelijegy_tetel in three grids: one row per
' ticket, one row per item line, and totals per item name and unit. All three use the same WHERE
' clause, built from the date range, client, ticket book and item-type filters. Fillgrid runs only
' after Load has set lLoaded, and only when that clause differs from the one cached in cE_W.
' Invalidation writes a negated copy of the selected ticket in one transaction, then clears cE_W
' to force a reload. The print button stores the selected id in a field, which the menu handlers
' read.
Imports Devart.Data.PostgreSql

Public Class frm_VJ_VeteliJegyBongeszese
    ''' <summary>
    ''' Set only by the print button and read by the print menu handlers, so printing needs a ticket
    ''' selected through that button first.
    ''' </summary>
    Private nPt_v_vetelijegy_fej_id As Integer = 0
    ''' <summary>
    ''' The WHERE clause last used to fill the grids. Setting it to an empty string makes the next
    ''' Fillgrid differ from the current filter, so the grids reload.
    ''' </summary>
    Private cE_W As String = ""
    ''' <summary>
    ''' Stays False until Load has filled the combos, so change events fired during setup do not
    ''' query.
    ''' </summary>
    Private lLoaded As Boolean = False
    Private Sub cmd_Ervenytelenit_Click(sender As Object, e As EventArgs) Handles cmd_Ervenytelenit.Click
        ' This local hides the field of the same name, so invalidating never changes the id the
        ' print menu uses.
        Dim nPt_v_vetelijegy_fej_id As Integer

        ' --------- Kijelölt sor ID-ja, ha nincs ilyen akkor 0 --------------
        nPt_v_vetelijegy_fej_id = UsrGrd_VeteliJegyek.GetID("Vételi jegy ID")

        If nPt_v_vetelijegy_fej_id <= 0 Then Exit Sub
        ' ----------------------------------------

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Érvénytelenítő bizonylat sorszáma],[Érvénytelenített bizonylat sorszáma] FROM pt_vetelijegy_fej WHERE [id]=" & nPt_v_vetelijegy_fej_id)

        ' Only tickets with both reference numbers empty can be invalidated, so neither an
        ' invalidating copy nor an already invalidated original can be processed twice.
        If pt.Strim(dt.Rows(0)("Érvénytelenítő bizonylat sorszáma")) <> "" Then
            pt_MsgBox.MsgBox("Ez a vételi jegy nem érvényteleníthető, mert ez egy érvénytelenítő bizonylat.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        If pt.Strim(dt.Rows(0)("Érvénytelenített bizonylat sorszáma")) <> "" Then
            pt_MsgBox.MsgBox("Ez a vételi jegy nem érvényteleníthető, mert ez egy érvénytelenített bizonylat.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' The confirmation text is the button's tooltip passed through pt.K.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Ervenytelenit)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        pt.Dolgozom(Me, True)

        ' The full header row is read before the transaction, because it supplies the ticket book
        ' id and the original document number used below.
        Dim dr As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_vetelijegy_fej WHERE [id]=" & nPt_v_vetelijegy_fej_id)

        pt.SQL.BeginTransaction("Adatbázis művelet")

        ' The new number comes from the same ticket book as the original.
        Dim cUj_bizonylat_sorszama As String = pt_vetelijegy.KovetkezoBizonylatSorszam(dr.Rows(0)("pt_t_vetelijegy_tomb_id"))
        ' The statements after the header insert use this value as the id of the copied header.
        ' They therefore depend on Add2Transaction putting the new id into it.
        Dim nPt_v_vetelijegy_fej_id2 As Integer = 0

        ' The id and the three number columns are left out of the copy, so the copy gets a new id
        ' and its numbers are written by the later updates. For the item lines, the header id is
        ' replaced by the new header id.
        Dim cMezoNevek As String = pt.Mezonevek("pt_vetelijegy_fej", {"id", "Bizonylat sorszáma", "Érvénytelenítő bizonylat sorszáma", "Érvénytelenített bizonylat sorszáma"})
        ' After the copy, each copied line's quantity is negated, for example 5 becomes -5, so the
        ' original and its copy net to zero in sums. The copy gets the new number, the original
        ' number prefixed to its closing text, and the current user. The original gets the new
        ' number as its invalidating reference.
        Dim cMezoNevekTetel As String = pt.Mezonevek("pt_vetelijegy_tetel", {"id", "pt_vetelijegy_fej_id"})

        ' --------------- Fej rekord lemásolása -------------------       
        pt.SQL.Add2Transaction("INSERT INTO pt_vetelijegy_fej (" & cMezoNevek & ") SELECT " & cMezoNevek & " FROM pt_vetelijegy_fej WHERE id=" & nPt_v_vetelijegy_fej_id, nPt_v_vetelijegy_fej_id2)
        ' -------------------------------------------

        ' --------------- Tételsorok lemásolása -------------------
        pt.SQL.Add2Transaction("INSERT INTO pt_vetelijegy_tetel (" & cMezoNevekTetel & ", [pt_vetelijegy_fej_id]) SELECT " & cMezoNevekTetel & "," & nPt_v_vetelijegy_fej_id2 & " FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_v_vetelijegy_fej_id)
        ' ---------------------------------------------

        ' --------------- Minden tétel mennyiségét meg kell szorozni - 1-el
        pt.SQL.Add2Transaction("UPDATE pt_vetelijegy_tetel SET [Mennyiség]=[Mennyiség] * -1 WHERE [pt_vetelijegy_fej_id]=" & nPt_v_vetelijegy_fej_id2)
        ' ---------------------------------------------------------------

        ' --------------- Érvénytelenített bizonylaton átírt sorszám -------------------
        pt.SQL.Add2Transaction("UPDATE pt_vetelijegy_fej SET [Bizonylat sorszáma]='" & pt.SqlT(cUj_bizonylat_sorszama) & "',[Bizonylatzáró szöveg]='" & pt.SqlT("Érvénytelenített bizonylat sorszáma: " & dr.Rows(0)("Bizonylat sorszáma")) & vbCrLf & vbCrLf & "' || [Bizonylatzáró szöveg],[Érvénytelenített bizonylat sorszáma]='" & pt.SqlT(dr.Rows(0)("Bizonylat sorszáma")) & "',[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & " WHERE [id]=" & nPt_v_vetelijegy_fej_id2)
        ' ---------------------------------------------------------------

        ' --------------- Érvénytelenítő bizonylaton átírt sorszám -------------------
        pt.SQL.Add2Transaction("UPDATE pt_vetelijegy_fej SET [Érvénytelenítő bizonylat sorszáma]='" & pt.SqlT(cUj_bizonylat_sorszama) & "' WHERE [id]=" & nPt_v_vetelijegy_fej_id)
        ' ---------------------------------------------------------------

        pt.SQL.EndTransaction()

        ' Forces the Fillgrid below to reload, so both the original and the new copy appear.
        cE_W = ""


        Fillgrid()

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Each clause ends with a space so the next one can be appended, and callers append GROUP BY
    ''' or AND right after the result. Rows numbered 'TMP' are always left out.
    ''' </summary>
    Private Function SqlWhere() As String
        Dim cRet = ""

        cRet &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt")
        cRet &= "AND [Bizonylat sorszáma]<>'TMP' "

        ' A selected value of zero or less means all clients.
        If UsrCmb_Ugyfel.SelectedValue > 0 Then cRet &= "AND [pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue & " "
        ' pt.Sval turns the book combo value into a number. A value of zero or less, such as the
        ' added "Összes" entry, applies no book filter.
        If pt.Sval(cmb_VeteliJegyTomb.SelectedValue) > 0 Then cRet &= "AND [pt_t_vetelijegy_tomb_id]=" & cmb_VeteliJegyTomb.SelectedValue & " "
        ' Index 0 adds no filter. Index 1 keeps rows whose pt_t_tetel_id is positive, and index 2
        ' keeps rows where it is zero.
        If cmb_LevonasVagyTetel.SelectedIndex > 0 Then
            Select Case cmb_LevonasVagyTetel.SelectedIndex
                Case 0
                Case 1
                    cRet &= "AND [pt_t_tetel_id]>0 "
                Case 2
                    cRet &= "AND [pt_t_tetel_id]=0 "
            End Select

        End If

        Return cRet
    End Function
    Private Sub Fillgrid()
        If Not lLoaded Then Exit Sub
        ' For example, choosing client 7 appends "AND [pt_t_ugyfel_id]=7 ", so the clause differs
        ' and all grids reload. Choosing the same filter again leaves the clause unchanged and the
        ' method returns without querying.
        If SqlWhere() <> cE_W Then
            cE_W = SqlWhere()
        Else
            Exit Sub
        End If

        pt.Dolgozom(Me, True)


        Dim cSql = ""
        Dim cQtetel As String = ""
        Dim cQMezonevekNemNevesitettAggrFuggvenyek As String = ""

        ' Vételi jegy ID is among the grouping columns, so the first grid gets one row per ticket.
        cQtetel &= "[Tömb elnevezése],[Kelt],[Bizonylat sorszáma],[Vételi jegy ID],[Számlázási név],[Személyi igazolvány száma],[Adóazonosító jele],[Foglalkozás],[Pénznem],[Fizetési mód],[Érvénytelenítő bizonylat sorszáma],[Érvénytelenített bizonylat sorszáma]"
        cQMezonevekNemNevesitettAggrFuggvenyek &= "[Megnevezés],[Mértékegység] "

        ' --------------- Fillgrid -----------------
        cSql = ""
        cSql &= "SELECT " & cQtetel & ",ROUND(SUM([Nettó egységár]*[Mennyiség]),2) AS [Nettó egységár],"
        cSql &= "COUNT(*) AS [Tételsorok száma a bizonylaton] "
        cSql &= "FROM pt_v_vetelijegy_tetel "
        cSql &= cE_W
        cSql &= "GROUP BY " & cQtetel & " "
        cSql &= "ORDER BY [Vételi jegy ID] DESC "

        UsrGrd_VeteliJegyek.Adatfeltoltes(cSql, , , , , , "", "", , False)
        '-------------------------------------------

        ' --------------- Fillgrid -----------------
        cSql = ""
        cSql &= "SELECT * "
        cSql &= "FROM pt_v_vetelijegy_tetel "
        cSql &= cE_W


        ' Item lines are listed unaggregated under the same filter.
        UsrGrd_TetelesLista.Adatfeltoltes(cSql, , , {"Nettó érték"}, , , "", "", , False)
        '-------------------------------------------

        ' --------------- Fillgrid -----------------
        cSql = ""
        ' Totals per item name and unit across all filtered tickets. An invalidated ticket and its
        ' negated copy cancel out here.
        cSql &= "SELECT " & cQMezonevekNemNevesitettAggrFuggvenyek & ",SUM([Nettó egységár]*[Mennyiség]) AS [Nettó érték],SUM([Mennyiség]) AS [Mennyiség] "
        cSql &= "FROM pt_v_vetelijegy_tetel "
        cSql &= cE_W
        cSql &= "GROUP BY " & cQMezonevekNemNevesitettAggrFuggvenyek

        UsrGrd_TetelreOsszevont.Adatfeltoltes(cSql, , , , , , "", "", , False)
        '-------------------------------------------


        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' The combos are filled and the item-type index set before lLoaded becomes True, so their
    ''' change events skip Fillgrid. The single explicit Fillgrid call then loads the grids.
    ''' </summary>
    Private Sub frm_VJ_VeteliJegyBongeszese_Load(sender As Object, e As EventArgs) Handles Me.Load
        TabControl1.SelectedTab = TabPage1

        pt.FillUgyfelCombo(UsrCmb_Ugyfel)
        cmb_LevonasVagyTetel.SelectedIndex = 0

        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_vetelijegy_tomb WHERE [Aktív]=TRUE ORDER BY [Tömb elnevezése]", cmb_VeteliJegyTomb, , True, , "Összes")

        lLoaded = True
        Fillgrid()
    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        Fillgrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The print menu opens only when a ticket row is selected, and the chosen id is kept in the
    ''' field for the menu items.
    ''' </summary>
    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' --------- Kijelölt sor ID-ja, ha nincs ilyen akkor 0 --------------
        nPt_v_vetelijegy_fej_id = UsrGrd_VeteliJegyek.GetID("Vételi jegy ID")
        If nPt_v_vetelijegy_fej_id > 0 Then
            pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_Nyomtatas_VeteliJegy, True)
        End If

    End Sub

    Private Sub ElsőPéldányMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElsőPéldányMegtekintéseToolStripMenuItem.Click
        pt_vetelijegy.BizonylatNyomtatasa(nPt_v_vetelijegy_fej_id, 1)
    End Sub

    Private Sub MásodikPéldényMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MásodikPéldényMegtekintéseToolStripMenuItem.Click
        pt_vetelijegy.BizonylatNyomtatasa(nPt_v_vetelijegy_fej_id, 2)
    End Sub

    Private Sub MindkétPéldányNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MindkétPéldányNyomtatásaToolStripMenuItem.Click
        ' Both copies are printed in turn with the extra True argument, while the single-copy
        ' items omit it.
        pt_vetelijegy.BizonylatNyomtatasa(nPt_v_vetelijegy_fej_id, 1, True)
        pt_vetelijegy.BizonylatNyomtatasa(nPt_v_vetelijegy_fej_id, 2, True)
    End Sub

    ''' <summary>
    ''' The selected ticket serves only to read its book name and currency for the report labels.
    ''' The report body covers every ticket matching the current filter.
    ''' </summary>
    Private Sub IdőszakiÖsszesítőNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IdőszakiÖsszesítőNyomtatásaToolStripMenuItem.Click
        Dim cSQL = ""
        Dim cQtetel As String = ""

        Dim nPt_v_vetelijegy_fej_id As Integer


        ' --------- Kijelölt sor ID-ja, ha nincs ilyen akkor 0 --------------
        nPt_v_vetelijegy_fej_id = UsrGrd_VeteliJegyek.GetID("Vételi jegy ID")

        If nPt_v_vetelijegy_fej_id <= 0 Then Exit Sub
        ' ----------------------------------------

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_vetelijegy_tetel " & SqlWhere() & "AND [Vételi jegy ID]=" & nPt_v_vetelijegy_fej_id & " LIMIT 1")

        ' The label array starts as Nothing and grows by one element per label. The period label
        ' is always the fixed text "Összes".
        Dim tCimkek() As cls_printing.str_CimkeAdattal = Nothing
        ReDim Preserve tCimkek(pt.SUBound(tCimkek) + 1)
        tCimkek(UBound(tCimkek)).cCimke = "Időszak"
        tCimkek(UBound(tCimkek)).cErtek = "Összes"

        ReDim Preserve tCimkek(pt.SUBound(tCimkek) + 1)
        tCimkek(UBound(tCimkek)).cCimke = "Tömb elnevezése"
        tCimkek(UBound(tCimkek)).cErtek = dt.Rows(0)("Tömb elnevezése")

        ReDim Preserve tCimkek(pt.SUBound(tCimkek) + 1)
        tCimkek(UBound(tCimkek)).cCimke = "Pénznem"
        tCimkek(UBound(tCimkek)).cErtek = dt.Rows(0)("Pénznem")


        ' Groups by document fields without the ticket id, giving one summed net value per
        ' document, ordered by document number.
        cQtetel = "[Kelt],[Bizonylat sorszáma],[Számlázási név],[Személyi igazolvány száma],[Adóazonosító jele],[Foglalkozás] "

        ' --------------------------------------------
        cSQL &= "SELECT "
        cSQL &= cQtetel & ","
        cSQL &= "SUM([Nettó egységár]*[Mennyiség]) AS [Nettó érték] "
        cSQL &= "FROM pt_v_vetelijegy_tetel "
        cSQL &= SqlWhere() & " "
        cSQL &= "GROUP BY " & cQtetel & " "
        cSQL &= "ORDER BY [Bizonylat sorszáma] "

        pt_print.Sql2Print(cSQL, "Időszaki bevételi jegy lista", tCimkek, , {"Nettó érték"})

    End Sub

    ''' <summary>
    ''' Changing the item-type filter reloads the grids only if the resulting WHERE clause changed.
    ''' </summary>
    Private Sub cmb_LevonasVagyTetel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_LevonasVagyTetel.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub cmb_VeteliJegyTomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_VeteliJegyTomb.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub UsrGrd_VeteliJegyek_Load(sender As Object, e As EventArgs) Handles UsrGrd_VeteliJegyek.Load

    End Sub

    ''' <summary>
    ''' Rows with either reference number filled, whether invalidating or invalidated, are drawn in
    ''' red. If a cell is missing or its value cannot be read, the error is cleared and the row
    ''' keeps its default colour.
    ''' </summary>
    Private Sub UsrGrd_VeteliJegyek_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_VeteliJegyek.CellFormatting
        On Error GoTo Hiba

        Dim oDGV As DataGridView = sender
        Dim oDGVR As DataGridViewRow = oDGV.Rows(e.RowIndex)

        If oDGVR.Cells("Érvénytelenítő bizonylat sorszáma").Value.ToString <> "" Then
            oDGVR.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If

        If oDGVR.Cells("Érvénytelenített bizonylat sorszáma").Value.ToString <> "" Then
            oDGVR.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If

        Exit Sub
Hiba:
        Err.Clear()
    End Sub

    Private Sub UsrGrd_TetelesLista_Load(sender As Object, e As EventArgs) Handles UsrGrd_TetelesLista.Load

    End Sub

    ''' <summary>
    ''' The item grid uses the same red rule, since each line row carries its ticket's reference
    ''' numbers.
    ''' </summary>
    Private Sub UsrGrd_TetelesLista_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_TetelesLista.CellFormatting
        On Error GoTo Hiba

        Dim oDGV As DataGridView = sender
        Dim oDGVR As DataGridViewRow = oDGV.Rows(e.RowIndex)

        If oDGVR.Cells("Érvénytelenítő bizonylat sorszáma").Value.ToString <> "" Then
            oDGVR.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If

        If oDGVR.Cells("Érvénytelenített bizonylat sorszáma").Value.ToString <> "" Then
            oDGVR.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If

        Exit Sub
Hiba:
        Err.Clear()
    End Sub
End Class
