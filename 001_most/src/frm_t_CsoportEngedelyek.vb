''' <summary>
''' Shows and edits the permissions each user group has on each menu entry, except group id 1, which
''' the code skips everywhere. Showing the form starts a timer whose tick syncs the menu table,
''' fills the filter combos, adds any missing group/menu pairs and loads the grid. FillGrid turns
''' the combos and the four three-state check boxes into the WHERE clause in cW. The edit handler
''' reuses cW to update every row the grid currently shows. Until the tick sets cElerhetoMenuk, the
''' menu condition matches nothing, so an early FillGrid returns an empty grid.
''' </summary>
Public Class frm_t_CsoportEngedelyek
    ''' <summary>
    ''' Last filter built by FillGrid; cmd_Modositas_Click's bulk update depends on it matching what
    ''' the grid shows.
    ''' </summary>
    Dim cW As String
    ''' <summary>
    ''' "(1=0)" is false for every row, so the menu subquery in FillGrid returns nothing until
    ''' tmr_Load_Tick puts in the real condition.
    ''' </summary>
    Dim cElerhetoMenuk As String = "(1=0)"
    Private Sub frm_t_CsoportEngedelyek_Load(sender As Object, e As EventArgs) Handles Me.Load
        TabControl1.TabPages(0).Text = Me.Text
    End Sub

    ''' <summary>
    ''' Rebuilds the filter from the controls and reloads the grid only when it differs from the
    ''' last one loaded. lFrissits=True resets the stored filter to "-", which no built filter can
    ''' equal because it always starts with the group-1 exclusion, so the reload is forced after
    ''' data changes.
    ''' </summary>
    Sub FillGrid(Optional ByVal lFrissits As Boolean = False)
        ' A Static local keeps its value between calls, which lets repeated events for one UI
        ' change skip the query.
        Static cElozo As String = "-"
        Dim cSQL_text As String

        If lFrissits Then cElozo = "-"

        ' Group 1 rows are always hidden; the tick also deletes them and never inserts them.
        cW = "[pt_t_felhasznalocsoportok_id]<>1 "
        cW += "AND [pt_x_menurendszer_id] IN (SELECT id FROM pt_x_menurendszer WHERE " & cElerhetoMenuk & ") "
        ' Only a value that pt.Sval turns into a positive number narrows the grid to one group;
        ' the "Összes" entry leaves all groups shown.
        If (pt.Sval(cmb_Csoport.SelectedValue) > 0) Then
            ' cW is never empty at this point, so the IIf always adds "AND ".
            cW += IIf(cW = "", "", "AND ") & "[pt_t_felhasznalocsoportok_id]=" & pt.Sval(cmb_Csoport.SelectedValue) & " "
        End If

        ' Index 0 is the " Összes" item added first in the tick, so it means no main-menu filter.
        If (cmb_Fomenu.SelectedIndex > 0) Then
            cW += IIf(cW = "", "", "AND ") & "[Főmenü elem szövege]='" & pt.SqlT(cmb_Fomenu.Text) & "' "
        End If

        ' Indeterminate means "any value"; Checked or Unchecked adds an equality test. With only
        ' Megtekintés checked and the others indeterminate, exactly one extra condition is
        ' appended.
        If (chk_Megtekintes.CheckState <> CheckState.Indeterminate) Then
            cW += IIf(cW = "", "", "AND ") & "[Megtekintés]=" & pt.CheckState2SqlBool(chk_Megtekintes.CheckState) & " "
        End If
        If (chk_Felvitel.CheckState <> CheckState.Indeterminate) Then
            cW += IIf(cW = "", "", "AND ") & "[Felvitel]=" & pt.CheckState2SqlBool(chk_Felvitel.CheckState) & " "
        End If
        If (chk_Modositas.CheckState <> CheckState.Indeterminate) Then
            cW += IIf(cW = "", "", "AND ") & "[Módosítás]=" & pt.CheckState2SqlBool(chk_Modositas.CheckState) & " "
        End If
        If (chk_Torles.CheckState <> CheckState.Indeterminate) Then
            cW += IIf(cW = "", "", "AND ") & "[Törlés]=" & pt.CheckState2SqlBool(chk_Torles.CheckState) & " "
        End If

        ' Several events can fire for one click, and chk_Megtekintes and chk_Modositas call
        ' FillGrid from two handlers each; this check turns the repeats into no-ops.
        If cElozo = cW Then Exit Sub

        pt.Dolgozom(Me, True)

        ' ID is selected so that GetID("id") and GetIDFromSelectedRows can read the row key.
        cSQL_text = "SELECT [Felhasználó csoport elnevezése],[Főmenü elem szövege],[Almenü elem szövege],[Megtekintés],[Felvitel],[Módosítás],[Törlés],[ID] FROM pt_v_t_felhasznalocsoportok_engedelyek " _
             & IIf(cW <> "", "WHERE " & cW, "") _
             & "ORDER BY [Felhasználó csoport elnevezése],[Főmenü elem szövege],[Almenü elem szövege]"
        Usr_datagridview1.Adatfeltoltes(cSQL_text)
        ' Stored only after a successful load, so a failed query leaves the next call free to
        ' retry.
        cElozo = cW
        pt.Dolgozom(Me, False)

    End Sub
    ''' <summary>
    ''' The timer defers the slow setup until the form is visible, and it runs again each time the
    ''' form is shown.
    ''' </summary>
    Private Sub frm_t_CsoportEngedelyek_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ' Editing needs a current grid row with a positive id.
        If Usr_datagridview1.GetID("id") > 0 Then
            Dim frm As New frm_t_CsoportEngedelyek_Adatlap
            pt.AdatatlapFormaz(Me, frm, "Módosítás")
            Dim Dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_felhasznalocsoportok_engedelyek WHERE id=" & Usr_datagridview1.GetID("id"))
            With Dt.Rows(0)
                frm.chk_Megtekintes.CheckState = pt.Bool2CheckState(.Item("Megtekintés"))
                frm.chk_Felvitel.CheckState = pt.Bool2CheckState(.Item("Felvitel"))
                frm.chk_Modositas.CheckState = pt.Bool2CheckState(.Item("Módosítás"))
                ' Törlés may be NULL; in that case the box keeps its designer state instead of
                ' being passed to Bool2CheckState.
                If Not IsDBNull(.Item("Törlés")) Then
                    frm.chk_Torles.CheckState = pt.Bool2CheckState(.Item("Törlés"))
                End If
            End With
            'Megjelenítjük a modal képernyőt
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Unchecked updates only the current row. Otherwise the same four values go to
                ' every row that matches the grid's current filter.
                If frm.chk_OsszesMindenre.CheckState = CheckState.Unchecked Then
                    pt.SQL.Sql2Execute("UPDATE pt_t_felhasznalocsoportok_engedelyek" _
                                  & " SET [Megtekintés]=" & pt.CheckState2SqlBool(frm.chk_Megtekintes.CheckState) _
                                  & ",[Felvitel]=" & pt.CheckState2SqlBool(frm.chk_Felvitel.CheckState) _
                                  & ",[Módosítás]=" & pt.CheckState2SqlBool(frm.chk_Modositas.CheckState) _
                                  & ",[Törlés]=" & pt.CheckState2SqlBool(frm.chk_Torles.CheckState) _
                                  & " WHERE id=" & Usr_datagridview1.GetID("id"))
                Else
                    ' Reads the ids through the same view and cW that FillGrid used. For example,
                    ' with group 3 and one main menu selected, every permission of group 3 under
                    ' that menu gets the dialog's values, one UPDATE per id.
                    Dim Dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT id FROM pt_v_t_felhasznalocsoportok_engedelyek WHERE " & cW)
                    For i As Integer = 0 To Dt2.Rows.Count - 1
                        pt.SQL.Sql2Execute("UPDATE pt_t_felhasznalocsoportok_engedelyek" _
                                  & " SET [Megtekintés]=" & pt.CheckState2SqlBool(frm.chk_Megtekintes.CheckState) _
                                  & ",[Felvitel]=" & pt.CheckState2SqlBool(frm.chk_Felvitel.CheckState) _
                                  & ",[Módosítás]=" & pt.CheckState2SqlBool(frm.chk_Modositas.CheckState) _
                                  & ",[Törlés]=" & pt.CheckState2SqlBool(frm.chk_Torles.CheckState) _
                                  & " WHERE id=" & Dt2.Rows(i).Item("id"))

                    Next
                End If
                'A szülő frissítése
                FillGrid(True)
            End If
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Close()
    End Sub

    Private Sub cmb_Fomenu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Fomenu.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        Dim Dt_engedelyek As DataTable
        Dim Dt_tulajdonos As DataTable
        Dim i As Integer

        ' Disabled first so the setup runs once per showing and cannot re-enter while it is busy.
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        If pt.Fejlesztes Then
            grp_Fejlesztesben.Visible = True
        End If

        ' The menu table is synced from the main MenuStrip before the reachable-menu condition is
        ' computed from it, since both the combo query below and FillGrid use that condition.
        pt_jogosultsagkezeles.Pt_x_menurendszer_Aktualizalasa(pt.frm_Main_ref.MenuStrip1)
        cElerhetoMenuk = pt_jogosultsagkezeles.ModulSzerintElerhetoMenukSql(pt.frm_Main_ref.MenuStrip1)

        ' Removes group 1's rows; the insert below skips cs.id=1, so this group never gets rows
        ' again.
        pt.SQL.Sql2Execute("DELETE FROM pt_t_felhasznalocsoportok_engedelyek WHERE [pt_t_felhasznalocsoportok_id]=1 ")

        pt.SQL.Sql2ComboBox("SELECT [Felhasználó csoport elnevezése],ID FROM pt_t_felhasznalocsoportok " _
                      & "WHERE [Aktív]=TRUE AND [id]<>1 ORDER BY [Felhasználó csoport elnevezése]",
                      cmb_Csoport, Nothing, True, "", "Összes")
        If cmb_Csoport.Items.Count = 0 Then
            pt.SetError(cmb_Csoport, ErrorProvider1, "Nincs még létrehozva felhasználói csoport!")
        End If
        ' Selecting index 0 fires SelectedIndexChanged and so FillGrid, before the missing pairs
        ' exist; the FillGrid(True) at the end of the tick reloads anyway.
        If cmb_Csoport.Items.Count > 0 Then cmb_Csoport.SelectedIndex = 0

        cmb_Fomenu.Items.Clear()
        cmb_Fomenu.Items.Add(" Összes")
        ' A distinct main-menu text is listed only if a top-level item of the main MenuStrip has
        ' the same Text; the constant second column is not read.
        Dt_engedelyek = pt.SQL.Sql2DataTable("Select DISTINCT [Főmenü elem szövege], 0 FROM pt_x_menurendszer WHERE " & cElerhetoMenuk & " ORDER BY 1")
        For i = 0 To Dt_engedelyek.Rows.Count - 1
            For j As Integer = 0 To pt.frm_Main_ref.MenuStrip1.Items.Count - 1
                If pt.frm_Main_ref.MenuStrip1.Items(j).Text = Dt_engedelyek.Rows(i).Item("Főmenü elem szövege") Then
                    cmb_Fomenu.Items.Add(Dt_engedelyek.Rows(i).Item("Főmenü elem szövege"))
                End If
            Next
        Next
        cmb_Fomenu.SelectedIndex = 0

        ' LIMIT 1 only tests whether any group other than id 1 exists.
        Dt_tulajdonos = pt.SQL.Sql2DataTable("SELECT id FROM pt_t_felhasznalocsoportok WHERE [id]<>1 LIMIT 1")
        If Dt_tulajdonos.Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Csak egy felhasználó csoport létezik (Rendszergazdák). A Rendszergazdák csoportba tartozó felhasználók mindent elérnek. Hozzon létre új felhasználó csoportot más névvel, például: Titkárság, Pénztár, stb.", MsgBoxStyle.Exclamation, Me.Text)
            pt.Dolgozom(Me, False)
            Me.Close()
            Exit Sub
        End If

        pt.Dolgozom(Me, True)

        pt.frm_Main_ref.ProgressBarStart(1, pt_dic.x("Menü és csoportengedélyek feltöltése..."), False)
        Try
            ' Adds one row for each group/menu pair that has no row yet, leaving the permission
            ' columns to the table defaults. NOT EXISTS makes repeated openings add nothing twice.
            pt.SQL.Sql2Execute("INSERT INTO pt_t_felhasznalocsoportok_engedelyek ([pt_t_felhasznalocsoportok_id],[pt_x_menurendszer_id]) " &
            "SELECT cs.id, m.id FROM pt_t_felhasznalocsoportok cs CROSS JOIN pt_x_menurendszer m " &
            "WHERE cs.id<>1 AND NOT EXISTS (SELECT 1 FROM pt_t_felhasznalocsoportok_engedelyek e " &
            "WHERE e.[pt_t_felhasznalocsoportok_id]=cs.id AND e.[pt_x_menurendszer_id]=m.id);")
        Finally
            ' Finally stops the progress bar and busy state even if the insert throws.
            pt.frm_Main_ref.ProgressBarStop("", False)
            pt.Dolgozom(Me, False)
        End Try

        ' Forced reload, because rows may have been inserted while the filter text stayed the
        ' same.
        FillGrid(True)
        Me.UseWaitCursor = False
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_Csoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Csoport.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub chk_Megtekintes_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Megtekintes.CheckedChanged
        FillGrid()
    End Sub

    Private Sub chk_Modositas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Modositas.CheckedChanged
        FillGrid()
    End Sub

    Private Sub chk_Megtekintes_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Megtekintes.CheckStateChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Felvitel and Törlés are refreshed only from CheckStateChanged. CheckedChanged does not fire
    ''' between Checked and Indeterminate, since Checked is True in both states.
    ''' </summary>
    Private Sub chk_Felvitel_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Felvitel.CheckedChanged

    End Sub

    Private Sub chk_Felvitel_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Felvitel.CheckStateChanged
        FillGrid()
    End Sub

    Private Sub chk_Modositas_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Modositas.CheckStateChanged
        FillGrid()
    End Sub

    Private Sub chk_Torles_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Torles.CheckedChanged

    End Sub

    Private Sub chk_Torles_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Torles.CheckStateChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Both truncates run in one transaction. The form then closes because its grid data is gone;
    ''' on the next showing the tick rebuilds the menu table and the group/menu pairs.
    ''' </summary>
    Private Sub lnk_MindenBeallitasTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_MindenBeallitasTorlese.LinkClicked
        If pt_MsgBox.MsgBox(pt.K(lnk_MindenBeallitasTorlese.Text), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            pt.SQL.BeginTransaction(lnk_MindenBeallitasTorlese.Text)
            pt.SQL.Add2Transaction("TRUNCATE pt_x_menurendszer")
            pt.SQL.Add2Transaction("TRUNCATE pt_t_felhasznalocsoportok_engedelyek")
            pt.SQL.EndTransaction()

            pt_MsgBox.MsgBox("Kész: " & lnk_MindenBeallitasTorlese.Text & vbCrLf _
                                         & "Az ablak most záródik.", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Dim Dt As DataTable
        Dim i As Integer
        ' Lets a grid with a single row be deleted without the user selecting it first.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count > 0 Then
            'Van kijelölt sor
            If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(CType(sender, Control))), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                pt.SQL.BeginTransaction(cmd_Torles.Text)
                ' Each selected row's delete is added to the open transaction rather than run at
                ' once.
                For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1 'Ha soronként kérné, hogy biztos akarjuk őket törölni, akkor itt egy MsgBoxyes-t kellene tennünk
                    pt.SQL.Add2Transaction("DELETE FROM pt_t_felhasznalocsoportok_engedelyek WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(i, "id"))
                Next

                'Töröljük azokat sorokat a pt_x_menurendszer-ből, amikhez nincsenek jogosulstág rekoerek.

                Dt = pt.SQL.Sql2DataTableTranzakcioban("select pt_x_menurendszer.id from pt_x_menurendszer left join pt_t_felhasznalocsoportok_engedelyek ON pt_t_felhasznalocsoportok_engedelyek.pt_x_menurendszer_id=pt_x_menurendszer.id " &
                                "where COALESCE(pt_x_menurendszer_id,0)=0")
                ' The left join leaves the permission column NULL, which COALESCE turns into 0,
                ' for menu entries with no permission row. Each of those is deleted in the same
                ' transaction before it ends.
                For i = 0 To Dt.Rows.Count - 1
                    pt.SQL.Add2Transaction("DELETE FROM pt_x_menurendszer WHERE [id]=" & Dt.Rows(i).Item("id"))
                Next
                pt.SQL.EndTransaction()
                ' Forced reload, because deletions do not change the filter text.
                FillGrid(True)

            End If
        End If
    End Sub

End Class
