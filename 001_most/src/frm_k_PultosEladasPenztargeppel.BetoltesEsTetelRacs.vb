' Runs the cash-register counter-sale form: it loads and checks the register setup, shows the open
' receipt lines and handles shortcut keys, item search, printing, VAT-rate lookup and discounts.
' The form state is shared across the methods: nPt_t_penztargep_id, nPt_t_raktarak_id,
' lPosNyomtatoMod and the cached register and warehouse tables. Showing the form starts tmr_Load.
' Its tick chooses the register and sets the POS mode before FillGrid runs, because every receipt
' query filters on nPt_t_penztargep_id. Open lines are pt_pzt_nyugta rows with tmp=TRUE and an
' empty receipt number for the current register.
Imports VB = Microsoft.VisualBasic
Imports pont = System.Drawing.Point
Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape only raises lEscLenyomva and marks the key handled, so other code must check that
    ''' flag. F9 and F12 work only in POS printer mode.
    ''' </summary>
    Private Sub frm_k_PultosEladasPenztargeppel_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            lEscLenyomva = True
            e.Handled = True
        End If
        If e.KeyCode = Keys.F6 Then nud_PosMennyiseg.Focus()
        If e.KeyCode = Keys.F7 Then cmd_tetelKeresese.PerformClick()
        ' The Enabled check keeps F8 from firing a delete while single-line deletion is blocked.
        If e.KeyCode = Keys.F8 Then If cmd_EgyTetelTorlese.Enabled Then cmd_EgyTetelTorlese.PerformClick()
        If e.KeyCode = Keys.F5 Then cmd_SzamlaNyomtatasa.PerformClick()
        If lPosNyomtatoMod Then
            If e.KeyCode = Keys.F9 Then txt_PosVonalkod.Focus()
            If e.KeyCode = Keys.F12 Then cmd_PosRogzit.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Looks for an open line on the current register with the same item and the same expiry date.
    ''' If one exists, it writes the lowest such id into the ByRef argument and returns True;
    ''' otherwise the argument is left unchanged. The default Date (year 1) means no expiry and is
    ''' matched with IS NULL, so passing Nothing finds only lines without an expiry date.
    ''' </summary>
    Private Function SzerepelMarEzenNyugtan(nPt_t_tetel_id As Integer, ByRef nPt_pzt_nyugta_id_marletezosor As Integer, dLejaratiDatum As Date) As Boolean
        Dim DT As DataTable, cLejaratiDatum As String
        cLejaratiDatum = ""
        If dLejaratiDatum.Year > 1 Then
            cLejaratiDatum = "AND [Lejárati dátum]='" & pt.SQL.SqlDatum(dLejaratiDatum, False, False) & "' "
        Else
            cLejaratiDatum = "AND [Lejárati dátum] IS NULL "
        End If
        DT = pt.SQL.Sql2DataTable("SELECT id FROM pt_pzt_nyugta WHERE [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " " & cLejaratiDatum & "AND [tmp]=TRUE ORDER BY [id] LIMIT 1", False, Nothing)
        If DT.Rows.Count > 0 Then
            nPt_pzt_nyugta_id_marletezosor = DT.Rows(0)("id")
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so each time the form becomes visible the load runs
        ' once.
        tmr_Load.Enabled = False
        ' The error handler is installed only outside development mode; during development, errors
        ' propagate instead of closing the form.
        If Not pt.Fejlesztes Then
            On Error GoTo hiba
        End If
        pt.Dolgozom(Me, True)

        ' The bottle-return button follows the DRS setting each time the form loads.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "") Then
            cmd_PalackVisszavaltas.Enabled = True
        Else
            cmd_PalackVisszavaltas.Enabled = False
        End If

        ' Barcode use is required, so the form closes before any register lookup if that setting
        ' is off.
        If Not pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "") Then
            pt_MsgBox.MsgBox(pt_dic.x("A pénztárgépes funkciók használatához vonalkód használata szükséges, de jelenleg ez nincs bekapcsolva. Bekapcsolása a Fájl / Beállítások / Tételkezelés / Vonalkód használata opcióval lehetséges."), MsgBoxStyle.Exclamation, Me.Text)
            Me.Close()
            Exit Sub
        End If
        dtPt_t_penztargep = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_penztargep ", False, Nothing)
        ' With several registers, the user picks one from a list. The last choice for this form,
        ' stored in the registry, is preselected. A result of 0 or less means nothing was chosen,
        ' and the form closes.
        If dtPt_t_penztargep.Rows.Count > 1 Then
            Dim nPt_t_penztargep_id_Regben As Integer
            nPt_t_penztargep_id_Regben = pt.RegRead(Me.Name & "_nPt_t_penztargep_id", -1)
            pt.ComboFormalValaszt("SELECT [Pénztárgép elnevezése],[id] FROM pt_t_penztargep ORDER BY [Pénztárgép elnevezése]", "Pénztárgép választás", "Több pénztárgép közül melyik pénztárgeppel dolgozzon?", "", nPt_t_penztargep_id, False, "Összes", True, nPt_t_penztargep_id_Regben)
            If nPt_t_penztargep_id <= 0 Then
                Me.Close()
                Exit Sub
            End If
            ' Only the chosen row is reloaded, so Rows(0) below always refers to the selected
            ' register, and that choice is saved for next time.
            dtPt_t_penztargep = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_penztargep WHERE [id]=" & nPt_t_penztargep_id & " LIMIT 1", False, Nothing)
            pt.RegWrite(Me.Name & "_nPt_t_penztargep_id", nPt_t_penztargep_id)
        ElseIf dtPt_t_penztargep.Rows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs beállítva, hogy ez a PC mely pénztárgépnek felel meg. A beállítást a Fájl / Beállítások / Pénztárgép menüben kell elvégezni."), MsgBoxStyle.Exclamation, Me.Text)
            Me.Close()
            Exit Sub
        Else
            nPt_t_penztargep_id = dtPt_t_penztargep.Rows(0)("id")
        End If

        ' The reload can return no row if the chosen id no longer exists.
        If dtPt_t_penztargep.Rows.Count = 0 Then
            Me.Close()
            Exit Sub
        End If
        ' Register type 1 switches to POS printer mode. A POS printer must then be configured,
        ' unless the register prints only on request.
        If dtPt_t_penztargep.Rows(0)("pt_t_penztargep_tipus_id") = 1 Then 'POS nyomtató-os pénztárgép.
            lPosNyomtatoMod = True
            If Not dtPt_t_penztargep.Rows(0)("Csak igény esetén nyomtasson") Then
                If Not pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_POS_Nyomtato_Bekapcsolva", "") Then
                    pt_MsgBox.MsgBox(pt_dic.x("A Fájl / Beállítások / Nyomtatás menüben nincs beállítva POS nyomtató."), MsgBoxStyle.Exclamation, Me.Text)
                    Me.Close()
                    Exit Sub
                End If
            End If
        Else
            lPosNyomtatoMod = False
        End If

        ' A missing warehouse (id 0) raises an error that the hiba handler shows before closing
        ' the form.
        If dtPt_t_penztargep.Rows(0)("pt_t_raktarak_id") = 0 Then Err.Raise(1, , pt_dic.x("A pénztárgéphez nincs beállítva raktár a Fájl / Beállítások / Pénztárgép fülön."))
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") Then
            lbl_PosVonalkod.Text = "Vonalkód (tétel, gyáriszám, vevő):"
        End If
        dtPt_t_raktarak = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]='" & dtPt_t_penztargep.Rows(0)("pt_t_raktarak_id") & "' " & "LIMIT 1", False, Nothing)
        If dtPt_t_raktarak.Rows.Count = 0 Then
            pt.HibaUz(pt_dic.x("A Fájl / Beállítások / Pénztárgép fülön beállított raktár nem elérhető!"), Nothing, False, True, False, "")
            pt.Dolgozom(Me, False)
            Me.Close()
            Exit Sub
        End If
        tsl_Raktar.Text = dtPt_t_raktarak.Rows(0)("Raktár elnevezése")
        nPt_t_raktarak_id = dtPt_t_raktarak.Rows(0)("id")
        ' The id is taken again from the row, so it is set on the single-register path too.
        nPt_t_penztargep_id = dtPt_t_penztargep.Rows(0)("id")
        tssl_Penztargepneve.Text = dtPt_t_penztargep.Rows(0)("Pénztárgép elnevezése")
        grp_PostetelFelvitel.Visible = True


        pt.GombokTomoriteseJobbra({cmd_UgyfelKivalaszt, cmd_tetelKeresese, cmd_ArModositas, cmd_EgyTetelTorlese, cmd_SzamlaNyomtatasa, cmd_PosRogzit})
        ' FillGrid needs the register id set above, or it would list another register's lines.
        FillGrid()
        Stat("")
        lLoaded = True
        pt.Dolgozom(Me, False)
        If pt.lDemo Then
            pt_MsgBox.MsgBox(pt_dic.x("A szoftver BEMUTATÓ ÜZEMMÓDBAN működik! Erről minden nyugta rögzítése után is figyelmeztetést küld majd."), MsgBoxStyle.Exclamation, "BEMUTATÓ ÜZEMMÓD")
            ' In demo mode the daily line limit is checked right after the warning, so the form
            ' can close immediately.
            DemoTulsSoktetelEsetenlepjenKi()
        End If
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
hiba:
        pt.HibaUz(pt_dic.x("Váratlan hiba történt."), Err.GetException, False, False, False, "")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Counts receipt rows dated on or after the current date, as formatted by SqlDatum, and closes
    ''' the form above the limit: 51 rows closes it, 50 does not.
    ''' </summary>
    Public Sub DemoTulsSoktetelEsetenlepjenKi()
        If Not pt.lDemo Then Exit Sub
        Dim nMaxTetelszam As Integer = 50
        Dim DT As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_pzt_nyugta WHERE [Nyugta kelt]>='" & pt.SQL.SqlDatum(Now, False, False) & "'", False, Nothing)
        If DT.Rows(0)(0) > nMaxTetelszam Then
            pt_MsgBox.MsgBox(pt_dic.x("A szoftver BEMUTATÓ ÜZEMMÓDBAN működik! A napi tételszám csak " & nMaxTetelszam & " lehet."), MsgBoxStyle.Exclamation, "BEMUTATÓ ÜZEMMÓD")
            Me.Close()
        End If
    End Sub
    Private Sub frm_k_PultosEladasPenztargeppel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Loading is deferred to the timer so it runs after the form is shown; reshowing the form
        ' reloads everything.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub
    ''' <summary>
    ''' Refreshes the DRS fees first so the grid and totals include them. Optional columns depend on
    ''' settings; note that lLejaratiDatumKezelese is only ever set to True here.
    ''' </summary>
    Public Sub FillGrid()
        DRS_ViszzavalthatoPalackokDijainakAktualizalasa()
        Dim cSQL As String, DT As DataTable, cSelectPluszMezok As String
        cSelectPluszMezok = ""
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") Then cSelectPluszMezok &= "[Gyári szám],"
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then
            lLejaratiDatumKezelese = True
            cSelectPluszMezok &= "[Lejárati dátum],"
        End If
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "") Then
            cSelectPluszMezok &= "[DRS díjtétel megnevezése],"
            cSelectPluszMezok &= "[DRS italcsomagolás visszaváltási nettó díj],"
            cSelectPluszMezok &= "[DRS italcsomagolás visszaváltási nettó díj érték],"
        End If
        ' Lines are ordered by Sorrend, then id, which keeps lines that share a Sorrend in
        ' insertion order.
        cSQL = "SELECT [Tétel megnevezés],[Tétel ID],[Vonalkód]," & cSelectPluszMezok & "[Mennyiség],[Mértékegység],[Bruttó egységár],[Bruttó érték],[id] FROM pt_v_pzt_nyugta WHERE [Nyugta sorszám]='' AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [tmp]=TRUE ORDER BY [Sorrend],[id]"
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "pt_pzt_nyugta", Nothing, Nothing, "", "", "", "", False)
        DT = pt.SQL.Sql2DataTable("SELECT SUM([Bruttó érték]) FROM pt_pzt_nyugta WHERE [Nyugta sorszám]='' AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [tmp]=TRUE ", False, Nothing)
        ' SUM gives NULL when there are no open lines; the value passes through pt.Sval before
        ' formatting. The second argument is True for any currency other than HUF.
        lbl_Fizetendo.Text = pt.PenzKiir(pt.Sval(DT.Rows(0)(0)), IIf(lbl_Penznem.Text = "HUF", False, True))

        ' The VAT summary recomputes gross as quantity times unit price per VAT name; min(id) only
        ' supplies an id column for the grid.
        pt.Sql2Datagrid("SELECT [ÁFA neve], SUM([Mennyiség]*[Bruttó egységár]) AS [Bruttó érték],min(id) as [id] FROM pt_pzt_nyugta WHERE [Nyugta sorszám]='' AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [tmp]=TRUE GROUP BY [ÁFA neve]", dgrd_AfaOsszesito, Nothing, False)
        dgrd_AfaOsszesito.Columns("Bruttó érték").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        dgrd_AfaOsszesito.Columns("Bruttó érték").DefaultCellStyle.Format = "# ### ##0"
        txt_PosVonalkod.Focus()
        Exit Sub
    End Sub
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_tetelKeresese.Click
        ' Lists only items that have a barcode and shows the quick code as well.
        Dim TK As New frm_x_TetelKereso
        TK.lGyorskodIsJelenjenmeg = True
        TK.lCsakVonalkodostetelekListazasa = True
        If lPosNyomtatoMod Then
            TK.AcceptButton = TK.cmd_Rendben
        Else
            TK.cmd_Rendben.Text = pt_dic.x("Bezár")
            TK.Label4.Text = "ESC"
            TK.CancelButton = TK.cmd_Rendben
            TK.cmd_Megsem.Visible = False
            TK.Label3.Visible = False
        End If
        If TK.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The selected item's barcode is placed in the barcode box and processed as if it had
            ' been typed. If no single row is found, the box keeps its old text but is still
            ' processed.
            Dim DT As DataTable = pt.SQL.Sql2DataTable("SELECT [Vonalkód] FROM pt_t_tetel WHERE [id]=" & TK.Usr_datagridview1.GetID("id") & " LIMIT 1", False, Nothing)
            If DT.Rows.Count = 1 Then
                txt_PosVonalkod.Text = pt.Strim(DT.Rows(0)("Vonalkód"), "", False)
            End If
            DT.Dispose()
            VonalkodBegepelve()
        Else
            If txt_PosVonalkod.Enabled Then txt_PosVonalkod.Focus()
        End If
        TK.Dispose()
        Exit Sub
    End Sub

    Private Sub cmd_SzamlaNyomtatasa_Click(sender As Object, e As EventArgs) Handles cmd_SzamlaNyomtatasa.Click
        pt_dic.Control_Fordit(cmnu_Nyomtatas)
        If lPosNyomtatoMod Then
            ' The menu opens above the button, with its right edge aligned to the button's. For a
            ' 200-wide menu and a 120-wide button, x = -80, and y equals minus the menu height.
            cmnu_Nyomtatas.Show(CType(sender, Control), New pont(-1 * (cmnu_Nyomtatas.Width - sender.width), -1 * cmnu_Nyomtatas.Height))
        Else
            ' Without a POS printer, invoice printing starts directly instead of opening the menu.
            SzámlaNyomtatásToolStripMenuItem.PerformClick()
        End If
        If txt_PosVonalkod.Enabled Then txt_PosVonalkod.Focus()
        Exit Sub
    End Sub

    Public Sub Stat(cSzoveg As String)
        tssl_Dolgozom.Text = cSzoveg
    End Sub

    ''' <summary>
    ''' Maps a VAT-rate id to its rate through arrays filled from pt_t_afakulcs on the first call.
    ''' Static locals in an instance method live per form instance, so each new form reloads them.
    ''' An unknown id raises an error, which is reported, and the function then returns the Integer
    ''' default 0.
    ''' </summary>
    Private Function Pt_t_afakulcs_id2AfaKulcs(nPt_t_afakulcs_id As Integer) As Integer
        On Error GoTo hiba
        Static afakulcs_list() As Integer
        Static Afa_list() As Integer
        Dim c As Integer
        If IsNothing(afakulcs_list) Then
            Dim DT As DataTable
            DT = pt.SQL.Sql2DataTable("SELECT [id],[ÁFA kulcs] FROM pt_t_afakulcs ", False, Nothing)
            ' ReDim to Count gives Count+1 slots; the loop fills only the first Count.
            ReDim afakulcs_list(DT.Rows.Count)
            ReDim Afa_list(DT.Rows.Count)
            For c = 0 To DT.Rows.Count - 1
                afakulcs_list(c) = DT.Rows(c)("id")
                Afa_list(c) = DT.Rows(c)("ÁFA kulcs")
            Next
        End If
        For c = 0 To UBound(afakulcs_list)
            If afakulcs_list(c) = nPt_t_afakulcs_id Then Return Afa_list(c)
        Next
        Err.Raise(1, , "Ismeretlen pt_t_afakulcs_id, értéke " & nPt_t_afakulcs_id)
        Exit Function
hiba:
        pt.HibaUz("ÁFA kulcs megállapítása pt_t_afakulcs_id alapján sikertelen.", Err.GetException, True, False, False, "")
    End Function

    ''' <summary>
    ''' Applies the percentage discount unless the item in dtPt_v_t_tetel row 0 has a promotional
    ''' price active now, in which case the original price is kept. The caller must have loaded that
    ''' item first. Example: 1000 with 10% gives 1000 - 100 = 900.
    ''' </summary>
    Public Function Kedvezmeny(nEredetiAr) As Double
        If nud_KedvezmenySzazalek.Value = 0 Then Return nEredetiAr
        Dim DT As DataTable = pt.SQL.Sql2DataTable("SELECT [Akciós ár nettó] FROM pt_t_tetel_akciosar WHERE [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & " " & "AND [Kezdő időpont]<=NOW() " & "AND [Befejező időpont]>=NOW() " & "LIMIT 1", False, Nothing)
        If DT.Rows.Count = 1 Then Return nEredetiAr
        Dim nKedv As Double = nEredetiAr * (nud_KedvezmenySzazalek.Value / 100)
        Return nEredetiAr - nKedv
    End Function
End Class
