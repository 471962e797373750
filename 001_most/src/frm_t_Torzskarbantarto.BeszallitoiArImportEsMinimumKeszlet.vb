' Handlers of the item and settings maintenance form that open related forms, keep dependent
' settings inputs consistent, and import tab-separated text files into pt_t_tetel: detailed
' descriptions, purchase prices (updating or inserting items in batches of 10000 lines) and
' minimum stock values. Usr_datagridview1 is the shared hub: its selected rows feed label printing
' and price changes, and AdatFrissites(False) reloads it after an import or dialog changes data.
' Every import calls pt.Dolgozom(Me) before its work and pt.Dolgozom(Me, False) after it, and most
' drive the main form's tsp_ProgressBar. Several filter controls just call Fillgrid. The settings
' checkbox handler finds its sibling inputs in k_mind by their displayed text through
' KontrolKeres_K_Mind_Tomben.
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only while the form edits pt_v_t_tetel; for any other table the button does nothing.
    ''' </summary>
    Private Sub cmd_Extra8_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra8.Click
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                Dim frm As New frm_t_TelelTorzs_TP2TR
                pt.ShowForm(frm, ToolTip1, Me, sender, True, True)
        End Select
    End Sub

    Private Sub cmnu_VonalkodNyomtatas_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_VonalkodNyomtatas.Opening

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler. Checking
    ''' "Bizonylatnyilvántartó üzemmód" locks the numbering inputs, clears the prefix inputs, zeroes
    ''' the copy count and forces later modification on. Unchecking re-enables them and raises the
    ''' numeric minimums again.
    ''' </summary>
    Private Sub CheckBox_CheckStateChanged(sender As System.Object, e As System.EventArgs)
        Dim vvv As CheckBox
        vvv = CType(sender, CheckBox)
        If vvv.Text = "Bizonylatnyilvántartó üzemmód" Then
            Dim mmm As Integer
            ' Each sibling input is located by its displayed text, so renaming that text changes
            ' which k_mind entry is found.
            mmm = KontrolKeres_K_Mind_Tomben("Első bizonylat sorszáma")
            If vvv.CheckState = CheckState.Checked Then
                Me.k_mind(mmm).cControlReferencia_Cimke.Enabled = False
                With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, NumericUpDown)
                    .Enabled = False
                    ' Minimum must be lowered before Value is set to 0, because NumericUpDown
                    ' throws when Value is below Minimum.
                    .Minimum = 0
                    .Value = 0
                End With
            Else
                Me.k_mind(mmm).cControlReferencia_Cimke.Enabled = True
                With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, NumericUpDown)
                    .Enabled = True
                    ' Raising Minimum to 1 first lifts any 0 value to 1 on its own, and the next
                    ' line then resets the value to exactly 1.
                    .Minimum = 1
                    .Value = 1
                End With
            End If

            mmm = KontrolKeres_K_Mind_Tomben("Évszám megjelenítése a bizonylat sorszáma előtt")
            With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, CheckBox)
                If vvv.CheckState = CheckState.Checked Then
                    .Enabled = False
                    .CheckState = CheckState.Unchecked
                Else
                    .Enabled = True
                End If
            End With

            mmm = KontrolKeres_K_Mind_Tomben("Sorszám előtti egyéb karakterek")
            With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, TextBox)
                If vvv.CheckState = CheckState.Checked Then
                    .Enabled = False
                    .Text = ""
                    Me.k_mind(mmm).cControlReferencia_Cimke.Enabled = False
                Else
                    .Enabled = True
                    Me.k_mind(mmm).cControlReferencia_Cimke.Enabled = True
                End If
            End With

            mmm = KontrolKeres_K_Mind_Tomben("Nyomtatandó példányok száma")
            With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, NumericUpDown)
                If vvv.CheckState = CheckState.Checked Then
                    ' Lowering Minimum to 0 first is what lets Value be set to 0 without an
                    ' exception.
                    .Minimum = 0
                    .Value = 0
                Else
                    ' Only the minimum is raised here, and NumericUpDown lifts a lower value up to
                    ' it. For example, 0 becomes 2, while 5 stays 5.
                    .Minimum = 2
                End If
            End With

            mmm = KontrolKeres_K_Mind_Tomben("Rögzített bizonylat utólagos módosítása megengedett")
            With CType(Me.k_mind(mmm).cControlReferencia_Inputelem, CheckBox)
                If vvv.CheckState = CheckState.Checked Then
                    .Enabled = False
                    .CheckState = CheckState.Checked
                Else
                    .Enabled = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Linear scan that returns the first index whose cText matches the argument after both pass
    ''' through pt.UA, or -1 when nothing matches. It is declared without As, so the result is an
    ''' Object that callers convert to Integer.
    ''' </summary>
    Private Function KontrolKeres_K_Mind_Tomben(cKontrolTextje As String)
        Dim i As Integer
        Dim qqq As String
        qqq = pt.UA(cKontrolTextje)
        For i = 0 To UBound(k_mind)
            If pt.UA(k_mind(i).cText) = qqq Then Return i
        Next
        Return -1
    End Function

    Private Sub lnk_Extra2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Extra2.LinkClicked
        Dim frm As New frm_t_torzskarbantarto_kepekbeolvasasafilebol
        ' The grid is reloaded only when the image-reading dialog returns OK.
        If pt.ShowForm(frm, ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub


    Private Sub TermékRészletesLeírásánakImportálásaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TermékRészletesLeírásánakImportálásaToolStripMenuItem.Click
        Dim cCol As String
        ' The setting names the item column used as the match key, and it is also shown in the
        ' prompt as the expected first column.
        cCol = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor")
        Dim zzz As String
        zzz = ""
        zzz += TermékRészletesLeírásánakImportálásaToolStripMenuItem.Text & ". Formátum tabulátorral tagolt UTF-8. Két oszlop: " & cCol & " és Termék részletes leírása."
        If pt_MsgBox.MsgBox(zzz, vbQuestion Or vbYesNo, Me.Text) = vbNo Then Exit Sub
        Dim frm As New OpenFileDialog
        frm.Multiselect = False
        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        pt.Dolgozom(Me)

        ' Every UPDATE is queued in one transaction, and the result of EndTransaction decides
        ' whether the grid is refreshed.
        pt.SQL.BeginTransaction(TermékRészletesLeírásánakImportálásaToolStripMenuItem.Text)

        Dim vsr As New System.IO.StreamReader(frm.FileName)
        ' The first line is the header: it is split into BB and then overwritten by the first data
        ' line, so it is never used.
        Dim BB() As String = Split(vsr.ReadLine(), Microsoft.VisualBasic.vbTab)
        Do Until vsr.EndOfStream
            BB = Split(vsr.ReadLine(), Microsoft.VisualBasic.vbTab)
            ' Only lines with exactly two tab-separated fields are used. For example,
            ' "A1<tab>text" gives UBound 1 and is kept, while a line with a third field gives
            ' UBound 2 and is skipped silently.
            If UBound(BB) <> 1 Then Continue Do
            pt.SQL.Add2Transaction("UPDATE pt_t_tetel SET [Termék részletes leírása]='" & pt.SqlT(BB(1)) &
                                "' WHERE [" & cCol & "]='" & pt.SqlT(BB(0)) & "'")

        Loop
        ' If EndTransaction returns False, there is no refresh and no message, but the busy state
        ' is still cleared below.
        If pt.SQL.EndTransaction Then
            Usr_datagridview1.AdatFrissites(False)
            pt_MsgBox.MsgBox("Kész: " & TermékRészletesLeírásánakImportálásaToolStripMenuItem.Text, vbInformation Or vbOKOnly, Me.Text)
        End If
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub VonalkódCímkeNyomtatásaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VonalkódCímkeNyomtatásaToolStripMenuItem.Click
        ' After this call, a grid that still has no selection ends the handler.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' The upper bound is Count - 1, so the array holds exactly one id per selected row.
        Dim tart(Usr_datagridview1.DataGridView1.SelectedRows.Count - 1) As Integer
        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            tart(i) = Usr_datagridview1.GetIDFromSelectedRows(i)
        Next
        TermekCimkenyomtatas2018(tart, Nothing)

    End Sub

    Private Sub cmd_Extra9_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra9.Click
        ' An attachment list is opened only for a current row with a positive id.
        If Not Usr_datagridview1.GetID > 0 Then Exit Sub
        CsatoltFileok(ToolTip1.GetToolTip(sender), "TETEL_CSATOLT_FILE", 0, Usr_datagridview1.GetID)
    End Sub

    Private Sub EgyediBeszállítóiÁrImportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EgyediBeszállítóiÁrImportToolStripMenuItem.Click
        If pt_MsgBox.MsgBox("Az importálás tabulátorral tagolt UTF8 kódolású szöveges állományból lehetséges, ahol az oszlopok ilyen sorendben: Cikkszám, Megnevezés, Eladási ár nettó, Vevő eladási ár nettó. Csak a 'Cikkszám' és a 'Vevő eladási ár nettó' kerül feldolgozása. A létező tételek ára módosításra kerül, az ismeretlenek létre lesznek hozva MB/IMPORT1 csoport alá. Több fájl is kiválasztható!" + vbCrLf + vbCrLf + "Folytatás a fájl(ok) kiválasztásával?", vbQuestion Or vbYesNo, EgyediBeszállítóiÁrImportToolStripMenuItem.Text) = vbNo Then Exit Sub

        Dim frm As OpenFileDialog = New OpenFileDialog
        ' The last folder used is stored under a key built from the menu item name, and each
        ' processed file writes it again.
        frm.InitialDirectory = RegRead(EgyediBeszállítóiÁrImportToolStripMenuItem.Name & "_InitialDirectory")
        frm.Multiselect = True
        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim i As Integer
        Dim ii As Integer
        Dim vsr As IO.StreamReader
        Dim cBB() As String
        Dim lngSorN As Integer
        Dim dtVMO As DataTable
        Dim dtAFA As DataTable
        Dim dtTM As DataTable
        Dim dtTetel As DataTable
        Dim cSql As String
        Dim cSqlTetel As String
        Dim i10Fogas As Integer
        Dim nBeolvasott As Integer
        Dim Q10ek() As Double
        Dim C10ek() As String
        Dim dr() As DataRow
        pt.Dolgozom(Me)
        ' Each chosen file is processed on its own, with a new reader, fresh lookups and its own
        ' SQL buffer.
        For i = 0 To frm.FileNames.Count - 1
            MainStatusz("Fájl feldolgozása (" & frm.FileNames(i) & ") ...")
            RegWrite(EgyediBeszállítóiÁrImportToolStripMenuItem.Name & "_InitialDirectory", System.IO.Path.GetDirectoryName(frm.FileName))
            frm_Main_ref.tsp_ProgressBar.Value = 0
            frm_Main_ref.tsp_ProgressBar.Maximum = SorokSzamaTextfileban(frm.FileName)
            vsr = New IO.StreamReader(frm.FileNames(i))
            lngSorN = 0
            ' These three ids are read once per file and reused by every INSERT: the 'DARAB' unit,
            ' the 27 VAT rate and the 'MB/IMPORT1' group. Each query takes its first row.
            dtVMO = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_mennyisegiegyseg WHERE [Mértékegység] LIKE 'DARAB' LIMIT 1")
            dtAFA = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 LIMIT 1")
            dtTM = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_csoport WHERE [Tétel csoport] LIKE 'MB/IMPORT1' LIMIT 1")
            cSql = ""
            ' Batch size: up to 10000 data lines are read before one bulk SELECT is run for them.
            i10Fogas = 10000
            dr = Nothing
            'Van egy fejléc sor, mielőtt belemenne a Do ciklusba, beolvassuk azt  (Fejléc)
            vsr.ReadLine()
            ' Each pass of this loop reads, looks up and writes one batch.
            Do Until vsr.EndOfStream   'Adatsorok
                ' The arrays are recreated for every batch. C10ek holds the trimmed article
                ' numbers from column 0 and Q10ek holds the prices from column 3, at the same
                ' index.
                ReDim Q10ek(i10Fogas - 1)
                ReDim C10ek(i10Fogas - 1)
                ' The IN list collects every article number in the batch, so existing items are
                ' fetched with one query rather than one per line.
                cSqlTetel = "SELECT [Cikkszám],[id],[Pénznem],[Beszerzési nettó egységár] FROM pt_t_tetel WHERE [Cikkszám] IN ("
                'Első lépésben beolvasok egy 10000-es részletet
                For ii = 1 To i10Fogas
                    ' Only fields 0 and 3 are used, so every data line needs at least four
                    ' tab-separated fields.
                    cBB = Split(vsr.ReadLine(), Microsoft.VisualBasic.vbTab)
                    cSqlTetel += "'" & pt.SqlT(RTrim(cBB(0))) & "',"
                    Q10ek(ii - 1) = pt.Sval(cBB(3))
                    C10ek(ii - 1) = pt.Strim(cBB(0))
                    ' This records how many lines the batch really holds. For example, 25000 data
                    ' lines give batches of 10000, 10000 and 5000.
                    nBeolvasott = ii
                    ' Stopping at end of stream keeps the last, shorter batch from reading past
                    ' the file.
                    If vsr.EndOfStream Then Exit For
                Next
                'Bulk lekérdezés, ami tartalmazza az összes beolvasott 10000-es egységben lévő tétel cikkszámot
                cSqlTetel = cSqlTetel.Substring(0, cSqlTetel.Length - 1) & ")"
                ' dtTetel holds the existing items of the batch. A code with exactly one match
                ' gets an UPDATE, but only when its price differs or its currency is not HUF. Zero
                ' matches, or more than one, lead to an INSERT named 'Alkatrész' in the import
                ' group, set to HUF and active.
                dtTetel = pt.SQL.Sql2DataTable(cSqlTetel)
                'Ciklus a most beolvasott 10000-es részlet tételein
                For ii = 0 To nBeolvasott - 1
                    'Kiválasztjuk a lekérdezés adatai közül a beolvasott cikkszámot
                    dr = dtTetel.Select("Cikkszám='" & C10ek(ii) & "'")
                    'Ha a tétel már létezik
                    If dr.Count = 1 Then
                        'Ha értéktérbeli eltérés történt 
                        If CBool(Sval(Q10ek(ii)) <> dr(0)("Beszerzési nettó egységár") Or
                                dr(0)("Pénznem") <> "HUF") Then
                            'Akkor kiírjuk az UPDATE-t, amivel felülíródik tetel
                            cSql += SQL.SqlForm("UPDATE pt_t_tetel SET " &
                                                "[Pénznem]='HUF'," &
                                                "[Beszerzési nettó egységár]=" & SqlSzam(Sval(Q10ek(ii))) &
                                                " WHERE [id]=" & dr(0)("id").ToString) & ";"
                        End If
                    Else
                        'Ha nem volt ilyen tétel, akkor mindig létrehozzuk az INSERT INTO-t.
                        cSql += SQL.SqlForm("INSERT INTO pt_t_tetel SET " &
                                                "[pt_t_tetel_csoport_id]=" & dtTM.Rows(0)("id") & "," &
                                                "[Megnevezés]='" & "Alkatrész" & "'," &
                                                "[pt_t_mennyisegiegyseg_id]=" & dtVMO.Rows(0)("id") & "," &
                                                "[Szolgáltatás]=FALSE," &
                                                "[Cikkszám]='" & pt.Strim(pt.SqlT(C10ek(ii))) & "'," &
                                                "[Vonalkód]=''," &
                                                "[Beszerzési nettó egységár]=" & pt.SqlSzam(Sval(Q10ek(ii))) & "," &
                                                "[pt_t_afakulcs_id]=" & dtAFA.Rows(0)("id") & "," &
                                                "[Pénznem]='HUF'," &
                                                "[Aktív]=TRUE") & ";"
                    End If

                    ' Statements are collected into one script and run whenever it exceeds 64000
                    ' characters, which limits the number of round trips.
                    If cSql.Length > 64000 Then
                        SQL.SqlScript2Execute(cSql)
                        cSql = ""
                    End If
                Next
                ' Runs whatever is left of the batch, so no statement carries over to the next
                ' batch or file.
                If cSql.Length > 0 Then
                    SQL.SqlScript2Execute(cSql)
                    cSql = ""
                End If
                'Egy 10000-es rész feldolgozása megtörtént és átléptünk a következőre
                lngSorN = lngSorN + i10Fogas
                frm_Main_ref.tsp_ProgressBar.Value = Math.Min(lngSorN, frm_Main_ref.tsp_ProgressBar.Maximum)
                ' Lets the UI process messages between batches while this long loop runs.
                Application.DoEvents()
            Loop
            vsr.Close()
            frm_Main_ref.tsp_ProgressBar.Value = 0
        Next
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox("Kész: " & EgyediBeszállítóiÁrImportToolStripMenuItem.Text, vbInformation Or vbOKOnly, Nothing)
    End Sub

    Private Sub cmb_TetelCsoport_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        Fillgrid()
    End Sub

    Private Sub chk_WebaruhazbanMegjelenik_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Fillgrid()
    End Sub
    ''' <summary>
    ''' Both this handler and CheckedChanged reload the grid, so if both are attached, one click
    ''' reloads it twice.
    ''' </summary>
    Private Sub chk_WebaruhazbanMegjelenik_CheckStateChanged(sender As System.Object, e As System.EventArgs)
        Fillgrid()
    End Sub


    ''' <summary>
    ''' Sets [Készlet minimum] from a file. The columns are found by header name, in any order, and
    ''' other columns are allowed.
    ''' </summary>
    Private Sub MinimumKészletBeállításaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MinimumKészletBeállításaToolStripMenuItem.Click
        Dim cCol As String
        cCol = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor")
        Dim zzz As String = ""
        zzz += "Minimum készlet értékének módosítása import fájl alapján. "
        zzz += "Várt mezők: " & cCol & " és Készlet minimum. "
        zzz += "A fájl UTF-8 kódolású, tabulátorral tagolt kell legyen és tartalmazhat egyéb oszlopokat is, bármilyen sorrendben. "
        zzz += vbCrLf
        zzz += vbCrLf & K(MinimumKészletBeállításaToolStripMenuItem.Text)
        If pt_MsgBox.MsgBox(zzz, vbQuestion Or vbYesNo, Me.Text) = vbNo Then Exit Sub
        Dim frm As New OpenFileDialog

        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        pt.Dolgozom(Me)
        frm_Main_ref.tsp_ProgressBar.Visible = True
        frm_Main_ref.tsp_ProgressBar.Value = 0
        frm_Main_ref.tsp_ProgressBar.Maximum = SorokSzamaTextfileban(frm.FileName)
        ' The file is opened explicitly as UTF-8, matching the format named in the prompt.
        Dim vsr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(frm.FileName, System.Text.Encoding.UTF8)
        Dim lngSorN As Integer = 0
        Dim cBB_Be() As String
        ' -1 means the column has not been found in the header yet.
        Dim lngCikkszamOszlopIndex As Integer = -1
        Dim lngMinimumKeszletOszlopIndex As Integer = -1
        Dim lngHanyTetelModosult As Integer = 0
        Dim lngOsszesen_Modos As Integer = 0
        Do Until vsr.EndOfStream
            ' The bar advances by one for each line read, and the screen is repainted every 50
            ' lines.
            frm_Main_ref.tsp_ProgressBar.Value += 1
            If frm_Main_ref.tsp_ProgressBar.Value Mod 50 = 0 Then
                frm_Main_ref.Refresh()
                Application.DoEvents()
            End If
            lngSorN += 1
            cBB_Be = Split(vsr.ReadLine, Microsoft.VisualBasic.vbTab)
            ' The first line is the header. Each cell is passed through pt.UA, and the
            ' article-number column is the one matching the configured column name. Err.Raise ends
            ' the import when the header has fewer than two columns or a required index stays -1.
            If lngSorN = 1 Then
                'Fejléc sor
                If UBound(cBB_Be) < 1 Then Err.Raise(1, , pt_dic.x("A fájl túl kevés oszlopot tartalmaz."))
                Dim i As Integer
                For i = 0 To UBound(cBB_Be)
                    cBB_Be(i) = pt.UA(cBB_Be(i))
                    If cBB_Be(i) = pt.UA(cCol) Then
                        lngCikkszamOszlopIndex = i
                    ElseIf cBB_Be(i) = pt.UA("") Then
                        lngMinimumKeszletOszlopIndex = i
                    End If
                Next
                If lngMinimumKeszletOszlopIndex = -1 Or lngCikkszamOszlopIndex = -1 Then Err.Raise(1, , pt_dic.x("Egy vagy több kötelező oszlop hiányzik!"))
            Else
                Dim cWhere_CsakCikkszam As String
                Dim wildCH As String = ""
                ' For these two company flags the match is ILIKE with a trailing %, so "AB1" also
                ' updates "AB12". Otherwise the match is exact equality.
                If pt.CegQuaviNix Or pt.CegObnoVik Then
                    cWhere_CsakCikkszam = " ILIKE "
                    wildCH = "%"
                Else
                    cWhere_CsakCikkszam = "="
                End If
                ' One UPDATE per data line, with lngHanyTetelModosult passed last and then added
                ' to the running total shown at the end.
                SQL.Sql2Execute("UPDATE pt_t_tetel SET [Készlet minimum]=" & pt.SqlSzam(Sval(cBB_Be(lngMinimumKeszletOszlopIndex))) & " WHERE [" & cCol & "]" & cWhere_CsakCikkszam & "'" & pt.SqlT(cBB_Be(lngCikkszamOszlopIndex)) & wildCH & "' ", False, , True, , lngHanyTetelModosult)
                lngOsszesen_Modos += lngHanyTetelModosult
            End If
            If lngSorN Mod 100 <> 0 Then Application.DoEvents()
        Loop
        vsr.Close()
        frm_Main_ref.tsp_ProgressBar.Value = 0
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & MinimumKészletBeállításaToolStripMenuItem.Text & vbCrLf & "Módosított sorok száma: " & lngOsszesen_Modos, vbInformation Or vbOKOnly, Me.Text)
    End Sub

    Private Sub cmb_UgyfelSzerzodesDatumMezo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        Fillgrid()
    End Sub
    Private Sub Usr_DatumTolIg1_Load(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva()
        Fillgrid()
    End Sub


    ''' <summary>
    ''' Asks for confirmation with the link's tooltip text, then clears the minimum on every item in
    ''' one statement.
    ''' </summary>
    Private Sub lnk_OsszesTetelMinimumKeszletNullara_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_OsszesTetelMinimumKeszletNullara.LinkClicked
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_OsszesTetelMinimumKeszletNullara)), vbQuestion Or vbYesNo, lnk_OsszesTetelMinimumKeszletNullara.Text) = vbNo Then Exit Sub
        pt.Dolgozom(Me)
        Dim lngModosultTetel As Integer = 0
        ' Only rows with a non-zero minimum are touched, so the reported count is the number of
        ' items actually changed.
        SQL.Sql2Execute("UPDATE pt_t_tetel SET [Készlet minimum]=0 WHERE [Készlet minimum]<>0", , , True, , lngModosultTetel)
        pt.Dolgozom(Me, False)
        ' The format groups digits in threes, so 1234567 is shown as "1 234 567".
        pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & ToolTip1.GetToolTip(lnk_OsszesTetelMinimumKeszletNullara) & vbCrLf &
                         pt_dic.x("Összesen") & " " & Format(lngModosultTetel, "### ### ### ##0") & " " & pt_dic.x("tétel") & ".", vbInformation Or vbOKOnly, lnk_OsszesTetelMinimumKeszletNullara.Text)
    End Sub

    Private Sub usrcmb_TetelCsoport_Load(sender As System.Object, e As System.EventArgs) Handles usrcmb_TetelCsoport.Load

    End Sub

    Private Sub usrcmb_TetelCsoport_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles usrcmb_TetelCsoport.SelectedValueChanged
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Needs at least one selected row. The multiplier form gets this form as fOwner, and any
    ''' result other than None reloads the grid.
    ''' </summary>
    Private Sub EgységesÁrváltoztatásToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EgységesÁrváltoztatásToolStripMenuItem.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim f As New frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap
        f.fOwner = Me
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) <> DialogResult.None Then Usr_datagridview1.AdatFrissites(False)
    End Sub

    ''' <summary>
    ''' For the VAT rate view, active rows with an empty exemption-reason value are tinted
    ''' MistyRose.
    ''' </summary>
    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        ' Any error in this handler, such as a missing column in another view or a header row
        ' index of -1, jumps to L0 and is cleared. Painting then goes on without the tint.
        On Error GoTo L0
        Dim vvv As DataGridView = sender
        Dim row As DataGridViewRow
        row = vvv.Rows(e.RowIndex)
        If cSqlTableName = "pt_v_t_afakulcs" Then
            If pt.Strim(row.Cells("NAV OSZ30 ÁFA mentesség oka érték").Value) = "" Then
                If pt.BVal(row.Cells("Aktív").Value) Then
                    row.DefaultCellStyle.BackColor = Color.MistyRose
                End If
            End If
        End If
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
