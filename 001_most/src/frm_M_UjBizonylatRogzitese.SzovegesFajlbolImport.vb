' Backs the document-entry form with small event handlers and with an import of document lines
' from a UTF-8, tab-separated text file. The import reads the header line to map column names to
' positions and checks that the required columns are present. It then opens a transaction and, for
' each data row, resolves the warehouse, the VAT entry and the item. An item the form cannot find
' is created once the user confirms. Each line is queued as an insert under the header id
' nPt_m_bizonylat_fej_id, and any runtime error outside development mode jumps to HIBA, which
' cancels the transaction.
Imports System.IO
Imports System.Text
Imports Devart.Data.PostgreSql
Imports System.Web.Script.Serialization

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

#Region "Form Események"
    ''' <summary>
    ''' Acts only when the first row of the document-block table has the register-mode flag set. An
    ''' empty InputBox result, as returned on Cancel, leaves the current serial unchanged.
    ''' </summary>
    Private Sub txt_KovetkezoSorszam_DoubleClick(sender As Object, e As System.EventArgs) Handles txt_KovetkezoSorszam.DoubleClick
        ErrorProvider1.Clear()
        If BVal(dtPt_t_bizonylat_tombok.Rows(0).Item("Bizonylatnyilvántartó üzemmód")) Then
            Dim sEredeti As String = InputBox(x("Eredeti bizonylat sorszáma") & ":", x("Eredeti bizonylat sorszáma"), txt_KovetkezoSorszam.Text)
            If sEredeti <> "" Then txt_KovetkezoSorszam.Text = UA(sEredeti, -1)
        End If
    End Sub
    Private Sub lst_CsatoltFajlok_DoubleClick(sender As Object, e As System.EventArgs) Handles lst_CsatoltFajlok.DoubleClick
        ' Opens the selected attachment path with its associated program, and only when an entry
        ' is selected.
        If lst_CsatoltFajlok.Text <> "" Then Process.Start(lst_CsatoltFajlok.Text)
    End Sub
    Private Sub cmb_ElolegVagyVegszamla_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_ElolegVagyVegszamla.SelectedIndexChanged
        ' lLoaded keeps index changes raised during form loading from rebuilding the header or
        ' reading invoices.
        If lLoaded = False Then Exit Sub
        Select Case cmb_ElolegVagyVegszamla.SelectedValue
            Case ElolegVagyVegszamla.ElolegSzamla, ElolegVagyVegszamla.NormalSzamla
                FejlecLetrehozasaVagyModositasa()
            Case ElolegVagyVegszamla.VegSzamla
                'az előlegszámlák hozzáadása
                NemVegszamlazottElolegSzamlakFelolvasasa()
        End Select
    End Sub
#End Region

