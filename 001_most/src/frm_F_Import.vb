' Copies data from a user-chosen Access .mdb file into the application's own database, then
' restarts the application. The source is read through the form's shared ADODB connection cn and
' command cmd, and the target is written through the pt.SQL helpers. AdatallomanyTartalma opens
' cn, shows a summary of the source, asks for confirmation and closes cn again. cmd_Rendben_Click
' then reopens cn and runs the copy in a fixed order: a company row, currency/bank rows, items
' with optional opening stock per currency, payment modes and partners, and finally three document
' types per currency through Bizonylatimport. Bizonylatimport depends on state the click handler
' sets first: rsfelhasznaloAdatok, nPt_t_cegadatok_id and an open cn.
Imports System.IO

Public Class frm_F_Import
    ''' <summary>
    ''' Shared source connection. It is opened only when its State is not 1 (adStateOpen). It is
    ''' closed by AdatallomanyTartalma and again near the end of the import.
    ''' </summary>
    Dim cn As New ADODB.Connection
    ''' <summary>
    ''' Shared command bound to cn. Its CommandText is overwritten before nearly every source query,
    ''' including the queries inside Bizonylatimport and PenznemekImportalasa.
    ''' </summary>
    Dim cmd As New ADODB.Command
    ''' <summary>
    ''' Hidden RichTextBox reused by Txt2Rtf. Its Text is replaced on each call, so it never carries
    ''' content from one document to the next.
    ''' </summary>
    Dim rtb As RichTextBox = New RichTextBox()
    ''' <summary>
    ''' Id of the pt_t_cegadatok row inserted at the start of cmd_Rendben_Click. It is written into
    ''' stock movement headers and document headers. It stays 0 until that insert hands back an id.
    ''' </summary>
    Private nPt_t_cegadatok_id As Int32 = 0
    ''' <summary>
    ''' Newest FelhasznaloAdatok row of the source, read in cmd_Rendben_Click. Bizonylatimport reads
    ''' its letter, numbering and copy-count fields, so it must be set before any Bizonylatimport
    ''' call.
    ''' </summary>
    Private rsfelhasznaloAdatok As ADODB.Recordset
    ''' <summary>
    ''' Used first as a per-row lookup while payment modes are copied. It is then set to Nothing, so
    ''' AlapertelmezettFizetesiModId reloads the whole table, including the rows just inserted.
    ''' </summary>
    Dim dtPt_t_fizetesimod As DataTable

    Private Sub frm_F_Import_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' cmd_Rendben_Click sets this pt flag to True before it builds its SQL and does not clear
        ' it on its early-exit path. Resetting it when the form closes keeps it from staying True
        ' after this form is gone.
        pt.lSqlT_KezdoEsZaroIdezojeleketVagjaLe = False
    End Sub
    Private Sub frm_F_Import_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Runs each time the form becomes visible, so the defaults below are rebuilt on every showing,
    ''' not just once.
    ''' </summary>
    Private Sub frm_F_Import_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.TabPage1.Text = Me.Text
            ' The default source path sits under the 32-bit Program Files folder. It is copied
            ' into the text box only when the file is actually there; otherwise the box keeps its
            ' previous text.
            Dim cAdatbazisHelye = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\ZaldaVik\Számlázó Program\szamlazo.mdb"
            If File.Exists(cAdatbazisHelye) Then
                txt_Adatallomanyneve.Text = cAdatbazisHelye
            End If
            ' The import builds SQL with cmb_Raktar.SelectedValue as a pt_t_raktarak [id], so the
            ' [id] column here is expected to become the item value. Only rows with [Aktív] set
            ' are offered.
            Call pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY [Raktár elnevezése]", cmb_Raktar, Nothing, False, "", "Összes")
            ' The currency items carry a constant 0 as value; only their text is used later. Both
            ' PenznemekImportalasa and the document filters treat index 0 as "no currency filter",
            ' so selecting it makes the default unfiltered.
            Call pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak ", cmb_Penznem, Nothing, True, "", "Összes")
            Me.cmb_Penznem.SelectedIndex = 0
            ' The date filter starts at today but unchecked. No date restriction applies until the
            ' user ticks the picker.
            Me.dtp_Tol.Value = Now()
            Me.dtp_Tol.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a file dialog positioned at the folder and name already in the text box, limited to
    ''' *.mdb files.
    ''' </summary>
    Private Sub lnk_Kivalasztas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Kivalasztas.LinkClicked
        Dim ofCim As New OpenFileDialog
        ' The Path calls throw when the text is not a usable path, for example when it holds
        ' invalid characters. The empty Catch lets the dialog open with its default folder
        ' instead.
        Try
            ofCim.FileName = System.IO.Path.GetFileName(Me.txt_Adatallomanyneve.Text)
            ofCim.InitialDirectory = System.IO.Path.GetDirectoryName(Me.txt_Adatallomanyneve.Text)
        Catch ex As Exception

        End Try

        ofCim.Filter = "*.mdb|*.mdb"

        ' Only an OK result replaces the path; cancelling keeps the old text.
        If ofCim.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_Adatallomanyneve.Text = ofCim.FileName
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole import. Stops early when stock is requested without a warehouse, or when
    ''' AdatallomanyTartalma does not return Yes. On success it ends by restarting the application,
    ''' so the form is never re-enabled on that path. Early exits jump to Kilep, which restores the
    ''' controls.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim nMennyisegiegyseg_akt As Int32
        Dim nAfaKulcsId_akt As Int32
        Dim nUgyfelId_akt As Int32
        Dim dt As DataTable
        Call ErrorProvider1.Clear()
        Dim nSorCounter As Integer = 0
        ' Stock import writes the warehouse id into movement headers and stock changes, so a
        ' warehouse must be selected whenever that option is ticked.
        If chk_MennyisegeketIs.CheckState = CheckState.Checked Then
            If cmb_Raktar.SelectedIndex < 0 Then
                Call pt.SetError(cmb_Raktar, ErrorProvider1, "Nincs kiválasztva raktár.")
                Exit Sub
            End If
        End If
        ' AdatallomanyTartalma returns None when the file is missing or unreadable, so only an
        ' explicit Yes from the user reaches the import.
        If AdatallomanyTartalma(MsgBoxStyle.YesNo + MsgBoxStyle.Question) = Windows.Forms.DialogResult.Yes Then
            pt.lSqlT_KezdoEsZaroIdezojeleketVagjaLe = True
            ' The loops below call Application.DoEvents, which keeps processing clicks. Disabling
            ' the buttons and groups prevents a second import from starting while one is running.
            cmd_Megsem.Enabled = False
            cmd_Rendben.Enabled = False
            Label21.Enabled = False
            Label22.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ' The file is checked again because it may have been moved or deleted after the
            ' confirmation dialog was shown.
            If File.Exists(txt_Adatallomanyneve.Text) = False Then
                Call pt.SetError(txt_Adatallomanyneve, ErrorProvider1, "A fájl nem elérhető!")
                GoTo Kilep
            End If
            '--- Adatállományhoz kapcsolódás. Csak egyszer kapcsolódunk, amennyiben már kapcsolódtunk. ---
            pt.Dolgozom(Me, True)
            ' AdatallomanyTartalma closed cn just before this point, so in practice the connection
            ' is reopened here with the Access ODBC driver and the chosen file as DBQ.
            If cn.State <> 1 Then
                cn.ConnectionString = ("DRIVER=Microsoft Access Driver (*.mdb);DBQ=" & txt_Adatallomanyneve.Text & ";password=YOUR_DB_PASSWORD")
                cn.Open()
                cmd.ActiveConnection = cn
            End If
            Dim rs As ADODB.Recordset = New ADODB.Recordset

            ' The newest row by id is taken as the source's own company data. When its [Név]
            ' equals a fixed value, the import is refused and control jumps to Kilep.
            cmd.CommandText = "SELECT TOP 1 * FROM FelhasznaloAdatok ORDER BY id DESC"

            Dim rsElsoAdatok As ADODB.Recordset = cmd.Execute
            If pt.Strim(rsElsoAdatok.Fields("Név").Value, "", False) = "Példa Kft." Then
                Call pt.Dolgozom(Me, False)
                Call pt_MsgBox.MsgBox("Bemutató szoftverből nem lehet adatokat importálni!", MsgBoxStyle.Exclamation, Me.Text)
                GoTo Kilep
            End If
            Dim cEredetiAdoszam As String = pt.SLeft(pt.Strim(rsElsoAdatok.Fields("Adószám").Value, "", False), 8)


            ' The same newest row is fetched again into the form field, because Bizonylatimport
            ' reads it later, after this local recordset is no longer in scope.
            cmd.CommandText = "SELECT TOP 1 * FROM FelhasznaloAdatok ORDER BY [ID] DESC"
            rsfelhasznaloAdatok = cmd.Execute
            ' Inserts a new pt_t_cegadatok row from the source company fields, with a fixed
            ' country value. The new id comes back through the last argument into
            ' nPt_t_cegadatok_id. No existing row is looked up first.
            Call pt.SQL.Sql2Execute("INSERT INTO pt_t_cegadatok SET [Név]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Név").Value) & "',[Adószám]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Adószám").Value) & "',[Adószám közösségi]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("EU Adószám").Value) & "',[Székhely helység]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Város").Value) & "',[Székhely irányítószám]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Irányítószám").Value) & "',[Székhely cím]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Cím").Value) & "',[Székhely ország]='" & pt.SqlT("Magyarország") & "',[EV nyilvántartási szám]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("EV igazolvány száma").Value) & "',[Cégjegyzék szám]='" & pt.SqlT(rsfelhasznaloAdatok.Fields("Cégjegyzék száma").Value) & "'", False, nPt_t_cegadatok_id)

            ' These dash strings act as "nothing cached yet". The first source row's [ÁFA neve]
            ' and [Mennyiségi egység] differ from them, which triggers the first lookup.
            Dim cAfaNeve_akt As String = "-----------"
            Dim cMennyisegiegyseg_akt As String = "---------"
            ' Per-currency stock state. The header id and totals are refilled for each currency
            ' pass. The number and sequence keep the values assigned in the previous pass until
            ' they are reassigned.
            Dim nRaktarmozgasFejId_akt As Int32 = 0
            Dim cRaktarmozgasFejBizonylatSorszama_akt As String = ""
            Dim nRaktarmozgasFejSorszam_akt As Int32 = 0
            Dim nMegnevezesId_akt As Int32 = 0
            Dim dEgysegar_akt As Double = 0
            Dim dEgysegarBrutto_akt As Double = 0
            Dim dNetto_akt As Double = 0
            Dim dAfaErteke_akt As Double = 0
            Dim dBrutto_akt As Double = 0
            Dim nOsszesNettoErtek As Double = 0
            Dim nOsszesAfaErtek As Double = 0
            Dim nOsszesBruttoErtek As Double = 0
            Dim nArfolyam As Double = 0
            Dim nOsszesNettoErtekArfolyammal As Double = 0
            Dim nOsszesBruttoErtekArfolyammal As Double = 0
            Dim nBeszurtTetelekSzama As Int32 = 0

            '--------- Pénznemek adatainak importálása ----------
            Call PenznemekImportalasa()

            ' Items are processed one currency at a time. When quantities are also requested, each
            ' currency gets its own stock movement header.
            If chk_t_tetelek.CheckState = CheckState.Checked Then
                '--------- A teljes raktármozgás fejadatok adatainak feltöltése ---------- 
                cmd.CommandText = "SELECT DISTINCT [Pénznem] FROM PT_T_TeteltorzsEsKeszlet"
                ' One outer pass per distinct [Pénznem] value in the source item table.
                Dim rsTetelPenznemek As ADODB.Recordset = cmd.Execute
                nBeszurtTetelekSzama = 0
                Do While rsTetelPenznemek.EOF = False
                    If chk_MennyisegeketIs.CheckState = CheckState.Checked Then
                        ' Loads the selected warehouse row only to copy its address into the
                        ' header. Rows(0) relies on the selected id existing in pt_t_raktarak.
                        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & cmb_Raktar.SelectedValue)
                        nOsszesNettoErtek = 0
                        nOsszesAfaErtek = 0
                        nOsszesBruttoErtek = 0
                        nArfolyam = 0
                        nOsszesNettoErtekArfolyammal = 0
                        nOsszesBruttoErtekArfolyammal = 0
                        ' The header is inserted before its lines because each line needs its id,
                        ' returned into nRaktarmozgasFejId_akt. The number and sequence written
                        ' here are provisional. The UPDATE after the line loop overwrites them, or
                        ' the DELETE removes the header. From the second currency onward they
                        ' still hold the previous pass's values.
                        Call pt.SQL.Sql2Execute(
                                "INSERT INTO pt_raktar_mozgas_fej SET [Kelt]='" & pt.SQL.SqlDatum(pt.Snow(False, False), False, False) & "',[Alap pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & "," & "[Alap raktár címe]='" & pt.SqlT(dt.Rows(0).Item("Raktár címe")) & "'," & "[Irány]=1," & "[Partner pt_t_ugyfel_id]=0," & "[Partner ügyfél neve]=''," & "[Partner pt_t_raktarak_id]=0," & "[Partner raktár címe]=''," & "[Pénznem]='" & pt.SqlT(pt.Strim(rsTetelPenznemek.Fields("Pénznem").Value)) & "'," & "[Bizonylat sorszáma]='" & pt.SqlT(cRaktarmozgasFejBizonylatSorszama_akt) & "'," & "[Sorszám]=" & nRaktarmozgasFejSorszam_akt & "," & "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," & "[pt_t_cegadatok_id]=" & nPt_t_cegadatok_id & "," & "[Bizonylat megjegyzés]='" & "Adatátvétel Számlázó Program és Házipénztár Programból." & "'",
                                False, nRaktarmozgasFejId_akt)
                    End If

                    ' A client-side cursor is used so that RecordCount is known before the loop;
                    ' with a forward-only server cursor ADO reports -1. The same rs object is
                    ' closed at the end of each pass and reopened here.
                    cmd.CommandText = "SELECT * FROM PT_T_TeteltorzsEsKeszlet WHERE [Pénznem]='" & pt.SqlT(rsTetelPenznemek.Fields("Pénznem").Value) & "'"
                    rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    rs.Open(cmd)
                    Usr_ProgressBar1.Start(rs.RecordCount)
                    Do While rs.EOF = False
                        Call Usr_ProgressBar1.Lepj()

                        ' The [ÁFA neve] lookup runs only when the name changes from the previous
                        ' row; otherwise nAfaKulcsId_akt is reused. The match is a prefix LIKE, so
                        ' an existing name "A (x)" satisfies a source name "A". When nothing
                        ' matches, a new row is inserted and its id returned.
                        If cAfaNeve_akt <> pt.Strim(rs.Fields("ÁFA neve").Value) Then
                            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve] LIKE '" & pt.SqlT(rs.Fields("ÁFA neve").Value) & "%' LIMIT 1")
                            If dt.Rows.Count = 0 Then
                                Call pt.SQL.Sql2Execute("INSERT INTO pt_t_afakulcs SET [ÁFA kulcs]=" & pt.SqlSzam(rs.Fields("ÁFA kulcs").Value) & "," & "[ÁFA neve]='" & pt.SqlT(rs.Fields("ÁFA neve").Value) & "'," & "[Megjegyzés]=''", False, nAfaKulcsId_akt)
                            Else
                                nAfaKulcsId_akt = dt.Rows(0).Item("id")
                            End If
                            cAfaNeve_akt = pt.Strim(rs.Fields("ÁFA neve").Value)
                        End If


                        ' nSorCounter keeps counting across all currency passes and later across
                        ' partners. Every 100th row calls DoEvents, which keeps the window
                        ' repainting.
                        nSorCounter = nSorCounter + 1
                        If nSorCounter Mod 100 = 0 Then
                            Application.DoEvents()
                        End If
                        ' Same caching scheme for units, but with an exact name match. New units
                        ' are inserted with [Csak egész lehet] set to FALSE.
                        If cMennyisegiegyseg_akt <> pt.Strim(rs.Fields("Mennyiségi egység").Value) Then
                            dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_mennyisegiegyseg WHERE [Mértékegység]='" & pt.SqlT(rs.Fields("Mennyiségi egység").Value) & "'")
                            If dt.Rows.Count = 0 Then
                                Call pt.SQL.Sql2Execute("INSERT INTO pt_t_mennyisegiegyseg SET [Csak egész lehet]=FALSE, [Mértékegység]='" & pt.SqlT(rs.Fields("Mennyiségi egység").Value) & "'", False, nMennyisegiegyseg_akt)
                            Else
                                nMennyisegiegyseg_akt = dt.Rows(0).Item("id")
                            End If
                            cMennyisegiegyseg_akt = pt.Strim(rs.Fields("Mennyiségi egység").Value)
                        End If

                        ' Items are matched by exact [Megnevezés]. Existing items are left
                        ' unchanged and only unknown names are inserted. [Szolgáltatás] becomes
                        ' TRUE only when the source text is exactly "Igen".
                        dt = pt.SQL.Sql2DataTable("SELECT id FROM pt_t_tetel WHERE [Megnevezés]='" & pt.SqlT(rs.Fields("Tétel megnevezése").Value) & "'")
                        If dt.Rows.Count = 0 Then
                            Dim cCikkszam As String = CikkszamOlvas(rs)
                            Call pt.SQL.Sql2Execute("INSERT INTO pt_t_tetel SET [Megnevezés]='" & pt.SqlT(rs.Fields("Tétel megnevezése").Value) & "',[pt_t_mennyisegiegyseg_id]=" & nMennyisegiegyseg_akt & ",[Szolgáltatás]=" & IIf(pt.SqlT(rs.Fields("Szolgáltatás").Value) = "Igen", "TRUE", "FALSE") & "," & "[Besorolási szám]='" & pt.SqlT(rs.Fields("VTSZ").Value) & "'," & "[Cikkszám]='" & pt.SqlT(cCikkszam) & "'," & "[Vonalkód]='" & pt.SqlT(rs.Fields("Vonalkód").Value) & "'," & "[Beszerzési nettó egységár]=" & pt.SqlSzam(rs.Fields("Beszerzési egységár").Value) & "," & "[Eladási nettó egységár]=" & pt.SqlSzam(rs.Fields("Eladási egységár").Value) & "," & "[Eladási bruttó egységár]=" & pt.SqlSzam(rs.Fields("Eladási egységár bruttó").Value) & "," & "[pt_t_afakulcs_id]=" & nAfaKulcsId_akt & "," & "[Pénznem]='" & pt.SqlT(rs.Fields("Pénznem").Value) & "'," & "[Aktív]=TRUE",
                            False, nMegnevezesId_akt)
                        Else
                            nMegnevezesId_akt = dt.Rows(0).Item("id")
                        End If

                        ' Line values are based on the purchase unit price. Example: price 100,
                        ' quantity 3, [ÁFA kulcs] 27 gives net 300. If pt.Brutto returns 381 for
                        ' (300, 27), the [ÁFA] part is 81.
                        If chk_MennyisegeketIs.CheckState = CheckState.Checked Then
                            dEgysegar_akt = pt.Sval(rs.Fields("Beszerzési egységár").Value)
                            dEgysegarBrutto_akt = pt.Brutto(dEgysegar_akt, pt.Sval(rs.Fields("ÁFA kulcs").Value))
                            dNetto_akt = pt.Sval(rs.Fields("Mennyiség").Value) * dEgysegar_akt
                            dBrutto_akt = pt.Brutto(dNetto_akt, pt.Sval(rs.Fields("ÁFA kulcs").Value))
                            dAfaErteke_akt = dBrutto_akt - dNetto_akt
                            ' Only positive quantities create a movement line and count toward the
                            ' header. Rows with zero or negative stock still get their item
                            ' created above.
                            If pt.Sval(rs.Fields("Mennyiség").Value) > 0 Then
                                nBeszurtTetelekSzama = nBeszurtTetelekSzama + 1
                                nOsszesNettoErtek = nOsszesNettoErtek + dNetto_akt
                                nOsszesAfaErtek = nOsszesAfaErtek + dAfaErteke_akt
                                nOsszesBruttoErtek = nOsszesBruttoErtek + dBrutto_akt
                                ' All rows in one pass share a currency because of the WHERE
                                ' filter. For HUF, nArfolyam therefore ends equal to the number of
                                ' inserted lines; for any other currency it ends at 0. The final
                                ' UPDATE of this method later sets [Árfolyam] to 1 on HUF headers.
                                If pt.UA(rs.Fields("Pénznem").Value, -1) = "HUF" Then
                                    nArfolyam = nArfolyam + 1
                                    nOsszesNettoErtekArfolyammal = nOsszesNettoErtek
                                    nOsszesBruttoErtekArfolyammal = nOsszesBruttoErtek
                                Else
                                    nArfolyam = 0
                                    nOsszesNettoErtekArfolyammal = 0
                                    nOsszesBruttoErtekArfolyammal = 0
                                End If
                                '--------- A teljes raktármozgás tétel adatainak feltöltése ----------
                                Call pt.SQL.Sql2Execute("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & nRaktarmozgasFejId_akt & "," & "[Tétel megnevezés]='" & pt.SqlT(rs.Fields("Tétel megnevezése").Value) & "'," & "[pt_t_tetel_id]=" & nMegnevezesId_akt & "," & "[Mértékegység]='" & pt.SqlT(cMennyisegiegyseg_akt) & "'," & "[Mennyiség]=" & pt.SqlSzam(rs.Fields("Mennyiség").Value) & "," & "[Új készlet]=" & pt.SqlSzam(rs.Fields("Mennyiség").Value) & "," & "[Cikkszám]='" & pt.SqlT(CikkszamOlvas(rs)) & "'," & "[Tétel nettó egységár]=" & pt.SqlSzam(dEgysegar_akt) & "," & "[Tétel bruttó egységár]=" & pt.SqlSzam(dEgysegarBrutto_akt) & "," & "[Tétel nettó érték]=" & pt.SqlSzam(dNetto_akt) & "," & "[Tétel ÁFA érték]=" & pt.SqlSzam(dAfaErteke_akt) & "," & "[Tétel bruttó érték]=" & pt.SqlSzam(dBrutto_akt) & "," & "[Tétel megjegyzés]='',[ÁFA kulcs]=" & pt.SqlSzam(rs.Fields("ÁFA kulcs").Value) & ",[ÁFA neve]='" & pt.SqlT(cAfaNeve_akt) & "'", False)
                                ' After the line is written, the warehouse id, item id and
                                ' quantity are passed to pt_raktar.KeszletModosit. The line's [Új
                                ' készlet] already holds the same quantity.
                                Call pt_raktar.KeszletModosit(cmb_Raktar.SelectedValue, nMegnevezesId_akt, pt.Sval(rs.Fields("Mennyiség").Value), {}, Nothing, "")
                            End If
                        End If

                        rs.MoveNext()
                    Loop
                    rs.Close()
                    '--- A fejadatok lezárása a számítások elvégzése után ---
                    If nBeszurtTetelekSzama = 0 Then
                        ' A currency pass that produced no lines leaves no header behind, so the
                        ' provisional row is removed.
                        Call pt.SQL.Sql2Execute("DELETE FROM pt_raktar_mozgas_fej WHERE [id]=" & nRaktarmozgasFejId_akt)
                    Else
                        ' The document number is drawn only now, once the header is known to be
                        ' kept, so deleted headers consume no number. Both the sequence and the
                        ' formatted number come back through the by-reference arguments.
                        Call pt.RaktarKovetkezoBizonylatSorszama(cmb_Raktar.SelectedValue, pt.Snow(False, False), nRaktarmozgasFejSorszam_akt, cRaktarmozgasFejBizonylatSorszama_akt)
                        ' Finalises the header: clears [tmp], writes the accumulated totals and
                        ' replaces the provisional number with the one just drawn.
                        Call pt.SQL.Sql2Execute("UPDATE pt_raktar_mozgas_fej SET [tmp]=FALSE," & "[Bizonylat nettó érték]=" & pt.SqlSzam(nOsszesNettoErtek) & "," & "[Bizonylat ÁFA érték]=" & pt.SqlSzam(nOsszesAfaErtek) & "," & "[Bizonylat bruttó érték]=" & pt.SqlSzam(nOsszesBruttoErtek) & "," & "[Árfolyam]=" & pt.SqlSzam(nArfolyam) & "," & "[Bizonylat sorszáma]='" & pt.SqlT(cRaktarmozgasFejBizonylatSorszama_akt) & "'," & "[Sorszám]=" & nRaktarmozgasFejSorszam_akt & " WHERE [id]=" & nRaktarmozgasFejId_akt)
                    End If
                    ' Resets the counter so the next currency's empty check starts from zero.
                    nBeszurtTetelekSzama = 0
                    rsTetelPenznemek.MoveNext()
                Loop
                ' Shows the completion mark for this step. Refresh and DoEvents paint it before
                ' the next long step begins.
                pct_tetelek.Visible = True
                Me.Refresh()
                Application.DoEvents()

            End If

            ' Payment modes are copied before partners, because each new partner row stores a mode
            ' id looked up from pt_t_fizetesimod by name.
            If chk_t_ugyfelek.CheckState = CheckState.Checked Then
                '--- Ügyfelek ---
                cmd.CommandText = "SELECT * FROM FizetésiMód"
                ' rs is replaced by the recordset Execute returns; the client-side object created
                ' earlier is not used for this query.
                rs = cmd.Execute
                Do While rs.EOF = False
                    ' A mode is inserted only when no target row has the same [Fizetési mód] text.
                    ' Existing modes are not updated.
                    dtPt_t_fizetesimod = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód]='" & pt.SqlT(rs.Fields("Neve").Value) & "'")
                    If dtPt_t_fizetesimod.Rows.Count = 0 Then
                        Dim cBefizetesPenztarba As String = "NEM"
                        ' Older source files may lack this column. VanIlyenRsMezo also returns
                        ' False when the value is Null, because CStr of DBNull throws. In both
                        ' cases "NEM" is kept, which maps to FALSE.
                        If VanIlyenRsMezo(rs, "Fizetés pénztárba") Then cBefizetesPenztarba = CStr(rs.Fields("Fizetés pénztárba").Value)
                        ' Only the text "IGEN" (after pt.UA and trimming) becomes TRUE for the two
                        ' flag columns. Printing mode 1 and empty language texts are fixed for
                        ' every inserted mode.
                        Call pt.SQL.Sql2Execute("INSERT INTO pt_t_fizetesimod SET [Fizetési mód]='" & pt.SqlT(rs.Fields("Neve").Value) & "'," & "[Számlát állítsa kifizetettre]=" & IIf(pt.UA(pt.Strim(rs.Fields("Azonnali kifizetés").Value, "", False)) = "IGEN", "TRUE", "FALSE") & "," & "[Alapértelmezett fizetési határidő napokban]=" & pt.Sval(rs.Fields("Határidő napokban").Value) & "," & "[Befizetés pénztárba]=" & IIf(pt.UA(pt.Strim(cBefizetesPenztarba)) = "IGEN", "TRUE", "FALSE") & "," & "[pt_x_sargacsekknyomtatasimodok_id]=1, " & "[Új ügyfél esetén ez az alapértelmezett]=FALSE," & "[ENG]='',[SLK]='',[ROM]='',[ITA]=''")
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
                ' Clearing the cache forces AlapertelmezettFizetesiModId to reload
                ' pt_t_fizetesimod on its first call, so the modes inserted above are found.
                dtPt_t_fizetesimod = Nothing

                ' The LEFT JOIN keeps partners without a payment mode. For them the two joined
                ' columns are Null, which leads to a mode id of 0 and falls back to the partner's
                ' own deadline.
                cmd.CommandText = "SELECT ugyfel.*, FizetésiMód.Neve AS [Fizetési mód neve],FizetésiMód.[Határidő napokban] AS [Fizetési határidö napokban fizmód alapján] FROM ugyfel LEFT JOIN FizetésiMód ON FizetésiMód.Kód=ugyfel.FizetésiMód_ID"
                ' The same rs object is reopened with a client cursor so RecordCount can size the
                ' progress bar.
                rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                rs.Open(cmd)
                Usr_ProgressBar1.Start(rs.RecordCount)
                Do While rs.EOF = False
                    Call Usr_ProgressBar1.Lepj()

                    nSorCounter = nSorCounter + 1
                    If nSorCounter Mod 100 = 0 Then
                        Application.DoEvents()
                    End If
                    ' Rows whose name is empty after pt.SqlT are skipped. Partners are matched by
                    ' exact [Számlázási név]; existing partners are not updated.
                    If pt.SqlT(rs.Fields("Neve").Value) <> "" Then
                        dt = pt.SQL.Sql2DataTable("SELECT id FROM pt_t_ugyfel WHERE [Számlázási név]='" & pt.SqlT(rs.Fields("Neve").Value) & "'")
                        If dt.Rows.Count = 0 Then
                            ' The default deadline is the larger of the partner's own days and its
                            ' mode's days; for example 8 and 15 give 15. The mode id comes from
                            ' AlapertelmezettFizetesiModId, which returns 0 for an unknown or
                            ' empty name. The new id is returned into nUgyfelId_akt.
                            Call pt.SQL.Sql2Execute("INSERT INTO pt_t_ugyfel SET [Ügyfélkód]='" & pt.SqlT(rs.Fields("Ügyfélkód kézi").Value) & "'," & "[Számlázási név]='" & pt.SqlT(rs.Fields("Neve").Value) & "'," & "[Adószám]='" & pt.SqlT(rs.Fields("Adószám").Value) & "'," & "[Csoportazonosító szám]='" & pt.SqlT(rs.Fields("Csoportazonosító szám").Value) & "'," & "[Adószám közösségi]='" & pt.SqlT(rs.Fields("EU adószám").Value) & "'," & "[Számlázási település]='" & pt.SqlT(rs.Fields("Város").Value) & "'," & "[Számlázási irányítószám]='" & pt.SqlT(rs.Fields("Irányítószám").Value) & "'," & "[Számlázási ország]='" & pt.SqlT(rs.Fields("Ország").Value) & "'," & "[Számlázási cím]='" & pt.SqlT(rs.Fields("Cím").Value) & "'," & "[Postázási név]='" & pt.SqlT(rs.Fields("Neve").Value) & "'," & "[Postázási település]='" & pt.SqlT(rs.Fields("Postacim város").Value) & "'," & "[Postázási irányítószám]='" & pt.SqlT(rs.Fields("Postacim irányitószám").Value) & "'," & "[Postázási ország]='" & pt.SqlT(rs.Fields("Postacim ország").Value) & "'," & "[Postázási cím]='" & pt.SqlT(rs.Fields("Postacim cim").Value) & "'," & "[Kapcsolattartó neve]='" & pt.SqlT(pt.Strim(rs.Fields("Ügyintézö").Value, "", False)) & "'," & "[Telefon]='" & pt.SqlT(rs.Fields("Telefon").Value) & "'," & "[Fax]='" & pt.SqlT(rs.Fields("Telefax").Value) & "'," & "[Email]='" & pt.SqlT(rs.Fields("E-Mail").Value) & "'," & "[Megjegyzés]=''," & "[Alapértelmezett fizetési határidő napokban]=" & pt.SqlSzam(Math.Max(pt.Sval(rs.Fields("Fizetési határidö napokban").Value), pt.Sval(rs.Fields("Fizetési határidö napokban fizmód alapján").Value))) & "," & "[Alapértelmezett fizetési mód id]=" & AlapertelmezettFizetesiModId(pt.Strim(rs.Fields("Fizetési mód neve").Value, "", False)) & "," & "[Kedvezmény százaléka]=" & pt.SqlSzam(rs.Fields("Kedvezmény").Value) & "," & "[Ügyfél bankszámla száma]='" & pt.SqlT(rs.Fields("Bankszámla száma").Value) & "'," & "[Ügyfél bank neve]='" & pt.SqlT(rs.Fields("Bank neve").Value) & "'," & "[Ügyfél bank SWIFT]='" & pt.SqlT(rs.Fields("Bank SWIFT").Value) & "'," & "[Ügyfél bank IBAN]='" & pt.SqlT(rs.Fields("Bank IBAN").Value) & "'", False, nUgyfelId_akt)
                            ' Only newly inserted partners are passed on to
                            ' pt.TelepulesTorzsAktualizalUgyfelAlapjan.
                            Call pt.TelepulesTorzsAktualizalUgyfelAlapjan(nUgyfelId_akt)
                        End If

                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
                pct_ugyfelek.Visible = True
                Me.Refresh()
                Application.DoEvents()
            End If

            Dim rsFejadatok As ADODB.Recordset
            ' A second command on the same connection holds the currency list queries.
            ' Bizonylatimport reassigns cmd's CommandText for its own reads while these lists are
            ' still being walked.
            Dim cmd2 As ADODB.Command = New ADODB.Command
            cmd2.ActiveConnection = cn

            ' Index 0 means no currency filter. Otherwise the combo text is quoted, with single
            ' quotes doubled. The IIf result is why the variable is typed Object.
            Dim cPenznemSzuro As Object = IIf(Me.cmb_Penznem.SelectedIndex = 0, "", "AND [Pénznem]='" & Replace(Me.cmb_Penznem.Text, "'", "''") & "' ")
            Dim cDatumSzuro As String = ""
            ' This date filter is used only in the DISTINCT currency queries below, and starts one
            ' day before the picked date. Bizonylatimport applies its own filter from the picked
            ' date itself. A currency whose documents all fall on the day before is still listed,
            ' but its call finds no rows and returns at its EOF check.
            If Me.dtp_Tol.Checked Then
                cDatumSzuro += "AND [Számla kelte]>='" & pt.SQL.SqlDatum(dtp_Tol.Value.AddDays(-1), True, False) & "' "
            End If
            '--------------------------------------------------------------------------------------------------------------

            If chk_dijbekerok.CheckState = CheckState.Checked Then
                '--- A teljes dijbekerő előkészítése -------------------------
                cmd2.CommandText = "SELECT DISTINCT [Pénznem] FROM SzamlaFej WHERE [BizonylatTipus_ID]=3 " & cPenznemSzuro & cDatumSzuro
                ' Source type 3 is imported first, then type 1, then type 2. Each distinct
                ' currency becomes one Bizonylatimport call, and each call creates its own
                ' document block.
                rsFejadatok = cmd2.Execute

                Do While rsFejadatok.EOF = False
                    Call Bizonylatimport(3, rsFejadatok.Fields("Pénznem").Value)
                    rsFejadatok.MoveNext()
                Loop
                pct_dijbekerok.Visible = True
                Me.Refresh()
                Application.DoEvents()
            End If

            '--- A teljes szállítólevél ------------------------------
            If chk_szallitok.CheckState = CheckState.Checked Then
                cmd2.CommandText = "SELECT DISTINCT [Pénznem] FROM SzamlaFej WHERE [BizonylatTipus_ID]=1 " & cPenznemSzuro & cDatumSzuro
                rsFejadatok = cmd2.Execute
                Do While rsFejadatok.EOF = False
                    Call Bizonylatimport(1, rsFejadatok.Fields("Pénznem").Value)
                    rsFejadatok.MoveNext()
                Loop
                pct_szallitok.Visible = True
                Me.Refresh()
                Application.DoEvents()
            End If

            '--- A teljes számla -------------------------------------
            If chk_szamlak.CheckState = CheckState.Checked Then
                cmd2.CommandText = "SELECT DISTINCT [Pénznem] FROM SzamlaFej WHERE [BizonylatTipus_ID]=2 " & cPenznemSzuro & cDatumSzuro
                rsFejadatok = cmd2.Execute
                Dim cSzamlaBetuje As String = rsfelhasznaloAdatok.Fields("Számla betüjele").ToString
                Do While rsFejadatok.EOF = False
                    ' The letter from the source company row is passed on. Bizonylatimport also
                    ' restricts its documents to numbers starting with that letter.
                    Call Bizonylatimport(2, rsFejadatok.Fields("Pénznem").Value, rsfelhasznaloAdatok.Fields("Számla betüjele").Value)
                    rsFejadatok.MoveNext()
                Loop
                pct_szamlak.Visible = True
                Me.Refresh()
                Application.DoEvents()
            End If

            ' The source file is no longer needed, so cn is closed before the final target-side
            ' statements.
            If cn.State <> 0 Then cn.Close()
            ' This applies to every HUF row in pt_raktar_mozgas_fej, not only to the headers
            ' created in this run. It overrides the per-pass [Árfolyam] values written earlier.
            Call pt.SQL.Sql2Execute("UPDATE pt_raktar_mozgas_fej SET [Árfolyam]=1 WHERE [Pénznem]='HUF'")
            Call pt.Dolgozom(Me, False)
            ' pt.SQL.PGcon is closed, then the flag is set and the application restarts, so
            ' nothing after the message returns to this form.
            pt.SQL.PGcon.Close()
            Call pt_MsgBox.MsgBox("Az adatok átvétele megtörtént, a program most újraindul.", MsgBoxStyle.Information, Me.Text)
            pt.lApplicationRestart = True
            Application.Restart()
        End If
        ' Skips the restore block when the user answered No.
        Exit Sub
' Reached only through GoTo when the file is missing or the import is refused. It undoes the busy
' state and the control disabling. The pt flag set above stays True until the form closes.
Kilep:
        Call pt.Dolgozom(Me, False)
        cmd_Megsem.Enabled = True
        cmd_Rendben.Enabled = True
        Label21.Enabled = True
        Label22.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
    End Sub

    ''' <summary>
    ''' Linear search of the cached pt_t_fizetesimod table by trimmed, exact [Fizetési mód]. Returns
    ''' that row's id, or 0 when no row matches. The table is loaded only when the cache is Nothing.
    ''' </summary>
    Function AlapertelmezettFizetesiModId(cFizetesiMod As String) As Int32
        Dim nSor As Int32
        If IsNothing(dtPt_t_fizetesimod) Then
            dtPt_t_fizetesimod = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod")
        End If
        For nSor = 0 To dtPt_t_fizetesimod.Rows.Count - 1
            If pt.Strim(dtPt_t_fizetesimod.Rows(nSor).Item("Fizetési mód")) = cFizetesiMod Then
                Return dtPt_t_fizetesimod.Rows(nSor).Item("id")
            End If
        Next
        Return 0

    End Function

    ''' <summary>
    ''' Copies source SzamlaFej documents of one type and one currency into a new
    ''' pt_t_bizonylat_tombok block, with pt_m_bizonylat_fej headers and pt_m_bizonylat_tetel lines.
    ''' Source types 1, 2 and 3 map to target types 2, 3 and 1. It uses the shared cmd, so cn must
    ''' be open.
    ''' </summary>
    Sub Bizonylatimport(nBizonylatTipus_ID As Int32, cPenznem As String, Optional cBetu As String = "")
        Dim n As Int32
        Dim nArfolyam As Double
        ' Outside development mode, any error jumps to Hiba, which reports it and returns; rows
        ' already inserted remain. In development mode the error propagates to the caller.
        If Not pt.Fejlesztes() Then
            On Error GoTo Hiba
        End If
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Dim rsTetel As ADODB.Recordset
        Dim cBizonylatTombElnevezes As String = ""
        Dim cPrinter As String = ""
        Dim cTalca As String = ""
        Dim nBizonylatTombId As Int32 = -1
        Dim dt As DataTable
        Dim dNetto_akt, dBrutto_akt As Double
        Dim nAktSorszam As Double
        Dim cBankszamlaszam, cBankneve, cIBAN, cSWIFT As String
        Dim nTizedeshelyekSzama As Int32

        Dim nPtMBizonylatFejId As Int32
        Dim dt_WHERE_pt_t_ugyfel As DataTable
        Dim cOrszag As String

        Dim cMezoErtek As String
        Dim cKelt As String
        Dim nBizonylatTetelid As Int32
        Dim nAfaSzame_akt As String
        Dim nTetelekSorszama As Int32 = 0

        ' A value that is the type-name text of a COM object is treated as the letter "P".
        If cBetu = "System.__ComObject" Then cBetu = "P"
        Dim cSzuro As String = ""
        ' Keeps documents dated on or after the picked day, written as an Access date literal such
        ' as #2024-05-01#.
        If Me.dtp_Tol.Checked Then
            cKelt = Format(Me.dtp_Tol.Value, "yyyy-MM-dd")
            cSzuro += "AND [Számla kelte] >= #" & cKelt & "# "
        End If
        ' Excludes numbers starting with "EL" (Access LIKE uses * as its wildcard) and rows with a
        ' Null number or name. When a letter is given, it also requires that first letter.
        ' Ordering by [Számlaszám] puts equal numbers next to each other, which the duplicate skip
        ' below relies on.
        cmd.CommandText = "SELECT * FROM SzamlaFej WHERE [BizonylatTipus_ID]=" & nBizonylatTipus_ID & " AND [Számlaszám] NOT LIKE 'EL*' " & IIf(cBetu <> "", "AND LEFT([Számlaszám],1)='" & Replace(cBetu, "'", "''") & "' ", "") & "AND [Pénznem]='" & Replace(cPenznem, "'", "''") & "' " & "AND NOT ISNULL([Számlaszám]) " & "AND NOT ISNULL([U_Neve]) " & cSzuro & "ORDER BY [Számlaszám]"
        ' A client-side cursor makes RecordCount available for the progress bar.
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(cmd)
        ' With no matching document, no block is created at all.
        If rs.EOF Then Exit Sub

        ' The default printer and tray are read once and stored as both the first-copy and
        ' further-copy settings of the new block.
        Dim oPrinting As cls_printing = New cls_printing("A4")
        Call oPrinting.GetDefaultPrinter(cPrinter, cTalca)
        oPrinting = Nothing

        ' n is the target document type id, used for the block and for every header. Source type
        ' 2, for example, gives n = 3, and only that value runs the extra steps after the loop.
        Select Case nBizonylatTipus_ID
            Case 1
                n = 2
                cBizonylatTombElnevezes = "Szállítólevél átvett " & rs.Fields("Pénznem").Value & " (" & Format(Now, "yyyy.MM.dd hh:mm") & ")"
            Case 2
                n = 3
                cBizonylatTombElnevezes = "Számla átvett " & rs.Fields("Pénznem").Value & " (" & Format(Now, "yyyy.MM.dd hh:mm") & ")"
            Case 3
                n = 1
                cBizonylatTombElnevezes = "Díjbekérő átvett " & rs.Fields("Pénznem").Value & " (" & Format(Now, "yyyy.MM.dd hh:mm") & ")"
        End Select
        ' Types 1 and 3 receive no letter from the caller, so they take the letter from the source
        ' company row. This letter becomes the number prefix for every type.
        If cBetu = "" Then cBetu = rsfelhasznaloAdatok.Fields("Számla betüjele").Value
        ' The first sequence number comes from the last six characters of the first, lowest
        ' number; for example "A000123" gives 123. The prefix is letter/currency/. At least 2
        ' copies are requested because of Math.Max. The new block id comes back into
        ' nBizonylatTombId.
        Call pt.SQL.Sql2Execute("INSERT INTO pt_t_bizonylat_tombok SET [pt_x_bizonylattipus_id]=" & n & "," & "[Tömb elnevezése]='" & pt.SqlT(cBizonylatTombElnevezes) & "'," & "[Pénznem]='" & pt.SqlT(rs.Fields("Pénznem").Value) & "'," & "[Első bizonylat sorszáma]=" & pt.Sval(pt.SRight(rs.Fields("Számlaszám").Value, 6)) & "," & "[Évszám megjelenítése a bizonylat sorszáma előtt]=" & IIf(pt.Sval(rsfelhasznaloAdatok.Fields("BizonylatsorszamozasEvente")) = 1, "TRUE", "FALSE") & "," & "[Bizonylat sorszáma minden évben egyesről induljon]=" & IIf(pt.Sval(rsfelhasznaloAdatok.Fields("BizonylatsorszamozasEvente").Value) = 1, "TRUE", "FALSE") & "," & "[Sorszám előtti egyéb karakterek]='" & pt.SqlT(cBetu) & "/" & pt.SqlT(rs.Fields("Pénznem").Value) & "/'," & "[Nyomtatandó példányok száma]=" & Math.Max(pt.Sval(rsfelhasznaloAdatok.Fields("Nyomtatandó példányok száma").Value), 2) & "," & "[Első példányt nyomtatása ezen a nyomtatón]='" & pt.SqlT(cPrinter) & "'," & "[Első példány tálcája]='" & pt.SqlT(cTalca) & "'," & "[További példányok nyomtatása ezen a nyomtatón]='" & pt.SqlT(cPrinter) & "'," & "[További példányok tálcája]='" & pt.SqlT(cTalca) & "'" & "", False, nBizonylatTombId)
        ' Sets [eid] equal to [id] on every block row, not only on the one just inserted.
        Call pt.SQL.Sql2Execute("UPDATE pt_t_bizonylat_tombok  SET [eid]=[id] WHERE 1=1")

        '--------- Törlés minden bizonylat előtt ----------------
        Call pt.SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_fej WHERE pt_t_bizonylat_tombok_id=" & nBizonylatTombId)

        ' Bank values start empty and are overwritten from each document row.
        cBankszamlaszam = ""
        cSWIFT = ""
        cIBAN = ""
        cBankneve = ""
        ' Holds the previous document's sequence number so that repeated numbers can be detected.
        Dim nElozoSzamlafejBizonylatSorszama As Int32 = 0
        Usr_ProgressBar1.Start(rs.RecordCount)
        Do While rs.EOF = False
            Call Usr_ProgressBar1.Lepj()
            Application.DoEvents()
            nAktSorszam = 0
            ' The sequence number is derived per type. Type 1 removes slashes, so "12/34" becomes
            ' 1234. Type 2 drops the first character, so "A000123" becomes 123. Type 3 keeps the
            ' last six characters.
            Select Case nBizonylatTipus_ID
                Case 1
                    nAktSorszam = CDbl(Int(pt.Sval(Replace(rs.Fields("Számlaszám").Value, "/", ""))))
                Case 2
                    nAktSorszam = CDbl(Int(pt.Sval(pt.SRight(rs.Fields("Számlaszám").Value, Len(pt.Strim(rs.Fields("Számlaszám").Value)) - 1))))
                Case 3
                    nAktSorszam = CDbl(Int(pt.Sval(pt.SRight(rs.Fields("Számlaszám").Value, 6))))
            End Select
            nAktSorszam = pt.Sval(nAktSorszam)
            ' Because rows are ordered by number, only the first of adjacent rows with equal
            ' sequence is imported. A sequence of 0, meaning nothing numeric was found, is always
            ' skipped.
            If nElozoSzamlafejBizonylatSorszama = nAktSorszam Then
                GoTo Kihagyja_ezt
            Else
                nElozoSzamlafejBizonylatSorszama = nAktSorszam
            End If
            If nAktSorszam = 0 Then
                GoTo Kihagyja_ezt
            End If

            ' A fixed notice containing the original source number is appended to the document's
            ' closing text.
            Dim cMegjegyzesVege As String = vbCrLf & vbCrLf & "FIGYELEM: EZ A BIZONYLAT NEM A ZALDAVIK MOST SZOFTVERÉVEL KÉSZÜLT, " & "HANEM A ZALDAVIK SZÁMLÁZÓ PROGRAM ÉS HÁZIPÉNZTÁR PROGRAM " & "SZOFTVERÉVEL. AZ ADATOK EZ UTÓBBI SZOFTVERBŐL ÁT LETTEK MÁSOLVA. AZ EREDETI BIZONYLAT SORSZÁMA: " & pt.Strim(rs.Fields("Számlaszám").Value) & ". EZ A BIZONYLAT CSAK TÁJÉKOZTATÓ JELLEGŰ!!!"
            ' Header columns are collected as name/value pairs with pt.SQL.InsertMezo and written
            ' in one pt.SQL.Insert call, which returns the new header id.
            Dim mezoErtekArray() As cls_sql.sMezoEsErtek = Nothing
            cMezoErtek = pt.Strim(rs.Fields("U_Neve").Value, "", False)
            ' The query already excludes Null names, but an empty name can still arrive; it is
            ' stored as a fixed placeholder.
            If cMezoErtek = "" Then cMezoErtek = "#hiányzik#"
            cPenznem = rs.Fields("Pénznem").Value
            cBankszamlaszam = pt.Strim(rs.Fields("U_Bankszámlaszám").Value, "", False)
            cIBAN = pt.Strim(rs.Fields("U_IBAN").Value, "", False)
            cBankneve = pt.Strim(rs.Fields("U_Bank neve, címe").Value, "", False)
            cSWIFT = pt.Strim(rs.Fields("U_SWIFT").Value, "", False)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_x_bizonylattipus_id]", n)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[PTSZ programból átvett bizonylat]", True)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Kelt]", rs.Fields("Számla kelte").Value)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél neve]", cMezoErtek)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél cím]", rs.Fields("U_Cím").Value)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Kapcsolattartó neve]", pt.Strim(rs.Fields("U_Ügyintézö").Value, "", False))
            ' The combined address holds town, street and postcode on separate lines.
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél címe]", pt.Strim(rs.Fields("U_Város").Value, "", False) & vbCrLf & rs.Fields("U_Cím").Value & vbCrLf & pt.Strim(rs.Fields("U_Irányítószám").Value, "", False))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél település]", pt.Strim(rs.Fields("U_Város").Value, "", False))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél irányítószám]", pt.Strim(rs.Fields("U_Irányítószám").Value, "", False))

            Call pt.SQL.InsertMezo(mezoErtekArray, "[Pénznem]", cPenznem)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[IBAN]", cIBAN)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[SWIFT]", cSWIFT)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Bankszámlaszám]", cBankszamlaszam)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Bank neve, címe]", cBankneve)
            ' HUF is stored without decimals; any other currency uses 2.
            nTizedeshelyekSzama = IIf(cPenznem = "HUF", 0, 2)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Tizedesek használata]", IIf(nTizedeshelyekSzama = 0, False, True))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Árfolyam]", pt.Sval(rs.Fields("Árfolyam").Value))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Teljesítés dátuma]", rs.Fields("Teljesítés idöpontja").Value)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Fizetési határidő]", rs.Fields("Fizetési határidö").Value)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Fizetési mód]", pt.Strim(rs.Fields("Fizetési mód").Value, "", False))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Fizetési mód elsődleges]", pt.Strim(rs.Fields("Fizetési mód").Value, "", False))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Fizetési mód másodlagos]", "")
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_fizetesimod_id]", 0)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Nyelv1]", rs.Fields("Nyelv").Value)
            ' The "-" default separates a missing column from a present but empty one. A missing
            ' column or the value "-" both store an empty [Nyelv2].
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Nyelv2]", IIf(pt.Strim(ReadRs(rs, "Nyelv másod", "-"), "", False) = "-", "", pt.Strim(ReadRs(rs, "Nyelv másod", ""), "", False)))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_bizonylat_tombok_id]", nBizonylatTombId)
            ' [eid] is set to the block id, matching the UPDATE above that sets [eid]=[id] on
            ' blocks.
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_bizonylat_tombok_eid]", nBizonylatTombId)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Sorszám]", nAktSorszam)

            ' The target number is letter/currency/seven-digit sequence. For example "A", "EUR"
            ' and 123 give "A/EUR/0000123".
            Dim cBizonylatSorszam As String = cBetu & "/" & pt.SqlT(rs.Fields("Pénznem").Value) & "/" & pt.SRight("0000000" & nAktSorszam, 7)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Bizonylat sorszám]", cBizonylatSorszam)
            ' The source note plus the notice is converted to RTF through the shared RichTextBox,
            ' then passed through pt.Rtf2Sql.
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Bizonylatzáró szöveg]", pt.Rtf2Sql(Txt2Rtf(rs.Fields("Feljegyzés").Value & cMegjegyzesVege)))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_felhasznalo_id]", pt.dtPt_v_t_felhasznalo.Rows(0).Item("id"))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_x_sargacsekknyomtatasimodok_id]", 1)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_cegadatok_id]", nPt_t_cegadatok_id)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg]", "")
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél adószám]", rs.Fields("U_Adószám").Value)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél adószám közösségi]", pt.Strim(rs.Fields("U_EU adószám").Value, "", False))
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfélkód]", "")
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Aláírásra és bélyegzésre legyen hely]", False)
            Call pt.SQL.InsertMezo(mezoErtekArray, "[tmp]", False)
            ' A partner link is stored only when partners were copied in this run, matched by
            ' exact name. The country comes from that partner, otherwise from the first two
            ' characters of the source EU tax number, otherwise from a fixed default.
            dt_WHERE_pt_t_ugyfel = pt.SQL.Sql2DataTable("SELECT [id],[Számlázási ország] FROM pt_t_ugyfel WHERE [Számlázási név]='" & pt.SqlT(rs.Fields("U_Neve").Value) & "' LIMIT 1")
            cOrszag = ""
            If dt_WHERE_pt_t_ugyfel.Rows.Count = 1 Then
                If chk_t_ugyfelek.CheckState = CheckState.Checked Then
                    Call pt.SQL.InsertMezo(mezoErtekArray, "[pt_t_ugyfel_id]", dt_WHERE_pt_t_ugyfel.Rows(0).Item("id"))
                End If
                cOrszag = pt.Strim(dt_WHERE_pt_t_ugyfel.Rows(0).Item("Számlázási ország"), "", False)
            Else
                If pt.Strim(rs.Fields("U_EU adószám").Value, "", False) <> "" Then
                    cOrszag = pt.Orszagkod2Orszag(pt.SLeft(rs.Fields("U_EU adószám").Value.ToString, 2), False)
                End If
            End If
            If cOrszag = "" Then
                cOrszag = "Magyarország"
            End If
            Call pt.SQL.InsertMezo(mezoErtekArray, "[Ügyfél ország]", cOrszag)
            ' The header is inserted before its lines because each line needs its id.
            nPtMBizonylatFejId = pt.SQL.Insert(mezoErtekArray, "pt_m_bizonylat_fej")
            ' For source type 2, a nonzero [Kifizetve] with a payment date also creates one row in
            ' pt_m_bizonylat_kifizetett_osszegek.
            If nBizonylatTipus_ID = 2 Then
                If rs.Fields("Kifizetve").Value <> 0 And IsDBNull(rs.Fields("Kifizetés dátuma").Value) = False Then
                    Dim mezoErtekArray1() As cls_sql.sMezoEsErtek = Nothing
                    Call pt.SQL.InsertMezo(mezoErtekArray1, "pt_m_bizonylat_fej_id", nPtMBizonylatFejId)
                    Call pt.SQL.InsertMezo(mezoErtekArray1, "Kifizetetés dátuma", rs.Fields("Kifizetés dátuma").Value)
                    Call pt.SQL.InsertMezo(mezoErtekArray1, "Kifizetett összeg", rs.Fields("Kifizetve").Value)
                    Call pt.SQL.Insert(mezoErtekArray1, "pt_m_bizonylat_kifizetett_osszegek")
                End If
            End If

            '----------------- A tételek kiírása --------------------
            cmd.CommandText = "SELECT * FROM SzamlaTetel WHERE [Számlaszám]='" & pt.SqlT(rs.Fields("Számlaszám").Value) & "' AND [BizonylatTipus_ID]=" & nBizonylatTipus_ID & " AND [Tétel megnevezése]<>'' ORDER BY [Pozíció]"
            ' Lines of this document are read by number and type, skipping empty names and keeping
            ' [Pozíció] order. This reuses cmd, which is why the caller walks its currency list
            ' through cmd2.
            rsTetel = cmd.Execute
            ' p sums the net line values and sSzamlaTetelOsszes sums the gross values. Both are
            ' reset for each document.
            Dim p As Double = 0
            Dim sSzamlaTetelOsszes As Double = 0
            Do While rsTetel.EOF = False
                ' This counter runs across all documents of one call. Every 100th line yields to
                ' the message loop.
                nTetelekSorszama = nTetelekSorszama + 1
                If nTetelekSorszama Mod 100 = 0 Then
                    Application.DoEvents()
                End If
                Dim nTetelId As Int32 = 0
                ' Lines are linked to an item by exact name. When no item has that name, the link
                ' is 0.
                dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]='" & pt.SqlT(rsTetel.Fields("Tétel megnevezése").Value) & "' LIMIT 1")
                If dt.Rows.Count = 1 Then
                    nTetelId = dt.Rows(0).Item("id")
                End If
                Dim mezoErtekArrayTetel() As cls_sql.sMezoEsErtek = Nothing
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "pt_m_bizonylat_fej_id", nPtMBizonylatFejId)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "pt_t_tetel_id", nTetelId)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel megnevezés", rsTetel.Fields("Tétel megnevezése").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel megnevezés elsődleges", rsTetel.Fields("Tétel megnevezése").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel megnevezés másodlagos", "")
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Megjegyzés", rsTetel.Fields("Tétel megjegyzés").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Mértékegység", rsTetel.Fields("Mennyiségi egység").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Mértékegység elsődleges", rsTetel.Fields("Mennyiségi egység").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Mértékegység másodlagos", "")
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Mennyiség", rsTetel.Fields("Mennyiség").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel nettó egységár", rsTetel.Fields("Egységár").Value)
                ' The gross unit price is left unrounded: price × (1 + rate/100).
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel bruttó egységár", rsTetel.Fields("Egységár").Value * (1 + rsTetel.Fields("ÁFA kulcs").Value / 100))
                ' Net and gross are each rounded to 2 places. Example: price 1000, quantity 2,
                ' rate 27 gives net 2000, gross 2540 and an [ÁFA] part of 540.
                dNetto_akt = pt.SRound(rsTetel.Fields("Egységár").Value * rsTetel.Fields("Mennyiség").Value, 2)
                dBrutto_akt = pt.SRound(dNetto_akt * (1 + (rsTetel.Fields("ÁFA kulcs").Value / 100)), 2)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel nettó érték", dNetto_akt)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel bruttó érték", dBrutto_akt)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Tétel ÁFA érték", dBrutto_akt - dNetto_akt)
                If rs.Fields("Pénznem").Value = "HUF" Then
                Else
                    If IsDBNull(rsTetel.Fields("Árfolyam").Value) = True Then
                    Else
                    End If
                End If
                nBizonylatTetelid = 0
                nAfaSzame_akt = pt.Strim(rsTetel.Fields("ÁFA neve").Value, "", False)
                ' Finds a rate row whose name equals the source name, or equals it with a trailing
                ' % character. When one is found, its id and name go on the line; otherwise id 0
                ' and the source name are used.
                dt = pt.SQL.Sql2DataTable("SELECT [id],[ÁFA neve] FROM pt_t_afakulcs WHERE [ÁFA neve] = '" & pt.SqlT(rsTetel.Fields("ÁFA neve").Value) & "' OR [ÁFA neve] = '" & pt.SqlT(rsTetel.Fields("ÁFA neve").Value) & "%'  LIMIT 1 ")
                If dt.Rows.Count = 1 Then
                    nBizonylatTetelid = dt.Rows(0).Item("id")
                    nAfaSzame_akt = dt.Rows(0).Item("ÁFA neve")
                End If
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "pt_t_afakulcs_id", nBizonylatTetelid)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "ÁFA kulcs", rsTetel.Fields("ÁFA kulcs").Value)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "ÁFA neve", pt.SqlT(nAfaSzame_akt))
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "ÁFA neve elsődleges", pt.SqlT(nAfaSzame_akt))
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "ÁFA neve másodlagos", "")
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Sorrend", pt.Sval(rsTetel.Fields("Pozíció").Value))
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "pt_t_mennyisegiegyseg_id", 0)
                Call pt.SQL.InsertMezo(mezoErtekArrayTetel, "Besorolási szám", pt.Strim(rsTetel.Fields("VTSZ").Value, "", False))
                Call pt.SQL.Insert(mezoErtekArrayTetel, "pt_m_bizonylat_tetel")
                p += dNetto_akt
                sSzamlaTetelOsszes += dBrutto_akt
                nArfolyam = pt.Sval(rsTetel.Fields("Árfolyam").Value)
                If nArfolyam = 0 And rs.Fields("Pénznem").Value = "HUF" Then nArfolyam = 1
                rsTetel.MoveNext()
            Loop
            ' The document's [ÁFA] total is the gross sum minus the net sum, both taken before any
            ' currency rounding.
            Dim nAfa As Double = sSzamlaTetelOsszes - p
            If nArfolyam = 0 Then nArfolyam = 1

            If rs.Fields("Pénznem").Value = "HUF" Then
                nTizedeshelyekSzama = 0
            Else
                nTizedeshelyekSzama = 2
            End If
            ' Only the gross total is rounded to the currency's decimals. Example in HUF: net
            ' 100.25 and gross 127.32 store gross 127 but keep [ÁFA] at 27.07.
            sSzamlaTetelOsszes = pt.SRound(sSzamlaTetelOsszes, nTizedeshelyekSzama)
            ' Header totals are written only after all lines exist, because they are the sums over
            ' those lines.
            Call pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylat nettó érték]=" & pt.SqlSzam(p, False) & ",[Bizonylat ÁFA érték]=" & pt.SqlSzam(nAfa, False) & ",[Bizonylat bruttó érték]=" & pt.SqlSzam(sSzamlaTetelOsszes, False) & " WHERE [id]=" & nPtMBizonylatFejId)
            Application.DoEvents()
