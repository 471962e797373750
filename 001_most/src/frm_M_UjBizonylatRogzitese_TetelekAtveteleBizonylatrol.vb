''' <summary>
''' Lets the user pick line items from earlier documents of the same customer and copy them, with
''' their untransferred quantity, into the document being edited on the owner form. Setup runs once
''' from a timer after the form becomes visible; it fills the filter combos, then sets lLoaded so
''' that FillGrid stops ignoring the change events fired during setup. FillGrid builds one query
''' from all filters and reloads the grid only when that query text differs from cESQL. The OK
''' button inserts one new line per selected grid row under fOwner.nPt_m_bizonylat_fej_id. The
''' delete button flags the selected source lines so the filter hides them.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol
    ''' <summary>
    ''' Text of the last query loaded into the grid, compared in FillGrid so an unchanged filter
    ''' does not query again.
    ''' </summary>
    Dim cESQL As String = ""
    ''' <summary>
    ''' Stays False until the timer setup ends; FillGrid exits at once while it is False.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Document type being built; the type combo lists every other type. It is 0 unless the caller
    ''' sets it before showing the form.
    ''' </summary>
    Friend nBiztipKeszulo As pt.Biztip = CType(0, pt.Biztip)
    ''' <summary>
    ''' Must be set before the form is shown: setup, FillGrid and the OK button read its customer,
    ''' currency, shipping address and document id.
    ''' </summary>
    Public fOwner As frm_M_UjBizonylatRogzitese

    Private Sub frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Takes 90% of the working area's width and centers it horizontally, e.g. 1920 wide gives
        ' Width 1728 and Left 96.
        Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Width) / 2
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer only delays setup until the form is visible, so it switches itself off to run
        ' this once for each showing.
        tmr_Load.Enabled = False

        TabPage1.Text = Me.Text

        ' Restores the saved state of the negative-quantity checkbox, checked by default.
        chk_NegatívMennyisegeketIs.CheckState = CInt(pt.RegRead(Me.Name & "_" & chk_NegatívMennyisegeketIs.Name, 1))

        ' Only active VAT rates are listed; the combo stays disabled until chk_TetelekUjAfaKulcsa
        ' is checked.
        pt.SQL.Sql2ComboBox("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA neve]", cmb_tetelekUjAfaKulcsa, , , "ÁFA neve", "Összes")
        cmb_tetelekUjAfaKulcsa.Enabled = False
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél neve],pt_t_ugyfel_id FROM pt_m_bizonylat_fej ORDER BY [Ügyfél neve]", cmb_Ugyfel, , , "", "Összes")
        chk_SzallitasiCimeketIsnezze.CheckState = CInt(pt.RegRead_AB(Name & "_" & chk_SzallitasiCimeketIsnezze.Name, 0, False, 0))

        Dim sWhere As String = ""
        sWhere = "([pt_x_bizonylattipus_id]<>" & CInt(nBiztipKeszulo) & ")"
        If sWhere <> "" Then
            ' Lists all document types except nBiztipKeszulo. Selecting the first one fires
            ' SelectedIndexChanged, which fills the date-field combo; its FillGrid call still
            ' returns early because lLoaded is False.
            pt.SQL.Sql2ComboBox("SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus WHERE [id]<>" & CInt(nBiztipKeszulo) & " ORDER BY [Bizonylattípus megnevezése]", cmb_BizonylatTipus, , , "", "Összes")
            If cmb_BizonylatTipus.Items.Count > 0 Then cmb_BizonylatTipus.SelectedIndex = 0
        Else
            cmb_BizonylatTipus.Enabled = False
        End If

        ' With a single customer the index goes -1 then 0 so a change event surely fires;
        ' otherwise the customer already chosen on the owner form is taken over.
        If cmb_Ugyfel.Items.Count = 1 Then
            cmb_Ugyfel.SelectedIndex = -1
            cmb_Ugyfel.SelectedIndex = 0
        Else
            cmb_Ugyfel.SelectedValue = pt.Sval(fOwner.cmb_Ugyfel.SelectedValue)
        End If

        ' Setting the flag first and then calling FillGrid explicitly gives the first load that
        ' the earlier events skipped.
        lLoaded = True
        FillGrid()
        UseWaitCursor = False
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Disabling OK stops a second click from inserting the lines twice; every early exit below
        ' enables it again and clears the pt.Dolgozom state.
        cmd_Rendben.Enabled = False
        pt.Dolgozom(Me, True)
        If chk_TetelekUjAfaKulcsa.CheckState = CheckState.Checked Then
            ' A new VAT rate was requested, so one must be chosen before anything is written.
            If pt.ComboBoxUres(cmb_tetelekUjAfaKulcsa, ErrorProvider1) Then
                cmd_Rendben.Enabled = True
                pt.Dolgozom(Me, False)
                Exit Sub
            End If
        End If

        Dim i As Integer

        ' With no full-row selection the current row counts as the selection.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            If Not IsNothing(Usr_datagridview1.DataGridView1.CurrentRow) Then
                Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
            End If
        End If
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            pt.SetError(Usr_datagridview1, ErrorProvider1, "Nincs kijelölve egyetlen sor sem!")
            cmd_Rendben.Enabled = True
            pt.Dolgozom(Me, False)
            Exit Sub
        End If

        Dim cTetelek_Dt As DataTable = Nothing
        Dim nDBCol As Integer

        Dim nSorrend As Integer = 0
        Dim dt_Tetel As DataTable = Nothing
        Dim dt_Sorrend As DataTable
        ' New lines get Sorrend values after the largest one already on the owner's document, so
        ' copied lines go to the end.
        dt_Sorrend = pt.SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & fOwner.nPt_m_bizonylat_fej_id)
        If dt_Sorrend.Rows.Count = 0 Then
            nSorrend = 0
        Else
            nSorrend = Convert.ToInt32(pt.Sval(dt_Sorrend.Rows(0)(0)))
        End If
        ' Walks the selection from its last index to its first, and Sorrend is handed out in that
        ' order.
        For i = Usr_datagridview1.DataGridView1.SelectedRows.Count - 1 To 0 Step -1
            ' The id is taken from the last cell, which relies on FillGrid putting
            ' pt_v_m_bizonylat_tetel.[id] as its last column.
            nDBCol = Usr_datagridview1.DataGridView1.SelectedRows(i).Cells.Count - 1
            cTetelek_Dt = pt.SQL.Sql2DataTable("SELECT [id],[pt_t_tetel_id],[Mennyiség],[Átadott mennyiség],[Tétel nettó egységár],[Tétel bruttó egységár],[Pénznem],[ÁFA kulcs],[ÁFA neve],[Tétel nettó érték],[pt_t_afakulcs_id], " &
                                               "[Tétel megnevezés],[Cikkszám],[Partner oldali cikkszám],[Tétel megnevezés elsődleges],[Tétel megnevezés másodlagos],[Mértékegység],[Mértékegység elsődleges],[Mértékegység másodlagos],[Kedvezmény százalék],[Megjegyzés],[NETA számításhoz termékegység mennyisége],[NETA mértéke],[pt_t_mennyisegiegyseg_id], " &
                                               "[EDI kód],[Egységsúly],[Besorolási szám],[Kedvezmény szövege] FROM pt_v_m_bizonylat_tetel WHERE [id]=" & Usr_datagridview1.DataGridView1.SelectedRows(i).Cells(nDBCol).Value & " " &
                                               "ORDER BY [pt_m_bizonylat_fej_id],[Sorrend] " &
                                               "LIMIT 1")
            If cTetelek_Dt.Rows.Count = 1 Then


                ' Each copied line takes the next sequence number; a row whose id is not found
                ' uses none.
                nSorrend += 1
                With cTetelek_Dt.Rows(0)
                    ' The unit price is converted from the source line's currency into the owner's
                    ' currency, the first three characters of its currency combo, at the current
                    ' time.
                    Dim nTetelAranyos_EGysegar_HUF As Double = pt.AratszamolArfolyamon(.Item("Tétel nettó egységár"), .Item("Pénznem"), pt.SLeft(fOwner.cmb_Penznem.Text, 3), Now, False)
                    ' Only the untransferred quantity is copied, and a negative transferred
                    ' quantity counts as zero: 10 ordered and 4 transferred gives 6, 10 and -2
                    ' gives 10.
                    Dim nAdottDonDarabszam As Double = .Item("Mennyiség") - Math.Max(0, .Item("Átadott mennyiség"))
                    ' Net value in the owner's currency is the source net unit price times the
                    ' copied quantity, converted; gross comes from it with the line's VAT rate.
                    Dim nAdottTetelAranyosanNettoErtek_Penzneme As Double = pt.AratszamolArfolyamon(.Item("Tétel nettó egységár") * nAdottDonDarabszam, .Item("Pénznem"), pt.SLeft(fOwner.cmb_Penznem.Text, 3), Now, False)
                    Dim nAdottTetelAranyosanBruttoErtek_Penzneme As Double = pt.Brutto(nAdottTetelAranyosanNettoErtek_Penzneme, .Item("ÁFA kulcs"))
                    Dim nTetelAranyosBruttoEgysegar_HUF As Double = pt.AratszamolArfolyamon(.Item("Tétel bruttó egységár"), .Item("Pénznem"), pt.SLeft(fOwner.cmb_Penznem.Text, 3), Now, False)
                    Dim nTetelAranyosanNettoErtek_HUF As Double = 0
                    Dim nTetelAranyosanBruttoErtek_HUF As Double = 0
                    ' The guard keeps a zero quantity from dividing by zero; e.g. net value 1000,
                    ' quantity 10 and 6 remaining gives 600.
                    If .Item("Mennyiség") <> 0 Then
                        nTetelAranyosanNettoErtek_HUF = .Item("Tétel nettó érték") * (nAdottDonDarabszam / .Item("Mennyiség"))
                        nTetelAranyosanBruttoErtek_HUF = pt.Brutto(nTetelAranyosanNettoErtek_HUF, .Item("ÁFA kulcs"))
                    End If
                    ' By default the copied line keeps the source line's VAT rate, name and rate
                    ' id.
                    Dim nUj_AfaKulcs As Integer = .Item("ÁFA kulcs")
                    Dim cUj_AFaKulcsNeve As String = .Item("ÁFA neve")
                    Dim nUj_AFaKulcsAzon As Integer = .Item("pt_t_afakulcs_id")
                    If chk_TetelekUjAfaKulcsa.CheckState = CheckState.Checked Then
                        ' The rate is swapped only where the source line has another rate; lines
                        ' already at the chosen rate keep their figures.
                        If .Item("pt_t_afakulcs_id") <> cmb_tetelekUjAfaKulcsa.SelectedValue Then
                            ' The rate row is read once and reused for every row, since the combo
                            ' does not change during the loop.
                            If IsNothing(dt_Tetel) Then
                                dt_Tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & cmb_tetelekUjAfaKulcsa.SelectedValue & " LIMIT 1")
                            End If
                            nUj_AFaKulcsAzon = cmb_tetelekUjAfaKulcsa.SelectedValue
                            nUj_AfaKulcs = dt_Tetel.Rows(0).Item("ÁFA kulcs")
                            cUj_AFaKulcsNeve = dt_Tetel.Rows(0).Item("ÁFA neve")
                            'Ha változtatjuk az Héký akkor az árakat is újra kell számolni!
                            nAdottTetelAranyosanBruttoErtek_Penzneme = pt.Brutto(nAdottTetelAranyosanNettoErtek_Penzneme, dt_Tetel.Rows(0).Item("ÁFA kulcs"))
                            nTetelAranyosanBruttoErtek_HUF = pt.AratszamolArfolyamon(nAdottTetelAranyosanBruttoErtek_Penzneme, .Item("Pénznem"), "HUF", Now, False)
                            nTetelAranyosanNettoErtek_HUF = pt.Netto(nTetelAranyosanBruttoErtek_HUF, dt_Tetel.Rows(0).Item("ÁFA kulcs"))
                            nTetelAranyosBruttoEgysegar_HUF = pt.Brutto(nTetelAranyos_EGysegar_HUF, dt_Tetel.Rows(0).Item("ÁFA kulcs"))
                        End If
                    End If
                    ' Writes the new line under the owner's document. [Forrás
                    ' pt_m_bizonylat_tetel_id] links it back to the source line. Texts go through
                    ' pt.SqlT and numbers through pt.SqlSzam. The VAT value is the gross minus the
                    ' net value, and the VAT name fills all three name columns.
                    pt.SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel SET [pt_m_bizonylat_fej_id]=" & fOwner.nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & .Item("pt_t_tetel_id") & "," &
                                                 "[Forrás pt_m_bizonylat_tetel_id]=" & .Item("id") & "," &
                                                 "[Tétel megnevezés]='" & pt.SqlT(.Item("Tétel megnevezés")) & "'," &
                                                 "[Cikkszám]='" & pt.SqlT(.Item("Cikkszám")) & "'," &
                                                 "[Partner oldali cikkszám]='" & pt.SqlT(.Item("Partner oldali cikkszám")) & "'," &
                                                 "[Tétel megnevezés elsődleges]='" & pt.SqlT(.Item("Tétel megnevezés elsődleges")) & "'," &
                                                 "[Tétel megnevezés másodlagos]='" & pt.SqlT(.Item("Tétel megnevezés másodlagos")) & "'," &
                                                 "[Mértékegység]='" & pt.SqlT(.Item("Mértékegység")) & "'," &
                                                 "[Mértékegység elsődleges]='" & pt.SqlT(.Item("Mértékegység elsődleges")) & "'," &
                                                 "[Mértékegység másodlagos]='" & pt.SqlT(.Item("Mértékegység másodlagos")) & "'," &
                                                 "[Mennyiség]=" & pt.SqlSzam(nAdottDonDarabszam) & "," &
                                                 "[Kedvezmény százalék]=" & pt.SqlSzam(.Item("Kedvezmény százalék")) & "," &
                                                 "[Tétel nettó egységár]=" & pt.SqlSzam(nTetelAranyos_EGysegar_HUF) & "," &
                                                 "[Tétel bruttó egységár]=" & pt.SqlSzam(nTetelAranyosBruttoEgysegar_HUF) & "," &
                                                 "[Tétel nettó érték]=" & pt.SqlSzam(nAdottTetelAranyosanNettoErtek_Penzneme) & "," &
                                                 "[Tétel ÁFA érték]=" & pt.SqlSzam(nAdottTetelAranyosanBruttoErtek_Penzneme - nAdottTetelAranyosanNettoErtek_Penzneme) & "," &
                                                 "[Tétel bruttó érték]=" & pt.SqlSzam(nAdottTetelAranyosanBruttoErtek_Penzneme) & "," &
                                                 "[Megjegyzés]='" & pt.SqlT(.Item("Megjegyzés")) & "'," &
                                                 "[Kedvezmény szövege]='" & pt.SqlT(.Item("Kedvezmény szövege")) & "'," &
                                                 "[ÁFA kulcs]=" & pt.SqlSzam(nUj_AfaKulcs) & "," &
                                                 "[ÁFA neve]='" & pt.SqlT(cUj_AFaKulcsNeve) & "'," &
                                                 "[ÁFA neve elsődleges]='" & pt.SqlT(cUj_AFaKulcsNeve) & "'," &
                                                 "[ÁFA neve másodlagos]='" & pt.SqlT(cUj_AFaKulcsNeve) & "'," &
                                                 "[NETA számításhoz termékegység mennyisége]=" & pt.SqlSzam(.Item("NETA számításhoz termékegység mennyisége")) & "," &
                                                 "[NETA mértéke]=" & pt.SqlSzam(.Item("NETA mértéke")) & "," &
                                                 "[Sorrend]=" & pt.SqlSzam(nSorrend) & "," &
                                                 "[pt_t_mennyisegiegyseg_id]=" & .Item("pt_t_mennyisegiegyseg_id") & "," &
                                                 "[pt_t_afakulcs_id]=" & nUj_AFaKulcsAzon & "," &
                                                 "[EDI kód]='" & pt.SqlT(.Item("EDI kód")) & "'," &
                                                 "[Egységsúly]=" & pt.SqlSzam(.Item("Egységsúly")) & "," &
                                                 "[Besorolási szám]='" & pt.SqlT(.Item("Besorolási szám")) & "'" &
                                                 "")
                End With
            End If
        Next i
        cmd_Rendben.Enabled = True
        pt.Dolgozom(Me, False)
        ' OK is returned only after every insert has run; cancel returns Cancel without writing.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub cmb_BizonylatTipus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatTipus.SelectedIndexChanged
        ' These items are used both as the date column for the range filter and as the first sort
        ' column in FillGrid, so each must be a column name. Only BejovoRendeles adds Határidő.
        cmb_DatumMezoNeve.Items.Clear()
        cmb_DatumMezoNeve.Items.Add("Kelt")
        Select Case cmb_BizonylatTipus.SelectedValue
            Case pt.Biztip.BejovoRendeles
                cmb_DatumMezoNeve.Items.Add("Határidő")
        End Select
        ' Always falls back to Kelt when the type changes.
        cmb_DatumMezoNeve.SelectedIndex = 0

        FillGrid()
    End Sub

    Sub FillGrid()
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)
        ' The optional item columns and the conditional column come before [id], which stays last
        ' because the OK and delete buttons read the id from the last cell.
        Dim Sql As String = "SELECT [Kelt],[Bizonylat sorszám],[Sorrend],[Tétel megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "", True) &
                            "[Mennyiség],[Átadott mennyiség],[Mennyiség]-[Átadott mennyiség] AS [Nem átvett mennyiség],[Mértékegység],[Megjegyzés],[Tétel nettó egységár],[Tétel bruttó egységár],[Tétel nettó érték],[Tétel bruttó érték],[Tétel ÁFA érték],[Pénznem]," &
                            "pt_m_bizonylat_fej_szallitasicim.[Ország] AS [Szállítási ország],pt_m_bizonylat_fej_szallitasicim.[Helység] AS [Szállítási helység],pt_m_bizonylat_fej_szallitasicim.[Cím] AS [Szállítási cím]," &
                            IIf(pt_zennotor.lBekapcsolva, "[Növény teljes megnevezés],", "") &
                            "pt_v_m_bizonylat_tetel.[id] " &
                            "FROM pt_v_m_bizonylat_tetel " &
                            "LEFT JOIN pt_m_bizonylat_fej_szallitasicim ON pt_m_bizonylat_fej_szallitasicim.pt_m_bizonylat_fej_id=pt_v_m_bizonylat_tetel.pt_m_bizonylat_fej_id " &
                            "WHERE [pt_t_ugyfel_id]=" & pt.Sval(cmb_Ugyfel.SelectedValue) & " " &
                            "AND " & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezoNeve.Text) & " " &
                            "AND [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipus.SelectedValue) & " " &
                            "AND [Következő bizonylatra nem kell átadni]=FALSE " &
                            "AND " & pt.CsoportEgedelyTombokre("pt_t_bizonylat_tombok_id") &
                            " AND [Érvénytelen]=FALSE " &
                            "AND [Érvénytelenített bizonylat sorszám] IS NULL " &
                            IIf(chk_NegatívMennyisegeketIs.CheckState = CheckState.Unchecked, "AND [Mennyiség]>0 ", "") &
                            "AND [tmp]=FALSE " &
                            "AND [Sorrend]<>" & 99999 & " " &
                            IIf(chk_MarAtvetteketIsMutassa.CheckState = CheckState.Checked, "", "AND [Mennyiség]-[Átadott mennyiség]<>0 ") &
                            IIf(chk_SzallitasiCimeketIsnezze.CheckState = CheckState.Checked, "AND pt_m_bizonylat_fej_szallitasicim.[Cím]='" & pt.SqlT(fOwner.cmb_SzallitasiCim.Text) & "' ", "") &
                            "ORDER BY [" & cmb_DatumMezoNeve.Text & "],[Bizonylat sorszám],[Sorrend],[Tétel megnevezés]"
        ' Reloads only when the query text has changed since the last load.
        If cESQL <> Sql Then
            Usr_datagridview1.Adatfeltoltes(Sql)
            cESQL = Sql
        End If
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub chk_MarAtvetteketIsMutassa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_MarAtvetteketIsMutassa.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfel.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub DateTimePicker1_CloseUp(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub dtp_Tol_Leave(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub DateTimePicker2_CloseUp(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub dtp_Ig_Leave(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub cmd_Torol_Click(sender As Object, e As EventArgs) Handles cmd_Torol.Click
        ' As with the OK button, the current row becomes the selection when nothing is selected
        ' and the grid has rows.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 And Usr_datagridview1.DataGridView1.RowCount > 0 Then
            Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
        End If
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            pt.SetError(Usr_datagridview1, ErrorProvider1, "Nincs kijelölve egyetlen sor sem!")
            Exit Sub
        End If

        ' The prompt is the button's tooltip text plus the row count, and it warns that the step
        ' cannot be undone.
        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(sender) & vbCrLf & "Sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count & vbCrLf &
                            vbCrLf &
                            "A művelet nem visszavonható, folytatás?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) = MsgBoxResult.Yes Then
            Dim Dbcol As Integer, i As Integer
            ' All selected rows share one column layout, so the id column index is taken from the
            ' first.
            Dbcol = Usr_datagridview1.DataGridView1.SelectedRows(0).Cells.Count - 1
            ' The flag updates run in one transaction so that either all selected lines are
            ' flagged or none; the grid is refreshed only when the transaction succeeds.
            pt.SQL.BeginTransaction("Tételek eltávolítása átadási listáról.", IsolationLevel.ReadCommitted)
            For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Következő bizonylatra nem kell átadni]=TRUE WHERE [id]=" & Usr_datagridview1.DataGridView1.SelectedRows(i).Cells(Dbcol).Value & " " &
                                       "LIMIT 1")
            Next i
            If pt.SQL.EndTransaction Then FillGrid()
        End If
    End Sub

    Private Sub chk_SzallitasiCimeketIsnezze_CheckedChanged(sender As Object, e As EventArgs) Handles chk_SzallitasiCimeketIsnezze.CheckedChanged
        ' Saves the checkbox state before refreshing, so it is restored on the next setup.
        pt.RegWrite_AB(Name & "_" & chk_SzallitasiCimeketIsnezze.Name, chk_SzallitasiCimeketIsnezze.CheckState, False, 0)
        FillGrid()
    End Sub

    Private Sub chk_TetelekUjAfaKulcsa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TetelekUjAfaKulcsa.CheckedChanged
        ' The rate combo is usable only while replacing the VAT rate is requested; the OK button
        ' checks it only in that case.
        If chk_TetelekUjAfaKulcsa.CheckState = CheckState.Checked Then
            cmb_tetelekUjAfaKulcsa.Enabled = True
        Else
            cmb_tetelekUjAfaKulcsa.Enabled = False
        End If
    End Sub

    Private Sub Usr_datagridview1_GotFocusGrid() Handles Usr_datagridview1.GotFocusGrid
        ' While the grid has focus, Enter stays in the grid and does not trigger the OK button.
        AcceptButton = Nothing
    End Sub

    Private Sub Usr_datagridview1_LostFocusGrid() Handles Usr_datagridview1.LostFocusGrid
        ' Leaving the grid makes Enter trigger OK again.
        AcceptButton = cmd_Rendben
    End Sub

    Private Sub chk_NegatívMennyisegeketIs_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NegatívMennyisegeketIs.CheckedChanged
        ' Refreshes the list, then saves the state read at the next setup.
        FillGrid()
        pt.RegWrite(Me.Name & "_" & chk_NegatívMennyisegeketIs.Name, chk_NegatívMennyisegeketIs.CheckState)
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        ' Any change of the date range reloads the grid with the new range.
        FillGrid()
    End Sub
End Class
