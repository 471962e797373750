''' <summary>
''' Dokumentum iktatása (új sorszám az iktatókönyvben) vagy egy iktatott dokumentum adatainak
''' módosítása (nPt_doku_iktatas_id &gt; 0, frm_D_Kereses). Új iktatáskor a pt_doku_iktatas sor mellé
''' a címzett és a másolatot kapók pt_doku_iktatas_kaptak sorai, a csatolt fájlok (pt_fajltarolo,
''' "D_&lt;id 8 jegyen&gt;_&lt;sorszám 3 jegyen&gt;" megnevezéssel) és az új kulcsszavak
''' (pt_doku_iktatas_kulcsszo) kerülnek be; a Beállítások / Dokumentum kezelés szerint email,
''' kísérő vonalkódos címke és a forrásfájlok törlése következik.
''' </summary>
Public Class frm_D_Iktatas

    ''' <summary>
    ''' Zero means a new filing; a positive id means editing that filing. After a new filing
    ''' commits, it holds the new record's id.
    ''' </summary>
    Public nPt_doku_iktatas_id As Integer = 0

    ''' <summary>
    ''' User ids parallel to the copy-recipient list items: item i belongs to user aMasolatId(i).
    ''' </summary>
    Private aMasolatId() As Integer = {}
    ''' <summary>
    ''' The number of files already stored for the edited filing. New files continue numbering after
    ''' it and are added to the stored count.
    ''' </summary>
    Private nEddigCsatolt As Integer = 0

    Private Function Beallitas(cVezerlo As String) As Boolean
        ' Reads a setting by its control name and converts it with BVal.
        Return BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan(cVezerlo, ""))
    End Function

    Private Sub frm_D_Iktatas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nFelhasznalo As Integer = dtPt_v_t_felhasznalo.Rows(0)("id")
        ' When editing, every book is listed, because the filing's book cannot change. New filings
        ' list only active books the user may file into.
        If nPt_doku_iktatas_id > 0 Then
            ' Módosításnál minden iktatókönyv látszik, hiszen a dokumentum könyve nem változik.
            SQL.Sql2ComboBox("SELECT [Iktatókönyv neve],[id] FROM pt_t_doku_iktatokonyv ORDER BY [Iktatókönyv neve]", cmb_Iktatokonyv, Nothing, False, "", "Összes")
        Else
            SQL.Sql2ComboBox("SELECT [Iktatókönyv neve],pt_t_doku_iktatokonyv.id FROM pt_t_doku_iktatokonyv_iktathatnak " &
                             "LEFT JOIN pt_t_doku_iktatokonyv ON pt_t_doku_iktatokonyv.id=pt_t_doku_iktatokonyv_iktathatnak.pt_t_doku_iktatokonyv_id WHERE pt_t_felhasznalo_id=" & nFelhasznalo & " " &
                             "AND [Aktív]=TRUE ORDER BY [Iktatókönyv neve]", cmb_Iktatokonyv, Nothing, False, "", "Összes")
        End If
        ' Directions other than 'Mindegy', highest id first.
        SQL.Sql2ComboBox("SELECT [Irány],[id] FROM pt_x_irany WHERE [Irány]<>'Mindegy' ORDER BY [id] DESC", cmb_Irany, Nothing, False, "", "Összes")
        SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cmb_Cimzett, Nothing, False, "", "Összes")
        SQL.Sql2CheckedListBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", chklst_MasolatotKapnak)
        ' The id array is read from the list's Tag, so this must follow the Sql2CheckedListBox
        ' fill.
        aMasolatId = chklst_MasolatotKapnak.Tag
        usrcmb_Ugyfel.Ini({"Számlázási név", "id"}, "pt_v_t_ugyfel", "[Aktív]=TRUE AND [Számlázási név]<>''", "Számlázási név", False, False, False)
        ' All three keyword lists offer every keyword used so far, with no preselected text.
        For Each cmb As ComboBox In {cmb_Kulcsszo1, cmb_Kulcsszo2, cmb_Kulcsszo3}
            SQL.Sql2ComboBox("SELECT DISTINCT [Kulcsszó],0 FROM pt_doku_iktatas_kulcsszo ORDER BY [Kulcsszó]", cmb, Nothing, False, "", "Összes")
            cmb.Text = ""
        Next
        ' Formátum és elhelyezés csak akkor, ha a törzsük ki van töltve (mint a keresésben).
        SQL.Sql2ComboBox("SELECT [Formátum megnevezés],[id] FROM pt_t_doku_formatum ORDER BY 1", cmb_Formatum, Nothing, True, "", "")
        SQL.Sql2ComboBox("SELECT [Elhelyezés megnevezés],[id] FROM pt_t_doku_elhelyezes ORDER BY 1", cmb_Elhelyezes, Nothing, True, "", "")
        ' The format and placement fields are shown only when their list holds more than one item.
        cmb_Formatum.Visible = cmb_Formatum.Items.Count > 1 : lbl_Formatum.Visible = cmb_Formatum.Visible
        cmb_Elhelyezes.Visible = cmb_Elhelyezes.Items.Count > 1 : lbl_Elhelyezes.Visible = cmb_Elhelyezes.Visible

        If nPt_doku_iktatas_id > 0 Then
            Betoltes()
        Else
            ' The last used book is preselected; the first book is used when the stored id is not
            ' in the list.
            cmb_Iktatokonyv.SelectedValue = CInt(Sval(RegRead_AB(Me.Name & "_" & cmb_Iktatokonyv.Name, 0, False, 0)))
            If cmb_Iktatokonyv.SelectedIndex < 0 And cmb_Iktatokonyv.Items.Count > 0 Then cmb_Iktatokonyv.SelectedIndex = 0
            ' Direction id 1 is the default, the same id the invoice form writes into its filing
            ' records.
            cmb_Irany.SelectedValue = 1
            ' The recipient defaults to the last one used, or else the current user.
            cmb_Cimzett.SelectedValue = CInt(Sval(RegRead_AB(Me.Name & "_" & cmb_Cimzett.Name, nFelhasznalo, False, 0)))
            chk_EmailKuldese.CheckState = IIf(Beallitas("set_sql_chk_EmailKuldeseIktataskorCimzettnek"), CheckState.Checked, CheckState.Unchecked)
            ' Without any permitted book a new filing cannot be saved.
            If cmb_Iktatokonyv.Items.Count = 0 Then
                SetError(cmb_Iktatokonyv, ErrorProvider1, "Nincs olyan iktatókönyv, amelybe Ön iktathat (Törzsadatok / Dokumentum kezelés / Iktatókönyvek engedélyei).")
                cmd_Rendben.Enabled = False
            End If
            ' A rögzített bizonylat csatolt fájljainak iktatása (pt.sIktatasAutomatizalas): a tárgy, az
            ' ügyfél, az 1. kulcsszó és a fájlok innen, ahogy a felhasználó adná meg.
            If Not IsNothing(sIktatasAutomatizalas.cCsatoltFileokNevei) Then
                cmb_Targy.Text = sIktatasAutomatizalas.cTargy
                usrcmb_Ugyfel.SelectedValue = sIktatasAutomatizalas.nPt_t_ugyfel_id
                cmb_Kulcsszo1.Text = sIktatasAutomatizalas.cKulcs1
                For Each cFajl As String In sIktatasAutomatizalas.cCsatoltFileokNevei
                    Usr_FileSzkennelVagyCsatol1.FajlHozzaadasa(cFajl)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Módosítás: a meglévő adatok betöltése. Az iktatókönyv, a sorszám, a címzett és a másolatot
    ''' kapók nem változnak (átadás: Elintézés / átadás), a feljegyzés a Feljegyzés gombbal bővíthető.
    ''' </summary>
    Private Sub Betoltes()
        ' A filing id that no longer exists disables saving.
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_doku_iktatas WHERE [id]=? LIMIT 1", {nPt_doku_iktatas_id})
        If dt.Rows.Count = 0 Then
            cmd_Rendben.Enabled = False
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0)
        Me.Text = pt_dic.x("Iktatott dokumentum adatai")
        cmd_Rendben.Text = pt_dic.x("Rendben")
        cmb_Iktatokonyv.SelectedValue = CInt(Sval(r("pt_t_doku_iktatokonyv_id")))
        lbl_Sorszam.Text = pt_dic.x("Sorszám") & ": " & Strim(r("Sorszám"))
        cmb_Irany.SelectedValue = CInt(Sval(r("pt_x_irany_id")))
        If Not IsDBNull(r("Érkezés-küldés dátuma")) Then dtp_ErkezesKuldesDatuma.Value = r("Érkezés-küldés dátuma")
        If Not IsDBNull(r("Kelt")) Then dtp_Kelt.Value = r("Kelt")
        usrcmb_Ugyfel.SelectedValue = CInt(Sval(r("pt_t_ugyfel_id")))
        txt_EgyediKulsoSorszam.Text = Strim(r("Egyedi külső sorszám"))
        cmb_Targy.Text = Strim(r("Tárgy"))
        chk_Hataridos.Checked = BVal(r("Határidős"))
        If Not IsDBNull(r("Elintézés határideje")) Then dtp_ElintezesHatarideje.Value = r("Elintézés határideje")
        cmb_Kulcsszo1.Text = Strim(r("Kulcsszó 1")) : cmb_Kulcsszo2.Text = Strim(r("Kulcsszó 2")) : cmb_Kulcsszo3.Text = Strim(r("Kulcsszó 3"))
        cmb_Formatum.SelectedValue = CInt(Sval(r("pt_t_doku_formatum_id")))
        cmb_Elhelyezes.SelectedValue = CInt(Sval(r("pt_t_doku_elhelyezes_id")))
        cmb_Cimzett.SelectedValue = CInt(Sval(r("Címzett pt_t_felhasznalo_id")))
        txt_SzovegesFeljegyzes.Text = Strim(r("Szöveges feljegyzés"))
        ' Counts stored files named after this filing: id 42 matches "D_00000042_%".
        nEddigCsatolt = SQL.Sql2DataTableP("SELECT COUNT(*) FROM pt_fajltarolo WHERE [Megnevezés] LIKE ?", {"D_" & Format(nPt_doku_iktatas_id, "00000000") & "_%"}).Rows(0)(0)
        lbl_EddigCsatolt.Text = pt_dic.x("Eddig csatolt dokumentumok") & ": " & nEddigCsatolt & vbCrLf & pt_dic.x("Az itt felvett fájlok ezek mellé kerülnek.")

        ' Only copy recipients (Címzett = FALSE) are ticked. Users missing from the active list
        ' give index -1 and are skipped.
        Dim dtKaptak As DataTable = SQL.Sql2DataTableP("SELECT [pt_t_felhasznalo_id] FROM pt_doku_iktatas_kaptak WHERE [pt_doku_iktatas_id]=? AND [Címzett]=FALSE", {nPt_doku_iktatas_id})
        For Each rk As DataRow In dtKaptak.Rows
            Dim i As Integer = Array.IndexOf(aMasolatId, CInt(rk(0)))
            If i >= 0 Then chklst_MasolatotKapnak.SetItemChecked(i, True)
        Next
        ' The book, recipient group and existing notes are locked in edit mode.
        cmb_Iktatokonyv.Enabled = False
        grp_Cimzett.Enabled = False
        txt_SzovegesFeljegyzes.ReadOnly = True

        ' Without the edit setting, the filing is view-only.
        If Not Beallitas("set_sql_chk_IktatottDokumentumModositasaLehetseges") Then
            grp_Iktatas.Enabled = False
            grp_Fajlok.Enabled = False
            cmd_Rendben.Enabled = False
            SetError(cmd_Rendben, ErrorProvider1, "Az iktatott dokumentumok módosítása a Beállítások / Dokumentum kezelés fülön nincs engedélyezve.")
        End If
    End Sub

    Private Sub cmb_Iktatokonyv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Iktatokonyv.SelectedIndexChanged
        ' Az iktatókönyv korábbi tárgyai választhatók, új tárgy is beírható.
        Dim cTargy As String = cmb_Targy.Text
        ' The list is rebuilt per book, but the typed subject is restored after it.
        cmb_Targy.Items.Clear()
        If Sval(cmb_Iktatokonyv.SelectedValue) <= 0 Then Exit Sub
        ' A missing result table is handled by the Nothing check below.
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT DISTINCT RTRIM([Tárgy]) FROM pt_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id]=? AND RTRIM([Tárgy])<>'' ORDER BY 1", {CInt(Sval(cmb_Iktatokonyv.SelectedValue))}, True)
        If Not IsNothing(dt) Then
            For Each r As DataRow In dt.Rows
                cmb_Targy.Items.Add(Strim(r(0)))
            Next
        End If
        cmb_Targy.Text = cTargy
    End Sub

    Private Sub chk_Hataridos_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Hataridos.CheckedChanged
        ' The deadline can be set only for filings that have one.
        dtp_ElintezesHatarideje.Enabled = chk_Hataridos.Checked
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which is marked on its control.
    ''' </summary>
    Private Function Ellenorzes() As Boolean
        ErrorProvider1.Clear()
        If Sval(cmb_Iktatokonyv.SelectedValue) <= 0 Then
            SetError(cmb_Iktatokonyv, ErrorProvider1, "Kötelező adat hiányzik.")
            Return False
        End If
        If ComboBoxUres(cmb_Targy, ErrorProvider1, True, Nothing) Then Return False
        If Sval(cmb_Cimzett.SelectedValue) <= 0 Then
            SetError(cmb_Cimzett, ErrorProvider1, "Kötelező adat hiányzik.")
            Return False
        End If
        Dim nFajlok As Integer = Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count
        ' A file is mandatory only for new filings, and only when the setting asks for it.
        If nPt_doku_iktatas_id = 0 And nFajlok = 0 And Beallitas("set_sql_chk_DokumentumRogzitesekorKotelezoFilecsatolas") Then
            SetError(Usr_FileSzkennelVagyCsatol1, ErrorProvider1, "A beállítások szerint iktatáskor legalább egy fájl csatolása kötelező.")
            Return False
        End If
        ' A limit of 0 or an unset limit disables the size check. A limit of 5 MB allows up to 5 *
        ' 1024 * 1024 = 5242880 bytes per file.
        Dim nMaxMb As Double = Sval(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_IktatasMaximalisFileMeretMb", ""))
        If nMaxMb > 0 Then
            For Each cFajl As String In Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items
                If FileLen(cFajl) > nMaxMb * 1024 * 1024 Then
                    SetError(Usr_FileSzkennelVagyCsatol1, ErrorProvider1, "A fájl mérete nagyobb a megengedettnél (" & nMaxMb & " MB): " & cFajl)
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' A közös mezők SET része (új és módosítás); az értékeik az aErtekek végére kerülnek.
    ''' </summary>
    Private Function MezokSql(aErtekek As List(Of Object)) As String
        ' The value order must match the placeholders returned below, and the caller appends its
        ' own values after these. The deadline is the end of the chosen day (date + 1 day - 1
        ' second, i.e. 23:59:59). No supplier, format or placement is stored as 0.
        aErtekek.AddRange({CInt(Sval(cmb_Irany.SelectedValue)), dtp_ErkezesKuldesDatuma.Value.Date, dtp_Kelt.Value.Date, SLeft(Strim(txt_EgyediKulsoSorszam.Text), 30),
                           Math.Max(usrcmb_Ugyfel.SelectedValue, 0), SLeft(Strim(cmb_Targy.Text), 255), chk_Hataridos.Checked,
                           IIf(chk_Hataridos.Checked, dtp_ElintezesHatarideje.Value.Date.AddDays(1).AddSeconds(-1), DBNull.Value),
                           SLeft(Strim(cmb_Kulcsszo1.Text), 50), SLeft(Strim(cmb_Kulcsszo2.Text), 50), SLeft(Strim(cmb_Kulcsszo3.Text), 50),
                           Math.Max(CInt(Sval(cmb_Formatum.SelectedValue)), 0), Math.Max(CInt(Sval(cmb_Elhelyezes.SelectedValue)), 0)})
        Return "[pt_x_irany_id]=?,[Érkezés-küldés dátuma]=?,[Kelt]=?,[Egyedi külső sorszám]=?,[pt_t_ugyfel_id]=?,[Tárgy]=?,[Határidős]=?,[Elintézés határideje]=?," &
               "[Kulcsszó 1]=?,[Kulcsszó 2]=?,[Kulcsszó 3]=?,[pt_t_doku_formatum_id]=?,[pt_t_doku_elhelyezes_id]=?"
    End Function

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        If Not Ellenorzes() Then Exit Sub
        Dim nFelhasznalo As Integer = dtPt_v_t_felhasznalo.Rows(0)("id")
        Dim nCimzett As Integer = CInt(Sval(cmb_Cimzett.SelectedValue))
        Dim nFajlok As Integer = Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count
        ' Stays 0 when editing, so later code uses nSorszam > 0 to mean "a new filing was
        ' created".
        Dim nSorszam As Integer = 0
        Dolgozom(Me, True)

        Dim aErtekek As New List(Of Object)
        ' Called before the branch-specific AddRange, so the shared values come first in the list,
        ' matching cMezok.
        Dim cMezok As String = MezokSql(aErtekek)
        SQL.BeginTransaction(R(Me.Text), IsolationLevel.ReadCommitted, Nothing)
        If nPt_doku_iktatas_id > 0 Then
            ' The stored file count becomes old plus new. The last two values are the editor's id
            ' and the WHERE id.
            aErtekek.AddRange({nEddigCsatolt + nFajlok, nFelhasznalo, nPt_doku_iktatas_id})
            SQL.Add2TransactionP("UPDATE pt_doku_iktatas SET " & cMezok & ",[Csatolt dokumentumok száma]=?," &
                                "[Utolsó módosítás dátuma]=NOW(),[Utolsó módosítást végezte pt_t_felhasznalo_id]=? WHERE [id]=? LIMIT 1", aErtekek.ToArray, -1, -1, False, "id")
        Else
            ' A következő sorszám az iktatókönyv legnagyobb sorszáma + 1 (mint a FileSzkennelVagyCsatol2Iktatas).
            Dim dtMax As DataTable = SQL.Sql2DataTableTranzakciobanP("SELECT MAX([Sorszám]) FROM pt_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id]=?", {CInt(Sval(cmb_Iktatokonyv.SelectedValue))})
            ' With a highest number of 57 in the book, the new filing gets 58.
            nSorszam = Sval(dtMax.Rows(0)(0)) + 1
            ' The recipient id is written twice, as Címzett and as current handler. Látta a
            ' címzett is true when the user files to themselves.
            aErtekek.AddRange({CInt(Sval(cmb_Iktatokonyv.SelectedValue)), nSorszam, Today, nFelhasznalo, nCimzett, nCimzett, nCimzett = nFelhasznalo, nFajlok, Strim(txt_SzovegesFeljegyzes.Text)})
            SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas SET " & cMezok & ",[pt_t_doku_iktatokonyv_id]=?,[Sorszám]=?,[Iktatás dátuma]=?,[pt_t_felhasznalo_id]=?," &
                                "[Címzett pt_t_felhasznalo_id]=?,[Jelenlegi ügyintéző pt_t_felhasznalo_id]=?,[Látta a címzett]=?,[Csatolt dokumentumok száma]=?,[Szöveges feljegyzés]=?",
                                aErtekek.ToArray, nPt_doku_iktatas_id, -1, False, "id")
            ' The recipient row is flagged seen when the recipient is the filer.
            SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=?,[pt_t_felhasznalo_id]=?,[Dátum]=NOW(),[Címzett]=TRUE,[Elintézve vagy átadva]=FALSE,[Látta]=?",
                                {nPt_doku_iktatas_id, nCimzett, nCimzett = nFelhasznalo}, -1, -1, False, "id")
            ' A másolatot kapók tájékoztatásul kapják, elintézni a címzett fogja.
            For Each i As Integer In chklst_MasolatotKapnak.CheckedIndices
                ' A recipient also ticked as a copy recipient gets only the recipient row. Copy
                ' rows are marked handled and unseen.
                If aMasolatId(i) = nCimzett Then Continue For
                SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=?,[pt_t_felhasznalo_id]=?,[Dátum]=NOW(),[Címzett]=FALSE,[Elintézve vagy átadva]=TRUE,[Látta]=FALSE",
                                    {nPt_doku_iktatas_id, aMasolatId(i)}, -1, -1, False, "id")
            Next
        End If
        For Each cmb As ComboBox In {cmb_Kulcsszo1, cmb_Kulcsszo2, cmb_Kulcsszo3}
            If Strim(cmb.Text) = "" Then Continue For
            ' New keywords are added once to the keyword table, cut to the same 50 chars as stored
            ' on the filing.
            If SQL.Sql2DataTableTranzakciobanP("SELECT [id] FROM pt_doku_iktatas_kulcsszo WHERE [Kulcsszó]=? LIMIT 1", {SLeft(Strim(cmb.Text), 50)}).Rows.Count = 0 Then
                SQL.Add2TransactionP("INSERT INTO pt_doku_iktatas_kulcsszo SET [Kulcsszó]=?", {SLeft(Strim(cmb.Text), 50)}, -1, -1, False, "id")
            End If
        Next
        If Not SQL.EndTransaction() Then
            Dolgozom(Me, False)
            ' The insert was given nPt_doku_iktatas_id. Resetting it keeps a retried save on the
            ' insert branch instead of the UPDATE branch, which tests nPt_doku_iktatas_id > 0.
            If nSorszam > 0 Then nPt_doku_iktatas_id = 0
            Exit Sub
        End If

        ' A fájlok a meglévők után, folytatólagos sorszámmal kerülnek a fájltárolóba.
        For nI As Integer = 0 To nFajlok - 1
            ' With 2 stored files and id 42, the first new file becomes D_00000042_003.
            SaveFile2Database(Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items(nI), -1, "D_" & Format(nPt_doku_iktatas_id, "00000000") & "_" & Format(nEddigCsatolt + nI + 1, "000"))
        Next
        ' Source files are deleted only after storing. Each failed deletion is reported and the
        ' loop continues.
        If nFajlok > 0 And Beallitas("set_sql_chk_IktatasVegenToroljeCsatoltFileokat") Then
            For Each cFajl As String In Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items
                Try
                    IO.File.Delete(cFajl)
                Catch ex As Exception
                    HibaUz("A csatolt fájl törlése nem sikerült: " & cFajl, ex, False, False, False, "")
                End Try
            Next
        End If
        Dolgozom(Me, False)

        ' The following runs only for a new filing: the automation data is cleared, the book and
        ' recipient are remembered, notifications and the label follow, and the number is shown.
        If nSorszam > 0 Then
            sIktatasAutomatizalas = Nothing
            RegWrite_AB(Me.Name & "_" & cmb_Iktatokonyv.Name, Sval(cmb_Iktatokonyv.SelectedValue), False, 0)
            RegWrite_AB(Me.Name & "_" & cmb_Cimzett.Name, nCimzett, False, 0)
            Ertesitesek()
            If Beallitas("set_sql_chk_DokumentumRogzitesekorKiseroVonalkodCimkeNyomtatasa") Then
                Dim cimke As New cls_VonalkodCimkeNyomtato
                cimke.IktatottDokuraCimkeNyomtat(nPt_doku_iktatas_id, 1)
            End If
            pt_MsgBox.MsgBox(pt_dic.x("Az iktatás megtörtént.") & vbCrLf & cmb_Iktatokonyv.Text & ", " & pt_dic.x("sorszám") & ": " & nSorszam, MsgBoxStyle.Information, R(Me.Text))
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Email a címzettnek (ha kérték), és a beállítás szerint a másolatot kapóknak és az ügyfélnek.
    ''' </summary>
    Private Sub Ertesitesek()
        ' One setting decides whether every email of this filing carries its files.
        Dim lFajlok As Boolean = Beallitas("set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa")
        Const cSzoveg As String = "Új iktatott dokumentum érkezett."
        If chk_EmailKuldese.CheckState = CheckState.Checked Then
            pt_dokuemail.EgyDokumentumKuldeseEmailben(nPt_doku_iktatas_id, "", Nothing, lFajlok, False, cSzoveg)
        End If
        ' Copy addresses come from the stored copy rows, so a recipient also ticked as a copy is
        ' not mailed twice. Empty and duplicate addresses are excluded in the query.
        If Beallitas("set_sql_chk_EmailKuldeseIktataskorMasolatoknak") AndAlso chklst_MasolatotKapnak.CheckedIndices.Count > 0 Then
            Dim dt As DataTable = SQL.Sql2DataTableP("SELECT DISTINCT f.[Email] FROM pt_doku_iktatas_kaptak k LEFT JOIN pt_v_t_felhasznalo f ON f.[id]=k.[pt_t_felhasznalo_id] WHERE k.[pt_doku_iktatas_id]=? AND k.[Címzett]=FALSE AND COALESCE(f.[Email],'')<>''", {nPt_doku_iktatas_id})
            For Each r As DataRow In dt.Rows
                pt_dokuemail.EgyDokumentumKuldeseEmailben(nPt_doku_iktatas_id, Strim(r("Email")), Nothing, lFajlok, False, "Másolatban: " & cSzoveg)
            Next
        End If
        If Beallitas("set_sql_chk_EmailKuldeseIktataskorUgyfelnek") AndAlso usrcmb_Ugyfel.SelectedValue > 0 Then
            ' The supplier is mailed only when it has a non-empty email address.
            Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Email] FROM pt_t_ugyfel WHERE [id]=? AND COALESCE([Email],'')<>'' LIMIT 1", {usrcmb_Ugyfel.SelectedValue})
            If dt.Rows.Count = 1 Then pt_dokuemail.EgyDokumentumKuldeseEmailben(nPt_doku_iktatas_id, Strim(dt.Rows(0)("Email")), Nothing, lFajlok, False, "Dokumentumát iktattuk.")
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