' Skipped rows jump here and only advance the recordset.
Kihagyja_ezt:
            rs.MoveNext()
        Loop
        ' Only target type 3 runs these steps. Closing texts are replaced by name: any type 3 row
        ' with the same name is deleted, then reinserted with [Default] = 1 mapped to TRUE.
        If n = 3 Then
            Dim rsSzamlazaroSzoveg As New ADODB.Recordset
            cmd.CommandText = "SELECT * FROM SzamlazaroSzoveg"
            rsSzamlazaroSzoveg = cmd.Execute
            Do While rsSzamlazaroSzoveg.EOF = False
                Call pt.SQL.Sql2Execute("DELETE FROM pt_t_bizonylatkiseroszovegek WHERE [Bizonylatkísérő szöveg megnevezése]='" & pt.SqlT(rsSzamlazaroSzoveg.Fields("Név").Value) & "' AND [pt_x_bizonylattipus_id]=" & 3)
                Call pt.SQL.Sql2Execute("INSERT INTO pt_t_bizonylatkiseroszovegek SET [Bizonylatkísérő szöveg megnevezése]='" & pt.SqlT(rsSzamlazaroSzoveg.Fields("Név").Value) & "',[pt_x_bizonylattipus_id]=" & 3 & ",[Szöveg]='" & pt.SqlT(rsSzamlazaroSzoveg.Fields("Szöveg").Value) & "',[Alapértelmezett]=" & IIf(pt.Sval(rsSzamlazaroSzoveg.Fields("Default").Value) = 1, "TRUE", "FALSE"))
                rsSzamlazaroSzoveg.MoveNext()
            Loop
            rsSzamlazaroSzoveg.Close()

            ' For every pt_v_m_bizonylat_tetel row whose [Hátralék] is nonzero and lies between -1
            ' and 1, the paid amount is set to that row's gross value. Values such as 0.5 or -1
            ' therefore become fully paid. This covers all matching rows in the view, not only
            ' those created here.
            dt = pt.SQL.Sql2DataTable("SELECT [pt_m_bizonylat_fej_id],[Bizonylat bruttó érték] FROM pt_v_m_bizonylat_tetel WHERE [Hátralék]>=-1 AND [Hátralék]<>0 AND [Hátralék]<=1")
            Dim nSor As Int32
            For nSor = 0 To dt.Rows.Count - 1
                Call pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_kifizetett_osszegek SET [Kifizetett összeg]=" & pt.SqlSzam(dt.Rows(nSor).Item("Bizonylat bruttó érték"), False) & " WHERE [pt_m_bizonylat_fej_id]=" & dt.Rows(nSor).Item("pt_m_bizonylat_fej_id"))
            Next
        End If

        Exit Sub
