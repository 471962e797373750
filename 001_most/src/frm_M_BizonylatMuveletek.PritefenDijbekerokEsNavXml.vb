' Backs a set of menu and filter actions on the frm_M_BizonylatMuveletek form: picking a PRITEFEN
' quick filter, copying the selected documents into new numbered ones in bulk, exporting and
' validating XML through cls_NAV_2018_onlineszamla, recoding zero-rate VAT item rows, technical
' invalidation, and a grid totalled by period. The quick-filter click handler stores the 1-based
' index of the chosen item in cmnu_PRITEFEN_Gyorsszuro.Tag and its text in the link's tooltip, and
' PRITEFEN_BizonylatTeljesites reads both back, so a filter must be picked first or nothing is
' processed. The shared lLoaded flag makes the reset and period-grid routines return early while
' the filter-preset handlers change several controls at once.
Imports System.ComponentModel
Imports System.IO
Imports DocumentFormat.OpenXml.Office2019
Imports pontsql.cmb
Imports pontsql.dgw
Imports pontsql.pont_dll

Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

#Region "PRITEFEN"
    ''' <summary>
    ''' Clicking an item makes it bold and light blue and resets every other item to regular font
    ''' and the form's color. Tag becomes the 1-based position of the clicked item, so clicking the
    ''' third item sets Tag to 3, and 0 is left only if no text matches. Items are matched by text,
    ''' so if two items shared the clicked text both would be marked and Tag would hold the later
    ''' one.
    ''' </summary>
    Private Sub cmnu_PRITEFEN_Gyorsszuro_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmnu_PRITEFEN_Gyorsszuro.ItemClicked

        Dolgozom(Me, True)
        ToolTip1.SetToolTip(lnk_PRITEFEN_Gyorsbeallitas, "Kiválasztva: " & e.ClickedItem.Text)
        BuborekTipp(lnk_PRITEFEN_Gyorsbeallitas, ToolTip1.GetToolTip(lnk_PRITEFEN_Gyorsbeallitas), "Infó", ToolTipIcon.Info)
        cmnu_PRITEFEN_Gyorsszuro.Tag = 0
        For i As Integer = 0 To cmnu_PRITEFEN_Gyorsszuro.Items.Count - 1
            If cmnu_PRITEFEN_Gyorsszuro.Items(i).Text = e.ClickedItem.Text Then
                cmnu_PRITEFEN_Gyorsszuro.Items(i).Font = New Font(CType(cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Name, String), cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Size, System.Drawing.FontStyle.Bold)
                cmnu_PRITEFEN_Gyorsszuro.Tag = i + 1
                cmnu_PRITEFEN_Gyorsszuro.Items(i).BackColor = Color.LightBlue
                lnk_PRITEFEN_Gyorsbeallitas.BackColor = cmnu_PRITEFEN_Gyorsszuro.Items(i).BackColor
            Else
                cmnu_PRITEFEN_Gyorsszuro.Items(i).Font = New Font(CType(cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Name, String), cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Size, System.Drawing.FontStyle.Regular)
                cmnu_PRITEFEN_Gyorsszuro.Items(i).BackColor = Me.BackColor
            End If
        Next
        Dolgozom(Me, False)

    End Sub
    ''' <summary>
    ''' This only resets when the form has finished loading and CegPritefen is True. Tag 0 marks
    ''' that no quick filter is selected.
    ''' </summary>
    Private Sub PRITEFEN_PRITEFEN_GyorsbeallitasAlapba()
        If lLoaded = False Then Exit Sub
        If (CegPritefen()) = True Then
            ' Tag and the link are reset inside the loop, so with an empty menu the loop body
            ' never runs and Tag, the tooltip and the link color keep their old values.
            For i As Integer = 0 To cmnu_PRITEFEN_Gyorsszuro.Items.Count - 1
                cmnu_PRITEFEN_Gyorsszuro.Tag = 0
                cmnu_PRITEFEN_Gyorsszuro.Items(i).Font = New Font(CType(cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Name, String), cmnu_PRITEFEN_Gyorsszuro.Items(i).Font.Size, System.Drawing.FontStyle.Regular)
                cmnu_PRITEFEN_Gyorsszuro.Items(i).BackColor = Me.BackColor
                ToolTip1.SetToolTip(lnk_PRITEFEN_Gyorsbeallitas, "Nincs beállítva szűrés.")
                lnk_PRITEFEN_Gyorsbeallitas.BackColor = Me.BackColor
            Next
        End If
    End Sub
    ''' <summary>
    ''' Presets the filters for one bulk run: BejovoRendeles document type, the "Átutalás" payment
    ''' mode, cmb_Atvett index 2, the Teljesitheto box checked and the date filter cleared. lLoaded
    ''' is False while these change so that routines checking it return early, and FillGrid then
    ''' runs once with all filters in place. A missing payment-mode entry only shows a warning; the
    ''' run continues.
    ''' </summary>
    Private Sub TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem.Click
        lLoaded = False
        cmb_BizonylatTipusok.SelectedValue = Biztip.BejovoRendeles
        If CmbSelect(cmb_FizetesiMod, "Átutalás") = False Then
            MsgBox("Fizetési mód kiválasztása nem sikerült mert nincs 'Átutalás' érték.", MsgBoxStyle.Exclamation, lnk_PRITEFEN_Gyorsbeallitas.Text)
        End If
        cmb_Atvett.SelectedIndex = 2
        chk_Teljesitheto.CheckState = CheckState.Checked
        Usr_DatumTolIg1.NeLegyenDátumszűrésToolStripMenuItem.PerformClick()
        TabControl1.SelectedTab = tp_Bizonylatok
        lLoaded = True
        FillGrid()
    End Sub
    ''' <summary>
    ''' Copies every selected document into a new one, numbers it and sends it on, with the branch
    ''' chosen by the quick filter stored in cmnu_PRITEFEN_Gyorsszuro.Tag. It first requires exactly
    ''' one active, unmodified HUF block whose name contains "web" for type id 1 and again for type
    ''' id 3; zero or several matches stop it with a message. Tag 1 or 2 copies into the type-1
    ''' block and emails the copy, while Tag 4 or 5 copies into the type-3 block, also sets the
    ''' warehouse, changes stock, prints and emails.
    ''' </summary>
    Private Sub PRITEFEN_BizonylatTeljesites()

        ' Selects the current row when nothing is selected but a row exists, so a single-row grid
        ' still counts as one selection in the check below.
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' The confirmation text includes the chosen quick filter, taken from the link's tooltip
        ' set by the menu click handler.
        If MsgBox("Össesen " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count & " bizonylat van kijelölve teljesítésre." & ToolTip1.GetToolTip(lnk_PRITEFEN_Gyorsbeallitas) & vbNewLine & vbNewLine & "Biztosan folytat?", vbYesNo + vbQuestion, cmd_Teljesites.Text) <> vbYes Then Exit Sub
        Dolgozom(Me, True)
        Dim lBizonylatId As Integer
        ' LIMIT 2 is enough to tell the three outcomes apart (none, exactly one, more than one)
        ' without reading every matching block.
        Dim lDT = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND [pt_x_bizonylattipus_id]=" & 1 & " AND [Pénznem]='HUF' AND [Tömb elnevezése] ILIKE '%web%' AND [Módosítva]=FALSE LIMIT 2")
        If lDT.Rows.Count > 1 Then
            MsgBox("Egynél több aktív díjbekérő tömb van HUF pénznemben, '*web*'-es elnevezéssel ezért ez a funkció nem használható.", vbExclamation, Text)
        ElseIf lDT.Rows.Count = 0 Then
            MsgBox("Nem található aktív díjbekérő tömb HUF pénznemben, megnevezés nem tartalmaz '*web*'-et, ezért ez a funkció nem használható.", vbExclamation, Text)
        Else
            Dim lDTSz = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND [pt_x_bizonylattipus_id]=" & 3 & " AND [Pénznem]='HUF' AND [Tömb elnevezése] ILIKE '%web%' AND [Módosítva]=FALSE LIMIT 2")
            If lDTSz.Rows.Count > 1 Then
                MsgBox("Egynél több aktív számla tömb van HUF pénznemben, '*web*'-es elnevezéssel ezért ez a funkció nem használható.", vbExclamation, Text)
            ElseIf lDTSz.Rows.Count = 0 Then
                MsgBox("Nem található aktív számla tömb HUF pénznemben, megnevezés nem tartalmaz '*web*'-et, ezért ez a funkció nem használható.", vbExclamation, Text)
            Else
                ' Starts empty. If the selected tab is neither of the two grids, it stays empty,
                ' UBound gives -1, the loop below never runs, and the "nothing processed" message
                ' is shown.
                Dim lSorok() As Integer = {}
                Select Case TabControl1.SelectedTab.Name
                    Case tp_Bizonylatok.Name
                        ReDim lSorok(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1)
                        For i As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                            lSorok(i) = UsrGrd_Bizonylatok.GetIDFromSelectedRows(i, "pt_m_bizonylat_fej_id")
                        Next
                    ' In the item view several selected rows can belong to the same header, so
                    ' each header id is added only once: rows with header ids 7, 7 and 9 give {7,
                    ' 9}.
                    Case tp_TetelesMegjelenites.Name
                        For i As Integer = 0 To UsrGrd_TetelesMegjelenites.DataGridView1.SelectedRows.Count - 1
                            lBizonylatId = UsrGrd_TetelesMegjelenites.GetIDFromSelectedRows(i, "pt_m_bizonylat_fej_id")
                            If lSorok Is Nothing OrElse lSorok.Length = 0 Then
                                ReDim lSorok(0)
                                lSorok(0) = lBizonylatId
                            ElseIf Not lSorok.Contains(lBizonylatId) Then
                                ReDim Preserve lSorok(UBound(lSorok) + 1)
                                lSorok(UBound(lSorok)) = lBizonylatId
                            End If
                        Next
                End Select


                frm_Main_ref.ProgressBarStart(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, ToolTip1.GetToolTip(lnk_PRITEFEN_Gyorsbeallitas))
                Dim lOsszesen As Integer = 0
                For i As Integer = 0 To UBound(lSorok)
                    frm_Main_ref.ProgressBarLepj()
                    lBizonylatId = lSorok(i)
                    Dim lSzamlaId As Integer
                    ' Tag is the 1-based index set by the quick-filter click handler. Any other
                    ' value, such as 0 when no filter is chosen, or 3, reaches Case Else and ends
                    ' the loop at the first document, so lOsszesen stays 0.
                    Select Case cmnu_PRITEFEN_Gyorsszuro.Tag
                        Case 1, 2
                            lSzamlaId = Bizonylatmasolasa(lBizonylatId, lDT.Rows(0).Item("id"))
                            ' The NOT LIKE 'tmp%' guard keeps the prefix from being added twice if
                            ' the statement runs again on the same row. The next number is then
                            ' written for the copy inside its own transaction.
                            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylat sorszám]='tmp' || [Bizonylat sorszám] WHERE [id]=" & lSzamlaId & " AND [Bizonylat sorszám] NOT LIKE 'tmp%'")
                            SQL.BeginTransaction()
                            KovetkezoBizonylatSorszamKiirasa(lDT.Rows(0).Item("id"), lSzamlaId, Nothing)
                            SQL.EndTransaction()
                            ' The email address is read back from the new copy's header. Rows(0)
                            ' expects that header to exist, and the third argument True is passed
                            ' only in this branch.
                            Dim mDTFej = SQL.Sql2DataTable("SELECT [Ügyfél email] FROM pt_m_bizonylat_fej WHERE [id]=" & lSzamlaId & " LIMIT 1")
                            If Fejlesztes() = False Then
                                EgyBizonylatKuldeseEmailben(lSzamlaId, {mDTFej.Rows(0).Item("Ügyfél email")}, True)
                            End If
                            lOsszesen += 1
                        Case 4, 5
                            lSzamlaId = Bizonylatmasolasa(lBizonylatId, lDTSz.Rows(0).Item("id"))
                            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylat sorszám]='tmp' || [Bizonylat sorszám] WHERE [id]=" & lSzamlaId & " AND [Bizonylat sorszám] NOT LIKE 'tmp%'")
                            SQL.BeginTransaction()
                            KovetkezoBizonylatSorszamKiirasa(lDTSz.Rows(0).Item("id"), lSzamlaId, Nothing)
                            SQL.EndTransaction()
                            ' All item rows of the new copy get the default warehouse before
                            ' BizonylatTeleteivelKeszletModoitasa runs on that copy, so the stock
                            ' step works on rows that already carry it.
                            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Forrás pt_t_raktarak_id]=" & AlapertelmezettRaktarId() & " WHERE [pt_m_bizonylat_fej_id]=" & lSzamlaId)
                            BizonylatTeleteivelKeszletModoitasa(lSzamlaId)
                            Dim mDTFej = SQL.Sql2DataTable("SELECT [Ügyfél email] FROM pt_m_bizonylat_fej WHERE [id]=" & lSzamlaId & " LIMIT 1")
                            EgyBizonylatNyomtatasa(lSzamlaId)
                            ' Outside development mode the copy is emailed to the address read
                            ' above; in development mode only a notice is shown, though the copy
                            ' has already been printed.
                            If Fejlesztes() = False Then
                                EgyBizonylatKuldeseEmailben(lSzamlaId, {mDTFej.Rows(0).Item("Ügyfél email")})
                            Else
                                MsgBox("Fejlesztésben bizonylat kiküldése emailben elmarad...", vbInformation, "FEJLESZTÉS")
                            End If
                            lOsszesen += 1
                        Case Else
                            Exit For
                    End Select
                Next
                ' This is a single-line If, so FillGrid(True) and the summary message both belong
                ' to the Then part, and only the warning belongs to Else.
                If lOsszesen > 0 Then FillGrid(True) : MsgBox(ToolTip1.GetToolTip(cmd_Teljesites) & vbNewLine & "Összesen " & lOsszesen & " bizonylat feldolgozva.", vbInformation, Text) Else MsgBox("Nem került feldolgozásra egyetlen bizonylat sem!", vbExclamation, Text)
            End If
        End If
        ' Runs on every path after the confirmation, including the block-check failures, so the
        ' progress bar is stopped and Dolgozom(Me, False) is always called.
        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)

    End Sub
    ''' <summary>
    ''' Same preset sequence as the Átutalás handler, but selects the "Készpénz" payment mode.
    ''' </summary>
    Private Sub TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem.Click
        lLoaded = False
        cmb_BizonylatTipusok.SelectedValue = Biztip.BejovoRendeles
        If CmbSelect(cmb_FizetesiMod, "Készpénz") = False Then MsgBox("Fizetési mód kiválasztása nem sikerült mert nincs 'Készpénz' érték.", MsgBoxStyle.Exclamation, lnk_PRITEFEN_Gyorsbeallitas.Text)
        cmb_Atvett.SelectedIndex = 2
        chk_Teljesitheto.CheckState = CheckState.Checked
        Usr_DatumTolIg1.NeLegyenDátumszűrésToolStripMenuItem.PerformClick()
        TabControl1.SelectedTab = tp_Bizonylatok
        lLoaded = True
        FillGrid()
    End Sub
    ''' <summary>
    ''' Same preset sequence with the "Utánvét a Futárnál" payment mode, wired to the
    ''' TömegesSzamlaKészítéseUtánvét menu item.
    ''' </summary>
    Private Sub TömegesDíjbekérőkKészítéseUtánvétToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TömegesSzamlaKészítéseUtánvétToolStripMenuItem.Click
        lLoaded = False
        cmb_BizonylatTipusok.SelectedValue = Biztip.BejovoRendeles
        If CmbSelect(cmb_FizetesiMod, "Utánvét a Futárnál") = False Then MsgBox("Fizetési mód kiválasztása nem sikerült mert nincs 'Utánvét a Futárnál' érték.", MsgBoxStyle.Exclamation, lnk_PRITEFEN_Gyorsbeallitas.Text)
        cmb_Atvett.SelectedIndex = 2
        chk_Teljesitheto.CheckState = CheckState.Checked
        Usr_DatumTolIg1.NeLegyenDátumszűrésToolStripMenuItem.PerformClick()
        TabControl1.SelectedTab = tp_Bizonylatok
        lLoaded = True
        FillGrid()
    End Sub
    ''' <summary>
    ''' Same preset sequence, but filters on the Dijbekero document type with the "Átutalás" payment
    ''' mode.
    ''' </summary>
    Private Sub TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem.Click
        lLoaded = False
        cmb_BizonylatTipusok.SelectedValue = Biztip.Dijbekero
        If CmbSelect(cmb_FizetesiMod, "Átutalás") = False Then MsgBox("Fizetési mód kiválasztása nem sikerült mert nincs 'Átutalás' érték.", MsgBoxStyle.Exclamation, lnk_PRITEFEN_Gyorsbeallitas.Text)
        cmb_Atvett.SelectedIndex = 2
        chk_Teljesitheto.CheckState = CheckState.Checked
        Usr_DatumTolIg1.NeLegyenDátumszűrésToolStripMenuItem.PerformClick()
        TabControl1.SelectedTab = tp_Bizonylatok
        lLoaded = True
        FillGrid()
    End Sub

    Private Sub cmnu_EmailKuldes_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_EmailKuldes.Opening
    End Sub

#End Region

    ''' <summary>
    ''' Szamla2Xml_30 returns the path of a generated file, and an empty string skips the save. The
    ''' target is deleted first because File.Move fails when the destination exists. Validation runs
    ''' on the moved file: on failure the file name and the error text are shown, otherwise the
    ''' containing folder is opened. A current row id of 0 or less exits before any dialog opens.
    ''' </summary>
    Private Sub AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem.Click
        Dim lFd As New SaveFileDialog
        Dim oNav As New cls_NAV_2018_onlineszamla
        Dim lBizonylatFejId As Integer = UsrGrd_Bizonylatok.GetID("pt_m_bizonylat_fej_id")
        If lBizonylatFejId <= 0 Then Exit Sub
        lFd.DefaultExt = "xml"
        If lFd.ShowDialog() = vbOK Then
            Dim lXmlFajlNev As String = oNav.Szamla2Xml_30(lBizonylatFejId)
            If lXmlFajlNev <> "" Then
                If IO.File.Exists(lFd.FileName) Then IO.File.Delete(lFd.FileName)
                IO.File.Move(lXmlFajlNev, lFd.FileName)
                Dim lHiba As String = ""
                If Not oNav.SzamlaXmlValidacio(lFd.FileName, lHiba) Then
                    HibaUz("Fájl neve: " & lFd.FileName & vbNewLine & vbNewLine & lHiba)
                Else
                    FajltTartalmazoMappaNyitasa(lFd.FileName)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order, and each one marks the offending control through ErrorProvider1 and
    ''' stops. The item tab must be active, cmb_AFA must be past index 0, the VAT entry chosen there
    ''' must have a rate of 0, and the not-DONE filter must be on. The user then picks the
    ''' replacement zero-rate entry, whose name and id come back in lNevAfa and lAfa.
    ''' </summary>
    Private Sub NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Click
        ErrorProvider1.Clear()
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If TabControl1.SelectedTab.Name <> tp_TetelesMegjelenites.Name Then SetError(sender, ErrorProvider1, "Ez a funkció csak tételes megjelenítsben használható, be kell jelölni ezt a négyzetet.") : Exit Sub
        If cmb_AFA.SelectedIndex = 0 Then SetError(cmb_AFA, ErrorProvider1, "Ki kell választani egy nulla kulcsos ÁFA elemet.") : Exit Sub
        Dim lDtAfa = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & cmb_AFA.SelectedValue & " " &
                                       "LIMIT 1")
        ' Rows(0) expects the id from cmb_AFA to exist in pt_t_afakulcs; Sval turns the stored
        ' rate into a number for the zero test.
        If Sval(lDtAfa.Rows(0).Item("ÁFA kulcs")) <> 0 Then SetError(cmb_AFA, ErrorProvider1, "A kiválasztott ÁFA kulcs NEM nulla. Olyan ÁFA elemet kell kiválasztani aminek a kulcsa nulla.") : Exit Sub
        If CsakANemDONESzámlákatMutassaToolStripMenuItem.CheckState <> CheckState.Checked Then SetError(lnk_NavOnlineSzamlaStatusz, ErrorProvider1, "Be kell kapcsolni a " & CsakANemDONESzámlákatMutassaToolStripMenuItem.Text & " szűrést.") : Exit Sub
        Dim lUz As String = ""
        lUz = lUz & "Ezzel a funcióval a 2021.01.04 óta kiállított de NAV rendszerébe még be nem küldött számlák nulla kulcsos ÁFA tételeinek a mentesség okát be lehet állítani az új NAV 3.0 szerint." & vbNewLine
        lUz = lUz & "Válassza ki az új nullás ÁFA kulcsot."
        Dim lAfa As Integer = 0
        Dim lNevAfa As String = ""
        Dim lSQL As String = "SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=0 AND [Aktív]" &
                             "ORDER BY [ÁFA neve]"
        If Not ComboFormalValaszt(lSQL, "ÁFA neve", lUz, lNevAfa, lAfa) Then Exit Sub
        lUz = ""
        lUz = lUz & "A kiválasztott új ÁFA kulcs: " & lNevAfa & vbNewLine
        lUz = lUz & "Módosításra kijelölt tételsorok száma: " & UsrGrd_TetelesMegjelenites.DataGridView1.SelectedRows.Count & vbNewLine
        lUz = lUz & vbNewLine
        lUz = lUz & "Indulhat az ÁFA kulcs kódok cseréje?"
        If MsgBox(lUz, vbQuestion + vbYesNo, Text) <> vbYes Then Exit Sub
        Dolgozom(Me, True)
        frm_Main_ref.ProgressBarStart(UsrGrd_TetelesMegjelenites.DataGridView1.SelectedRows.Count, "Új ÁFA kódok rögzítése.")
        ' All updates are queued into one transaction and written by EndTransaction. Each selected
        ' item row gets the new id, and its three name columns get the same name.
        SQL.BeginTransaction("Új ÁFA kódok rögzítése.")
        For i As Integer = 0 To UsrGrd_TetelesMegjelenites.DataGridView1.SelectedRows.Count - 1
            frm_Main_ref.ProgressBarLepj()
            SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel " &
                                "SET [pt_t_afakulcs_id]=" & lAfa & "," &
                                "[ÁFA neve]='" & SqlT(lNevAfa) & "'," &
                                "[ÁFA neve másodlagos]='" & SqlT(lNevAfa) & "'," &
                                "[ÁFA neve elsődleges]='" & SqlT(lNevAfa) & "' " &
                                "WHERE [id]=" & UsrGrd_TetelesMegjelenites.GetIDFromSelectedRows(i, "id"))
        Next
        SQL.EndTransaction()
        frm_Main_ref.ProgressBarStop()
        FillGrid(True)
        Dolgozom(Me, False)
        MsgBox("Kész:" & NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Text, vbInformation, Text)
    End Sub

    ''' <summary>
    ''' Sends every selected "Bizonylat ID" to SzamlaTechnikaiErvenytelenites and reloads the grid
    ''' only when that call returns True.
    ''' </summary>
    Private Sub KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.Click
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count > 0 Then
            Dim oNav As New cls_NAV_2018_onlineszamla
            If oNav.SzamlaTechnikaiErvenytelenites(UsrGrd_Bizonylatok.GetOsszesKijeloltID("Bizonylat ID")) = True Then
                UsrGrd_Bizonylatok.AdatFrissites(False)
            End If
        End If

    End Sub

    Private Sub UsrChkLst_tetelcsoportok_Load(sender As Object, e As EventArgs) Handles UsrChkLst_tetelcsoportok.Load
    End Sub

    ''' <summary>
    ''' Any change in the item-group list reloads the main grid.
    ''' </summary>
    Private Sub UsrChkLst_tetelcsoportok_Valtoztatva() Handles UsrChkLst_tetelcsoportok.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmb_Idoszak_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Idoszak.SelectedIndexChanged
        IdoszakraOsszevontGridFeltoltese()
    End Sub
    ''' <summary>
    ''' Builds a grouped query over pt_v_m_bizonylat_tetel using the date column named by
    ''' cmb_DatumMezoAlapjan_HUN and the period from cmb_Idoszak. Each group gets a row count and
    ''' net and gross KV sums. Nothing runs before the form has loaded or when the period index is
    ''' outside 0–4.
    ''' </summary>
    Private Sub IdoszakraOsszevontGridFeltoltese()
        If lLoaded = False Then Exit Sub
        Dim lDatumMezo As String = cmb_DatumMezoAlapjan_HUN.Text
        Dim lSQLb, lCsoportosit, lCsoportosito As String
        lSQLb = ""
        lCsoportosit = ""
        lCsoportosito = ""
        Select Case cmb_Idoszak.SelectedIndex
            Case 0
                lCsoportosit = "[" & lDatumMezo & "]::date"
            Case 1
                ' EXTRACT(WEEK) gives the ISO week and ISOYEAR the matching ISO year, so
                ' 2021-01-01, which is in ISO week 53, is grouped as "2020.53". The week is
                ' zero-padded so that the text key sorts in date order, "2024.05" before
                ' "2024.12".
                lCsoportosit = "EXTRACT(ISOYEAR FROM [" & lDatumMezo & "]) || '.' || LPAD(EXTRACT(WEEK FROM [" & lDatumMezo & "])::text, 2, '0')"
            ' Month keys are zero-padded so the text sorts in date order: 2024-03-15 gives
            ' "2024.03", which comes before "2024.11".
            Case 2
                lCsoportosit = "EXTRACT(YEAR FROM [" & lDatumMezo & "]) || '.' || LPAD(EXTRACT(MONTH FROM [" & lDatumMezo & "])::text, 2, '0')"
            ' Quarter keys need no padding because the quarter is a single digit: 2024-08-01 gives
            ' "2024.3".
            Case 3
                lCsoportosit = "EXTRACT(YEAR FROM [" & lDatumMezo & "]) || '.' || EXTRACT(QUARTER FROM [" & lDatumMezo & "])"
            Case 4
                lCsoportosit = "EXTRACT(YEAR FROM [" & lDatumMezo & "])"
            Case Else
                Exit Sub
        End Select
        ' The period column is named after the text shown in cmb_Idoszak.
        lCsoportosito = "[" & cmb_Idoszak.Text & "]"
        If lCsoportosit = "" Then Exit Sub
        lSQLb = ""
        lSQLb = lSQLb & "SELECT " & lCsoportosit & " AS " & lCsoportosito & ",COUNT(*) " & "AS [Sor]," &
                        "SUM([Tétel nettó érték KV]) AS [SUM:Tétel nettó érték KV]," &
                        "SUM([Tétel bruttó érték KV]) AS [SUM:Tétel bruttó érték KV] "
        ' Extra sums in the document currency are added only when a currency other than HUF is
        ' picked, and their headers carry its code, such as "Tétel nettó érték EUR".
        If cmb_Penznem.SelectedIndex > 0 And cmb_Penznem.Text <> "HUF" Then
            lSQLb = lSQLb & ","
            lSQLb = lSQLb & "SUM([Tétel nettó érték]) AS [Tétel nettó érték " & cmb_Penznem.Text & "],"
            lSQLb = lSQLb & "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték " & cmb_Penznem.Text & "] "
        End If
        lSQLb = lSQLb & "FROM pt_v_m_bizonylat_tetel "
        lSQLb = lSQLb & cW
        ' GROUP BY and ORDER BY repeat the same expression, so the rows come back in key order,
        ' for example "2023.12" before "2024.01" for the month key.
        lSQLb = lSQLb & "GROUP BY " & lCsoportosit & " "
        lSQLb = lSQLb & "ORDER BY " & lCsoportosit & " "
        UsrGrd_Idoszak.Adatfeltoltes(lSQLb)
    End Sub
    Private Sub EDIÜzenetnaplóMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
End Class
