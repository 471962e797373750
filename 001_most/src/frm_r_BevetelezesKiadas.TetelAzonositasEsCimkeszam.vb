' Links the stock-movement lines of the open document to own item records by matching their names
' against the lines of the supplier invoice fetched from the NAV online invoice service. The form
' also handles label-count settings, purchase-price editing, production-order number checks and
' the conversion of one comma-separated export layout. The invoice XML and its parsed line array
' are loaded lazily by xNavOszSzamlaIniHakell and cached in the form fields xNavOszSzamla and
' aNavOszTetelek, so each matching routine calls it before searching. Batch linking cancels its
' transaction on the first row that cannot be matched or linked. Each label-count menu handler
' updates the selected rows and then zeroes the counts of service items inside the same
' transaction before committing and refreshing the grid.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Batch linking for several selected grid rows: it finds each row's invoice line by name,
    ''' links it through pt_raktar.IdegenEsSajatTetelOsszeKapcsolasa with multiplier 1, and writes
    ''' back only the item id and the returned name. Quantity and prices stay unchanged, unlike the
    ''' single-row path in cmd_TetelAzonositas_Click.
    ''' </summary>
    Private Sub KijeloltTetelekBeazonositasaBeszallitovalAzonosNeven()
        If pt_MsgBox.MsgBox("Kijelölt tételek mind azonos elnevezéssel legyenek azonosítva, mindösszesen " & Usr_datagridview1.DataGridView1.SelectedRows.Count & " tétel." & vbCrLf & "Indulhat az összekapcsolás?",
                                                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, pt.R(cmd_TetelAzonositas.Text)) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' Every exit below, including both cancellation paths, switches this back with
        ' Dolgozom(Me, False).
        Dolgozom(Me, True)
        ' The invoice is loaded before the transaction opens, and its query runs outside it.
        xNavOszSzamlaIniHakell()
        SQL.BeginTransaction("Adatbázis művelet", System.Data.IsolationLevel.ReadCommitted)
        Dim nDbSorok As Integer
        Dim i As Integer
        Dim cMegnevezes As String
        Dim nKivalasztasraKerult As Integer
        Dim nTetelID As Integer
        Dim nETPI_Mennyiseg As Single ' Egyes tétel neveknél a nyomtatón 1 tétel többször is kinyomtathatón.
        Dim nETPI_EgysegArHUF As Double
        For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            cMegnevezes = ""
            ' The i-th selected id is re-read from the view inside the transaction, so the names
            ' compared below come from the database rather than from the grid cells.
            Dim dtR_raktar_tetel_Tetel As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(i, "id"))

            nKivalasztasraKerult = -1
            ' Searches forward and stops at the first match, so when two invoice lines share a
            ' name the earlier one wins. The single-row path searches backward and picks the later
            ' one.
            For nDbSorok = 0 To pt.SUBound(aNavOszTetelek)
                ' A row matches when the invoice line name equals either its own item name or its
                ' foreign name, both normalised with pt.UA.
                If pt.UA(aNavOszTetelek(nDbSorok).cMegnevezes, -1) = pt.UA(dtR_raktar_tetel_Tetel.Rows(0)("Tétel megnevezés"), -1) Or
                   pt.UA(aNavOszTetelek(nDbSorok).cMegnevezes, -1) = pt.UA(dtR_raktar_tetel_Tetel.Rows(0)("Idegen tétel megnevezés"), -1) Then
                    nKivalasztasraKerult = nDbSorok
                    Exit For
                End If
            Next
            ' One unmatched row abandons the whole batch, so rows processed earlier in the loop
            ' are not kept either.
            If nKivalasztasraKerult = -1 Then
                SQL.CancelTransaction()
                Dolgozom(Me, False)
                pt_MsgBox.MsgBox("Nem találta meg a tételt a NAV számla adat XML-ben.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If


            ' cMegnevezes is reset to empty for every row, and whatever name the call leaves in it
            ' is what gets written to the row.
            nTetelID = pt_raktar.IdegenEsSajatTetelOsszeKapcsolasa(nPt_raktar_mozgas_fej_id, usrcmb_Forras.SelectedValue, cmb_Penznem.Text,
                 aNavOszTetelek(nKivalasztasraKerult), cMegnevezes, 1, False)

            If nTetelID > 0 Then
                SQL.Sql2Execute("UPDATE pt_raktar_mozgas_tetel SET [pt_t_tetel_id]=" & nTetelID & ",[Tétel megnevezés]='" & pt.SqlT(cMegnevezes) & "' WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(i, "id"))
            Else
                ' A non-positive item id cancels the batch without showing a message of its own.
                SQL.CancelTransaction()
                Dolgozom(Me, False)
                Exit Sub
            End If
        Next
        ' The grid is refilled only when the commit succeeds.
        If SQL.EndTransaction() Then
            FillGrid()
        End If
        Dolgozom(Me, False)
    End Sub
    ''' <summary>
    ''' Queries the invoice only when either cached field is Nothing and otherwise reuses the cache.
    ''' It takes the external document number from the movement header and the tax number from the
    ''' selected supplier, so both lookups must return a row or Rows(0) raises an error.
    ''' </summary>
    Private Sub xNavOszSzamlaIniHakell()
        If IsNothing(xNavOszSzamla) Or IsNothing(aNavOszTetelek) Then
            Dim cKulsoBizonylatSzama As String
            Dim dtR_mozgas As DataTable = pt.SQL.Sql2DataTable("SELECT [Külső bizonylat sorszáma] FROM pt_raktar_mozgas_fej WHERE [id]=" & nPt_raktar_mozgas_fej_id & " LIMIT 1")
            Dim dtUgyfel As DataTable = pt.SQL.Sql2DataTable("SELECT [Adószám] FROM pt_t_ugyfel WHERE [id]=" & usrcmb_Forras.SelectedValue & " LIMIT 1")
            Dim cUgyfelAdoszama As String
            Dim nApiChoice As Integer
            Dim cSupplierName As String
            Dim cSupplierCode As String
            Dim cXmlData As String
            Dim os As New cls_NAV_2018_onlineszamla

            cXmlData = ""
            cKulsoBizonylatSzama = dtR_mozgas.Rows(0)("Külső bizonylat sorszáma")
            cSupplierName = ""
            cUgyfelAdoszama = dtUgyfel.Rows(0)("Adószám")
            cSupplierCode = ""
            ' When QueryInvoicedata returns False, both fields stay Nothing, and the next caller
            ' triggers a fresh query.
            If os.QueryInvoicedata(cKulsoBizonylatSzama,
                                cXmlData,
                                cSupplierName,
                                cUgyfelAdoszama,
                                cSupplierCode) Then

                ' The XML text goes through pt_nav.NameSpaceKidob before parsing, and the parsed
                ' document is cached together with the line array built from it.
                xNavOszSzamla = XDocument.Parse(pt_nav.NameSpaceKidob(cXmlData))
                aNavOszTetelek = pt_nav.NavSzamlaXml2NavOszTetelek(xNavOszSzamla, False)
            End If
        End If
    End Sub

    Private Sub cmd_TetelAzonositas_Click(sender As Object, e As EventArgs) Handles cmd_TetelAzonositas.Click
        ' Several selected rows take the batch path. Otherwise only the current row is handled,
        ' with extra validation and price rewriting.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count > 1 Then
            KijeloltTetelekBeazonositasaBeszallitovalAzonosNeven()
        Else
            ' This handler also catches the Err.Raise below, so a missing invoice line ends at
            ' hiba with the same error message as any other failure.
            On Error GoTo hiba
            ErrorProvider1.Clear()
            If Usr_datagridview1.GetID("id") <= 0 Then
                Exit Sub
            End If
            Dim dtHianyzo As DataTable
            dtHianyzo = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1")
            ' Linking continues only for a row that has a foreign name and is still unlinked
            ' (pt_t_tetel_id = 0). Already-linked rows and rows without a foreign name get the
            ' information message.
            If pt.Strim(dtHianyzo.Rows(0)("Idegen tétel megnevezés"), "") <> "" And dtHianyzo.Rows(0)("pt_t_tetel_id") = 0 Then
                ' Akkor folytatható
            Else
                pt_MsgBox.MsgBox(pt_dic.x("Ennek a tételnek nincs idegen megnevezése ezért nem szükséges összekapcsolni saját tétellel."), MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            xNavOszSzamlaIniHakell()

            Dim nTetelID As Integer
            Dim nDbSorok As Integer
            Dim cMegnevezes As String
            Dim nKivalasztasraKerult As Integer
            Dim nETPI_Mennyiseg As Single ' Egyes tétel neveknél a nyomtatón 1 tétel többször is kinyomtathatón.
            Dim nETPI_EgysegArHUF As Double
            nKivalasztasraKerult = -1
            ' Searches from the last invoice line down to the first, so with duplicate names the
            ' later line is chosen.
            For nDbSorok = pt.SUBound(aNavOszTetelek) To 0 Step -1
                If pt.UA(aNavOszTetelek(nDbSorok).cMegnevezes, -1) = pt.UA(dtHianyzo.Rows(0)("Tétel megnevezés"), -1) Or
                    pt.UA(aNavOszTetelek(nDbSorok).cMegnevezes, -1) = pt.UA(dtHianyzo.Rows(0)("Idegen tétel megnevezés"), -1) Then
                    nKivalasztasraKerult = nDbSorok
                    Exit For
                End If
            Next
            If nKivalasztasraKerult = -1 Then
                Err.Raise(1, , "Nem találta meg a tételt a NAV számla adat XML-ben.")
            End If

            cMegnevezes = ""
            ' The multiplier starts at 1 and is passed with True. The value left in it afterward
            ' scales quantity and unit price, so it must not be 0.
            nETPI_Mennyiseg = 1
            nTetelID = pt_raktar.IdegenEsSajatTetelOsszeKapcsolasa(nPt_raktar_mozgas_fej_id, usrcmb_Forras.SelectedValue, cmb_Penznem.Text,
                                                aNavOszTetelek(nKivalasztasraKerult), cMegnevezes, nETPI_Mennyiseg, True)
            ' Nothing is written unless both a positive item id and a non-empty name came back.
            If nTetelID > 0 And cMegnevezes <> "" Then
                ' Example: an invoice net unit price of 1000 with multiplier 4 gives 250 per unit.
                ' An invoice quantity of 3 then becomes 3 × 4 = 12 units.
                nETPI_EgysegArHUF = aNavOszTetelek(nKivalasztasraKerult).nNettoEgysegar / nETPI_Mennyiseg
                Dim nEgysegSzam As Double = aNavOszTetelek(nKivalasztasraKerult).nMennyiseg * nETPI_Mennyiseg
                SQL.Sql2Execute("UPDATE pt_raktar_mozgas_tetel SET [pt_t_tetel_id]=" & nTetelID & ",[Tétel megnevezés]='" & pt.SqlT(cMegnevezes) & "',[Mennyiség]=" & pt.SqlSzam(nEgysegSzam) &
                                                                   ",[Tétel nettó egységár]=" & pt.SqlSzam(nETPI_EgysegArHUF) &
                                                                   ",[Tétel bruttó egységár]=" & pt.SqlSzam(pt.Brutto(nETPI_EgysegArHUF, aNavOszTetelek(nKivalasztasraKerult).nAfaKulcs * 100)) &
                                                                    " WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " AND [id]=" & dtHianyzo.Rows(0)("id"))
                Usr_datagridview1.AdatFrissites(False)
            End If
            ' Leaves before the hiba label so a successful run does not show the error.
            Exit Sub
hiba:
            Dolgozom(Me, False)
            pt.HibaUz("A tétel összekapcsolása saját tételhez nem sikerült.", Err.GetException)
        End If

    End Sub

    ''' <summary>
    ''' Opens the maintenance form on the foreign-name view with foreign name, own name, an integer
    ''' quantity multiplier of at least 1, and id. Adding new records is disabled there.
    ''' </summary>
    Private Sub lnk_TetelAzonositas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TetelAzonositas.LinkClicked
        Dim f As New frm_t_Torzskarbantarto
        Dim fi As frm_t_Torzskarbantarto.FormInputElem
        fi = New frm_t_Torzskarbantarto.FormInputElem

        f.Usr_lbl_leiras.Szoveg = ToolTip1.GetToolTip(lnk_TetelAzonositas)

        fi.cText = "Idegen tétel megnevezés"
        fi.cKontroll = eKontroll.szovegdoboz
        fi.lElrejteniAdatlapon = True
        f.AddFormInputElem(fi)
        fi.cText = "Megnevezés"
        fi.cKontroll = eKontroll.szovegdoboz
        fi.lElrejteniAdatlapon = True
        f.AddFormInputElem(fi)
        fi.cText = "Mennyiség szorzó"
        fi.cKontroll = eKontroll.Numerikus
        fi.nNumericUpDown_DecimalPlaces = 0
        fi.nNumericUpDown_Min = 1
        fi.nNumericUpDown_Max = 99999999
        fi.lElrejteniAdatlapon = False
        f.AddFormInputElem(fi)
        ' Only cText is changed before adding id, so fi still carries the numeric and visibility
        ' settings set for the multiplier entry.
        fi.cText = "id"
        f.AddFormInputElem(fi)
        f.cSqlTableName = "pt_v_t_tetel_idegenelnevezesek"
        f.cmd_Felvitel.Enabled = False

        ShowForm(f, f.ToolTip1, Me, sender)

        ' The grid is refreshed after ShowForm returns, so edits made to the name mappings appear
        ' in the list.
        Dolgozom(Me, True)
        Usr_datagridview1.AdatFrissites(False)
        Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Opens the purchase and sales price editor for the current row's item, provided the logged-in
    ''' user's "Beszerzési árat módosíthat" flag is set.
    ''' </summary>
    Private Sub cmd_EladasiArazoForm_Click(sender As Object, e As EventArgs) Handles cmd_EladasiArazoForm.Click
        Dim f As frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
        Dim nMeglevoAr As Double
        Dim cMeglevoArPenzneme As String

        ' A zero or non-numeric "Tétel ID" means no row is selected or the row has no linked item.
        If Sval(Usr_datagridview1.GetID("Tétel ID")) = 0 Then
            pt_MsgBox.MsgBox("Nincs kiválasztva tétel!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        If dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árat módosíthat") Then
            f = New frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
            f.nPt_t_tetel_id = Usr_datagridview1.GetID("Tétel ID")
            nMeglevoAr = CDbl(Sval(Usr_datagridview1.GetCellaSzoveg("Tétel nettó egységár", False)))
            cMeglevoArPenzneme = Usr_datagridview1.GetCellaSzoveg("Pénznem tételtörzsben", False)

            ' The editor is prefilled by AratszamolArfolyamon from the row's net unit price, the
            ' document currency, the item-master currency and the document date.
            f.nud_UjNettobeszerzesi.Value = AratszamolArfolyamon(nMeglevoAr, cmb_Penznem.Text,
                                                                             cMeglevoArPenzneme, dtp_Kelt.Value)
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Usr_datagridview1.AdatFrissites(False)
            End If
            ' The dialog is disposed whether it was confirmed or not.
            f.Dispose()
        Else
            pt_MsgBox.MsgBox("Az aktuális felhasználónak nincs engedélye erre a funkcióra.", MsgBoxStyle.Information, Text)
        End If
    End Sub


    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    ''' <summary>
    ''' Colours the whole row dark red when the "Beszerzésiár eltérés százalék" cell is non-zero.
    ''' The loop stops at that column, and a zero value leaves the row style unchanged.
    ''' </summary>
    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        On Error GoTo hiba
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim r As DataGridViewRow = dgv.Rows(e.RowIndex)
        For i As Integer = 0 To r.Cells.Count - 1
            If r.Cells(i).OwningColumn.HeaderText = "Beszerzésiár eltérés százalék" Then
                ' A value that cannot be compared with 0 raises an error that hiba clears
                ' silently, leaving the row colour as it was.
                If r.Cells(i).Value <> 0 Then
                    r.DefaultCellStyle.ForeColor = System.Drawing.Color.DarkRed
                End If
                Exit Sub
            End If
        Next

        Exit Sub
hiba:
        Err.Clear()
    End Sub

    Private Sub chk_NemBeallitottArak_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NemBeallitottArak.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmd_NyomtatniCimkekSzama_Click(sender As Object, e As EventArgs) Handles cmd_NyomtatniCimkekSzama.Click
        ' Selects the current row when nothing is selected. If the selection is still empty, the
        ' label menu is not shown.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            ' Mégis kimaradt a kijelölés.
            Exit Sub
        End If
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_NyomtatniCimkekSzama, True)
    End Sub
    Private Sub EgyDarabCímkeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SQL.BeginTransaction("Adatbázis művelet", System.Data.IsolationLevel.ReadCommitted)
        ' Sets exactly one label for each selected row. The service rows are then zeroed by
        ' SzolgaltatasokNyomtatandoCimkekSzamaNullaz within the same transaction.
        SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel SET [Nyomtatandó címkék száma]=1 WHERE [id] IN " & SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")) & " ")
        SzolgaltatasokNyomtatandoCimkekSzamaNullaz()
        If SQL.EndTransaction() Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SQL.BeginTransaction("Adatbázis művelet", System.Data.IsolationLevel.ReadCommitted)
        ' The label count is copied from each selected row's own "Mennyiség" column.
        SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel SET [Nyomtatandó címkék száma]=[Mennyiség] WHERE [id] IN " & SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")))
        SzolgaltatasokNyomtatandoCimkekSzamaNullaz()
        If SQL.EndTransaction() Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub
    ''' <summary>
    ''' Must run between BeginTransaction and EndTransaction, because it reads and queues its update
    ''' in the caller's transaction. It zeroes label counts for every service item on the whole
    ''' document, not only the selected rows, so services never keep a label count.
    ''' </summary>
    Private Sub SzolgaltatasokNyomtatandoCimkekSzamaNullaz()
        Dim dtSzolgaltatasok As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [pt_t_tetel_id] FROM pt_v_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " AND [Szolgáltatás]=TRUE")
        ' The update is queued only when the document has at least one service line.
        If dtSzolgaltatasok.Rows.Count > 0 Then
            SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel SET [Nyomtatandó címkék száma]=0 WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " AND [pt_t_tetel_id] IN " & SQL.DtField2WhereInhez(dtSzolgaltatasok))
        End If
    End Sub
    Private Sub NeNyomtassonCímkétToolStripMenuItem_Click(sender As Object, e As EventArgs)
        SQL.BeginTransaction("Adatbázis művelet", System.Data.IsolationLevel.ReadCommitted)
        SQL.Add2Transaction("UPDATE pt_raktar_mozgas_tetel SET [Nyomtatandó címkék száma]=0 WHERE [id] IN " & SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")))
        SzolgaltatasokNyomtatandoCimkekSzamaNullaz()
        If SQL.EndTransaction() Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub chk_Szolgaltatas_CheckStateChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub txt_GyartasiUtasitasSzama_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_GyartasiUtasitasSzama_LostFocus(sender As Object, e As EventArgs)
        GyartasiUtasitasSzamaOk()
    End Sub
    ''' <summary>
    ''' Returns True for an empty number or when own-warehouse mode is off, and in those cases
    ''' leaves nPt_gy_gyartas_utasitas_id untouched. In own-warehouse mode, it stores the found
    ''' order id and returns True, or it flags the label, sets the id to 0 and returns False.
    ''' </summary>
    Private Function GyartasiUtasitasSzamaOk() As Boolean
        Dim dt As DataTable
        GyartasiUtasitasSzamaOk = False
        If pt.Strim(txt_GyartasiUtasitasSzama.Text, "") = "" Then
            GyartasiUtasitasSzamaOk = True
        Else
            If rdo_SajatRaktar.Checked Then
                dt = SQL.Sql2DataTable("SELECT [id] FROM pt_gy_gyartas_utasitas WHERE [Gyártási utasítás sorszáma]='" & pt.SqlT(txt_GyartasiUtasitasSzama.Text) & "' LIMIT 1")
                If dt.Rows.Count = 0 Then
                    pt.SetError(lbl_GyartasiUtasitasSzama, ErrorProvider1, "Nincs ilyen számú gyártási utasítás!")
                    nPt_gy_gyartas_utasitas_id = 0
                Else
                    nPt_gy_gyartas_utasitas_id = dt.Rows(0)("id")
                    GyartasiUtasitasSzamaOk = True
                End If
            Else
                GyartasiUtasitasSzamaOk = True
            End If
        End If
    End Function

    Private Sub Usr_datagridview1_EntertNyomtak() Handles Usr_datagridview1.EntertNyomtak
        ' Pressing Enter in the grid acts as the modify button, but only while that button is
        ' enabled.
        If cmd_Modositas.Enabled Then
            cmd_Modositas.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' When the first line of the file contains the expected comma-separated header, this writes a
    ''' tab-separated copy with the import header and returns the new file name. Any other file name
    ''' is returned unchanged. After an error it shows a message and returns Nothing.
    ''' </summary>
    Private Function UjFileNeveHaHusqvarnaFormatumu(cFileNeve As String) As String
        On Error GoTo hiba
        Using olvaso As New IO.StreamReader(cFileNeve, System.Text.Encoding.UTF8)
            Dim cSor As String = olvaso.ReadLine()

            If Not IsNothing(cSor) Then
                If cSor.Contains("Számla száma,Pénznem,Teljes összeg,Létrehozás dátuma,Rendelési sor száma,Leírás,Cikksz.,Rendelési száma") Then
                    Dim cFejleteParameter As String = "Tétel megnevezés" & vbTab &
                                                    "Cikkszám" & vbTab &
                                                    "Tétel megjegyzés" & vbTab &
                                                    "Mennyiség" & vbTab &
                                                    "Tétel nettó egységár" & vbTab &
                                                    "ÁFA neve"

                    ' Example: a file named inv.csv becomes inv_most_formatum.csv in the same
                    ' folder, and an existing copy is overwritten.
                    Dim cUjFileNeve As String = IO.Path.Combine(IO.Path.GetDirectoryName(cFileNeve), IO.Path.GetFileNameWithoutExtension(cFileNeve) & "_most_formatum.csv")
                    cFileNeve = cUjFileNeve

                    Using iro As New IO.StreamWriter(cUjFileNeve, False, System.Text.Encoding.UTF8)
                        iro.WriteLine(cFejleteParameter)
                        Do While Not olvaso.EndOfStream
                            cSor = olvaso.ReadLine()

                            ' The line is split on every comma without quote handling, so the
                            ' indices below count raw commas. A line with fewer than 14 fields
                            ' raises an error and jumps to hiba.
                            Dim aSor() As String = cSor.Split(",")
                            '"Számla száma,Pénznem,Teljes összeg,Létrehozás dátuma,Rendelési sor száma,Leírás,Cikksz.,Rendelési száma".
                            Dim cTetelMegnevezes As String = aSor(5)
                            Dim cCikkSzam As String = aSor(6)
                            Dim cMegjegyzes As String = aSor(13)
                            Dim nMennyiseg As Double = CDbl(pt.Sval(aSor(12)))
                            Dim nEgysegAr As Double = CDbl(pt.Sval(aSor(11)))
                            ' Every converted line gets the fixed VAT name "27%", whatever the
                            ' source says.
                            Dim cAFAkod As String = "27%"

                            ' The numbers are written through default Double-to-string conversion,
                            ' so their decimal separator follows the current culture.
                            iro.WriteLine(cTetelMegnevezes & vbTab &
                                            cCikkSzam & vbTab &
                                            cMegjegyzes & vbTab &
                                            nMennyiseg & vbTab &
                                            nEgysegAr & vbTab &
                                            cAFAkod)
                        Loop
                    End Using
                End If
            End If
        End Using
        UjFileNeveHaHusqvarnaFormatumu = cFileNeve
        Exit Function
hiba:
        pt.HibaUz("A kiválasztott forrás fájl feldolgozása közben hiba történt.", Err.GetException)
    End Function
End Class
