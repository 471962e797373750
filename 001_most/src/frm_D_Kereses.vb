''' <summary>
''' A search form over the pt_v_doku_iktatas_kaptak view: filter controls are turned into a SQL
''' WHERE clause, and the results fill Usr_datagridview2; other buttons act on the record selected
''' there. The Shown handler loads the filter combos, builds the per-user access condition cW_JOG
''' and then sets lLoaded, so the change events that fire while the form is set up run no queries.
''' After that, every filter change goes through Fill_Reszletes, which adds cW_JOG to each query.
''' The record actions read the id from the grid, run SQL or open a child form, and then refresh the
''' grid. A second grid groups counts by period through Fillgrid_OsszesitettIdoszak.
''' </summary>
Public Class frm_D_Kereses
    ''' <summary>
    ''' Stays False until frm_D_Kereses_Shown has filled every combo; both fill routines exit early
    ''' while it is False, so the change events raised during setup do not query the database.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Dim cEredeti As Color
    ''' <summary>
    ''' Access condition built once in Shown and inserted after WHERE in the grid, summary and print
    ''' queries; until Shown runs it is empty.
    ''' </summary>
    Dim cW_JOG As String = ""
    Dim cSELECT_FIELD As String
    Dim cSQL As String

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_D_Kereses_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set before lLoaded is True, so the handler that fires here does not query; the selected
        ' text later names both the date-range column and the ORDER BY column.
        cmb_WhereDatumMezo.SelectedIndex = 0
    End Sub

    Private Sub cmd_CsatoltFileok_Click(sender As Object, e As EventArgs) Handles cmd_CsatoltFileok.Click
        Dim nPt_doku_iktatas_id As Integer
        ' Only tab 0 supplies an id; on any other tab the Integer keeps its default of 0.
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        ' For an Integer, Nothing equals 0, so this exits both when no row is selected and when
        ' another tab is active.
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        Dim frm As New frm_D_Kereses_CsatoltFileok
        ' The child form takes an array of ids; it is sized here to hold the single selected
        ' record.
        ReDim frm.aPt_doku_iktatas_id(0)
        frm.aPt_doku_iktatas_id(0) = nPt_doku_iktatas_id
        ' The child form's caption is the button's tooltip text.
        frm.Text = ToolTip1.GetToolTip(sender)
        ShowForm(frm, Nothing, Me, Nothing, True, True)

    End Sub

    Private Sub cmd_MegtekintesNaplo_Click(sender As Object, e As EventArgs) Handles cmd_MegtekintesNaplo.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        ' The view log for the record, with each entry's user and file name, joined by LEFT JOIN
        ' so entries with no matching user or file still appear; sorted oldest first.
        SqlMutat("SELECT pt_doku_iktatas_megtekintes.[Dátum és idő] AS [Megtekintés időpontja], pt_t_felhasznalo.[Név], pt_fajltarolo.[Fájl neve],pt_doku_iktatas_megtekintes.id FROM pt_doku_iktatas_megtekintes LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.id=pt_doku_iktatas_megtekintes.pt_t_felhasznalo_id LEFT JOIN pt_fajltarolo ON pt_fajltarolo.id=pt_doku_iktatas_megtekintes.pt_fajltarolo_id WHERE [pt_doku_iktatas_id]=" & nPt_doku_iktatas_id & " ORDER BY [Dátum és idő]", cmd_MegtekintesNaplo.Text)
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmb_Irany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Irany.SelectedIndexChanged
        Fill_Reszletes()
    End Sub
    Sub Fill_Reszletes()
        ' During setup the combos raise change events; this guard ignores them until Shown has
        ' finished.
        If lLoaded = False Then Exit Sub
        ' Static flag shared by all calls: a call made while another is still running returns at
        ' once instead of nesting.
        Static Siman As Boolean = False
        If Siman = True Then Exit Sub
        Siman = True

        Dim cWhere As String = ""
        Dim dt As DataTable
        UseWaitCursor = True
        ' The date filter goes first and runs on whichever column cmb_WhereDatumMezo names.
        cWhere = cWhere & Usr_DatumTolIg1.SqlBetween(cmb_WhereDatumMezo.Text)

        ' In each combo, index 0 means no filter; any other index adds its SelectedValue as an id
        ' condition joined by AND.
        If cmb_Irany.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[pt_x_irany_id]=" & cmb_Irany.SelectedValue & " "

        ' The exact number and the range are independent. With nud_Sorszam 0, nud_SorszamTol 5 and
        ' nud_Sorszamig 9, this adds "[Sorszám]>=5 AND [Sorszám]<=9"; a range is applied only when
        ' its upper bound is above 0.
        If nud_Sorszam.Value > 0 Then cWhere &= IIf(cWhere = "", "", " AND ") & "[Sorszám]=" & Sval(nud_Sorszam.Value) & " "
        If nud_Sorszamig.Value > 0 Then
            cWhere &= IIf(cWhere = "", "", " AND ")
            cWhere &= "[Sorszám]>=" & pt.Sval(nud_SorszamTol.Value) & " "
            cWhere &= "AND "
            cWhere &= "[Sorszám]<=" & pt.Sval(nud_Sorszamig.Value) & " "

        End If

        If cmb_IktatastVegezte.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[pt_t_felhasznalo_id]=" & cmb_IktatastVegezte.SelectedValue & " "
        ' A recipient match also requires the [Címzett] flag, so rows where that user appears in
        ' another role do not match.
        If cmb_Cimzett.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Címzett pt_t_felhasznalo_id]=" & cmb_Cimzett.SelectedValue & " " & "AND [Címzett]=TRUE "
        If cmb_JelenlegiUgyintezo.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Jelenlegi ügyintéző pt_t_felhasznalo_id]=" & cmb_JelenlegiUgyintezo.SelectedValue & " "
        If cmb_Iktatokonyv.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[pt_t_doku_iktatokonyv_id]=" & cmb_Iktatokonyv.SelectedValue & " "
        If cmb_Ugyfel.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " "

        ' Rows flagged [Téves iktatás] are hidden unless the checkbox is checked.
        If chk_TevesIktatasokatIsMutassa.CheckState = CheckState.Unchecked Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Téves iktatás]=FALSE "

        ' Both sides are uppercased, so the subject match ignores case but must be exact; the
        ' keyword filter below is a substring LIKE match.
        If cmb_Targy.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "UPPER([Tárgy])='" & UCase(SqlT(cmb_Targy.Text)) & "' "

        If cmb_Kulcsszo.SelectedIndex > 0 Then cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "UPPER([Kulcsszavak]) LIKE '%" & SqlT(UCase(cmb_Kulcsszo.Text)) & "%' "

        ' Status is read from [Elintézte pt_t_felhasznalo_id]: 0 means not yet done. The overdue
        ' case also needs a deadline earlier than the database's NOW().
        Select Case cmb_Statusz.SelectedIndex
            Case 1 ' nem elintézett
                cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Elintézte pt_t_felhasznalo_id]=0 "
            Case 2 ' késedelmes
                cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Elintézte pt_t_felhasznalo_id]=0 " & "AND [Elintézés határideje]<NOW() "
            Case 3 'elintézett
                cWhere = cWhere & IIf(cWhere = "", "", " AND ") & "[Elintézte pt_t_felhasznalo_id]<>0 "
        End Select

        If cWhere <> "" Then
            ' The access condition always precedes this clause in the query, so the user filters
            ' are joined to it with AND, inside parentheses.
            cWhere = "AND (" & cWhere & ")"
        End If

        Dim cPluszMezok As String = ""

        ' Each lookup table is checked with LIMIT 1; its name column is added to the result only
        ' when the table has at least one row.
        dt = SQL.Sql2DataTable("SELECT [Formátum megnevezés],[id] FROM pt_t_doku_formatum LIMIT 1")
        If dt.Rows.Count <> 0 Then cPluszMezok &= "[Formátum megnevezés],"

        dt = SQL.Sql2DataTable("SELECT [Elhelyezés megnevezés],[id] FROM pt_t_doku_elhelyezes LIMIT 1")
        If dt.Rows.Count <> 0 Then cPluszMezok &= "[Elhelyezés megnevezés],"

        cSELECT_FIELD = "[Érkezés-küldés dátuma],[Kelt],[Sorszám],[Egyedi külső sorszám],[Irány],[Iktatókönyv neve],[Iktatókönyv jele],[Ügyfél],[Tárgy],[Kulcsszavak],[Határidős],[Elintézés határideje],[Jelenlegi ügyintéző],[Elintézés dátuma],[Elintézte felhasználó],[Szöveges feljegyzés],[Csatolt dokumentumok száma],[Iktatás dátuma],[Iktatást végezte],[Címzett felhasználó],[Látta a címzett],[Téves iktatás],[Tévessé tevés dátuma],[Tévessé tette],[Módosította felhasználó],[Utolsó módosítás dátuma]," & cPluszMezok & "[pt_doku_iktatas_id],[id] "

        ' Egyedi mezők lekérdezése
        Dim cEgyediMezok As String = SqlSelectEgyediMezok("pt_doku_iktatas", False)
        ' Extra fields from SqlSelectEgyediMezok are appended when it returns a non-empty list.
        If cEgyediMezok <> "" Then cSELECT_FIELD &= "," & cEgyediMezok & " "

        ' Every filter piece ends in a space, so the clause runs straight into ORDER BY; results
        ' are sorted by the chosen date column, newest first.
        cSQL = "SELECT DISTINCT " & cSELECT_FIELD & "FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & cWhere & "ORDER BY [" & cmb_WhereDatumMezo.Text & "] DESC"
        ' Megnézzük nem ugyanazt a parancsot kérjük-e le kétszer
        Static cKellSQL As String = ""
        If cKellSQL <> cSQL Then
            Usr_datagridview2.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "pt_doku_iktatas", "pt_doku_iktatas_id", False)
            cKellSQL = cSQL
        End If

        Dolgozom(Me, False)

        ' Both the reentry flag and the wait cursor are reset only here, at the normal end of the
        ' method.
        Siman = False
        UseWaitCursor = False
    End Sub

    Private Sub cmb_Iktatokonyv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Iktatokonyv.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub cmb_IktatastVegezte_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_IktatastVegezte.SelectedIndexChanged
        Fill_Reszletes()
    End Sub


    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfel.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub cmb_Targy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Targy.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub cmb_Kulcsszo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Kulcsszo.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)
        Fill_Reszletes()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs)
        Fill_Reszletes()
    End Sub

    Private Sub cmb_Cimzett_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Cimzett.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles nud_Sorszam.ValueChanged
        Fill_Reszletes()
    End Sub

    Private Sub cmd_ElintezesAtadas_Click(sender As Object, e As EventArgs) Handles cmd_ElintezesAtadas.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        ' A non-zero [Elintézte pt_t_felhasznalo_id] means the record is already done, the same
        ' rule the status filter uses, so handing it over is refused.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Elintézte pt_t_felhasznalo_id] FROM pt_doku_iktatas WHERE [id]=" & nPt_doku_iktatas_id)
        If dt.Rows(0)(0) > 0 Then
            BuborekTipp(sender, "A dokumentum már el van intézve!", "Súgó", ToolTipIcon.Warning)
            Exit Sub
        End If


        Dim frm As New frm_D_Kereses_ElintezesAtadas()
        frm.Text = cmd_ElintezesAtadas.Text
        frm.nPt_doku_iktatas_id = nPt_doku_iktatas_id
        ' The grid is refreshed only when the dialog returns OK.
        If ShowForm(frm, frm.ToolTip1, Me, Nothing, True, True) = DialogResult.OK Then
            Select Case TabControl1.SelectedIndex
                Case 0
                    Usr_datagridview2.AdatFrissites()
            End Select
        End If

    End Sub

    Private Sub lnk_En_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_En.LinkClicked
        ' Row 0 of dtPt_v_t_felhasznalo is the current user. Setting SelectedValue fires the
        ' combo's change event and refilters the grid; if the user is not in the list,
        ' SelectedIndex becomes -1 and is reset to "all" with a tip.
        cmb_Cimzett.SelectedValue = pt.dtPt_v_t_felhasznalo.Rows(0)!id
        If cmb_Cimzett.SelectedIndex < 0 Then
            cmb_Cimzett.SelectedIndex = 0
            BuborekTipp(cmb_Cimzett, "Nincs olyan dokumentum amelyiknél Ön a címzett.", "Súgó", ToolTipIcon.Info)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        ' Shows the hand-over history of the selected record from the same view, oldest first.
        SqlMutat("SELECT [Dátum],[Kapta],[Címzett],[Elintézés vagy átadás dátuma] FROM pt_v_doku_iktatas_kaptak WHERE [pt_doku_iktatas_id]=" & nPt_doku_iktatas_id & " ORDER BY [Dátum]", Button1.Text)

    End Sub

    Private Sub lnk_EnMintUgyintezo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EnMintUgyintezo.LinkClicked
        cmb_JelenlegiUgyintezo.SelectedValue = pt.dtPt_v_t_felhasznalo.Rows(0)("id")
        If cmb_JelenlegiUgyintezo.SelectedIndex < 0 Then
            cmb_JelenlegiUgyintezo.SelectedIndex = 0
            BuborekTipp(cmb_JelenlegiUgyintezo, "Nincs olyan dokumentum amelyiknél Ön az ügyintéző.", "Súgó", ToolTipIcon.Info)
        End If
    End Sub

    Private Sub cmb_JelenlegiUgyintezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_JelenlegiUgyintezo.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub lnk_EnMintIktato_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EnMintIktato.LinkClicked
        cmb_IktatastVegezte.SelectedValue = pt.dtPt_v_t_felhasznalo.Rows(0)("id")
        If cmb_IktatastVegezte.SelectedIndex < 0 Then
            cmb_IktatastVegezte.SelectedIndex = 0
            BuborekTipp(cmb_IktatastVegezte, "Nincs olyan dokumentum amelyiket Ön iktatta.", "Súgó", ToolTipIcon.Info)
        End If
    End Sub

    Private Sub cmb_Statusz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Statusz.SelectedIndexChanged
        Fill_Reszletes()
    End Sub

    Private Sub lnk_TevesIktatas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TevesIktatas.LinkClicked
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub


        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT [Téves iktatás] FROM pt_doku_iktatas WHERE [id]=" & nPt_doku_iktatas_id & " LIMIT 1")
        ' The link toggles the flag. Clearing it is allowed only when the setting
        ' set_sql_chk_IktatottDokumentumModositasaLehetseges is on, and it also stamps the last
        ' modification time and user. Setting it stores the time and the current user as the one
        ' who flagged it.
        If dt.Rows(0)("Téves iktatás") Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_IktatottDokumentumModositasaLehetseges", "") Then
                If MsgBox("Biztosan kiveszi téves iktatásból a dokumentumot?", vbQuestion + vbYesNo, Me.Text) = vbYes Then
                    SQL.Sql2Execute("UPDATE pt_doku_iktatas SET [Téves iktatás]=FALSE,[Tévessé tevés dátuma]=NULL,[Tévessé tette pt_t_felhasznalo_id]=" & 0 & ",[Utolsó módosítás dátuma]=NOW(), [Utolsó módosítást végezte pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " & "WHERE [id]=" & nPt_doku_iktatas_id & " " & "LIMIT 1", False, -1, True, 60, -1, "", "id")
                    Usr_datagridview2.AdatFrissites()
                End If
                Exit Sub
            Else
                MsgBox("A dokumentum már téves iktatásban van!", vbExclamation, Me.Text)
                Exit Sub
            End If
        End If
        ' The confirmation text is the link's tooltip, and the dialog title is the link's own
        ' text.
        If MsgBox(ToolTip1.GetToolTip(sender), vbQuestion + vbYesNo, lnk_TevesIktatas.Text) = vbYes Then
            SQL.Sql2Execute("UPDATE pt_doku_iktatas SET [Téves iktatás]=TRUE,[Tévessé tevés dátuma]=NOW(),[Tévessé tette pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " & "WHERE [id]=" & nPt_doku_iktatas_id & " " & "LIMIT 1", False, -1, True, 60, -1, "", "id")
            Select Case TabControl1.SelectedIndex
                Case 0
                    Usr_datagridview2.AdatFrissites()
            End Select
        End If
    End Sub

    Private Sub Usr_datagridview2_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview2.CellFormatting
        ' Header cells come with RowIndex -1 and are skipped.
        If e.RowIndex >= 0 Then Sorszinezese(sender, e)
    End Sub
    ''' <summary>
    ''' Colours a grid row with the colours of the sample text boxes, so the on-screen legend and
    ''' the grid always match. A flagged row takes the error colours; otherwise, rows whose current
    ''' handler matches the user's name take the overdue or normal own-row colours.
    ''' </summary>
    Sub Sorszinezese(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim DgwGrid As DataGridView = CType(sender, DataGridView)
        Dim dgvRow As DataGridViewRow = DgwGrid.Rows.Item(e.RowIndex)

        If dgvRow.Cells("Téves iktatás").Value Then
            dgvRow.DefaultCellStyle.ForeColor = txt_TevesIktatas.ForeColor
            dgvRow.DefaultCellStyle.BackColor = txt_TevesIktatas.BackColor
        Else
            ' Names are compared after passing both through UA, not by id.
            If UA(dgvRow.Cells("Jelenlegi ügyintéző").Value.ToString) = UA(pt.dtPt_v_t_felhasznalo.Rows(0)!Név) Then
                If LejartSor(dgvRow) Then
                    dgvRow.DefaultCellStyle.BackColor = txt_LejartIrataim.BackColor
                    dgvRow.DefaultCellStyle.ForeColor = txt_LejartIrataim.ForeColor
                Else
                    dgvRow.DefaultCellStyle.BackColor = txt_CimzettVagyok.BackColor
                    dgvRow.DefaultCellStyle.ForeColor = txt_CimzettVagyok.ForeColor
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' True only when the row is marked [Határidős] and its deadline is earlier than the current
    ''' local time. Any error in between jumps to L0 and gives False.
    ''' </summary>
    Private Function LejartSor(ByRef dgvRow As DataGridViewRow) As Boolean
        On Error GoTo L0
        If dgvRow.Cells("Határidős").Value Then
            If IsDBNull(dgvRow.Cells("Elintézés határideje")) Then
                Return False
            End If
            If dgvRow.Cells("Elintézés határideje").Value < Now Then
                Return True
            End If
            Return False
        End If
        Return False
L0:
        Return False
    End Function

    Private Sub cmd_IratLista_Click(sender As Object, e As EventArgs) Handles cmd_IratLista.Click

        ErrorProvider1.Clear()
        ' Five header label/value pairs for the printout. A sixth pair is appended only when a
        ' Sorszám range is set.
        Dim aCimke(4) As cls_printing.str_CimkeAdattal
        aCimke(0).cCimke = "Iktatókönyv"
        aCimke(0).cErtek = cmb_Iktatokonyv.Text

        aCimke(1).cCimke = "Időszak"
        If Usr_DatumTolIg1.chk_NeLegyenDatumSzures.CheckState = CheckState.Checked Then
            aCimke(1).cErtek = "Összes"
        Else
            aCimke(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
        End If

        aCimke(2).cCimke = "Címzett"
        aCimke(2).cErtek = cmb_Cimzett.Text

        aCimke(3).cCimke = "Tárgy"
        aCimke(3).cErtek = cmb_Targy.Text

        aCimke(4).cCimke = "Ügyfél"
        aCimke(4).cErtek = cmb_Ugyfel.Text

        If nud_Sorszamig.Value > 0 Then
            ReDim Preserve aCimke(UBound(aCimke) + 1)
            aCimke(UBound(aCimke)).cCimke = "Sorszám int.:"
            aCimke(UBound(aCimke)).cErtek = nud_SorszamTol.Value.ToString & "-" & nud_Sorszamig.Value.ToString
        End If

        ' The array has nine slots, but only the first five, one per printed column, are set; they
        ' add up to 100 percent.
        Dim aOszlopSzelessegekSzazalekban(8) As Integer
        aOszlopSzelessegekSzazalekban(0) = 10
        aOszlopSzelessegekSzazalekban(1) = 10
        aOszlopSzelessegekSzazalekban(2) = 50
        aOszlopSzelessegekSzazalekban(3) = 20
        aOszlopSzelessegekSzazalekban(4) = 10
        ' The print query always filters on [Érkezés-küldés dátuma] and applies only the book,
        ' recipient and client filters plus cW_JOG. SelectedValue > 0 decides whether each combo
        ' adds a condition.
        pt_print.Sql2Print("SELECT DISTINCT [Sorszám],[Irány],[Ügyfél],[Tárgy],CAST(CASE WHEN [Téves iktatás] THEN 'Igen' ELSE 'Nem' END AS varchar) as [Téves] " & "FROM pt_v_doku_iktatas_kaptak " & "WHERE " & Usr_DatumTolIg1.SqlBetween("Érkezés-küldés dátuma") & " " & IIf(cmb_Iktatokonyv.SelectedValue > 0, "AND [pt_t_doku_iktatokonyv_id]=" & cmb_Iktatokonyv.SelectedValue & " ", "") & IIf(cmb_Cimzett.SelectedValue > 0, "And [Címzett pt_t_felhasznalo_id]=" & Sval(cmb_Cimzett.SelectedValue) & " ", "") & IIf(cmb_Ugyfel.SelectedValue > 0, "And [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " ", "") & "And " & cW_JOG & " " & "ORDER BY [Sorszám]", "Iratlista", aCimke, "", Nothing, False, aOszlopSzelessegekSzazalekban, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")


    End Sub

    Private Sub cmd_AdatlapModositas_Click(sender As Object, e As EventArgs) Handles cmd_AdatlapModositas.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        Dim frm As New frm_D_Iktatas()
        frm.nPt_doku_iktatas_id = nPt_doku_iktatas_id
        ' Before the refresh, the current cell's row and column are saved and then selected again,
        ' so the user stays in place. If there is no current cell, or the row is gone after the
        ' refresh, the Catch ignores the error.
        If frm.ShowDialog() = DialogResult.OK Then
            Dolgozom(Me)
            Dim nRow As Integer = 0
            Dim nColumn As Integer = 0
            Try
                nRow = Usr_datagridview2.DataGridView1.CurrentCell.RowIndex
                nColumn = Usr_datagridview2.DataGridView1.CurrentCell.ColumnIndex
                Usr_datagridview2.AdatFrissites()
                Usr_datagridview2.DataGridView1.CurrentCell = Usr_datagridview2.DataGridView1.Rows(nRow).Cells(nColumn)
            Catch ex As Exception

            End Try
            Dolgozom(Me, False)
        End If
    End Sub
    Private Sub cmd_Feljegyzes_Click(sender As Object, e As EventArgs) Handles cmd_Feljegyzes.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        Dim frm As New frm_D_FeljegyzesSzerkesztes_Adatlap
        frm.Text = ToolTip1.GetToolTip(sender)
        Dim dt As DataTable = SQL.Sql2DataTable("Select [Szöveges feljegyzés] FROM pt_doku_iktatas WHERE [id]=" & nPt_doku_iktatas_id & " LIMIT 1")
        ' The existing note is loaded into the form only for display. The update below appends to
        ' the database value with ||, so the stored text is never overwritten from the form.
        frm.txt_Eddigifeljegyzes.Text = dt.Rows(0)(0)
        If frm.ShowDialog() = DialogResult.OK Then
            Dolgozom(Me)
            ' Each new entry starts with the Snow() timestamp and the user's name. A blank-line
            ' separator goes in only when notes already exist: existing "A" plus new "B" gives
            ' "A", a blank line, the header, a line break, then "B".
            Dim cUj As String = If(Strim(frm.txt_Eddigifeljegyzes.Text) <> "", vbCrLf & vbCrLf, "") & Snow() & ", " & Strim(dtPt_v_t_felhasznalo.Rows(0)!Név) & ":  " & vbCrLf & frm.txt_Ujfeljegyzes.Text
            SQL.Sql2Execute("UPDATE pt_doku_iktatas SET [Szöveges feljegyzés]=[Szöveges feljegyzés] || '" & SqlT(cUj) & "' WHERE [id]=" & nPt_doku_iktatas_id & " LIMIT 1", False, -1, True, 60, -1, "", "id")

            ' Frissítjük a gridet ha kell:
            Usr_datagridview2.AdatFrissites()
            Dolgozom(Me, False)
        End If

    End Sub

    Private Sub chk_TevesIktatasokatIsMutassa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TevesIktatasokatIsMutassa.CheckedChanged
        Fill_Reszletes()

    End Sub

    Private Sub cmd_keres_Click(sender As Object, e As EventArgs)
        Fill_Reszletes()
    End Sub

    Private Sub cmd_IktatottDokuraCimkeNyomtat_Click(sender As Object, e As EventArgs) Handles cmd_IktatottDokuraCimkeNyomtat.Click
        Dim nPt_doku_iktatas_id As Integer
        Select Case TabControl1.SelectedIndex
            Case 0
                nPt_doku_iktatas_id = Usr_datagridview2.GetID("id")
        End Select
        If nPt_doku_iktatas_id = Nothing Then Exit Sub

        Dim frm As New cls_VonalkodCimkeNyomtato
        ' Prints one label for the selected record.
        frm.IktatottDokuraCimkeNyomtat(nPt_doku_iktatas_id, 1)

    End Sub

    Private Sub lnk_DokumentumokmenteseMappaba_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_DokumentumokmenteseMappaba.LinkClicked

        ' With no rows selected but a current row present, that row is selected, so one record can
        ' be saved without selecting it first.
        Usr_datagridview2.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview2.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim FullPath As String = ""
        Dim cUsersPath As String = ""

        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.ShowNewFolderButton = True

        ' The last folder used is read from the registry under a key built from the form name, and
        ' is saved again after a successful choice.
        FolderBrowserDialog1.SelectedPath = RegRead(Me.Name & "_lnk_DokumentumokmenteseMappaba", "")

        FolderBrowserDialog1.Description = ToolTip1.GetToolTip(lnk_DokumentumokmenteseMappaba)
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            RegWrite(Me.Name & "_lnk_DokumentumokmenteseMappaba", FolderBrowserDialog1.SelectedPath)
            Dolgozom(Me)
            frm_Main_ref.tsp_ProgressBar.Value = 0
            ' The main form's progress bar counts records, not files; Refresh and DoEvents after
            ' each record keep it redrawn while the loop runs.
            frm_Main_ref.tsp_ProgressBar.Maximum = Usr_datagridview2.DataGridView1.SelectedRows.Count
            frm_Main_ref.tsp_ProgressBar.Visible = True
            For i = 0 To Usr_datagridview2.DataGridView1.SelectedRows.Count - 1
                Dim nId As Integer = Usr_datagridview2.GetIDFromSelectedRows(i, "id")

                Dim dt As DataTable
                dt = SQL.Sql2DataTable("SELECT [Sorszám] FROM pt_doku_iktatas WHERE [id]=" & nId & " LIMIT 1")
                Dim cSorszam As String = ""
                cSorszam = Strim(dt.Rows(0)!Sorszám)


                Dim dt2 As DataTable
                Dim cSQL As String = ""


                ' Files belong to a record by a name prefix built from its id, zero-padded to
                ' eight digits; id 42 gives the pattern 'D_00000042_%'.
                cSQL = "SELECT [Fájl neve],[Fájl mérete (bájt)] / 1024 AS [KB],id FROM pt_fajltarolo WHERE [Megnevezés] LIKE 'D_" & Format(nId, "00000000") & "_%' ORDER BY [id] "
                dt2 = SQL.Sql2DataTable(cSQL)
                For f = 0 To dt2.Rows.Count - 1
                    ' GetFile2Database returns the path of the extracted file, and that file is
                    ' then moved, not copied, into the chosen folder.
                    FullPath = GetFile2Database(CInt(dt2.Rows(f)("id")), "", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
                    cUsersPath = FolderBrowserDialog1.SelectedPath & "\"
                    ' The target name is Sorszám_originalname_id.ext. Sorszám 17 with a file
                    ' "level.pdf" of record 42 gives "17_level_42.pdf".
                    cUsersPath &= cSorszam
                    cUsersPath &= "_" & System.IO.Path.GetFileNameWithoutExtension(FullPath)
                    cUsersPath &= "_" & nId
                    cUsersPath &= System.IO.Path.GetExtension(FullPath)
                    ' File.Move throws when the target exists, so an older file of the same name
                    ' is deleted first.
                    If System.IO.File.Exists(cUsersPath) Then
                        System.IO.File.Delete(cUsersPath)
                    End If
                    System.IO.File.Move(FullPath, cUsersPath)
                Next
                frm_Main_ref.tsp_ProgressBar.Increment(1)
                frm_Main_ref.Refresh()
                Application.DoEvents()
            Next
            frm_Main_ref.tsp_ProgressBar.Visible = False

            Dolgozom(Me, False)

            ' Opens the folder of the last file moved; when no file was found, cUsersPath stays
            ' empty and nothing opens.
            If cUsersPath <> "" Then FajltTartalmazoMappaNyitasa(cUsersPath)
        End If


    End Sub

    Private Sub cmb_WhereDatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_WhereDatumMezo.SelectedIndexChanged
        Fill_Reszletes()

    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fill_Reszletes()
    End Sub

    Private Sub UsrDtp_OsszesitesIdoszak_Load(sender As Object, e As EventArgs) Handles UsrDtp_OsszesitesIdoszak.Load

    End Sub

    Private Sub UsrDtp_OsszesitesIdoszak_Valtoztatva() Handles UsrDtp_OsszesitesIdoszak.Valtoztatva
        Fillgrid_OsszesitettIdoszak()
    End Sub
    ''' <summary>
    ''' Fills the summary grid with record counts and summed attachment counts per client billing
    ''' name and period, within the summary date range and cW_JOG. Like Fill_Reszletes, it does
    ''' nothing before lLoaded is set.
    ''' </summary>
    Private Sub Fillgrid_OsszesitettIdoszak()

        If lLoaded = False Then Exit Sub

        Dolgozom(Me)

        Dim cSQL As String = ""
        Dim cDateGroupBy As String = ""
        Dim cGroupBy As String = ""


        ' The date column chosen here is used both for grouping and for the range filter.
        Dim cDatumMezo As String = cmb_DatumMezo.Text                      ' cDatumMezo - A választott dátumra lekérdezés szűk mezője, ami alapján az összesítés készül

        ' Each period becomes a text key in the form year '.' part: months are zero-padded to two
        ' digits, so month 7 gives year.07, while quarters are not padded, so quarter 3 gives
        ' year.3. Days are cast to date, and years are bare numbers.
        Select Case cmb_Idoszak.SelectedIndex
            Case 0 'Nap
                cDateGroupBy = "[" & cDatumMezo & "]::date"
            Case 1 'Hét
                ' EXTRACT(WEEK) gives the ISO week and ISOYEAR the matching ISO year.
                cDateGroupBy = "EXTRACT(ISOYEAR FROM [" & cDatumMezo & "]) || '.' || LPAD(EXTRACT(WEEK FROM [" & cDatumMezo & "])::text, 2, '0')"
            Case 2 'Hónap
                cDateGroupBy = "EXTRACT(YEAR FROM [" & cDatumMezo & "]) || '.' || LPAD(EXTRACT(MONTH FROM [" & cDatumMezo & "])::text, 2, '0')"
            Case 3 'Negyedév
                cDateGroupBy = "EXTRACT(YEAR FROM [" & cDatumMezo & "]) || '.' || EXTRACT(QUARTER FROM [" & cDatumMezo & "])"
            Case 4 'Év
                cDateGroupBy = "EXTRACT(YEAR FROM [" & cDatumMezo & "])"
            Case Else
                Exit Sub
        End Select


        ' The period combo's text becomes the alias of the period column, in brackets, so cGroupBy
        ' is never empty here.
        cGroupBy = "[" & cmb_Idoszak.Text & "]"                      'cGroupBy - A dátum csoportosítási mező neve
        If cGroupBy <> "" Then

            cSQL = cSQL & "SELECT " & cDateGroupBy & " AS " & cGroupBy & ",COUNT(*) AS [Iktatások száma],SUM(pt_v_doku_iktatas_kaptak.[Csatolt dokumentumok száma]) AS [Csatolt dokumentumok száma],pt_t_ugyfel.[Számlázási név] "
            cSQL = cSQL & "FROM pt_v_doku_iktatas_kaptak "
            cSQL = cSQL & "LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_v_doku_iktatas_kaptak.[pt_t_ugyfel_id] "
            cSQL = cSQL & "WHERE " & UsrDtp_OsszesitesIdoszak.SqlBetween(cmb_DatumMezo.Text) & " "
            cSQL = cSQL & "AND " & cW_JOG & " "

            ' The same period expression is repeated in GROUP BY and ORDER BY, because the alias
            ' is not used there; rows are grouped and ordered by client first.
            cSQL = cSQL & "GROUP BY [Számlázási név]," & cDateGroupBy & " "
            cSQL = cSQL & "ORDER BY [Számlázási név]," & cDateGroupBy & " "

            UsrGrd_IdosazkiOsszesites.Adatfeltoltes(cSQL)

        End If

        Dolgozom(Me, False)
    End Sub


    Private Sub cmb_DatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezo.SelectedIndexChanged
        Fillgrid_OsszesitettIdoszak()
    End Sub

    Private Sub cmb_Idoszak_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Idoszak.SelectedIndexChanged
        Fillgrid_OsszesitettIdoszak()
    End Sub

    Private Sub nud_SorszamTol_ValueChanged(sender As Object, e As EventArgs) Handles nud_SorszamTol.ValueChanged
        ' For a Decimal, Nothing is 0. When no upper bound is set, it copies the lower bound, so
        ' the range covers a single number. That change fires nud_Sorszamig's own handler, and the
        ' second, identical query is then skipped by cKellSQL.
        If nud_Sorszamig.Value = Nothing Then nud_Sorszamig.Value = nud_SorszamTol.Value
        Fill_Reszletes()
    End Sub

    Private Sub nud_Sorszamig_ValueChanged(sender As Object, e As EventArgs) Handles nud_Sorszamig.ValueChanged
        Fill_Reszletes()
    End Sub


    Private Sub frm_D_Kereses_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dolgozom(Me)
        Dim dt As DataTable

        SQL.Sql2ComboBox("SELECT [Irány],[id] FROM pt_x_irany WHERE [Irány]<>'Mindegy' ORDER BY [id]", cmb_Irany, Nothing, True, "", "Összes")

        ' Beállítjuk, hogy mely iktatókönyveket lássa
        dt = SQL.Sql2DataTable("SELECT * FROM pt_t_doku_iktatokonyv_megtekinthetik")
        If dt.Rows.Count = 0 Then
            cW_JOG = "1=1 " ' Hozzáférése mindeniktatókönyvhöz
        Else
            cW_JOG = ""
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("pt_t_felhasznalo_id") = pt.dtPt_v_t_felhasznalo.Rows(0)("id") Then
                    If cW_JOG <> "" Then cW_JOG &= "OR "
                    cW_JOG &= "[pt_t_doku_iktatokonyv_id]=" & dt.Rows(i)("pt_t_doku_iktatokonyv_id") & " "
                End If
            Next
            If cW_JOG <> "" Then
                cW_JOG = "(" & Trim(cW_JOG) & ")"
            Else
                cW_JOG = "1=2 " ' Semmilyen iktatókönyvhöz nincs hozzáférése.
            End If
        End If

        ' Records the user received or filed stay visible whatever the books allow. For user 7
        ' with books 2 and 5, the result is "((([pt_t_doku_iktatokonyv_id]=2 OR
        ' [pt_t_doku_iktatokonyv_id]=5)) OR [Kapta pt_t_felhasznalo_id]=7 OR
        ' [pt_t_felhasznalo_id]=7) ".
        cW_JOG = "((" & cW_JOG & ") OR [Kapta pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " OR [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ") "


        ' The filter lists are built from the same view under cW_JOG, so they offer only values
        ' found among records the user may see.
        SQL.Sql2ComboBox("SELECT DISTINCT [Iktatókönyv neve],[pt_t_doku_iktatokonyv_id] FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " ORDER BY 1", cmb_Iktatokonyv, Nothing, True, "", "Összes")

        SQL.Sql2ComboBox("SELECT DISTINCT RTRIM([Tárgy]),1 FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " ORDER BY 1", cmb_Targy, Nothing, True, "", "Összes")

        SQL.Sql2ComboBox("select distinct [Kulcsszó],0 from pt_doku_iktatas_kulcsszo order by [Kulcsszó]", cmb_Kulcsszo, Nothing, True, "", "Összes")

        ' Ügyfél tölése  
        SQL.Sql2ComboBox("SELECT DISTINCT RTRIM([Ügyfél]),[pt_t_ugyfel_id] FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " AND RTRIM([Ügyfél])<>'' ORDER BY 1", cmb_Ugyfel, Nothing, True, "", "Összes")

        SQL.Sql2ComboBox("SELECT DISTINCT RTRIM([Iktatást végezte]),[pt_t_felhasznalo_id] FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " AND RTRIM([Iktatást végezte])<>'' ORDER BY 1", cmb_IktatastVegezte, Nothing, True, "", "Összes")

        SQL.Sql2ComboBox("SELECT DISTINCT RTRIM([Kapta]),[Kapta pt_t_felhasznalo_id] FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " AND [Kapta]<>'' ORDER BY 1", cmb_Cimzett, Nothing, True, "", "Összes")

        SQL.Sql2ComboBox("SELECT DISTINCT RTRIM([Jelenlegi ügyintéző]),[Jelenlegi ügyintéző pt_t_felhasznalo_id] FROM pt_v_doku_iktatas_kaptak WHERE " & cW_JOG & " AND [Jelenlegi ügyintéző]<>'' ORDER BY 1", cmb_JelenlegiUgyintezo, Nothing, True, "", "Összes")

        cmb_Statusz.SelectedIndex = 0

        ' The flag, note and hand-over actions all follow a single MÓDOSÍTÁS right on the search
        ' menu item.
        lnk_TevesIktatas.Enabled = VanJoga(frm_Main_ref.KeresésToolStripMenuItem, "MÓDOSÍTÁS")
        cmd_Feljegyzes.Enabled = lnk_TevesIktatas.Enabled
        cmd_ElintezesAtadas.Enabled = lnk_TevesIktatas.Enabled


        ComboboxFeltolteseDatumMezokkel(cmb_DatumMezo, "pt_doku_iktatas")
        CmbSelect(cmb_DatumMezo, "Kelt")

        ' These selections run while lLoaded is still False, so the summary grid is not filled
        ' here; it is first filled on a later change to one of its controls.
        UsrDtp_OsszesitesIdoszak.AktualisEvKivalaszt()

        CmbSelect(cmb_Idoszak, "Hónap")

        ' Set only after all the combos are filled, so the single Fill_Reszletes call below loads
        ' the grid once, with the final filter state.
        lLoaded = True

        Fill_Reszletes()
        Dolgozom(Me, False)
    End Sub
End Class