#Region "Függvények"
    Private Sub SzovegesFilebol()
        ' In development mode no handler is installed, so errors reach the debugger instead of the
        ' HIBA cleanup below.
        If Fejlesztes() = False Then On Error GoTo HIBA
        Dim hiba_szoveg As String = ""

        ' The help text names the article-number, barcode and warehouse columns only when the
        ' matching setting or module 40 is active.
        hiba_szoveg &= "A beolvasáshoz szükséges fájl formátuma UTF8 és tabulátorral tagolt. Csillaggal jelölt kötelező. Vonalkód vagy cikkszám megadása esetén a megnevezéssel szemben elsőbbséget élvez. Ismeretlen tétel esetén megerősítő kérdéssel a tétel létre lesz hozva." & vbCrLf
        hiba_szoveg &= "Oszlopok: "
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "") Then hiba_szoveg &= "Cikkszám, "
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "") Then hiba_szoveg &= "Vonalkód, "
        If VanIlyenModul(40, False) Then hiba_szoveg &= "Raktár elnevezése, "
        hiba_szoveg &= "Tétel megnevezés*, Megjegyzés, Mennyiség*, Nettó egységár*, ÁFA neve* és Pénznem*. " & vbCrLf & vbCrLf & "Folytatás a fájl kiválasztásával?"
        If MsgBox(hiba_szoveg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, SzövegesFájlbólToolStripMenuItem1.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim op As New OpenFileDialog
        Dim sr As StreamReader = Nothing
        op.Filter = "csv (*.csv)|*.csv|Minden fájl (*.*)|*.*"
        op.DefaultExt = "csv"

        ' Each column position stays -1 when the header lacks that name, since IndexOf returns -1,
        ' and later code tests >= 0 or > -1 before reading that cell.
        Dim sor_Vonalkod As Integer = -1
        Dim sor_Cikkszam As Integer = -1
        Dim sor_TetelMegnevezes As Integer = -1
        Dim sor_Megjegyzes As Integer = -1
        Dim sor_Mennyiseg As Integer = -1
        Dim sor_NettoEgysegar As Integer = -1
        Dim sor_AfaNeve As Integer = -1
        Dim sor_Penznem As Integer = -1
        Dim sor_Raktar_elnevezese As Integer = -1
        Dim sor_Tetel_csoport As Integer = -1
        Dim sIdegenAzonosito As String = ""
        Dim dt_afa As DataTable
        Dim sorok As Integer
        Dim sor As Integer
        Dim tetel_csoport_id As Integer = 0
        op.ShowHelp = True
        Dim dt_raktar As DataTable
        Dim raktar_id As Integer = 0
        ' With the warehouse module, the default warehouse id applies to every line unless a
        ' per-row warehouse column overrides it.
        If VanIlyenModul(40, False) Then
            dt_raktar = SQL.Sql2DataTable("SELECT [id] FROM pt_t_raktarak WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
            If dt_raktar.Rows.Count = 0 Then Err.Raise(1, , "Nincs beállítva alapértelmezett raktár a Törzsadatok / Raktárak menüpontban.") : Exit Sub
            raktar_id = dt_raktar.Rows(0).Item("id")
        End If
        If op.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dolgozom(Me, True)
            ugrd_Tetelek.ProgressBar1.Value = 0
            ' The line count plus one bounds the progress bar, which then advances once for each
            ' data row read.
            ugrd_Tetelek.ProgressBar1.Maximum = SorokSzamaTextfileban(op.FileName) + 1
            sr = New StreamReader(op.FileName, System.Text.Encoding.UTF8)
            ' The first line is the header, and trimming its cells lets names with stray spaces
            ' still match the exact, case-sensitive IndexOf lookups below.
            Dim sTomb() As String = Split(sr.ReadLine, vbTab)
            For ia As Integer = 0 To UBound(sTomb)
                sTomb(ia) = Strim(sTomb(ia), "", False)
            Next
            sor_Vonalkod = sTomb.ToList.IndexOf("Vonalkód")
            sor_Cikkszam = sTomb.ToList.IndexOf("Cikkszám")
            sor_TetelMegnevezes = sTomb.ToList.IndexOf("Tétel megnevezés")
            sor_Megjegyzes = sTomb.ToList.IndexOf("Megjegyzés")
            sor_Mennyiseg = sTomb.ToList.IndexOf("Mennyiség")
            sor_NettoEgysegar = sTomb.ToList.IndexOf("Nettó egységár")
            ' Accepts an alternative header name for the net unit price when the primary one is
            ' absent.
            If sor_NettoEgysegar = -1 Then sor_NettoEgysegar = sTomb.ToList.IndexOf("Nettó egységár ügyfélre")
            sor_AfaNeve = sTomb.ToList.IndexOf("ÁFA neve")
            sor_Penznem = sTomb.ToList.IndexOf("Pénznem")
            sor_Raktar_elnevezese = sTomb.ToList.IndexOf("Raktár elnevezése")
            sor_Tetel_csoport = sTomb.ToList.IndexOf("Tétel csoport")
            If sor_TetelMegnevezes = -1 Then Err.Raise(1, , "Tétel megnevezés megadása a fájlban kötelező!")
            If sor_Vonalkod = -1 And sor_Cikkszam = -1 And sor_TetelMegnevezes = -1 Then Err.Raise(1, , "Vonalkód, Cikkszám vagy Tétel megnevezés megadása a fájlban kötelező!")
            If sor_Penznem = -1 Then Err.Raise(1, , "Pénznem oszlop a fájlban kötelező!")
            If sor_AfaNeve = -1 Then Err.Raise(1, , "ÁFA neve oszlop a fájlban kötelező!")
            If sor_Mennyiseg = -1 Then Err.Raise(1, , "Mennyiség oszlop a fájlban kötelező!")
            If sor_NettoEgysegar = -1 Then Err.Raise(1, , "Nettó egységár oszlop a fájlban kötelező!")
            ' sorok counts imported lines and becomes their Sorrend, while sor tracks the physical
            ' file line (header = 1) for error messages.
            sorok = 0
            SQL.BeginTransaction(SzövegesFájlbólToolStripMenuItem1.Text, System.Data.IsolationLevel.ReadCommitted, Nothing)
            sor = 1
            Do Until sr.EndOfStream
                ugrd_Tetelek.ProgressBar1.Increment(1)
                ' Repaints and pumps messages only every tenth row, keeping the UI responsive
                ' without slowing the loop on each row.
                If ugrd_Tetelek.ProgressBar1.Value Mod 10 = 0 Then
                    Refresh()
                    Application.DoEvents()
                End If
                ' A row with fewer cells than a mapped column position makes the index access
                ' fail, which lands in HIBA with that row's number.
                sTomb = Split(sr.ReadLine, vbTab)
                sor += 1
                If sor_Raktar_elnevezese >= 0 Then
                    ' The warehouse name is matched case-insensitively with ILIKE, and an unknown
                    ' name stops the whole import.
                    Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [Raktár elnevezése] ILIKE '" & SqlT(sTomb(sor_Raktar_elnevezese), -1, -1) & "' LIMIT 1", False, Nothing)
                    If dt.Rows.Count = 0 Then Err.Raise(1, , "Raktár nem található: '" & sTomb(sor_Raktar_elnevezese) & "'. Sor=" & sor)
                    raktar_id = dt.Rows(0).Item("id")
                End If
                ' Rows whose quantity evaluates to zero are skipped and not counted, so Sorrend
                ' stays consecutive: quantities 2, 0, 5 give Sorrend 1 and 2.
                If Sval(sTomb(sor_Mennyiseg)) <> 0 Then
                    sorok += 1
                    ' VAT is matched by exact name, and its rate and id feed both item creation
                    ' and the line's computed values.
                    dt_afa = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve]='" & SqlT(sTomb(sor_AfaNeve), -1, -1) & "' LIMIT 1", False, Nothing)
                    If dt_afa.Rows.Count = 0 Then Err.Raise(1, , "Ismeretlen ÁFA elnevezés: " & sTomb(sor_AfaNeve) & ", sor=" & sor) : Exit Sub
                    ' Item lookup runs in precedence order: article number, then barcode, then
                    ' name. Each later stage runs only while dt_tetel is still Nothing, and an
                    ' empty cell skips its stage.
                    Dim dt_tetel As DataTable = Nothing
                    If IsNothing(dt_tetel) And sor_Cikkszam > -1 Then
                        If Strim(sTomb(sor_Cikkszam), "", False) <> "" Then
                            ' The article number is upper-cased and matched with LIKE against
                            ' active items only, joined with the unit table.
                            dt_tetel = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel LEFT JOIN pt_t_mennyisegiegyseg ON pt_t_mennyisegiegyseg.[id]=pt_t_tetel.[pt_t_mennyisegiegyseg_id] WHERE [Cikkszám] LIKE '" & SqlT(UCase(sTomb(sor_Cikkszam)), -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
                            If dt_tetel.Rows.Count = 0 Then dt_tetel = Nothing
                        End If
                    End If
                    If IsNothing(dt_tetel) And sor_Vonalkod > -1 Then
                        If Strim(sTomb(sor_Vonalkod), "", False) <> "" Then
                            ' Matches the barcode column case-insensitively or any condition built
                            ' by VonalkodokSzerintTetelId, restricted to active items.
                            dt_tetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE ([Vonalkód] ILIKE '" & SqlT(sTomb(sor_Vonalkod), -1, -1) & "' OR " & VonalkodokSzerintTetelId(sTomb(sor_Vonalkod), "id") & ") AND [Aktív]=TRUE LIMIT 1", False, Nothing)
                            If dt_tetel.Rows.Count = 0 Then dt_tetel = Nothing
                        End If
                    End If
                    If IsNothing(dt_tetel) Then
                        ' LIMIT 2 is enough to detect ambiguity: two hits raise an error, one hit
                        ' is used, none leads to creation.
                        dt_tetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [Megnevezés] ILIKE '" & SqlT(sTomb(sor_TetelMegnevezes), -1, -1) & "' AND [Aktív]=TRUE LIMIT 2", False, Nothing)
                        If dt_tetel.Rows.Count = 2 Then Err.Raise(1, , "A megnevezés alapján nem egyértelmű a tétel, mert az többször is szerepel a törzsben: " & sTomb(sor_TetelMegnevezes))
                    End If
                    If dt_tetel.Rows.Count = 0 Then
                        ' The confirmation is asked once, and because the flag is a form field a
                        ' Yes also covers later missing items and later imports on this form.
                        If lMarValaszoltIgennelTetelLetrehozasaraImportkor = False Then
                            Dim hiba_szoveg2 As String = ""
                            hiba_szoveg2 &= "Tétel nem található vagy az nem Aktív!" & vbCrLf
                            If sor_Cikkszam > -1 Then hiba_szoveg2 &= "Cikkszám=" & sTomb(sor_Cikkszam) & vbCrLf
                            If sor_Vonalkod > -1 Then hiba_szoveg2 &= "Vonalkód=" & sTomb(sor_Vonalkod) & vbCrLf
                            hiba_szoveg2 &= "Megnevezés=" & sTomb(sor_TetelMegnevezes) & vbCrLf
                            hiba_szoveg2 &= "Folytatás a tétel létrehozásával minden hiányzó tétel esetében?"
                            If MsgBox(hiba_szoveg2, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                                lMarValaszoltIgennelTetelLetrehozasaraImportkor = True
                            Else
                                Err.Raise(1, , "A művelet ismeretlen tétel miatt megszakítva.")
                            End If
                        End If
                        Dim tetel_id As Integer = 0
                        ' New items get the default quantity unit, which must exist or the import
                        ' stops.
                        Dim dt_mennyisegi_egyseg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
                        If dt_mennyisegi_egyseg.Rows.Count = 0 Then Err.Raise(1, , "Nincs beállítva alapértelmezett mennyiségi egység.")
                        ' Reset for each created item so a previous row's group does not carry
                        ' over to an item whose group cell is empty.
                        tetel_csoport_id = 0
                        If sor_Tetel_csoport > -1 Then
                            If Strim(sTomb(sor_Tetel_csoport), "", False) <> "" Then
                                tetel_csoport_id = Megnevezes2Id(sTomb(sor_Tetel_csoport), "pt_t_tetel_csoport", "Tétel csoport", "id", False, False)
                                If tetel_csoport_id <= 0 Then Err.Raise(1, , "Tételcsoport nem taláható: " & sTomb(sor_Tetel_csoport))
                            End If
                        End If
                        ' For a new item, the file's comment column becomes the item's note.
                        If sor_Megjegyzes >= 0 Then sIdegenAzonosito = Strim(sTomb(sor_Megjegyzes), "", False) Else sIdegenAzonosito = ""
                        Dim nett_egysegar As Double = Sval(sTomb(sor_NettoEgysegar))
                        ' The gross sale price is derived with Brutto from the net price and the
                        ' VAT rate. The next statement re-reads by tetel_id, so this call is
                        ' relied on to fill tetel_id with the new row's id.
                        SQL.Sql2Execute("INSERT INTO pt_t_tetel SET [Megnevezés]='" & SqlT(sTomb(sor_TetelMegnevezes), -1, -1) & "',[Tétel megjegyzés]='" & SqlT(sIdegenAzonosito, -1, -1) & "',[pt_t_tetel_csoport_id]=" & tetel_csoport_id & ",[pt_t_mennyisegiegyseg_id]=" & dt_mennyisegi_egyseg.Rows(0).Item("id") & "," &
                             "[Eladási nettó egységár]=" & SqlSzam(nett_egysegar, False) & "," &
                             "[Eladási bruttó egységár]=" & SqlSzam(Brutto(nett_egysegar, dt_afa.Rows(0).Item("ÁFA kulcs")), False) & "," &
                             "[pt_t_afakulcs_id]=" & dt_afa.Rows(0).Item("id") & "," &
                             "[Pénznem]='" & SqlT(sTomb(sor_Penznem), -1, -1) & "'" &
                             "", False, tetel_id, True, 60, -1, "", "id")
                        ' Re-reading through the view gives a created item the same columns, such
                        ' as unit name and barcode, as a found one, so the line insert below works
                        ' for both.
                        dt_tetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & tetel_id & " LIMIT 1", False, Nothing)
                    End If
                    ' The line copies the item's master data but takes quantity and net unit price
                    ' from the file. Net value is price times quantity, and VAT and gross derive
                    ' from it with the row's rate: 3 × 1000 gives net 3000. Quantity goes to
                    ' SqlSzam as the raw cell text, while prices pass through Sval first. The
                    ' insert is only queued in the transaction, not run immediately.
                    SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=" & SqlSzam(sorok, False) & ",[Forrás pt_t_raktarak_id]=" & raktar_id & ",[Kedvezmény szövege]='',[Kedvezmény százalék]=0,[Főkönyvi szám]='',[Tétel megnevezés elsődleges]='',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[Egységsúly]=" & SqlSzam(dt_tetel.Rows(0).Item("Egységsúly"), False) & "," &
                    "[Besorolási szám]='" & SqlT(dt_tetel.Rows(0).Item("Besorolási szám"), -1, -1) & "',[Vonalkód]='" & SqlT(dt_tetel.Rows(0).Item("Vonalkód"), -1, -1) & "',[Cikkszám]='" & SqlT(dt_tetel.Rows(0).Item("Cikkszám"), -1, -1) & "',[EDI kód]='" & SqlT(dt_tetel.Rows(0).Item("EDI kód"), -1, -1) & "',[Közvetített szolgáltatás]='" & BVal(dt_tetel.Rows(0).Item("Közvetített szolgáltatás")) & "',[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]='',[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & dt_tetel.Rows(0).Item("id") & "," &
                    "[Tétel megnevezés]='" & SqlT(dt_tetel.Rows(0).Item("Megnevezés"), -1, -1) & "'," &
                    "[Megjegyzés]='" & SqlT(dt_tetel.Rows(0).Item("Tétel megjegyzés"), -1, -1) & "'," &
                    "[Mértékegység]='" & SqlT(dt_tetel.Rows(0).Item("Mértékegység"), -1, -1) & "'," &
                    "[pt_t_mennyisegiegyseg_id]=" & dt_tetel.Rows(0).Item("pt_t_mennyisegiegyseg_id") & "," &
                    "[Mennyiség]=" & SqlSzam(sTomb(sor_Mennyiseg), False) & "," &
                    "[Tétel nettó egységár]=" & SqlSzam(Sval(sTomb(sor_NettoEgysegar)), False) & "," &
                    "[Tétel bruttó egységár]=" & SqlSzam(Brutto(Sval(sTomb(sor_NettoEgysegar)), dt_afa.Rows(0).Item("ÁFA kulcs")), False) & "," &
                    "[Tétel nettó érték]=" & SqlSzam(Sval(sTomb(sor_NettoEgysegar)) * Sval(sTomb(sor_Mennyiseg)), False) & "," &
                    "[Tétel ÁFA érték]=" & SqlSzam(Afa(Sval(sTomb(sor_NettoEgysegar)) * Sval(sTomb(sor_Mennyiseg)), dt_afa.Rows(0).Item("ÁFA kulcs")), False) & "," &
                    "[Tétel bruttó érték]=" & SqlSzam(Brutto(Sval(sTomb(sor_NettoEgysegar)) * Sval(sTomb(sor_Mennyiseg)), dt_afa.Rows(0).Item("ÁFA kulcs")), False) & "," &
                    "[pt_t_afakulcs_id]=" & dt_afa.Rows(0).Item("id") & "," &
                    "[ÁFA kulcs]=" & SqlSzam(dt_afa.Rows(0).Item("ÁFA kulcs"), False) & "," &
                    "[ÁFA neve]='" & SqlT(dt_afa.Rows(0).Item("ÁFA neve"), -1, -1) & "' " &
                    "", -1, -1, False, "id")
                End If
            Loop
            ' After the last row the reader is closed and the transaction is ended, then the grid
            ' reloads the lines.
            sr.Close()
            SQL.EndTransaction()
            ugrd_Tetelek.ProgressBar1.Value = 0
            TeteleketMutat(True)
            Dolgozom(Me, False)
        End If
        Exit Sub
HIBA:
        ' Cleanup resets the progress bar, closes the reader if it was opened, and cancels the
        ' transaction so no queued line is kept. The message reports sor, the last file line read.
        ugrd_Tetelek.ProgressBar1.Value = 0
        If IsNothing(sr) = False Then sr.Close()
        SQL.CancelTransaction()
        Dolgozom(Me, False)
        HibaUz(x("Importálás nem sikerült. Sor=" & sor & "."), Err.GetException, False, False, False, "")
    End Sub
#End Region

End Class
