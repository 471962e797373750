' Handles several menu and filter events of the master-data form: importing barcodes onto existing
' items from a tab-separated file, moving all positive stock of one warehouse out on a single
' movement document, sending selected item names to the web shop, opening the quantity-discount
' and unused-item forms, and marking duplicate grid rows. The barcode import and the stock move
' each queue their writes in one SQL transaction, opened with BeginTransaction and closed with
' EndTransaction. On a runtime error both jump to a hiba label, where CancelTransaction discards
' the queued writes and the busy state and progress bar are reset. The filter controls all re-run
' Fillgrid. The FormInputElem structure and the kontroll constants describe the input fields of
' generated data-entry forms.
Imports Devart.Data.PostgreSql
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Text.Json
Imports Font = System.Drawing.Font
Imports System.Web
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The user picks whether items are matched by Megnevezés or Cikkszám. A file is then read
    ''' whose header row names that column and a Vonalkód column, and each data row sets the barcode
    ''' on the item whose key matches case-insensitively through ILIKE. One failing row aborts the
    ''' whole import, because every update shares one transaction.
    ''' </summary>
    Private Sub VonalkódokImportálásaLétezőTételekhezToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VonalkódokImportálásaLétezőTételekhezToolStripMenuItem.Click

        ' Receives the field name chosen in the selection combo. It is placed into the SQL as a
        ' bracketed column name, so it has to be one of the two listed values.
        Dim cHova As String = ""
        ' Holds the file line number of the row being processed, which the error message reports.
        ' It stays -1 when the failure happens before the loop starts.
        Dim iJelenlegiSor As Integer = -1
        ' An inline two-row VALUES list supplies the two key fields to the selection combo without
        ' any lookup table.
        Dim cSQL As String = "SELECT [Mező neve],[id] FROM " &
                             "(VALUES ('Megnevezés', 1),       ('Cikkszám', 2) ) AS t([Mező neve], [id])"

        If ComboFormalValaszt(cSQL,
                         "Azonosító kulcs mező",
                         pt_dic.x("A kiválasztott tétel adatmező alapján lesznek a vonalkódok betöltve."), cHova,) Then


            Dim uzenet As String = ""

            uzenet &= "Ezzel a funkcióval a már létező tételeket lehet feltölteni vonalkóddal. Az importálás tabulátorral tagolt, UTF8 karakterkódolású fájlból lehetséges. Várt oszlopok: " & cHova & " és Vonalkód." & vbCrLf
            uzenet &= vbCrLf
            uzenet &= "Folytatás a forrás fájl kiválasztásával?"

            If MsgBox(uzenet, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

            Dim ofd As New OpenFileDialog
            If ofd.ShowDialog <> DialogResult.OK Then Exit Sub

            ' From here on, any runtime error, including the Err.Raise calls below, jumps to hiba
            ' and cancels the transaction.
            On Error GoTo hiba

            Dolgozom(Me)

            Dim BeolvasottVonalkodOszlop As Integer
            Dim ImportCelOszlop As Integer

            Dim tabla As String(,)
            tabla = FileBeolvasKetdimanziosTombbe(ofd.FileName)

            ' Columns are located by their header text, so the column order in the file does not
            ' matter.
            BeolvasottVonalkodOszlop = FileBeolvasKetdimanziosTombbeGetFejlecIndex(tabla, "Vonalkód")
            ImportCelOszlop = FileBeolvasKetdimanziosTombbeGetFejlecIndex(tabla, cHova)
            ' All UPDATEs below are queued in this transaction, so either every row's barcode is
            ' written or none is.
            SQL.BeginTransaction()

            frm_Main_ref.ProgressBarStart(tabla.GetLength(0), VonalkódCímkeNyomtatásaToolStripMenuItem.Text, True)

            For I As Integer = 1 To tabla.GetLength(0) - 1
                iJelenlegiSor = I + 1


                If tabla(I, BeolvasottVonalkodOszlop).Trim = "" Then
                    Err.Raise(1, , "Vonalkód értéke hiányzik!")
                End If
                If tabla(I, ImportCelOszlop).Trim = "" Then
                    Err.Raise(1, , cHova & " értéke hiányzik!")
                End If

                Dim rekordszam = 0
                ' Rejects a barcode that is already held by an item whose key differs from this
                ' row's key. An item that already carries the same barcode passes, so importing
                ' the same file twice is accepted.
                Dim dt2 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT 1 FROM pt_t_tetel WHERE [Vonalkód]='" & SqlT(tabla(I, BeolvasottVonalkodOszlop)) & "' AND [" & cHova & "] NOT ILIKE '" & SqlT(tabla(I, ImportCelOszlop)) & "' LIMIT 1 ")
                If dt2.Rows.Count > 0 Then
                    Err.Raise(1, , "Tétel vonalkódja már létezik, másik termékhez van rendelve.")
                End If

                ' rekordszam receives the number of rows the UPDATE touched and drives the two
                ' checks below. A count of 0 means no item has this key, more than 1 means the key
                ' is shared, and either one aborts the import.
                SQL.Add2Transaction("UPDATE pt_t_tetel SET [Vonalkód]='" & SqlT(tabla(I, BeolvasottVonalkodOszlop)) & "' WHERE [" & cHova & "] ILIKE '" & SqlT(tabla(I, ImportCelOszlop)) & "'", , rekordszam)

                If rekordszam = 0 Then Err.Raise(1, , "Tétel nem található.")
                If rekordszam > 1 Then Err.Raise(1, , "A tétel " & cHova & " nem egyedi.")
                ' A disabled cancel button on the progress bar is read as a cancel request, and
                ' raising an error here routes to the rollback.
                If frm_Main_ref.cmd_ProgressBarMegsem.Enabled = False Then Err.Raise(1, , "A folyamatot a felhasználó megszakította.")
            Next


            ' The grid refresh, progress-bar stop and success message run only when EndTransaction
            ' returns True.
            If SQL.EndTransaction Then

                Usr_datagridview1.AdatFrissites(False)
                frm_Main_ref.ProgressBarStop()

                Dolgozom(Me, False)
                MsgBox("Kész: " & VonalkódokImportálásaLétezőTételekhezToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)

            End If

        End If

        ' Keeps the normal path, including the case where the user cancels the field choice, out
        ' of the error handler.
        Exit Sub

' Discards every queued update, clears the busy state and reports the file line where processing
' stopped.
hiba:
        SQL.CancelTransaction()
        Dolgozom(Me, False)
        HibaUz("A feldolgozása közben hiba történt. Hiba helye sor: " & iJelenlegiSor, Err.GetException())
        frm_Main_ref.ProgressBarStop()

    End Sub

    ''' <summary>
    ''' This handler and the other filter-change handlers below all reload the grid with the current
    ''' filter settings.
    ''' </summary>
    Private Sub cmb_DuplikalttetelekSzurese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DuplikalttetelekSzurese.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub cmb_DatumMezoSzureshez_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezoSzureshez.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub Usr_DatumTolIg2_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg2.Load
    End Sub

    ''' <summary>
    ''' Marks grid rows that share identical values in all of the given columns. It first resets
    ''' those cells to a white background, then groups rows by a key built from the column values,
    ''' then appends a warning sign to each listed cell of every group holding more than one row.
    ''' For example, with columns Cikkszám and Megnevezés, two rows A1/Pen share the key "A1||Pen||"
    ''' and both are marked, while A1/Pencil is not.
    ''' </summary>
    Sub AzonosSorokBejelolese(oszlopok As String())

        Dim csoportok As New Dictionary(Of String, List(Of DataGridViewRow))

        ' 1. Minden sort csoportosítunk az összes kiválasztott mező alapján
        For Each sor As DataGridViewRow In Usr_datagridview1.DataGridView1.Rows
            ' The grid's new-row placeholder holds no data and is left out of both the reset and
            ' the grouping.
            If sor.IsNewRow Then Continue For

            ' Kezdeti háttér törlése
            For Each oszlop In oszlopok
                sor.Cells(oszlop).Style.BackColor = Color.White
            Next
        Next

        For Each sor As DataGridViewRow In Usr_datagridview1.DataGridView1.Rows
            If sor.IsNewRow Then Continue For

            Dim kulcs As String = ""

            ' Az összes oszlop értékét hozzáadjuk a kulcshoz
            For Each oszlop In oszlopok
                ' The "||" separator keeps values of neighbouring columns from merging, so
                ' "ab","c" and "a","bc" give different keys. A null cell contributes an empty
                ' string.
                kulcs &= sor.Cells(oszlop).Value?.ToString() & "||"
            Next

            If Not csoportok.ContainsKey(kulcs) Then
                csoportok(kulcs) = New List(Of DataGridViewRow)
            End If

            csoportok(kulcs).Add(sor)
        Next

        ' 2. Bejelöljük azokat a sorokat, ahol van ismétlődés
        For Each kvp In csoportok
            If kvp.Value.Count > 1 Then
                For Each sor In kvp.Value
                    For Each oszlop In oszlopok
                        Dim cella = sor.Cells(oszlop)
                        ' The marker is appended to the cell value itself rather than to the
                        ' style, so it becomes part of the displayed data and of any key built
                        ' from it later.
                        cella.Value = cella.Value & " ⚠️"
                    Next
                Next
            End If
        Next
    End Sub

    Private Sub Usr_DatumTolIg2_Valtoztatva() Handles Usr_DatumTolIg2.Valtoztatva
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Moves all positive stock of the selected warehouse to a chosen active target warehouse. It
    ''' writes one outbound movement header with Irány -1 and the target as partner warehouse, then
    ''' one item row per stock line holding the moved quantity and the resulting stock. It then
    ''' deletes the source's expiry-date and serial-number records and sets its stock quantities to
    ''' zero.
    ''' </summary>
    Private Sub RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Click

        Dim id As Integer
        Dim IdCel As Integer

        ' The selected grid row's id is the source warehouse. A value of 0 or less means nothing
        ' usable is selected.
        id = Usr_datagridview1.GetID("id")
        If id <= 0 Then Exit Sub

        ' Lists only active warehouses other than the source, so stock cannot be moved into the
        ' same warehouse. IdCel receives the chosen id.
        Dim ct As String = "SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND [id]<>" & id
        If ComboFormalValaszt(ct,
                         "Cél raktár",
                         RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.ToolTipText,
                         Nothing, IdCel) = False Then Exit Sub

        Dolgozom(Me)

        ' Only lines with a quantity above zero are moved, ordered by id so that the item rows are
        ' written in a stable order.
        Dim dt_keszlet As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_keszlet WHERE [pt_t_raktarak_id]=" & id & " AND [Mennyiség]>0 ORDER BY [id]")

        If dt_keszlet.Rows.Count = 0 Then
            MsgBox("A kiválasztott forrás raktárban egyetlen tételsor sincs nullánál nagyobb mennyiséggel!", MsgBoxStyle.Exclamation, RaktárKészleténekNulláraÁllításaToolStripMenuItem.Text)
            GoTo out
        End If

        ' Source warehouse record, read only for its address on the document header.
        Dim dt_RaktarFortr As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & id & " LIMIT 1")

        Dim cBizonylatSzam As String = ""
        Dim nSorszam As Integer
        Dim id_raktarbakerules_fej As Integer

        On Error GoTo hiba

        SQL.BeginTransaction()
        frm_Main_ref.ProgressBarStart(dt_keszlet.Rows.Count, "", False)

        ' Fills nSorszam and cBizonylatSzam with the next document number of the source warehouse
        ' for the current time. The header insert below uses both.
        RaktarKovetkezoBizonylatSorszama(id, Snow(False, False), nSorszam, cBizonylatSzam)

        ' id_raktarbakerules_fej receives the new header id, which every item row references. All
        ' value fields are zero and the rate is 1, so the document carries quantities only. It is
        ' an issue to the target warehouse that the target has not received yet, so the target
        ' takes it in with a receipt from this document.
        SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE," &
                       "[Kelt]='" & SQL.SqlDatum(Snow(False, False)) & "'," &
                       "[Alap pt_t_raktarak_id]=" & id & "," &
                       "[Alap raktár címe]='" & SqlT(dt_RaktarFortr.Rows(0).Item("Raktár címe")) & "'," &
                       "[Irány]=-1," &
                       "[Partner pt_t_ugyfel_id]=0," &
                       "[Partner ügyfél neve]='',[Partner pt_t_raktarak_id]=" & IdCel & "," &
                       "[Partner raktár címe]='',[Pénznem]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem")) & "',[Pénznem KV]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem")) & "'," &
                       "[Bizonylat sorszáma]='" & cBizonylatSzam & "'," &
                       "[Sorszám]=" & nSorszam & "," &
                       "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                       "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
                       "[Bizonylat nettó érték]=" & 0 & "," &
                       "[Bizonylat ÁFA érték]=" & 0 & "," &
                       "[Bizonylat bruttó érték]=" & 0 & "," &
                       "[Árfolyam]=1," &
                       "[Bizonylat megjegyzés]='Raktár készlet mennyiségek nullázása.'," &
                       "[Célraktár bevételezte]=FALSE", id_raktarbakerules_fej)

        ' For each line, KeszletModosit is called with the negated quantity for that item in the
        ' source warehouse, and its return value is stored as Új készlet. For example, a line
        ' holding 5 calls it with -5.
        For I As Integer = 0 To dt_keszlet.Rows.Count - 1
            frm_Main_ref.ProgressBarLepj()

            SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & id_raktarbakerules_fej & "," &
                                "[Tétel megnevezés]='" & SqlT(dt_keszlet.Rows(I).Item("Megnevezés")) & "'," &
                                "[pt_t_tetel_id]=" & dt_keszlet.Rows(I).Item("pt_t_tetel_id") & "," &
                                "[pt_t_raktarak_polchely_id]=" & dt_keszlet.Rows(I).Item("pt_t_raktarak_polchely_id") & "," &
                                "[Mértékegység]='" & SqlT(dt_keszlet.Rows(I).Item("Mértékegység")) & "'," &
                                "[Mennyiség]=" & SqlSzam(dt_keszlet.Rows(I).Item("Mennyiség")) & "," &
                                "[Új készlet]=" & SqlSzam(pt_raktar.KeszletModosit(id, dt_keszlet.Rows(I).Item("pt_t_tetel_id"), -1 * dt_keszlet.Rows(I).Item("Mennyiség"))) & "," &
                                "[Cikkszám]='" & SqlT(dt_keszlet.Rows(I).Item("Cikkszám")) & "'," &
                                "[Tétel nettó egységár]=" & "0" & "," &
                                "[Tétel bruttó egységár]=" & "0" & "," &
                                "[Tétel nettó érték]=" & "0" & "," &
                                "[Tétel ÁFA érték]=" & "0" & "," &
                                "[Tétel bruttó érték]=" & "0" & "," &
                                "[Tétel megjegyzés]=''," &
                                "[ÁFA kulcs]=" & SqlSzam(Sval(dt_keszlet.Rows(I).Item("ÁFA kulcs"))) & "," &
                                "[ÁFA neve]='" & SqlT(dt_keszlet.Rows(I).Item("ÁFA neve")) & "'")
        Next

        ' Removes the expiry-date and serial-number detail of every stock row in the source
        ' warehouse, since those rows are set to zero quantity just after.
        SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE pt_raktar_keszlet_id IN (SELECT [id] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & id & " )")
        SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet_gyariszam WHERE pt_raktar_keszlet_id IN (SELECT [id] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & id & " )")

        ' Zeroes every stock row of the source warehouse, not only the positive lines moved above.
        SQL.Sql2Execute("UPDATE pt_raktar_keszlet SET [Mennyiség]=0 WHERE [pt_t_raktarak_id]=" & id, False, -1, True, 60, -1, "", "id")

        SQL.EndTransaction()

        frm_Main_ref.ProgressBarStop()

