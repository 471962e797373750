' Loads a select command into the grid and rebuilds the grid's toolbar state around the result. On
' the first call, while lElsoFeltoltes is still set, it estimates or counts the table's rows. Only
' when that count exceeds nMaxSorokSzama does it show the row-limit combo, and that combo's
' visibility later decides the inner limit, whether cWHERE_BELSO is applied and whether the
' counting label is shown. The command is split into outer SELECT, WHERE, GROUP BY, ORDER BY and
' LIMIT pieces kept in class fields, then recombined with the inner filter and the smaller limit
' into cSQL_GRIDBEN and bound through BindingSource1. After binding it sets editable columns,
' tooltips and buttons according to which ID columns exist.
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    ' EZEKET AZ ÉRTÉKEKET MINDIG AZ ADATFELTÖLTÉS ELSŐ PARANCSAI ÁLLÍTJÁK BE:

    Public Sub Adatfeltoltes(selectCommand As String, Optional aModosithatoMezokNevei_para() As String = Nothing, Optional cTablaNeveCounthoz As String = "", Optional aSumOszlopokNevei_param() As String = Nothing,
                             Optional ByVal aToolTipMezok(,) As String = Nothing, Optional cModosithatoTablaNeveP As String = "", Optional cInfoSzovegeTablahoz As String = "", Optional cOpcEgyediMezo_AlapTablaNeve As String = "", Optional cOpcEgyediMezo_IdMezoNeve As String = "", Optional ByVal lForce As Boolean = False)
        ' cModosithatoTablaNeve lényegében ugyan azt kapja meg mint cTablaneve, mivel azt az sql-ből veszjük ki, van olyan amikor nem igaz, ha üres az akkor egyenlő cTablaneve-vel, egyik esetben átittattuk az SQL-ben lévő Teljes tábla vagy SELECT részt, és ilyen esetben a modosit gomb csak feltételesen tudsa elindítani:
        DataGridView1.RowTemplate.Height = 24
        lSet_sql_PenznemMegjelenitesTablazatCellaban = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_PenznemMegjelenitesTablazatCellaban", 1))
        ' Both early exits come after the setting is read, so a call on a disposing control or one
        ' with no parent form still updates lSet_sql_PenznemMegjelenitesTablazatCellaban.
        If Me.Disposing Then Exit Sub
        If IsNothing(Me.ParentForm) Then Exit Sub

        ' cTablaNeve feeds the row count below and is the fallback base table for the custom-field
        ' check.
        cTablaNeve = SQL.GetTablaNeveFromSql(selectCommand)

        If cOpcEgyediMezo_AlapTablaNeve <> "" Then
            cEgyediMezo_AlapTablaNeve = cOpcEgyediMezo_AlapTablaNeve
        Else
            ' Without an explicit base table, a value kept from an earlier call wins, and
            ' cTablaNeve is used only while the field is empty.
            If cEgyediMezo_AlapTablaNeve = "" Then cEgyediMezo_AlapTablaNeve = cTablaNeve
        End If
        If cOpcEgyediMezo_IdMezoNeve <> "" Then
            cEgyediMezo_IdMezoNeve = cOpcEgyediMezo_IdMezoNeve
        Else
            ' Unlike the base table name, the id field name is reset to "id" on every call that
            ' does not pass one.
            cEgyediMezo_IdMezoNeve = "id"
        End If
        ' Every "_v_" is replaced by "_", so a base table "pt_v_t_tetel" makes the code look for
        ' "pt_t_tetel_egyedimezo".
        If SQL.VanIlyenTabla(Replace(cEgyediMezo_AlapTablaNeve, "_v_", "_") & "_egyedimezo") Then
            cmd_EgyediMezokKezelese.Visible = True
            cmd_EgyediMezokKezelese.Enabled = True
        Else
            cmd_EgyediMezokKezelese.Visible = False
            cmd_EgyediMezokKezelese.Enabled = False
        End If

        ' The info label is only ever shown here, never hidden, so text from a previous call stays
        ' visible.
        If cInfoSzovegeTablahoz <> "" Then
            tsl_info.Visible = True
            tsl_info.Text = cInfoSzovegeTablahoz
        End If
        cModosithatoTablaNeve = cModosithatoTablaNeveP

        ' The parameter is taken only while the field is still Nothing, so the first non-empty sum
        ' column list sticks for later calls.
        If IsNothing(aSumOszlopokNevei) Then aSumOszlopokNevei = aSumOszlopokNevei_param

        If IsNothing(aSumOszlopokNevei) Then
            ' With no sum columns, the sum strip is removed from the control and the grid takes
            ' the whole area.
            Me.Controls.Remove(ts_Sum)
            DataGridView1.Dock = DockStyle.Fill
        End If

        ' Idomeres is called with Now here and without an argument at the end, where its result is
        ' shown in tslbl_Idomeres.
        Idomeres(Now)
        ' ******************************************** első futás ******************************************** :
        If lElsoFeltoltes Then
            ' DoubleBuffered is a protected property of DataGridView, so it is set through
            ' reflection; this runs only on the first load.
            DataGridView1.GetType().InvokeMember("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.SetProperty, Nothing, DataGridView1, New Object() {True})

            ' tehát az idő rövidítése az hogy ha kezdéskor beállítjuk az
            ' Me.DataGridView1.RowTemplate.Height = 24
            ' akkor olyan mintha kikapcsolnánk így nem végez minden egyes sorra méretezésic sak egyszer ezzel jelentős idő rövidülést érjük el.

            Dim nMennyisegiRekordokSzama As Integer = 0
            Dim dt As DataTable = Nothing
            ' A listed view name overrides any cTablaNeveCounthoz passed in, pointing the count at
            ' its base table.
            Select Case cTablaNeve
                Case "pt_v_t_tetel_darabjegyzek" : cTablaNeveCounthoz = "pt_t_tetel_darabjegyzek"
                Case "pt_v_gy_keszlet_foglalas" : cTablaNeveCounthoz = "pt_gy_keszlet_foglalas"
                Case "pt_v_sz_bejelentetthiba_raforditas" : cTablaNeveCounthoz = "pt_sz_bejelentetthiba_raforditas"
                Case "pt_v_sz_bejelentetthiba_es_atvetttetelek" : cTablaNeveCounthoz = "pt_sz_bejelentetthiba_atvetttetelek"
                Case "pt_v_raktar_keszlet" : cTablaNeveCounthoz = "pt_t_tetel"
                Case "pt_v_t_tetel" : cTablaNeveCounthoz = "pt_t_tetel"
                Case "pt_v_m_bizonylat_tetel" : cTablaNeveCounthoz = "pt_m_bizonylat_tetel"
                Case "pt_v_raktar_mozgas_tetel" : cTablaNeveCounthoz = "pt_raktar_mozgas_tetel"
                Case "pt_v_r_rendelesre_feladott_tetelek" : cTablaNeveCounthoz = "pt_r_rendelesre_feladott_tetelek"
                Case "pt_v_m_adr_tetel" : cTablaNeveCounthoz = "pt_m_adr_tetel"
            End Select
            ' Without a count table an exact COUNT(*) runs on cTablaNeve, and an empty name leaves
            ' dt as Nothing and the count at 0.
            If cTablaNeveCounthoz = "" Then
                If cTablaNeve <> "" Then dt = SQL.Sql2DataTable("SELECT COUNT(*) FROM " & cTablaNeve)
            Else
                ' This reads PostgreSQL's planner estimate reltuples, which is cheap but
                ' approximate; single quotes are doubled to keep the literal intact.
                dt = SQL.Sql2DataTable("SELECT reltuples FROM pg_class WHERE relname = '" & Replace(cTablaNeveCounthoz, "'", "''") & "' LIMIT 1")
            End If

            If Not IsNothing(dt) Then
                ' Only a single-row result is used, so a table missing from pg_class leaves the
                ' count at 0.
                If dt.Rows.Count = 1 Then nMennyisegiRekordokSzama = Convert.ToInt32(Sval(dt.Rows(0)(0)))
                dt.Dispose()
            Else
                nMennyisegiRekordokSzama = 0
            End If
            ' Only a large table shows the combo and the total, and the combo's visibility drives
            ' the limit and filter logic further down.
            If nMennyisegiRekordokSzama > nMaxSorokSzama Then
                Dim ertek As String = RegRead_AB(FindForm.Name & "_" & Name & "_" & cmb_MegjelenitettSorokSzama.Name, 3, False, 0)
                ' A stored value of 0 is replaced by 2 before it is used as the combo index.
                If ertek = 0 Then ertek = 2
                cmb_MegjelenitettSorokSzama.SelectedIndex = CInt(ertek)
                cmb_MegjelenitettSorokSzama.Visible = True
                txt_MindosszesenrekordTablaban.Visible = True
                ' The format groups the digits by three with spaces before the " sor" suffix.
                txt_MindosszesenrekordTablaban.Text = Format(nMennyisegiRekordokSzama, "### ### ### ##0") & " sor"
            End If
            ' The editable-field list is taken only on the first load; later calls ignore the
            ' parameter.
            aModosithatoMezokNevei = aModosithatoMezokNevei_para
        End If
        ' ********************************************************************************************************* :

        AdatfeltoltesFolyamatban(True)

        System.Windows.Forms.Application.UseWaitCursor = True

        '*********************************************  ADAT FELTÖLTÉS  *********************************************
        cEredetiSql = selectCommand
        ' The original text is kept in cEredetiSql and Me.selectCommand, while the local parameter
        ' is rewritten below.
        Me.selectCommand = selectCommand
        ' "SELECT * FROM " is 14 characters, so the table name starts at position 15 and ends at
        ' the first space; the appended " " covers a command that ends with the name.
        If UCase(SLeft(selectCommand, 14)) = "SELECT * FROM " Then
            Dim cTablaneve1 As String = Mid(selectCommand, 15)
            cTablaneve1 = SLeft(cTablaneve1, InStr(cTablaneve1 & " ", " ") - 1)
            ' One row is fetched only to read the column names, which are joined as "[name],"
            ' entries.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM " & cTablaneve1 & " LIMIT 1")
            Dim cFields As String = ""
            For i As Integer = 0 To dt.Columns.Count - 1
                If SRight(dt.Columns(i).ColumnName, 3) <> "_id" Or SRight(dt.Columns(i).ColumnName, 3) <> " id" Or (dt.Columns(i).ColumnName) <> "id" Then cFields = cFields & "[" & dt.Columns(i).ColumnName & "],"
            Next
            ' Math.Max keeps the length at 0 or more when no column was collected.
            cFields = SLeft(cFields, Math.Max(0, cFields.Length - 1))
            ' With count -1 Replace substitutes every asterisk in the command, not only the one
            ' after SELECT.
            selectCommand = Replace(selectCommand, "*", cFields, , -1)
        End If

        ' ******************************************* ebben keverednek a h melyek a mezők a táblában  *******************************************
        Try
            ' LIMIT is appended only when none is present; if BelsoBeallitottRekordLimit throws,
            ' the command stays without a limit.
            If InStr(selectCommand, " LIMIT ") = 0 Then selectCommand += " LIMIT " & BelsoBeallitottRekordLimit()
        Catch ex As Exception
        End Try

        cESQL = selectCommand

        ' For "SELECT a FROM t WHERE x=1 ORDER BY a LIMIT 50", cWHERE_KULSO becomes " x=1 " once
        ' LIMIT and ORDER BY are cut, and cSELECT_KULSO keeps the text up to the space before
        ' WHERE. Only the first " WHERE " is used.
        If InStr(selectCommand, " WHERE ") > 0 Then
            cWHERE_KULSO = Mid(selectCommand, InStr(selectCommand, " WHERE ") + 6)
            If InStr(cWHERE_KULSO, " LIMIT ") > 0 Then cWHERE_KULSO = Mid(cWHERE_KULSO, 1, InStr(cWHERE_KULSO, " LIMIT "))
            If InStr(cWHERE_KULSO, " ORDER BY ") > 0 Then cWHERE_KULSO = Mid(cWHERE_KULSO, 1, InStr(cWHERE_KULSO, " ORDER BY "))

            cSELECT_KULSO = Mid(selectCommand, 1, InStr(selectCommand, " WHERE ")) & " "
        Else
            cWHERE_KULSO = ""
            cSELECT_KULSO = selectCommand & " "
        End If

        If InStr(selectCommand, " LIMIT ") > 0 Then
            cLIMIT_KULSO = Trim(Mid(selectCommand, InStr(selectCommand, " LIMIT ")))
        Else
            ' This default applies only when no LIMIT exists, which after the append above means
            ' that append failed.
            cLIMIT_KULSO = "LIMIT 1000000"
        End If

        ' GROUP BY is searched only inside the WHERE part, so without a WHERE it stays inside
        ' cSELECT_KULSO.
        If InStr(cWHERE_KULSO, " GROUP BY") > 0 Then
            cGROUPBY_KULSO = Mid(cWHERE_KULSO, InStr(cWHERE_KULSO, " GROUP BY"))
            If InStr(cGROUPBY_KULSO, "ORDER BY ") > 0 Then cGROUPBY_KULSO = Mid(cGROUPBY_KULSO, 1, InStr(cGROUPBY_KULSO, "ORDER BY ") - 1)
            cWHERE_KULSO = Mid(cWHERE_KULSO, 1, InStr(cWHERE_KULSO, " GROUP BY"))
        Else
            cGROUPBY_KULSO = ""
        End If

        ' ******************************************* belső limit meghatározása: A belső limit amit nekünk kell tesszük is bele a kereső kifejezésbe, tehát arra vonatkozik ha egy beállított számú adat jelenik meg, ez a limit a beállított adatszám duplájának egyel több értékét lesz, vagy ha hamarabb megtaláltuk az első 101es adatot akkor azt a limit darabszámut amit közben találtunk, tehát ez úgy "belső" limit mert az lehetőleg mindig közelebb lesz az alsóhoz de az overhead miatt nem abszolut érték lesz, hiszen arra kell vábbi kereséshez is:   *******************************************
        cLIMIT_BELSO = "LIMIT 99999999"
        ' With the combo hidden the inner limit stays at 99999999, so the outer limit normally
        ' wins.
        If cmb_MegjelenitettSorokSzama.Visible Then
            cLIMIT_BELSO = "LIMIT " & BelsoBeallitottRekordLimit()
        End If

        ' ******************************************* a két értékből a KISEBBIK lesz az alkalmazott limit méret  *******************************************
        If Sval(Mid(cLIMIT_BELSO, InStr(cLIMIT_BELSO, " "))) < Sval(Mid(cLIMIT_KULSO, InStr(cLIMIT_KULSO, " "))) Then
            ' Only the numbers after the first space are compared: with "LIMIT 201" inner and
            ' "LIMIT 50" outer, 50 is smaller, so cLIMIT_FULL is "LIMIT 50".
            cLIMIT_FULL = cLIMIT_BELSO
        Else
            cLIMIT_FULL = cLIMIT_KULSO
        End If

        ' ******************************************* belső select és order by képzés a limitig:  *******************************************
        If InStr(cSELECT_KULSO, " LIMIT ") > 0 Then cSELECT_KULSO = Mid(cSELECT_KULSO, 1, InStr(cSELECT_KULSO, " LIMIT "))

        ' cORDERBY_KULSO is not reset here, so a command without ORDER BY keeps the value from a
        ' previous call.
        If InStr(selectCommand, " ORDER BY ") > 0 Then
            cORDERBY_KULSO = Mid(selectCommand, InStr(selectCommand, " ORDER BY "))
            If InStr(cORDERBY_KULSO, " LIMIT ") > 0 Then cORDERBY_KULSO = Mid(cORDERBY_KULSO, 1, InStr(cORDERBY_KULSO, " LIMIT "))
        End If

        ' This strips ORDER BY from the select part when the command had no WHERE to split at.
        If InStr(cSELECT_KULSO, " ORDER BY ") > 0 Then cSELECT_KULSO = Mid(cSELECT_KULSO, 1, InStr(cSELECT_KULSO, " ORDER BY "))

        ' ******************************************* Többi része a belső szűrési rész, Itt van értelme Optimalizálni mert a kimutatásokban sok a limit:  *******************************************
        cWHERE_FULL = ""

        ' The parentheses keep the outer condition's OR terms from mixing with the AND-ed inner
        ' filter.
        If cWHERE_KULSO <> "" Then cWHERE_FULL = "(" & cWHERE_KULSO & ") "

        ' An ORDER BY not caught by the earlier " ORDER BY " cut is removed here, and the
        ' parenthesis it cut off is closed again.
        If InStr(cWHERE_FULL, "ORDER BY") > 0 Then
            cWHERE_FULL = Mid(cWHERE_FULL, 1, InStr(cWHERE_FULL, "ORDER BY ") - 1)
            cWHERE_FULL = cWHERE_FULL & ") "
        End If

        ' "AND " is added even when the hidden combo keeps cWHERE_BELSO out, which leaves a
        ' trailing AND.
        If Not cWHERE_BELSO = "" Then
            If Not cWHERE_FULL = "" Then cWHERE_FULL = cWHERE_FULL & "AND "
            If cmb_MegjelenitettSorokSzama.Visible Then cWHERE_FULL = cWHERE_FULL & "(" + cWHERE_BELSO + ") "
        End If
        ' The trailing AND is dropped: "( x=1 ) AND " is trimmed and its last three characters
        ' cut, leaving "( x=1 )".
        If SRight(Strim(cWHERE_FULL), 3) = "AND" Then
            cWHERE_FULL = Strim(cWHERE_FULL)
            cWHERE_FULL = Mid(cWHERE_FULL, 1, cWHERE_FULL.Length - 3)
        End If

        ' *************************************** ennek a részét pedig majd az idő legvégére halasztjuk : ************************************
        cSQL_GRIDBEN = cSELECT_KULSO & IIf(cWHERE_FULL <> "", "WHERE " & cWHERE_FULL & " ", "") & cGROUPBY_KULSO & " " & cORDERBY_KULSO & " " & cLIMIT_FULL

        ' The result is kept in the table field, which BindingSource1 then exposes to the grid.
        table = SQL.Sql2DataTable(cSQL_GRIDBEN)
        Try
            BindingSource1.DataSource = table
            ' Monón a rács nem követi a BindingSource új adatforrását (se oszlop, se sor): újra kell kötni.
            DataGridView1.DataSource = Nothing : DataGridView1.DataSource = BindingSource1
        Catch ex As Exception
            ' Binding errors are shown only when Fejlesztes() is true; otherwise they are ignored.
            If Fejlesztes() Then pt_MsgBox.MsgBox("fejlesztésnen!!!" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "usr_datagridview.vb")
        End Try

        ToolStrip1.Enabled = True
        ' The filter handler runs after the new data is bound, so it sees the fresh columns.
        _SzuresMegvaltozott()

        ' Every column is made read-only first, then only the listed ones are reopened and
        ' coloured. A name with no matching column throws, and the catch skips it.
        If Not IsNothing(aModosithatoMezokNevei) Then
            DataGridView1.ReadOnly = False
            For i = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).ReadOnly = True
            Next
            For i = 0 To UBound(aModosithatoMezokNevei)
                Try
                    Dim aktModosithatoMezoNeve As String = ModosithatoMezoNeveTablaNelkul(aModosithatoMezokNevei(i))

                    DataGridView1.Columns(aktModosithatoMezoNeve).ReadOnly = False
                    DataGridView1.Columns(aktModosithatoMezoNeve).DefaultCellStyle.BackColor = cIntputMezoHatterszine
                    DataGridView1.Columns(aktModosithatoMezoNeve).DefaultCellStyle.ForeColor = cIntputMezoEloterszine
                Catch ex As Exception
                End Try
            Next
        End If

        'Látszerészeti üzletben : Cikkszám, EAN kód, Optikai vásárlás esetén használt cikkszámok beírása:
        For i As Integer = 0 To DataGridView1.Columns.Count() - 1
            ' The button is shown once a column whose header passes UA as "CIKKSZÁM" exists and
            ' the separator setting is non-empty; it is never hidden here.
            If UA(DataGridView1.Columns(i).HeaderText) = "CIKKSZÁM" Then
                If Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt__CikkszamEloUtotagElvalaszto", "")) <> "" Then
                    tscmd_CikkszamEloUtotagElvalasztoSzures.Visible = True
                    Exit For
                End If
            End If
        Next

        ' Translation runs before the tooltip loop, so tooltip names are matched against header
        ' text as it stands after DataGridView_Fordit.
        pt_dic.DataGridView_Fordit(Me.DataGridView1)

        SumSorSzamol(False)

        ' ******************************************* Csak az első betöltésnél jelenítjük meg az adatokat de nem ezért, hanem azért mert a visibal nagyon sokáig tart, ezért csak az első alkalommal z ítünk ki adatokat ITT : ******************************************* :
        lElsoFeltoltes = False

        ' ******************************************* ToolTip Init: ******************************************* :'
        If Not IsNothing(aToolTipMezok) Then
            ' Each tooltip row holds a header text in column 0 and its tip in column 1, and the
            ' first match per column wins.
            For i = 0 To DataGridView1.Columns.Count() - 1
                For k As Integer = 0 To UBound(aToolTipMezok)
                    If DataGridView1.Columns(i).HeaderText = aToolTipMezok(k, 0) Then
                        DataGridView1.Columns(i).ToolTipText = aToolTipMezok(k, 1)
                        DataGridView1.Columns(i).HeaderCell.Style.Font = New Font(DataGridView1.Font.Name, DataGridView1.Font.Size, FontStyle.Italic)
                        Exit For
                    End If
                Next
            Next
        End If

        ' ******************************************* UGYFÉL modul : ******************************************* :
        If VanIlyenOszlop("Ügyfél ID") Then
            ' These buttons are only ever enabled here, so after a reload without the column they
            ' keep their earlier state.
            cmd_UgyfelAdatlap.Enabled = True
            If VanIlyenModul(54) Then cmd_EmailKuldes.Enabled = True 'Email küldés
            If VanIlyenModul(10) Then cmd_UgyfelOsszesBizonylata.Enabled = True 'minden eladás
        End If

        If VanIlyenOszlop("Raktárbizonylat ID") Then
            cmd_RaktarBizonylatMegtekinteseNyomtatasa.Enabled = True
        End If

        ' ******************************************* Tétel modul : ******************************************* :
        If VanIlyenOszlop("Tétel ID") Then
            cmd_TetelAdatlap.Enabled = True : cmd_TetelVonalkodNyomtatas.Enabled = True
            If VanIlyenModul(40) Then
                ' Rights are checked against the main form's menu items, and each one gates a
                ' single button.
                If VanJoga(frm_Main_ref.RaktárBizonylatokToolStripMenuItem, "MEGTEKINTÉS") Then cmd_Tortenet.Enabled = True
                If VanJoga(frm_Main_ref.KészletMegtekintéseToolStripMenuItem, "MEGTEKINTÉS") Then cmd_TetelKeszletMutat.Enabled = True
                If VanJoga(frm_Main_ref.FoglalásokKezeléseToolStripMenuItem, "FELVITEL") Then cmd_TetelFoglalRendel.Enabled = True
            End If
            cmd_ArTortenet.Enabled = True
        End If

        ' ******************************************* RAKTÁR modul : ******************************************* :
        If VanIlyenOszlop("Bizonylat ID") Then cmd_BizonylatMegtekint.Enabled = True
        If VanIlyenModul(40) AndAlso VanIlyenOszlop("Bizonylat ID") Then
            ' Extra funkció: keskeny címke nyomtatása, bizonylat sablon alapján:
            If Sval(SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_keskenysablon").Rows(0)(0)) > 0 Then cmd_KeskenyBizonylatSablonNyomtatas.Enabled = True
            cmd_FutarFeladas.Enabled = True
        End If

        DokumentumKitoltoGombEsMenuIni()

        ' Only a large table gets a clickable "Megszámol..." label; the count itself is left to
        ' the parent form.
        If txt_MindosszesenrekordTablaban.Visible Then
            txt_SzuresnekMegfeleloSorokSzama.Visible = True
            ' A számolást a PARENT FORM-ban kell futtatni:
            txt_SzuresnekMegfeleloSorokSzama.Text = "Megszámol..."
            txt_SzuresnekMegfeleloSorokSzama.TextAlign = ContentAlignment.MiddleLeft
            txt_SzuresnekMegfeleloSorokSzama.ForeColor = Color.Blue
            txt_SzuresnekMegfeleloSorokSzama.Font = New Font(txt_SzuresnekMegfeleloSorokSzama.Font, FontStyle.Underline)
        Else
            Try
                txt_SzuresnekMegfeleloSorokSzama.Visible = False
            Catch ex As Exception
                ' If hiding the label throws, the sub returns before
                ' AdatfeltoltesFolyamatban(False) and the wait-cursor reset run.
                Exit Sub
            End Try
        End If
        AdatfeltoltesFolyamatban(False)
        tslbl_Idomeres.Text = Format(Idomeres(), "0.00")
        lbl_MegNincsfeltoltve.Visible = False
        Application.UseWaitCursor = False
        ' DoEvents lets the grid repaint before the sort modes are set.
        System.Windows.Forms.Application.DoEvents()

        ' ********************************************* Kattintási esemény minden olyan oszlopra amelyik sorbarendezhető! *********************************************:
        For Each kolumna As DataGridViewColumn In DataGridView1.Columns
            ' Check box columns are not sortable by default in DataGridView, so they are switched
            ' to automatic sorting here.
            If TypeOf kolumna Is DataGridViewCheckBoxColumn Then
                kolumna.SortMode = DataGridViewColumnSortMode.Automatic
            End If
        Next
    End Sub

End Class
