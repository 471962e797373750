' Event handlers for the document operations form: reporting, refreshing and exporting NAV Online
' Számla invoice status, emailing documents as PDF attachments, reserving stock for unfulfillable
' documents, and refilling the grid when filters change. The email paths share one pattern: read
' the document header, collect recipients, pick a cover text by document type and payment mode,
' print the document to a PDF in TEMP, then send it. Long operations wrap their work in
' pt.Dolgozom(Me, True/False) and progress bars. Batch emailing is cancelled by disabling
' frmD.cmd_Megsem, which the loops check on each pass.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Web.Script.Serialization
Imports System.Windows.Forms.ListView
Imports DocumentFormat.OpenXml.Drawing
Imports DocumentFormat.OpenXml.Office2010.PowerPoint
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Private Sub AktuálisSzámlaStátuszaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisSzámlaStátuszaToolStripMenuItem.Click
        ' A result of zero or less means no document is current, so nothing opens.
        Dim lPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If lPt_m_bizonylat_fej_id <= 0 Then Exit Sub

        Dim NAV_OnlineSzamla As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")

        ' Only invoices that must be reported to NAV get the status window; for any other document
        ' the handler returns silently.
        Dim lKuldendo As Boolean = pt_nav.NAV_OnlineSzamlaKuldendo(lPt_m_bizonylat_fej_id, False, "")
        If lKuldendo = False Then
            Exit Sub
        End If

        Dim frmNav_OnlineSzamlaStatuszAttekinto As New frm_x_NavOnlineSzamlaStatuszAttekinto
        frmNav_OnlineSzamlaStatuszAttekinto.nPt_m_bizonylat_fej_id = lPt_m_bizonylat_fej_id
        ' The technical invalidation link is usable only when the user has modify rights.
        frmNav_OnlineSzamlaStatuszAttekinto.lnk_TechnikaiErvenytelenites.Enabled = lVanJogaModositas

        Dim eValasz As DialogResult = pt.ShowForm(frmNav_OnlineSzamlaStatuszAttekinto, ToolTip1, Me, sender, True, True)

        ' OK from the status window means something may have changed, so the grid is reloaded.
        If eValasz = vbOK Then
            UsrGrd_Bizonylatok.AdatFrissites(False)
        End If
    End Sub
    Private Sub ÖsszesNeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖsszesNeToolStripMenuItem.Click
        ' Collects the ids of document-type 3 blocks that are not in register mode, to limit the
        ' update below to documents issued from those blocks.
        Dim dt_Tetelek As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & 3 & " AND [Bizonylatnyilvántartó üzemmód]=FALSE ORDER BY [id]", False, Nothing)
        Dim str_WhereFeltetel As String = "("

        For ii = 0 To dt_Tetelek.Rows.Count - 1
            str_WhereFeltetel += "[pt_t_bizonylat_tombok_id]=" & dt_Tetelek.Rows(ii)("id")
            If ii <> dt_Tetelek.Rows.Count - 1 Then str_WhereFeltetel += " OR "
        Next
        ' With no matching blocks the filter becomes "(FALSE) " rather than "()", which would be
        ' invalid SQL. Otherwise it is closed, e.g. "([pt_t_bizonylat_tombok_id]=5 OR
        ' [pt_t_bizonylat_tombok_id]=8) ".
        If str_WhereFeltetel = "(" Then str_WhereFeltetel = "(FALSE) " Else str_WhereFeltetel += ") "

        ' Only rows dated from 2021-01-01 whose TransactionID is '-' and that were not taken over
        ' from the PTSZ program get both NAV columns set to '...' before the status refresh runs.
        ' When no block of this document type is outside register mode, no row is touched.
        pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla TransactionID]='...',[NAV Online Számla invoiceStatus]='...' WHERE [Kelt]>='" & pt.SQL.SqlDatum(New Date(2021, 1, 1), False, False) & "' AND [NAV Online Számla TransactionID]='-' AND [PTSZ programból átvett bizonylat]=FALSE " & "AND [pt_x_bizonylattipus_id]=" & 3 & " " & (IIf(str_WhereFeltetel <> "", "AND " & str_WhereFeltetel, "")), False, -1, True, 60, -1, "", "id")

        ' Runs only after the UPDATE, so the status refresh sees the rows just marked with '...'.
        NavOnlineSzamlakStatuszFrissitese()
    End Sub
    Private Sub AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem.Click
        Dim newSaveFileDialog As New SaveFileDialog
        Dim NAV_OnlineSzamla As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' The id comes from the grid row, and the handler returns before any dialog when no row is
        ' selected.
        Dim lPid As Integer = UsrGrd_Bizonylatok.GetID("id")
        If lPid <= 0 Then Exit Sub

        newSaveFileDialog.DefaultExt = "xml"
        If newSaveFileDialog.ShowDialog() = DialogResult.OK Then
            ' Szamla2Xml writes the XML to its own file and returns that path. The file is then
            ' moved to the chosen name.
            Dim cFile = NAV_OnlineSzamla.Szamla2Xml(lPid, True)
            ' File.Move throws when the destination already exists, so an existing file at the
            ' chosen name is deleted first.
            If System.IO.File.Exists(newSaveFileDialog.FileName) = True Then System.IO.File.Delete(newSaveFileDialog.FileName)
            System.IO.File.Move(cFile, newSaveFileDialog.FileName)
            pt.FajltTartalmazoMappaNyitasa(newSaveFileDialog.FileName)
        End If
    End Sub
    Private Sub BizonylatKüléseEmailMellékletbenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatKüléseEmailMellékletbenToolStripMenuItem.Click
        Dim aCimzett() As String
        Dim cTargy As String = ""
        Dim cSzoveg As String = ""
        Dim PdfFileNeve As String
        Dim db As Integer = 0

        Err.Clear()

        ' Selects the current row when the grid has exactly one row and none is selected, so a
        ' one-row grid can be sent without clicking it first.
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count > 1 Then
            ' With several documents selected the user confirms once up front. Answering anything
            ' but Yes sends nothing.
            If pt_MsgBox.MsgBox("Összesen " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count & " bizonylat van kijelölve emailben küldésre. A következőkben minden egyes email küldés előtt külön ablak nyílik, ellenőrizhető és szerkeszthető lesz az email tartalma a tényleges küldés előtt." & vbNewLine & vbNewLine & "Első email megjelenítése küldéshez?", vbQuestion + vbYesNo, Text) <> vbYes Then
                pt_MsgBox.MsgBox("Folyamat megszakítva, nem került egy email sem kiküldésre.", vbInformation, Text)
                Exit Sub
            End If
        End If

        Dim dt_Adatok As DataTable

        Dim cCaption As String
        For ii = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
            pt.Dolgozom(Me, True)

            ' Caption for the email window, e.g. for the second of five selected documents: "Ez
            ' a(z) 2. a kijelölt 5 dokumentumból."
            cCaption = "Ez a(z) " & ii + 1 & ". a kijelölt " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count & " dokumentumból."

            dt_Adatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & UsrGrd_Bizonylatok.GetIDFromSelectedRows(ii, "Bizonylat ID") & " LIMIT 1", False, Nothing)

            ' The customer's e-invoice address field may hold several addresses separated by ';',
            ' and each becomes one recipient entry.
            aCimzett = Split(pt.UgyfelEszamlaEmailCime(dt_Adatok.Rows(0).Item("pt_t_ugyfel_id")), ";")

            ' Receives the document id and the recipient array. Anything taken from the document's
            ' delivery addresses is handled inside that call.
            pt.BizonylatSzallitasiCimenekEmaileenekFelolvasasa(dt_Adatok.Rows(0).Item("Bizonylat ID"), aCimzett)

            Dim lFizetesimod_id As Integer = 0
            ' An empty payment mode leaves the id at 0, so only generic (id 0) cover texts can
            ' match below.
            If pt.Strim(dt_Adatok.Rows(0).Item("Fizetési mód"), "", False) <> "" Then
                lFizetesimod_id = pt.Megnevezes2Id(dt_Adatok.Rows(0).Item("Fizetési mód"), "pt_t_fizetesimod", "Fizetési mód", "id", False, False)
            End If

            ' The first lookup takes a text for the exact payment mode, or a generic one marked as
            ' default. ORDER BY ... DESC puts the exact match first, e.g. with payment mode 4 and
            ' texts for 4 and 0, the text for 4 wins.
            Dim dt_Szoveg As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipusok.SelectedValue) & " AND ([pt_t_fizetesimod_id]=" & lFizetesimod_id & " OR ([pt_t_fizetesimod_id]=0 AND [Alapértelmezett]=TRUE)) ORDER BY [pt_t_fizetesimod_id] DESC LIMIT 1", False, Nothing)
            If dt_Szoveg.Rows.Count = 0 Then
                ' Fallback when neither exists: any generic text for this document type, even one
                ' that is not marked as default.
                dt_Szoveg = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipusok.SelectedValue) & " AND ([pt_t_fizetesimod_id]=" & lFizetesimod_id & " OR [pt_t_fizetesimod_id]=0)  ORDER BY [pt_t_fizetesimod_id] DESC LIMIT 1", False, Nothing)
            End If

            ' When no cover text is found, subject and body start empty.
            If dt_Szoveg.Rows.Count = 1 Then
                cTargy = pt.Strim(dt_Szoveg.Rows(0).Item("Tárgy"), "", False)
                cSzoveg = pt.Strim(pt.Rtf2Txt(pt.Sql2Rtf(dt_Szoveg.Rows(0).Item("Szöveg"))), "", False)
            Else
                cTargy = ""
                cSzoveg = ""
            End If

            ' The PDF goes into the user's TEMP folder under the name the print module builds for
            ' this document.
            PdfFileNeve = Environ("TEMP") & "\" & bizonylat_nyomtatas.PdfFileNeve(dt_Adatok.Rows(0).Item("Bizonylat ID"), "", "", False, False)
            cTargy &= " - " & System.IO.Path.GetFileName(PdfFileNeve)

            bizonylat_nyomtatas.EgyBizonylatNyomtatasa(dt_Adatok.Rows(0).Item("Bizonylat ID"), Nothing, PdfFileNeve, False, False, False, False, False, False)

            ' The busy indicator is switched off before the email window opens, so the user can
            ' edit and send.
            pt.Dolgozom(Me, False)
            ' EmailKuldesEgy shows the editable email for this document. A False result stops the
            ' whole loop and reports how many were sent before it.
            If pt.EmailKuldesEgy(aCimzett, cTargy, cSzoveg, PdfFileNeve, "pt_t_bizonylatkiseroszovegek", cmb_BizonylatTipusok.SelectedValue, True, "", False, False, 0, cCaption) = False Then
                pt_MsgBox.MsgBox("Az email küldési folyamata megszakítva. Összesen " & db & " bizonylat került kiküldésre.", MsgBoxStyle.Exclamation, Me.Text)
                Exit For
            Else
                db += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Non-interactive batch send driven from the frmD progress form. A first pass checks that
    ''' every selected customer has a valid e-invoice address and aborts everything on the first
    ''' invalid one. A second pass, after confirmation, prints and mails each document without
    ''' showing an edit window.
    ''' </summary>
    Private Sub Dolgozom_EmailekKuldese()
        Dim aCimzett() As String
        Dim cTargy As String = ""
        Dim cSzoveg As String = ""
        Dim PdfFileNeve As String
        Dim db As Integer = 0
        Dim str_EmailCim As String

        Dim dt_Adatok As DataTable

        frmD.Usr_ProgressBar1.Start(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, 1)
        'Email címek ellenőrzése
        For ii = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
            frmD.Usr_ProgressBar1.Lepj(1)
            ' The cancel button is disabled when the user cancels, and that state is the stop
            ' signal for both loops.
            If frmD.cmd_Megsem.Enabled = False Then Exit For

            dt_Adatok = pt.SQL.Sql2DataTable("Select * FROM pt_m_bizonylat_fej WHERE [id]=" & UsrGrd_Bizonylatok.GetIDFromSelectedRows(ii, "pt_m_bizonylat_fej_id"), False, Nothing)

            str_EmailCim = pt.UgyfelEszamlaEmailCime(dt_Adatok.Rows(0).Item("pt_t_ugyfel_id"))
            If pt.EmailErvenyes(str_EmailCim, False) = False Then
                pt_MsgBox.MsgBox("Emailek külése nem lehetséges, mert ez az ügyfél nem rendelkezik érvényes email címmel '" & pt.Strim(dt_Adatok.Rows(0).Item("Ügyfél neve"), "", False) & "'. Email cím(ek): '" & str_EmailCim & "'", MsgBoxStyle.Exclamation, Text)
                pt.Dolgozom(Me, False)
                ' Disabling the button before closing keeps the cancelled state visible to
                ' anything still reading it.
                frmD.cmd_Megsem.Enabled = False
                frmD.Close()

                Exit Sub
            End If
        Next

        If pt_MsgBox.MsgBox("Összesen kijelölve: " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count & vbNewLine & "Kijelölt bizonylatok kikülése emailben?", vbQuestion + vbYesNo, Text) = vbYes Then
            frmD.Usr_ProgressBar1.Start(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, 1)
            For ii = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                frmD.Usr_ProgressBar1.Lepj(1)
                If frmD.cmd_Megsem.Enabled = False Then Exit For

                dt_Adatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & UsrGrd_Bizonylatok.GetIDFromSelectedRows(ii, "pt_m_bizonylat_fej_id"), False, Nothing)

                aCimzett = Split(pt.UgyfelEszamlaEmailCime(dt_Adatok.Rows(0).Item("pt_t_ugyfel_id")), ";")

                pt.BizonylatSzallitasiCimenekEmaileenekFelolvasasa(dt_Adatok.Rows(0).Item("id"), aCimzett)

                ' Here the payment mode id is read straight from the header row, not looked up by
                ' name.
                Dim lFizetesimod_id As Integer = dt_Adatok.Rows(0).Item("pt_t_fizetesimod_id")

                Dim dt_Szoveg As DataTable
                ' Unlike the interactive send, one query picks the exact payment-mode text or any
                ' generic text, with no preference for a default.
                dt_Szoveg = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipusok.SelectedValue) & " AND ([pt_t_fizetesimod_id]=" & lFizetesimod_id & " OR [pt_t_fizetesimod_id]=0) ORDER BY [pt_t_fizetesimod_id] DESC LIMIT 1", False, Nothing)
                If dt_Szoveg.Rows.Count = 1 Then
                    cTargy = pt.Strim(dt_Szoveg.Rows(0).Item("Tárgy"), "", False)
                    cSzoveg = pt.Strim(pt.Rtf2Txt(pt.Sql2Rtf(dt_Szoveg.Rows(0).Item("Szöveg"))), "", False)
                Else
                    cTargy = ""
                    cSzoveg = ""
                End If

                PdfFileNeve = Environ("TEMP") & "\" & bizonylat_nyomtatas.PdfFileNeve(dt_Adatok.Rows(0).Item("id"), "", "", False, False)

                bizonylat_nyomtatas.EgyBizonylatNyomtatasa(dt_Adatok.Rows(0).Item("id"), Nothing, PdfFileNeve, False, False, False, False, False, False)

                Dim mail As New cls_Mailer(aCimzett, cTargy, cSzoveg, "", "", "", "", 0, False, {PdfFileNeve}, Nothing, "", "", "", 30000, False)
                ' Only successful sends are counted. A failed send is neither reported nor a
                ' reason to stop.
                If mail.Kuldes = True Then
                    db += 1
                End If
            Next
            ' The closing message says the run was interrupted when the cancel button ended up
            ' disabled.
            pt_MsgBox.MsgBox("Emailek küldése " & IIf(frmD.cmd_Megsem.Enabled = True, "megtörtént", "MEGSZAKÍTVA") & ", összesen " & db & " lett kiküldve.", MsgBoxStyle.Information, Text)
        End If

        frmD.Close()
    End Sub
    Private Sub lnk_KeszletFoglalas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KeszletFoglalas.LinkClicked
        Dim lAlapertelmezettRaktar_id As Integer = pt_raktar.AlapertelmezettRaktarId
        ' An id of zero counts as no default warehouse being set.
        If lAlapertelmezettRaktar_id = Nothing Then
            pt_MsgBox.MsgBox("Nincs beállítva alapértelmezett raktár!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        ' The link's tooltip text doubles as the confirmation question.
        Dim cTooltip As String = ToolTip1.GetToolTip(CType(sender, Control))
        If pt_MsgBox.MsgBox(pt.K(cTooltip), MsgBoxStyle.YesNo + vbQuestion, lnk_KeszletFoglalas.Text) <> vbYes Then Exit Sub

        pt.Dolgozom(Me, True)

        Dim db As Integer = 0
        ' Candidates are documents of the selected type from the last month that are not yet
        ' fulfillable, not temporary and not invalid, newest first.
        Dim dt_Bizonylat As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Teljesíthető]=FALSE AND [Kelt]>='" & pt.SQL.SqlDatum(Now.AddMonths(-1), False, False) & "' AND [tmp]=FALSE AND [pt_x_bizonylattipus_id]=" & cmb_BizonylatTipusok.SelectedValue & " " & "AND [Érvénytelen]=FALSE " & "ORDER BY [Kelt] DESC", False, Nothing)

        Dim dt_Tetelek As DataTable
        Dim nKeszl As Single
        Dim Teljesithetov As Boolean
        Dim dt_RaktKeszl As DataTable
        pt.frm_Main_ref.ProgressBarStart(dt_Bizonylat.Rows.Count, "Folyamatban...", False)
        For ii = 0 To dt_Bizonylat.Rows.Count - 1
            pt.frm_Main_ref.ProgressBarLepj()
            dt_Tetelek = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dt_Bizonylat.Rows(ii).Item("id"), False, Nothing)
            Teljesithetov = True
            For jj = 0 To dt_Tetelek.Rows.Count - 1
                ' The still-missing quantity is quantity minus already reserved, e.g. 10 ordered
                ' with 4 reserved leaves 6 to reserve. Items with nothing missing are skipped and
                ' do not block the document.
                nKeszl = dt_Tetelek.Rows(jj)("Mennyiség") - pt.Sval(dt_Tetelek.Rows(jj)("Lefoglalt mennyiség"))
                If nKeszl > 0 Then
                    ' The default warehouse must have at least the whole missing quantity free.
                    ' Partial cover is not reserved.
                    dt_RaktKeszl = pt.SQL.Sql2DataTable("SELECT [Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE pt_t_raktarak_id=" & lAlapertelmezettRaktar_id & " AND [pt_t_tetel_id]=" & dt_Tetelek.Rows(jj).Item("pt_t_tetel_id") & " " & "AND [Szabad mennyiség]>=" & pt.SqlSzam(nKeszl, False) & " " & "LIMIT 1", False, Nothing)
                    If dt_RaktKeszl.Rows.Count = 1 Then
                        ' The reservation is held for one year from now and records the user,
                        ' customer, document item and document number.
                        pt.SQL.Sql2Execute("INSERT INTO pt_gy_keszlet_foglalas SET " & "[Kelt]=NOW()," & "[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & "," & "[pt_t_tetel_id]=" & dt_Tetelek.Rows(jj)("pt_t_tetel_id") & "," & "[pt_t_raktarak_id]=" & lAlapertelmezettRaktar_id & "," & "[Lefoglalt mennyiség]=" & pt.SqlSzam(nKeszl, False) & "," & "[pt_t_ugyfel_id]=" & dt_Bizonylat.Rows(ii).Item("pt_t_ugyfel_id") & "," & "[pt_m_bizonylat_tetel_id]=" & dt_Tetelek.Rows(jj)("id") & "," & "[Lefoglalva eddig]='" & pt.SQL.SqlDatum(Now.AddYears(1), False, False) & "'," & "[Megjegyzés]='Foglalás bizonylat műveletekből, sorszám: " & pt.SqlT(dt_Bizonylat.Rows(ii).Item("Bizonylat sorszám"), -1, -1) & "'", False, -1, True, 60, -1, "", "id")
                    Else
                        ' One uncovered item keeps the whole document unfulfillable. Reservations
                        ' already inserted for its other items stay in place.
                        Teljesithetov = False
                    End If
                End If
            Next
            If Teljesithetov = True Then
                db += 1
                ' A document is flagged fulfillable only when every item with a missing quantity
                ' could be reserved.
                pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Teljesíthető]=TRUE WHERE [id]=" & dt_Bizonylat.Rows(ii).Item("id"), False, -1, True, 60, -1, "", "id")
            End If
        Next
        pt.Dolgozom(Me, False)
        pt.frm_Main_ref.ProgressBarStop("", False)

        pt_MsgBox.MsgBox("Kész: " & lnk_KeszletFoglalas.Text & vbNewLine & "Összesen teljesíthetőre változtatott bizonylatok száma: " & db & ".", MsgBoxStyle.Information, Text)
    End Sub
    Private Sub CsakANemDONESzámlákatMutassaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CsakANemDONESzámlákatMutassaToolStripMenuItem.Click
        ' Unchecking only reloads the grid. Checking also resets the currency filter to its first
        ' entry and the date range to the last year before reloading.
        If CsakANemDONESzámlákatMutassaToolStripMenuItem.Checked = False Then
        Else
            cmb_Penznem.SelectedIndex = 0
            Usr_DatumTolIg1.UtóbbiEgyÉvesIdőszakToolStripMenuItem.PerformClick()
        End If
        FillGrid(False)
    End Sub
    Private Sub KapcsolódoInformációkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KapcsolódoInformációkToolStripMenuItem.Click
        Process.Start("http://help.example/nav_online_szamla_rendszer_kapcsolat")
    End Sub
    Private Sub cmd_TetelMenu_Click(sender As Object, e As EventArgs) Handles cmd_TetelMenu.Click
        ' The item menu opens only while the itemised view tab is selected.
        If pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, {tp_TetelesMegjelenites}) = False Then Exit Sub

        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_TetelMenu, False)
    End Sub
    Private Sub cmnu_TetelMenu_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_TetelMenu.Opening

    End Sub
    Private Sub FoglalRendelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FoglalRendelToolStripMenuItem.Click
        FoglalRendel()
    End Sub
    Private Sub cmb_ElolegVagyVegszamla_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_ElolegVagyVegszamla.EnabledChanged
        ' The label's enabled state follows the combo box's, so both appear disabled together.
        lbl_ElolegVagyVegszamla.Enabled = cmb_ElolegVagyVegszamla.Enabled
    End Sub
    Private Sub cmb_ElolegVagyVegszamla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ElolegVagyVegszamla.SelectedIndexChanged
        FillGrid(False)
    End Sub
    Private Sub cmnu_NAV_OnlineSzamla_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_NAV_OnlineSzamla.Opening

    End Sub
    Private Sub BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Click
        ' The busy indicator is shown only while the browser is being launched.
        pt.Dolgozom(Me, True)
        Process.Start("https://onlineszamla.nav.gov.hu/login")
        pt.Dolgozom(Me, False)
    End Sub
    Private Sub cmb_CsoportosSzamla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CsoportosSzamla.SelectedIndexChanged
        FillGrid(False)
    End Sub
    Private Sub lnk_PRITEFEN_Gyorsbeallitas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PRITEFEN_Gyorsbeallitas.LinkClicked
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_PRITEFEN_Gyorsszuro, True)
    End Sub
    Private Sub cmnu_PRITEFEN_Gyorsszuro_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_PRITEFEN_Gyorsszuro.Opening

    End Sub
End Class