' Reached both after a completed move and when the source has no positive stock. In both cases the
' busy state is cleared and the completion message is shown.
out:
        Dolgozom(Me, False)

        MsgBox("Kész: " & RaktárKészleténekÁtmozgatásaMásikRaktárbaToolStripMenuItem.Text,
               MsgBoxStyle.Information, Me.Text)

        Exit Sub

' Discards the header, item rows and deletions queued so far, then resets the progress bar and
' busy state.
hiba:
        SQL.CancelTransaction()
        HibaUz("A feldolgozása közben hiba történt.", Err.GetException())
        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)

    End Sub

    ''' <summary>
    ''' Sends the names of the selected items to the web shop, passing the ids read from the Tétel
    ''' ID column of every selected row.
    ''' </summary>
    Private Sub TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.Click

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        ' An empty selection after the helper call ends the action before any confirmation is
        ' asked.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If MsgBox(K(TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.ToolTipText) & vbCrLf & "Kijelölt tételek száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        Dolgozom(Me)

        Dim tetelSorok() As Integer
        tetelSorok = Usr_datagridview1.GetIDFromAllSelectedRows("Tétel ID")
        pt_webaruhaz_illesztes.TetelMegnevezesBeallitasaWeben(tetelSorok)

        MsgBox("Kész: " & Me.TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)

        Dolgozom(Me, False)

    End Sub

    Private Sub lnk_Extra12_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Extra12.LinkClicked
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
        End Select
    End Sub

    Private Sub Usr_LogikaiMezokSzureseGridben1_Load(sender As Object, e As EventArgs) Handles Usr_LogikaiMezokSzureseGridben1.Load
    End Sub

    Private Sub Usr_LogikaiMezokSzureseGridben1_Valtoztatva() Handles Usr_LogikaiMezokSzureseGridben1.Valtoztatva
        Fillgrid()
    End Sub


    ''' <summary>
    ''' Collects the id column of every selected row into an array and opens the quantity-discount
    ''' form for those items. The grid reloads only when that form returns OK.
    ''' </summary>
    Private Sub MennyiségiKedvezményToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MennyiségiKedvezményToolStripMenuItem.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim id_t_tetel As Integer()
        ReDim id_t_tetel(Usr_datagridview1.DataGridView1.SelectedRows.Count - 1)

        For I As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            id_t_tetel(I) = Usr_datagridview1.GetIDFromSelectedRows(I, "id")
        Next

        Dim most As New frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok With {.aPt_t_tetel_id = id_t_tetel}

        If ShowForm(most, ToolTip1, Me, sender, True) = DialogResult.OK Then Usr_datagridview1.AdatFrissites(False)

    End Sub

    ''' <summary>
    ''' Opens the unused-item deletion form. Unlike the discount form, its result does not trigger a
    ''' grid refresh here.
    ''' </summary>
    Private Sub NemHasználtTételekTörléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NemHasználtTételekTörléseToolStripMenuItem.Click

        Dim most As New frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese
        ShowForm(most, ToolTip1, Me, sender, False, True)

    End Sub

    ' A FormInputElem.cKontroll kódjai (pt.Kontrollok), és a cComboboxKeresovelTipus kódja a tétel megnevezése szerinti keresőhöz (1 = pt_t_tetel, Megnevezés).
    Public Const kontroll_maskedTextBox As Integer = Kontrollok.MaskedTextBox
    Public Const kontroll_Combobox As Integer = Kontrollok.ComboBox
    Public Const kontroll_AlapErtelmezett As Integer = Kontrollok.TextBox
    Public Const kontroll_CheckBox As Integer = Kontrollok.CheckBox
    Public Const kontroll_NumericUpDown As Integer = Kontrollok.NumericUpDown
    ''' <summary>
    ''' Has the same value as kontroll_NumericUpDown, so either name selects the same control type.
    ''' </summary>
    Public Const kontroll_nUpDown As Integer = Kontrollok.NumericUpDown
    Public Const kontroll_DateTimePicker As Integer = Kontrollok.DateTimePicker
    Public Const kontroll_ComboboxKereso As Integer = Kontrollok.usr_ComboKeresovel
    Public Const comboboxKerehetoTipus_nevAlapu_2 As Integer = 1

    ''' <summary>
    ''' Describes one field of a generated form: its label and tooltip, validation and visibility
    ''' flags, and which control to build (cKontroll). Per-control settings are grouped by name
    ''' prefix (nNumericUpDown_, nTextBox_, cComboBox_ and so on), and references to the created
    ''' input control and its label are held alongside.
    ''' </summary>
    Public Structure FormInputElem
        Public cText As String
        Public cTooltip As String
        Public lToolTip_LegyenKirakvaVezerloAla As Boolean
        Public nToolTip_LegyenKirakvaVezerloAla_Height As Integer
        Public lKotelezo As Boolean
        Public lReadOnly As Boolean
        Public cKontroll As String
        Public lEgyediErtek As Boolean
        Public lNyelvekEngedve As Boolean
        Public lElrejteniGridben As Boolean
        Public lElrejteniAdatlapon As Boolean
        Public lElrejteniImportban As Boolean
        Public lEzenFormonCsoportosModositasMegengedett As Boolean
        Public cComboboxKeresovelTipus As String
        Public lCsoportosModositasMiattElrejtve As Boolean
        Public lModositasEsetenUjRekordotHozzonletre As Boolean
        Public lNemModosithatoMezoHaIdEgyenloEgy As Boolean
        Public lVonalkodMezo As Boolean
        Public lJelszoMegtekinthetoAdatlapon As Boolean
        Public cAlapertelmezett As String
        Public nNumericUpDown_Min As Integer
        Public nNumericUpDown_Max As Double
        Public nNumericUpDown_DecimalPlaces As Integer
        Public nNumericUpDown_DefaultValue As Double
        Public nTextBox_Maxlength As Integer
        Public nTextBox_Minlength As Integer
        Public aTextBox_AutoComplete As String()
        Public nTextBox_CharacterCasing As CharacterCasing
        Public lTextBox_MultiLine As Boolean
        Public cMaskedTextBox_Mask As String
        Public cComboBox_SqlCommand As String
        Public cComboBox_SqlIdCel As String
        Public cComboBox_ComboBoxStyle As ComboBoxStyle
        Public lComboBox_NyomtatoLista As Boolean
        Public lCombobox_AlapertelmezettMezoFigyelese As Boolean
        Public lComboBox_NeValasszaKiAzEgyLehetsegesElemet As Boolean
        Public nComboBox_DropDownWidth As Integer
        Public lRichText_FormazasTiltasa As Boolean
        Public aNemModosithatoHaVanRekordvalamelyikTablaban As String()
        Public _cKontrollIndex As String
        ''' <summary>
        ''' Hold the input control and the label control of this field.
        ''' </summary>
        Public cControlReferencia_Inputelem As Control
        Public cControlReferencia_Cimke As Control
        Public cDateTimePicker_CustomFormat As String
        Public lEgyediMezo As Boolean
    End Structure


End Class
