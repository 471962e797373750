' Implements part of the settings form: a one-shot load step that enables or disables option
' groups by installed module and development flags, fills lookup and printer combos and then reads
' the stored settings, plus handlers that react to user actions. The cash register grid's edit and
' delete links write pt_t_penztargep and then reread the grid through PenztargepekFelolvasasa. A
' bulk export writes one XML file per finished document into a chosen folder. Checkbox handlers
' keep dependent controls enabled in step, and several focus handlers swap the form's AcceptButton
' so that Enter inside a multi-purpose text box does not fire cmd_Rendben.
Imports System.IO

Partial Public Class frm_F_Beallitasok
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Edits the cash register selected in grd_Penztargepek. pt.GridId gives zero or less when no
  ''' usable row is selected, and then nothing happens.
  ''' </summary>
  Private Sub lnk_PenztargepModositas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PenztargepModositas.LinkClicked
    Dim nID As Integer = pt.GridId(grd_Penztargepek)
    If nID <= 0 Then Exit Sub

    Dim frm As New frm_F_Beallitasok_PenztargepAdatlap
    frm.Text = lnk_PenztargepModositas.Text
    frm.nID = nID
    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' Runs only on OK and rewrites every editable column of the one row in a single UPDATE. Text
      ' fields pass through pt.SqlT before being embedded in the SQL. Combo values and checkbox
      ' states are inserted directly, the checkboxes converted with pt.CheckState2SqlBool. The
      ' connection method column is always written as 1, whatever the dialog shows.
      pt.SQL.Sql2Execute("UPDATE pt_t_penztargep SET " &
                "[Pénztárgép elnevezése]='" & pt.SqlT(frm.txt_PenztargepNeve.Text, -1, -1) & "'," &
                "[Csatlakozás módja id]=1," &
                "[pt_t_raktarak_id]=" & frm.cmb_Raktar.SelectedValue & "," &
                "[pt_t_arkategoria_csoport_id]=" & frm.cmb_Arkategoria.SelectedValue & "," &
                "[Azonos sorok összevonása]=" & pt.CheckState2SqlBool(frm.chk_PosNyomtato_AzonostetelekOsszevonasa.CheckState) & "," &
                "[Ne nyomtasson vonalkódot a végére]=" & pt.CheckState2SqlBool(frm.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.CheckState) & "," &
                "[Ne nyomtasson semmilyen logót]=" & pt.CheckState2SqlBool(frm.chk_NeNyomtassonSemmilyenLogot.CheckState) & "," &
                "[Csak igény esetén nyomtasson]=" & pt.CheckState2SqlBool(frm.chk_CsakIgenyEsetenNyomtasson.CheckState) & "," &
                "[Összesítő zárószövege]='" & pt.SqlT(frm.txt_PosNyomtato_Zaroszoveg.Text, -1, -1) & "' " &
                "WHERE [id]=" & nID & " " &
                "LIMIT 1", False, -1, True, 60, -1, "", "id")
      ' The logo is stored in a separate step after the row update: the dialog's picture box Tag
      ' is handed to UpdateFile2DatabaseField together with the same id and the "Logo fájl
      ' tartalma" column.
      pt.UpdateFile2DatabaseField(frm.pct_Logo.Tag,
                                  "pt_t_penztargep", "Logo fájl tartalma",
                                  nID)
      ' Rereads the grid so the edited name and settings appear at once.
      PenztargepekFelolvasasa()
    End If
  End Sub


  Private Sub set_sql_txt_WebaruhazEgyediAdatatvetelURL_Enter(sender As Object, e As EventArgs) Handles set_sql_txt_WebaruhazEgyediAdatatvetelURL.Enter
    ' While this text box has focus, the form has no AcceptButton, so pressing Enter in it does
    ' not confirm and close the form. The Leave handler restores cmd_Rendben.
    Me.AcceptButton = Nothing
  End Sub

  Private Sub set_sql_txt_WebaruhazEgyediAdatatvetelURL_Leave(sender As Object, e As EventArgs) Handles set_sql_txt_WebaruhazEgyediAdatatvetelURL.Leave
    Me.AcceptButton = cmd_Rendben
  End Sub

  Private Sub set_sql_txt_WebaruhazEgyediAdatatvetelURL_TextChanged(sender As Object, e As EventArgs) Handles set_sql_txt_WebaruhazEgyediAdatatvetelURL.TextChanged

  End Sub

  Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
    ' The folder browser opens at the currently entered export path. The text box changes only
    ' when the dialog returns OK.
    Dim FBD As New FolderBrowserDialog
    FBD.SelectedPath = set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Text
    FBD.Description = "Válassza ki azt a könyvtárat ahová az XML fájlok kerüljenek."
    If FBD.ShowDialog = DialogResult.OK Then
      set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Text = FBD.SelectedPath
    End If
  End Sub

  Private Sub lnk_OsszesBizonylatExportalasaXmlbe_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_OsszesBizonylatExportalasaXmlbe.LinkClicked
    ' Clears earlier error marks first, so that only the result of this check is shown.
    ErrorProvider1.Clear()
    ' pt.TextBoxUres marks an empty path on ErrorProvider1 and returns True, which stops the
    ' export before any prompt appears.
    If pt.TextBoxUres(set_reg_txt_BizonylatKiallitasUtanXmlExportIde, ErrorProvider1, Nothing) Then Exit Sub
    If Not Directory.Exists(set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Text) Then
      ErrorProvider1.SetError(set_reg_txt_BizonylatKiallitasUtanXmlExportIde, "Nem létező könyvtár!")
    Else
      Dim k As MsgBoxResult
      ' The confirmation text is the link's own tooltip followed by a warning that the run may
      ' take a while.
      k = pt_MsgBox.MsgBox(ToolTip1.GetToolTip(sender) & vbNewLine & "Ez hosszabb időt is igénybe vehet, indulhat?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text)
      If k = MsgBoxResult.Yes Then
        Dim oSzamla2Xml As New cls_Szamla2NavXml
        Dim dt As DataTable
        ' Selects only documents with a customer (pt_t_ugyfel_id above zero) whose tmp flag is
        ' FALSE, ordered by document type and then id.
        dt = pt.SQL.Sql2DataTable("SELECT id FROM pt_m_bizonylat_fej WHERE pt_t_ugyfel_id>0 AND [tmp]=FALSE ORDER BY pt_x_bizonylattipus_id,id", False, Nothing)
        Dim i As Integer
        Dim sXml As String
        Dim sXmlFilename As String
        pt.Dolgozom(Me, True)
        lbl_DolgozomExportXml.Visible = True
        For i = 0 To dt.Rows.Count - 1
          ' An empty result from SzamlaKereseXmlben means there is no XML for that document. The
          ' row is skipped, and no file is written.
          sXml = oSzamla2Xml.SzamlaKereseXmlben(dt.Rows(i).Item("id"), "", True, False)
          If sXml <> "" Then
            ' The file name reuses the document's PDF name with ".pdf" replaced by ".xml", placed
            ' in the chosen folder.
            sXmlFilename = set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Text & "\" & Replace(PdfFileNeve(dt.Rows(i).Item("id"), "", "", False, False), ".pdf", ".xml")
            ' Any earlier export with the same name is deleted first, so each run replaces old
            ' files.
            If File.Exists(sXmlFilename) Then
              File.Delete(sXmlFilename)
            End If
            pt.String2File(sXml, sXmlFilename)
          End If
          ' Progress is refreshed on every hundredth row, starting with row 0. With 501 rows, the
          ' label at i=200 reads 200/500*100 = 40%. DoEvents lets the label repaint during the
          ' long loop.
          If (i Mod 100) = 0 Then
            lbl_DolgozomExportXml.Text = "Sor=" & i & ", " & pt.SRound(i / (dt.Rows.Count - 1) * 100, 0) & "%"
            lbl_DolgozomExportXml.Refresh()
            System.Windows.Forms.Application.DoEvents()
          End If
        Next
        ' Hides the progress label and clears the busy state before the completion message.
        lbl_DolgozomExportXml.Visible = False
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Deletes the selected cash register after a Yes answer to a prompt built from the link's
  ''' tooltip. No selected row (id 0 or less) does nothing.
  ''' </summary>
  Private Sub lnk_PenztargepTorles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PenztargepTorles.LinkClicked
    Dim nId As Integer = pt.GridId(grd_Penztargepek)
    If nId <= 0 Then Exit Sub

    If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)),
      MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

      ' LIMIT 1 keeps the statement to the single row with this id. The grid is then reread so the
      ' row disappears.
      pt.SQL.Sql2Execute("DELETE FROM pt_t_penztargep " &
                "WHERE [id]=" & nId & " LIMIT 1", False, -1, True, 60, -1, "", "id")
      PenztargepekFelolvasasa()
    End If
  End Sub

  Private Sub lnk_SmtpAdatok_gmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SmtpAdatok_gmail.LinkClicked
    ' Fills the SMTP fields with a preset test account: port 465 with SSL/TLS checked. This link
    ' is made visible only in development mode.
    set_sql_txt_EmailSmtpEmail.Text = "teszt.fiok@gmail.com"
    set_sql_txt_EmailSmtpSzerver.Text = "smtp.gmail.com"
    set_sql_txt_EmailSmtpFelhasznalo.Text = "teszt.fiok@gmail.com"
    set_sql_txt_EmailSmtpJelszo.Text = Replace("<GMAIL_SMTP_PASSWORD>", "x", "")
    set_sql_nud_EmailSmtpPort.Value = 465
    set_sql_chk_EmailSmtpSSLTLS.CheckState = CheckState.Checked
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    ' The timer is disabled first so that the load runs only once, even though it runs as a tick
    ' handler.
    tmr_Load.Enabled = False
    tab_EdiSzolgaltato.SelectedTab = tp_EdiPort

    ' With the per-document XML export module, the order-block combo lists only active, unmodified
    ' blocks of the order document type, plus an "Összes" entry.
    If pt.VanIlyenModul(KodTarak.Program_Modul.XML_export_bizonylaton_ként, False) Then
      pt.SQL.Sql2ComboBox(
        "SELECT [Tömb elnevezése],[eid] FROM pt_t_bizonylat_tombok " &
        "WHERE [pt_x_bizonylattipus_id]=" & KodTarak.Bizonylattipus.Rendeles & " AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY [Tömb elnevezése]",
        set_sql_cmb_WebaruhazShopRenter_RendelésekTombje, Nothing, False, "", "Összes")
    End If

    With set_reg_cmb_MdiParentWindowState
      .SelectedIndex = 0
    End With

    WebaruhazakFeltoltese()

    ' The toolbar colour is first read as text only to detect whether it was ever stored. Only
    ' when it was stored is it read again as an integer and turned into a Color.
    Dim sTMP As String = pt.RegRead_AB("EszközSávHatterénekSzíne", "", True, 0)
    If sTMP <> "" Then
      cEszközSávHatterénekSzíne.Color = pt.Integer2Color(pt.RegRead_AB("EszközSávHatterénekSzíne", 0, True, 0))
      pct_EszkozSavHattere.BackColor = cEszközSávHatterénekSzíne.Color
    End If

    ' Without the service worksheet module, both worksheet options are also unchecked, not just
    ' disabled, so a saved setting cannot keep them active.
    If pt.VanIlyenModul(KodTarak.Program_Modul.Szerviz_munkalapok, False) Then
      set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Enabled = True
      set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled = True
    Else
      set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Enabled = False
      set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled = False
      set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.CheckState = System.Windows.Forms.CheckState.Unchecked
      set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.CheckState = System.Windows.Forms.CheckState.Unchecked
    End If

    If pt.Fejlesztes = True Then
      lnk_PtEdiportteszt.Visible = True
    End If
    ' The telephone group is usable in development mode or when pt.CegMinelio is set. Otherwise
    ' its caption says it is under development.
    If pt.Fejlesztes = True Or pt.CegMinelio = True Then
      grp_Telefon.Enabled = True
    Else
      grp_Telefon.Enabled = False
      grp_Telefon.Text = "Telefon (fejlesztés alatt, hamarosan elérhető)"
    End If

    set_sql_cmb_SmsSzolgaltato.SelectedIndex = 0

    AdjustGroupBoxesInTabs()

    grp_SmsKuldesBeallitasa.Enabled = pt.VanIlyenModul(KodTarak.Program_Modul.Sms_kuldes, False)

    ' The e-invoice copy path is stored per company, under a key that ends with the first 8
    ' characters of the tax number. For example, "12345678-2-41" gives the suffix "12345678".
    txt_EszamlaMasolatUtvonal.Text = pt.RegRead("EszamlaMasolatUtvonal_" & pt.SLeft(drPt_t_cegadatok.Item("Adószám"), 8), "")

    If pt.VanIlyenModul(KodTarak.Program_Modul.XML_export_bizonylaton_ként, False) Then
      grp_XmlExportBizonylatonkent.Enabled = True
    Else
      grp_XmlExportBizonylatonkent.Enabled = False
      set_reg_txt_BizonylatKiallitasUtanXmlExportIde.Text = ""
    End If
    lnk_EszamlaTesztFejlesztes.Visible = pt.Fejlesztes
    pt.FormForm(Me, ErrorProvider1, ToolTip1)
    If Not pt.VanIlyenModul(KodTarak.Program_Modul.Szkennelés__ZaltaVan, False) Then
      grp_ZaltaVan.Enabled = False
      grp_Virprint.Enabled = False
    End If
    ' Setting index 0 fires the SelectedIndexChanged handler, which disables both service groups.
    ' The stored choice is applied later by BeallitasokFelolvasasa.
    set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex = 0


    ' All printer combos are filled before the settings are read, so stored printer names can be
    ' selected. Only the document printer call passes True as the last argument.
    PrinterList2Combo(set_reg_cmb_BizonylatokNyomtatasanakHelye, True, False, True)
    PrinterList2Combo(set_reg_cmb_BoritekNyomtatasanakHelye, True, False, False)
    PrinterList2Combo(set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye, True, False, False)
    PrinterList2Combo(set_reg_cmb_POS_Nyomtato, True, False, False)
    PrinterList2Combo(set_reg_cmb_Vonalkod_Nyomtato, True, False, False)

    ' The weight unit combo is filled only when the stock module exists, again before the settings
    ' are read.
    If VanIlyenModul(KodTarak.Program_Modul.Raktar, False) Then
      grp_Raktar.Enabled = True

      pt.SQL.Sql2ComboBox(
"SELECT [Súly mértékegység],[id] FROM pt_x_tomegegyseg ORDER BY [id]",
        set_sql_cmb_SulyMertekegysegNeve, Nothing, False, "", "Összes")

    Else
      grp_Raktar.Enabled = False
    End If


    ' The registry cache is prepared first, and then every settings control under TabControl1 is
    ' loaded from storage.
    pt.RegRead_AB_gyorstar_ini()
    BeallitasokFelolvasasa(TabControl1, 0)

    ' If the stored document printer was not found in the list, the system default printer is
    ' selected by exact name. FindStringExact gives -1 when that name is missing too, which leaves
    ' nothing selected.
    If set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndex < 0 Then
      Dim sDef As String = ""
      Dim oTMP As New cls_printing("A4", False, Nothing)
      oTMP.GetDefaultPrinter(sDef, "")
      set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndex = set_reg_cmb_BizonylatokNyomtatasanakHelye.FindStringExact(sDef)
    End If

    Dim sPg_dump As String = Application.StartupPath & "\bin\pg_dump.exe"
    If pt.Fejlesztes Then
      sPg_dump = "C:\PostgreSQL\9.2\bin\pg_dump.exe"
    End If

    ' The backup folder can be set only when the database is local. For a server database, the
    ' path is cleared and its controls are disabled.
    If pt.SQL.lLocalAdatbazis = False Then
      lbl_CsakSqlSzerveren.Visible = True
      set_reg_txt_BiztonsagiMentesKonyvtara.Enabled = False
      lnk_Dirselect.Enabled = False
      set_reg_txt_BiztonsagiMentesKonyvtara.Text = ""
    Else
      lbl_CsakSqlSzerveren.Visible = False
      set_reg_txt_BiztonsagiMentesKonyvtara.Enabled = True
      lnk_Dirselect.Enabled = True

      ' A default backup folder is suggested only when backups are not switched off, no folder is
      ' stored, and "Program beállítva" still reads "0". In that case the user's application data
      ' path is used.
      If set_reg_chk_NekeszuljonBiztonsagiMentes.CheckState = Windows.Forms.CheckState.Unchecked Then
        If set_reg_txt_BiztonsagiMentesKonyvtara.Text = "" Then
          If pt.RegRead_AB("Program beállítva", "0", False, 0) = "0" Then
            set_reg_txt_BiztonsagiMentesKonyvtara.Text = Application.UserAppDataPath
          End If
        End If
      End If
    End If

    ' Opening the folder follows the same enabled state as choosing it.
    lnk_KonyvtarNyitasa.Enabled = lnk_Dirselect.Enabled

    ' The reminder program can be set to start only if its executable exists. Otherwise the option
    ' is unchecked and locked.
    If File.Exists(pt.Most_EmlekeztetoExe) = False Then
      set_reg_chk_MostEmlekeztetoInditasa.CheckState = Windows.Forms.CheckState.Unchecked
      set_reg_chk_MostEmlekeztetoInditasa.Enabled = False
    End If

    If Not pt.VanIlyenModul(KodTarak.Program_Modul.Koltseg_targykerekkel_tetel, False) Then
      GroupBox15.Enabled = False
    End If

    If Not pt.VanIlyenModul(KodTarak.Program_Modul.Pénztárgép, False) Then
      grp_Penztargep.Enabled = False
      grp_PenztarGepAutomatikusJelentes.Enabled = False
      grp_PenztargepVonalkodFormatum.Enabled = False
    End If

    If Not pt.VanIlyenModul(KodTarak.Program_Modul.EDI_szolgaltatas, False) Then
      grp_EDI.Enabled = False
    End If

    If pt.VanIlyenModul(KodTarak.Program_Modul.Webaruhaz__ShopRenter, False) = True Then
      pnl_WebaruhazModulFunkciok.Enabled = True
    Else
      pnl_WebaruhazModulFunkciok.Enabled = False
    End If

    PenztargepekFelolvasasa()

    If pt.Fejlesztes = True Then
      lnk_SmtpAdatok_gmail.Visible = True
      lnk_SmtpAdatokZaldavik.Visible = True
      lnk_SmtpAdatokZaldavik_ms.Visible = True
    End If

    ' No selection (-1) or the first entry both end at index 0, so the maximum file size always
    ' has a value.
    If set_sql_cmb_IktatasMaximalisFileMeretMb.SelectedIndex <= 0 Then
      set_sql_cmb_IktatasMaximalisFileMeretMb.SelectedIndex = 0
    End If

    ' Serial number use needs both pt.lGyariszamFunkciokMehetnek and the stock module. When the
    ' first flag is off, the article number option is unchecked.
    If pt.lGyariszamFunkciokMehetnek Then
      set_sql_chk_GyariSzamHasznalata.Enabled = VanIlyenModul(KodTarak.Program_Modul.Raktar, False)
    Else
      set_sql_chk_GyariSzamHasznalata.Enabled = False
      set_sql_chk_CikkszamHasznalata.CheckState = System.Windows.Forms.CheckState.Unchecked
    End If

    If VanIlyenModul(KodTarak.Program_Modul.Bejövő_számlák, False) Then
      set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Enabled = True
    Else
      set_sql_chk_BejovoSzamlakModulhozKotelezoFileCsatolas.Enabled = False
    End If

    If VanIlyenModul(KodTarak.Program_Modul.Szerviz, False) Then
      grp_Szerviz.Enabled = True
    Else
      grp_Szerviz.Enabled = False
    End If

    ' Shows a localized yes or no, depending on whether the VirPrint printer is installed.
    txt_VanVirPrint.Text = IIf(VanVirPrintNyomtatoTelepitve(), pt_dic.x("Igen"), pt_dic.x("Nem"))

    ' The password reveal link is available only while no password is stored. Development mode
    ' enables it again at the end of the load.
    If set_sql_txt_EmailSmtpJelszo.Text = "" Then
      lnk_EmailJelszoLatható.Enabled = True
    Else
      lnk_EmailJelszoLatható.Enabled = False
    End If

    ' Start-up automation, including the exchange rate refresh at login, needs a Hungarian tax
    ' number. Otherwise the group is disabled, its caption explains why, and the refresh option is
    ' unchecked.
    If Not MagyarAdoszam(drPt_t_cegadatok.Item("Adószám")) Then
      grp_AutomatikusMuveletekProgramIndulasakor.Enabled = False
      grp_AutomatikusMuveletekProgramIndulasakor.Text &= " (csak magyarországi adószám esetében)"
      set_reg_chk_ArfolyamFrissitesbelepeskor.CheckState = CheckState.Unchecked
    End If

    ' Ends the load: clears the busy state, hides the overlay panel, undocks it and sends it
    ' behind the other controls, then shows the first tab.
    pt.Dolgozom(Me, False)
    pnl_FolyamatbanKeremVarjon.Visible = False
    pnl_FolyamatbanKeremVarjon.Dock = DockStyle.None
    pnl_FolyamatbanKeremVarjon.SendToBack()
    TabControl1.SelectedTab = TabPage1

    If pt.Fejlesztes Then
      lnk_EmailJelszoLatható.Enabled = True
    End If

  End Sub



  Private Sub set_sql_cmb_Eszamla_HitelesitoSzolgaltato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndexChanged
    ' Disabled up front so that only the balance case turns the link back on. Indexes outside 0–4
    ' change nothing else.
    lnk_EszamlaEgyenleg.Enabled = False

    ' Index 0 means no service. Index 1 enables the ZaltaVan group, indexes 2 and 3 enable the
    ' VirPrint group, and index 4 shows the balance link.
    Select Case set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex
      Case 0
        '"",
        grp_ZaltaVan.Enabled = False
        grp_Virprint.Enabled = False
      Case 1
        '"ZaltaVan",
        grp_ZaltaVan.Enabled = True
        grp_Virprint.Enabled = False
      Case 2, 3
        '"Visprint",
        '"VirPrint + ZaldaVik",
        grp_ZaltaVan.Enabled = False
        grp_Virprint.Enabled = True
      Case 4
        '"ZaldaVik",
        lnk_EszamlaEgyenleg.Enabled = True
        ' Each time this entry is chosen, the balance is queried synchronously from the web
        ' service using the first 8 characters of the company tax number. The count is shown in
        ' the link text.
        Dim objEsz As New most.hu.zaldavik.eszamla2.zaldavik_eszamla
        Dim lEgyenleg As Integer = objEsz.EgyenlegLekerdezes(pt.SLeft(drPt_t_cegadatok.Item("Adószám"), 8))
        lnk_EszamlaEgyenleg.Text = "E-számla egyenleg: " & lEgyenleg & " darab"
    End Select
  End Sub

  Private Sub lnk_EdiKodMiEz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiKodMiEz.LinkClicked
    ' The busy indicator surrounds the call that opens the help page in the default browser.
    pt.Dolgozom(Me, True)
    Process.Start("http://help.vendor.example/node/484")
    pt.Dolgozom(Me, False)
  End Sub

  Private Sub set_reg_chk_POS_Nyomtato_Bekapcsolva_CheckedChanged(sender As Object, e As EventArgs) Handles set_reg_chk_POS_Nyomtato_Bekapcsolva.CheckedChanged
    ' The printer combo, the test link and the printer picture all follow the enabled checkbox.
    If set_reg_chk_POS_Nyomtato_Bekapcsolva.CheckState = CheckState.Checked Then
      set_reg_cmb_POS_Nyomtato.Enabled = True
    Else
      set_reg_cmb_POS_Nyomtato.Enabled = False
    End If
    lnk_POSteszt.Enabled = set_reg_cmb_POS_Nyomtato.Enabled
    pct_PosPrinter.Enabled = set_reg_cmb_POS_Nyomtato.Enabled
  End Sub

  Private Sub lnk_POSteszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_POSteszt.LinkClicked
    ' pt.ComboBoxUres marks the combo and returns True when no printer is chosen, which stops the
    ' test before any printer object is created.
    ErrorProvider1.Clear()
    If pt.ComboBoxUres(set_reg_cmb_POS_Nyomtato, ErrorProvider1, False, Nothing) Then Exit Sub
    ErrorProvider1.Clear()
    If pt.ComboBoxUres(set_reg_cmb_POS_Nyomtato, ErrorProvider1, False, Nothing) Then Exit Sub

    ' Prints a test page on the printer named by the combo's text.
    Dim oTMP As New cls_PosNyomtato(set_reg_cmb_POS_Nyomtato.Text)
    oTMP.TesztOldalNyomtatasa()
  End Sub

  Private Sub set_sql_chk_SulyMertekegyseg_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_SulyMertekegyseg.CheckedChanged
  End Sub

  Private Sub set_sql_chk_VonalkodHasznalata_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_VonalkodHasznalata.CheckedChanged
    ' Automatic barcode generation is offered only while barcodes are in use. Turning barcodes off
    ' also unchecks it.
    If set_sql_chk_VonalkodHasznalata.CheckState = CheckState.Checked Then
      set_sql_chk_VonalkodAutomataGeneralasa.Enabled = True
    Else
      set_sql_chk_VonalkodAutomataGeneralasa.Enabled = False
      set_sql_chk_VonalkodAutomataGeneralasa.CheckState = CheckState.Unchecked
    End If
  End Sub

  Private Sub set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva_CheckedChanged(sender As Object, e As EventArgs) Handles set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.CheckedChanged
    ' The barcode printer can be chosen only while the barcode printer option is checked.
    If set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.CheckState = CheckState.Checked Then
      set_reg_cmb_Vonalkod_Nyomtato.Enabled = True
    Else
      set_reg_cmb_Vonalkod_Nyomtato.Enabled = False
    End If
  End Sub

  Private Sub set_sql_tyt_PosNyomtato_Zaroszoveg_GotFocus(sender As Object, e As EventArgs)
    ' Same AcceptButton swap as the URL box: Enter stays inside the closing text while it has
    ' focus, and cmd_Rendben is restored when focus leaves.
    AcceptButton = Nothing
  End Sub

  Private Sub set_sql_tyt_PosNyomtato_Zaroszoveg_LostFocus(sender As Object, e As EventArgs)
    AcceptButton = cmd_Rendben
  End Sub

  Private Sub set_sql_tyt_PosNyomtato_Zaroszoveg_TextChanged(sender As Object, e As EventArgs)
  End Sub

  Private Sub set_reg_chk_NekeszuljonBiztonsagiMentes_CheckedChanged(sender As Object, e As EventArgs) Handles set_reg_chk_NekeszuljonBiztonsagiMentes.CheckedChanged
    ' The checkbox means "no backup": unchecked enables the folder input, and checked disables it
    ' and clears the path. The label and both folder links copy the text box state.
    If set_reg_chk_NekeszuljonBiztonsagiMentes.CheckState = Windows.Forms.CheckState.Unchecked Then
      set_reg_txt_BiztonsagiMentesKonyvtara.Enabled = True
    Else
      set_reg_txt_BiztonsagiMentesKonyvtara.Enabled = False
      set_reg_txt_BiztonsagiMentesKonyvtara.Text = ""
    End If
    lbl_BiztonsagiMentesKonyvtara.Enabled = set_reg_txt_BiztonsagiMentesKonyvtara.Enabled
    lnk_Dirselect.Enabled = set_reg_txt_BiztonsagiMentesKonyvtara.Enabled
    lnk_KonyvtarNyitasa.Enabled = set_reg_txt_BiztonsagiMentesKonyvtara.Enabled
  End Sub

  Private Sub set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.CheckedChanged
    ' Changing the price on worksheets is allowed only when the payable amount is shown on them.
    If set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.CheckState = CheckState.Checked Then
      set_sql_chk_MunkalapokonSzervizesModosithatArat.Enabled = True
    Else
      set_sql_chk_MunkalapokonSzervizesModosithatArat.Enabled = False
    End If
  End Sub

  Private Sub set_sql_chk_GepjarmuSzerviz_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_GepjarmuSzerviz.CheckedChanged
    ' The mileage option's enabled state, which follows the vehicle service checkbox, is then
    ' copied to the six other vehicle options.
    If set_sql_chk_GepjarmuSzerviz.CheckState = CheckState.Checked Then
      set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled = True
    Else
      set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled = False
    End If
    set_sql_chk_GepjarmuSzerviz_UzemanyagSzintKotelezo.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
    set_sql_chk_GepjarmuSzerviz_MuszakiKotelezo.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
    set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
    set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
    set_sql_chk_Gepjarmu_RendszamMegadasaKotelezo.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
    set_sql_chk_Gepjarmu_MotorszamLehetAzonos.Enabled = set_sql_chk_GepjarmuSzerviz_KilometerKotelezo.Enabled
  End Sub

  Private Sub lnk_SmtpAdatokZaldavik_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SmtpAdatokZaldavik.LinkClicked
    ' A second preset SMTP account for testing, with port 465 and SSL/TLS. Like the other preset,
    ' its link is shown only in development mode.
    set_sql_txt_EmailSmtpEmail.Text = "info@vendor.example"
    set_sql_txt_EmailSmtpOlvashatoNev.Text = "Vendor (teszt)"
    set_sql_txt_EmailSmtpSzerver.Text = "mail.vendor.example"
    set_sql_txt_EmailSmtpFelhasznalo.Text = "vendor"
    set_sql_txt_EmailSmtpJelszo.Text = Replace("<VENDOR_SMTP_PASSWORD>", "x", "")
    set_sql_nud_EmailSmtpPort.Value = 465
    set_sql_chk_EmailSmtpSSLTLS.CheckState = CheckState.Checked
  End Sub

End Class