Hiba:
        ' The error is reported and cleared, and the method returns, so the caller moves on to its
        ' next currency.
        Call pt.HibaUz("Bizonylat importálása nem sikerült.", Err.GetException())
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the first row's id for an exact name match in the given table and column, or 0 when
    ''' no row matches.
    ''' </summary>
    Public Function Megnevezes2Id(cMegnevezes As String, cTablaNeve As String, cMegnevezesMezoNeve As String, Optional cIdMezoNeve As String = "id") As Int32
        Dim nMegnevezesId As Int32 = 0
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [" & cIdMezoNeve & "] FROM " & cTablaNeve & " WHERE [" & cMegnevezesMezoNeve & "]='" & pt.SqlT(cMegnevezes) & "'")
        If dt.Rows.Count = 0 Then
            nMegnevezesId = 0
        Else
            nMegnevezesId = dt.Rows(0).Item(cIdMezoNeve)
        End If
        dt.Dispose()
        Return nMegnevezesId

    End Function
    ''' <summary>
    ''' Converts plain text to RTF through the shared RichTextBox, so the result uses that control's
    ''' default RTF formatting.
    ''' </summary>
    Private Function Txt2Rtf(cTxt As String) As String
        rtb.Text = cTxt
        Return rtb.Rtf
    End Function
    ''' <summary>
    ''' Checks the path, reads a summary from the source and shows it with the caller's message
    ''' style, then returns the button pressed. YesNo is used for confirmation and Information for
    ''' display only. Missing files and read errors return None, which the import treats as "do not
    ''' proceed". cn is always closed before returning.
    ''' </summary>
    Private Function AdatallomanyTartalma(nMsgBoxStyle As MsgBoxStyle) As DialogResult
        Dim cUzenet As String
        Dim nCounter As Int32
        Dim cMax_Pozicio As String
        Dim dtMax_Kelt As Date
        Dim rs As ADODB.Recordset
        If Me.txt_Adatallomanyneve.Text = "" Or File.Exists(Me.txt_Adatallomanyneve.Text) = False Then
            Call pt.SetError(Me.txt_Adatallomanyneve, Me.ErrorProvider1, "Nincs kiválasztva adatátvételhez állomány vagy nem elérhető!")
            Return DialogResult.None
        End If
        Try
            pt.Dolgozom(Me, True)
            If cn.State <> 1 Then
                cn.ConnectionString = ("DRIVER=Microsoft Access Driver (*.mdb);DBQ=" & txt_Adatallomanyneve.Text & ";password=YOUR_DB_PASSWORD")
                cn.Open()
                cmd.ActiveConnection = cn
            End If
            cmd.CommandText = "SELECT TOP 1 * FROM FelhasznaloAdatok ORDER BY id DESC"
            rs = cmd.Execute
            cUzenet = "A kiválasztott fájl adatai:" & vbCrLf & vbCrLf & "Cég: " & pt.Strim(rs.Fields("Név").Value, "", False) & vbCrLf & "Adószám: " & pt.Strim(rs.Fields("Adószám").Value, "", False) & vbCrLf

            cmd.CommandText = "SELECT COUNT(*) FROM SzamlaFej"
            rs = cmd.Execute
            ' The count query returns a single row, so its first field holds the total.
            nCounter = pt.Sval(rs.Fields.Item(0).Value)
            If nCounter > 0 Then
                ' The newest document by [Számla kelte] supplies the last date and number shown.
                ' This query runs only when the count is above zero.
                cmd.CommandText = "SELECT TOP 1 * FROM SzamlaFej ORDER BY [Számla kelte] DESC"
                rs = cmd.Execute
                cMax_Pozicio = rs.Fields("Számlaszám").Value
                dtMax_Kelt = rs.Fields("Számla kelte").Value
                ' The format groups digits with spaces; 1234567 shows as "1 234 567".
                cUzenet += "Bizonylatok száma: " & Format(nCounter, "### ### ##0") & vbCrLf
                cUzenet += "Utolsó bizonylat kelt: " & Format(dtMax_Kelt, "yyyy.MM.dd") & vbCrLf
                cUzenet += "Utolsó bizonylat sorszáma: " & cMax_Pozicio & vbCrLf
            Else
                cUzenet += "Bizonylatok száma: 0 (üres!)" & vbCrLf
            End If

            cmd.CommandText = "SELECT COUNT(*) FROM Ugyfel"
            rs = cmd.Execute
            If rs.EOF = False Then
                cUzenet += "Ügyfelek száma: " & pt.Sval(rs.Fields.Item(0).Value) & vbCrLf
            End If

            cmd.CommandText = "SELECT COUNT(*) FROM PT_T_TeteltorzsEsKeszlet"
            rs = cmd.Execute
            If rs.EOF = False Then
                cUzenet += "Tételek száma: " & pt.Sval(rs.Fields.Item(0).Value) & vbCrLf
            End If

            ' cn is closed before the message box is shown, so cmd_Rendben_Click reopens it
            ' afterwards.
            If cn.State <> 0 Then cn.Close()
            pt.Dolgozom(Me, False)
            Return pt_MsgBox.MsgBox(cUzenet, nMsgBoxStyle, Me.lnk_Info.Text)
        Catch ex As Exception
            If cn.State <> 0 Then cn.Close()
            pt.Dolgozom(Me, False)
            Call pt.HibaUz("Adatállomány olvasása nem sikerült.", ex)
            Return DialogResult.None
        End Try

    End Function

    Private Sub lnk_Info_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Info.LinkClicked
        ' Shows the same summary for information only; the returned button is ignored.
        Call AdatallomanyTartalma(MsgBoxStyle.Information)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Closes the form with Cancel and imports nothing.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub chk_t_tetelek_CheckedChanged(sender As Object, e As EventArgs) Handles chk_t_tetelek.CheckedChanged
        ' The stock option is available only when items are imported. Clearing the item option
        ' also clears stock and disables the warehouse combo; ticking it enables only the
        ' checkbox.
        chk_MennyisegeketIs.Enabled = IIf(Me.chk_t_tetelek.CheckState = CheckState.Checked, True, False)
        If chk_MennyisegeketIs.Enabled = False Then
            chk_MennyisegeketIs.CheckState = CheckState.Unchecked
            cmb_Raktar.Enabled = False
        End If
    End Sub
    ' A cikkszám olvasása. Ha a cikkszám oszlop nem létezik, üres szöveget ad vissza.
    Function CikkszamOlvas(ByRef rs As ADODB.Recordset)
        ' Any error in this read, not only a missing column, ends in the empty result.
        On Error GoTo Hiba
        Dim cCikkSzam As String = pt.Strim(rs.Fields("Cikkszám").Value, "", False)
        Return cCikkSzam
Hiba:
        Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' Returns the trimmed field value, or the caller's default when reading the column fails. A
    ''' distinctive default such as "-" lets the caller tell a missing column apart from an empty
    ''' one.
    ''' </summary>
    Function ReadRs(ByRef rs As ADODB.Recordset, cMezoNeve As String, ByVal cDefault As String) As String
        On Error GoTo Hiba
        Dim cRet As String
        cRet = pt.Strim(rs.Fields(cMezoNeve).Value, "", False)
        Return cRet

Hiba:
        Err.Clear()
        Return cDefault

    End Function

    ''' <summary>
    ''' Returns True only when the column exists and CStr accepts its value. A Null value makes CStr
    ''' throw, so a present column holding Null also returns False.
    ''' </summary>
    Private Function VanIlyenRsMezo(rs As ADODB.Recordset, cMezoNeve As String) As Boolean
        Try
            Dim cValtozo As String = CStr(rs.Fields(cMezoNeve).Value)
        Catch ex As Exception
            Err.Clear()
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' For each source Penznem row, optionally limited to the selected currency, a target row is
    ''' inserted unless one already matches all five columns. The match uses ILIKE, which compares
    ''' case-insensitively and treats % and _ in the values as wildcards. Afterwards, rows of that
    ''' currency whose account number contains one of two fixed patterns are deleted.
    ''' </summary>
    Private Sub PenznemekImportalasa()
        Dim cWhere As String = ""
        ' Index 0 is the "all currencies" entry, so no WHERE clause is added.
        If cmb_Penznem.SelectedIndex <> 0 Then
            cWhere = "WHERE [Pénznem]='" & Replace(cmb_Penznem.Text, "'", "''") & "' "
        End If
        Dim cSql As String = "SELECT [Pénznem],[Tizedesek száma],[IBAN],[Bankszámlaszám],[SWIFT],[Bank neve, címe] FROM Penznem " & cWhere & "ORDER BY [ID]"
        cmd.CommandText = cSql
        Dim rs As ADODB.Recordset = cmd.Execute
        Dim dt As DataTable
        Do While rs.EOF = False
            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem] ILIKE '" & pt.SqlT(rs.Fields("Pénznem").Value) & "' AND [IBAN] ILIKE '" & pt.SqlT(rs.Fields("IBAN").Value) & "' AND [Bankszámlaszám] ILIKE '" & pt.SqlT(rs.Fields("Bankszámlaszám").Value) & "' AND [SWIFT] ILIKE '" & pt.SqlT(rs.Fields("SWIFT").Value) & "' AND [Bank neve, címe] ILIKE '" & pt.SqlT(rs.Fields("Bank neve, címe").Value) & "' LIMIT 1")
            If dt.Rows.Count = 0 Then
                ' Decimals are off only for HUF; every other currency is inserted with decimals
                ' enabled.
                Call pt.SQL.Sql2Execute("INSERT INTO pt_t_penznemekesbankszamlak SET [Tizedesek használata]=" & IIf(pt.UA(rs.Fields("Pénznem").Value, -1) = "HUF", "FALSE", "TRUE") & "," & "[Pénznem]='" & pt.SqlT(rs.Fields("Pénznem").Value) & "'," & "[Bankszámlaszám]='" & pt.SqlT(rs.Fields("Bankszámlaszám").Value) & "'," & "[IBAN]='" & pt.SqlT(rs.Fields("IBAN").Value) & "'," & "[SWIFT]='" & pt.SqlT(rs.Fields("SWIFT").Value) & "'," & "[Bank neve, címe]='" & pt.SqlT(rs.Fields("Bank neve, címe").Value) & "'")
            End If
            ' This delete runs for every source row, whether or not an insert happened. '%…%'
            ' matches any currency value containing the upper-cased code.
            Call pt.SQL.Sql2Execute("DELETE FROM pt_t_penznemekesbankszamlak WHERE [Pénznem] ILIKE '%" & pt.SqlT(pt.UA(rs.Fields("Pénznem").Value, -1)) & "%' AND ([Bankszámlaszám] ILIKE '%11111111-22222222-33333333%' OR [Bankszámlaszám] ILIKE '%33333333-11111111-22222222%')")
            rs.MoveNext()
        Loop

    End Sub


    Private Sub chk_MennyisegeketIs_CheckedChanged(sender As Object, e As EventArgs) Handles chk_MennyisegeketIs.CheckedChanged
        ' The warehouse combo is usable only while stock import is ticked. cmd_Rendben_Click
        ' demands a selection only in that case.
        Me.cmb_Raktar.Enabled = IIf(Me.chk_MennyisegeketIs.CheckState = CheckState.Checked, True, False)
    End Sub
End Class
