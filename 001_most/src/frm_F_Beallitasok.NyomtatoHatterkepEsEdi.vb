' Event handlers and helpers for the settings form covering printer trays, the background image,
' e-mail and EDI connection tests, webshop choice, e-invoice fields, colours and cash registers.
' Changing a printer combo refills its tray combo through TalcakFelolvasasa, and the test links
' work from the values currently typed on the form, so unsaved edits can be tried. The background
' radio buttons and the custom-image link write a path into the shared field
' cEgyebekHatterkepFileNeve, and HatterkepMutat then loads that path into the preview. Several
' checkbox and combo handlers keep dependent controls consistent, and adding a cash register
' inserts a row and then reloads the list through PenztargepekFelolvasasa.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.IO.Path
Imports Devart.Data.PostgreSql
Imports Microsoft.Win32
Imports System.Web
Imports Microsoft.VisualBasic.FileIO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.OleDb.OleDbDataReader
Imports DocumentFormat.OpenXml
Imports Devart
Imports OpenPop
Imports myPOSTerminal

Partial Public Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills cmbTalca with the paper source names of the printer named in cmbPrinter.Text and
    ''' selects the first one. If the printer has no paper sources, the tray combo is disabled.
    ''' Afterwards a previously stored tray value, if any, overrides that default selection. Any
    ''' error is cleared silently and only the busy indicator is reset, so a bad printer name leaves
    ''' the tray list as far as it got.
    ''' </summary>
    Sub TalcakFelolvasasa(ByRef cmbPrinter As ComboBox, ByRef cmbTalca As ComboBox)
        ' The error handler at the end only turns the busy state off again, so every exit path
        ' leaves pt.Dolgozom reset.
        On Error GoTo hiba
        pt.Dolgozom(Me, True)
        Dim prtDocument As New Printing.PrintDocument
        prtDocument.PrinterSettings.PrinterName = cmbPrinter.Text
        ' The list is cleared before filling, so switching printers never mixes the trays of two
        ' printers.
        cmbTalca.Items.Clear()
        Dim prtSource As Printing.PaperSource
        For i = 0 To prtDocument.PrinterSettings.PaperSources.Count - 1

            prtSource = prtDocument.PrinterSettings.PaperSources(i)
            cmbTalca.Items.Add(prtSource.SourceName)
        Next
        If cmbTalca.Items.Count > 0 Then cmbTalca.SelectedIndex = 0
        ' With zero trays, the disabled combo prevents choosing a tray that the printer does not
        ' report.
        If cmbTalca.Items.Count < 1 Then
            cmbTalca.Enabled = False
        Else
            cmbTalca.Enabled = True
        End If

        ' Ha van rögzített érték akkor azt kiírjuk:
        pt.EgyBeallitasVisszaolvasasaVezerloAlapjan(cmbTalca, 0)
        pt.Dolgozom(Me, False)
        Exit Sub
hiba:
        Err.Clear()
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' The sender is the printer combo that changed, so each printer combo refreshes only its own
    ''' tray combo.
    ''' </summary>
    Private Sub set_reg_cmb_BoritekNyomtatasanakHelye_SelectedIndexChanged(sender As Object, e As EventArgs) Handles set_reg_cmb_BoritekNyomtatasanakHelye.SelectedIndexChanged
        TalcakFelolvasasa(sender, set_reg_cmb_BoritekNyomtatasanakHelyeTalca)
    End Sub
    Private Sub set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye_SelectedIndexChanged(sender As Object, e As EventArgs) Handles set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.SelectedIndexChanged
        TalcakFelolvasasa(sender, set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Prints a blank test page with the printer and tray currently shown in the combos,
        ' whether or not they have been saved.
        pt.UresLapNyomtatasa(Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Text, Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.Text)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        pt.UresLapNyomtatasa(Me.set_reg_cmb_BoritekNyomtatasanakHelye.Text, Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.Text)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        pt.UresLapNyomtatasa(Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Text, Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.Text)
    End Sub

    ''' <summary>
    ''' Sends a test mail using the SMTP values typed on the form. The server and sender address are
    ''' always required. The reply address is required only while its label is bold. Each check
    ''' stops at the first empty box and marks it with ErrorProvider1.
    ''' </summary>
    Private Sub lnk_SmtpEllenorzes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SmtpEllenorzes.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(Me.set_sql_txt_EmailSmtpSzerver, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(Me.set_sql_txt_EmailSmtpEmail, ErrorProvider1, Nothing) Then Exit Sub
        If Me.lbl_ValaszEmailCim.Font.Bold Then ' Csak akkor kötelező a dobozt kitölteni, ha kötelező
            If pt.TextBoxUres(Me.set_sql_txt_EmailReplyEmail, ErrorProvider1, Nothing) Then Exit Sub
        End If

        ' The default answer is the last tested address, read from a key built as form name plus
        ' "_" plus link name. The same key is written again below once the address passes
        ' validation.
        Dim kuldes_cim As String = InputBox("Írjon be egy email címet ahová a teszt üzenetet küldeni szeretné.", Me.lnk_SmtpEllenorzes.Text, pt.RegRead(Me.Name & "_" & lnk_SmtpEllenorzes.Name, ""))
        If Trim(kuldes_cim) = "" Then Exit Sub
        If Not pt.EmailErvenyes(kuldes_cim, False) Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Hibás email cím formátum."))
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        pt.RegWrite(Me.Name & "_" & lnk_SmtpEllenorzes.Name, kuldes_cim)


        Dim SMTP As cls_Mailer
        ' The SSL flag maps only CheckState.Checked to True, so an indeterminate checkbox sends
        ' without SSL. The success message is shown only when Kuldes returns True; the handler
        ' itself shows nothing on failure.
        SMTP = New cls_Mailer(New String() {kuldes_cim},
                      "Ez egy teszt üzenet a(z) " & Application.ProductName & " programból, ékezetek: árvíztűrőtükörfúrógép.",
                      "Ezt az emailt a(z) " & Application.ProductName & " program küldte a Fájl / Beállítások / Email menüpontból. " &
                      "Ha ezt el tudja olvasni, akkor az azt jelenti, hogy a program email küldéshez szükséges paraméterei jól vannak beállítva.",
                      Me.set_sql_txt_EmailSmtpSzerver.Text, Me.set_sql_txt_EmailSmtpEmail.Text, Me.set_sql_txt_EmailSmtpFelhasznalo.Text, Me.set_sql_txt_EmailSmtpJelszo.Text,
                       Me.set_sql_nud_EmailSmtpPort.Value, IIf(Me.set_sql_chk_EmailSmtpSSLTLS.CheckState = CheckState.Checked, True, False), Nothing,
                       Nothing, Me.set_sql_txt_EmailSmtpOlvashatoNev.Text, Me.set_sql_txt_EmailSmtpEmailBCC.Text, Me.set_sql_txt_EmailReplyEmail.Text, 30000, False)
        If SMTP.Kuldes = True Then pt_MsgBox.MsgBox("A teszt email üzenet küldése közben nem történt hiba, ellenőrizze a(z) " & kuldes_cim & " postafiókot.", MsgBoxStyle.Information, Me.Text)
        pt.Dolgozom(Me, False)
    End Sub
    Private Sub lnk_NelegyenLogo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub frm_F_Beallitasok_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Starts tmr_Load every time the form is shown, so that work runs from the timer rather
        ' than inside this event.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a folder picker starting at the current backup folder. The text box changes only when
    ''' the dialog is confirmed with OK, so cancelling keeps the old path.
    ''' </summary>
    Private Sub lnk_Dirselect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Dirselect.LinkClicked
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        dlg.SelectedPath = Me.set_reg_txt_BiztonsagiMentesKonyvtara.Text
        dlg.Description = "Válassza ki azt a könyvtárat ahová a biztonsági mentésket kerüljenek."

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.set_reg_txt_BiztonsagiMentesKonyvtara.Text = dlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio button being cleared and the one being set, so only
    ''' the newly checked one updates the path. Each built-in image is looked up in the HATTER
    ''' folder next to the executable.
    ''' </summary>
    Private Sub set_sql_rdo_HatterAlapertelmezett_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterAlapertelmezett.CheckedChanged
        Dim rdb As RadioButton = sender
        If rdb.Checked Then
            cEgyebekHatterkepFileNeve = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\HATTER\alapertelmezett.jpg"
            HatterkepMutat()
        End If
    End Sub
    ''' <summary>
    ''' Loads the file named in cEgyebekHatterkepFileNeve into the preview, or clears the preview
    ''' and flags the picture box when the file is missing. It also empties cProgramHatterFileneve
    ''' on the main form.
    ''' </summary>
    Public Sub HatterkepMutat()
        pt.frm_Main_ref.cProgramHatterFileneve = ""
        ' The previous image is held so that it can be disposed after replacement. Image.FromFile
        ' keeps its file open until the image is disposed.
        Dim regiKep As Image = Me.pct_Hatterkep.Image
        If System.IO.File.Exists(cEgyebekHatterkepFileNeve) Then
            Me.pct_Hatterkep.Image = Image.FromFile(cEgyebekHatterkepFileNeve)
        Else
            Me.pct_Hatterkep.Image = Nothing
            pt.SetError(Me.pct_Hatterkep, ErrorProvider1, "Képfájl nem található!")
        End If
        ' The identity check avoids disposing the image that is now on display.
        If regiKep IsNot Nothing AndAlso regiKep IsNot Me.pct_Hatterkep.Image Then regiKep.Dispose()
    End Sub
    Private Sub set_sql_rdo_HatterVirag_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterVirag.CheckedChanged
        Dim rdb As RadioButton = sender
        If rdb.Checked Then
            cEgyebekHatterkepFileNeve = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\HATTER\virag.jpg"
            HatterkepMutat()
        End If
    End Sub
    Private Sub set_sql_rdo_HatterKavics_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterKavics.CheckedChanged
        Dim rdb As RadioButton = sender
        If rdb.Checked Then
            cEgyebekHatterkepFileNeve = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\HATTER\kavics.jpg"
            HatterkepMutat()
        End If
    End Sub
    Private Sub set_sql_rdo_HatterEpulet_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterEpulet.CheckedChanged
        Dim rdb As RadioButton = sender
        If rdb.Checked Then
            cEgyebekHatterkepFileNeve = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\HATTER\epulet.jpg"
            HatterkepMutat()
        End If
    End Sub
    Private Sub set_sql_rdo_HatterEgyedi_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterEgyedi.CheckedChanged
        Dim rdb As RadioButton = sender
        If rdb.Checked Then
            ' For the custom option, the path comes from pt.GetFile2Database for the stored
            ' "programhatter" entry rather than from a file next to the executable.
            cEgyebekHatterkepFileNeve = pt.GetFile2Database(-1, "programhatter", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
            HatterkepMutat()
        End If
    End Sub
    Private Sub lnk_EgyediKepMegadasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EgyediKepMegadasa.LinkClicked
        Dim ofd = New OpenFileDialog()
        ofd.Filter = "Képek(*.BMP;*.JPG;*.GIF,*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG"
        If ofd.ShowDialog() = DialogResult.OK Then
            ' If the custom radio button is already checked, setting it again raises no
            ' CheckedChanged. Either way, the chosen file name set next is what ends up displayed.
            Me.set_sql_rdo_HatterEgyedi.Checked = True ' előbb: bejelöléskor a tárolt képet veszi elő, a választott fájl ezután kerül a helyére
            cEgyebekHatterkepFileNeve = ofd.FileName
            HatterkepMutat()
        End If
    End Sub

    Private Sub lnk_KonyvtarNyitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KonyvtarNyitasa.LinkClicked
        ' Opens the backup folder in the shell only when a path is entered. There is no error
        ' handling here, unlike the e-invoice folder link.
        If Me.set_reg_txt_BiztonsagiMentesKonyvtara.Text <> "" Then Process.Start(Me.set_reg_txt_BiztonsagiMentesKonyvtara.Text)
    End Sub

    Private Sub TabPage6_Click(sender As Object, e As EventArgs) Handles TabPage6.Click

    End Sub

    Private Sub lnk_UnasApiBeallitasok_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_UnasApiBeallitasok.LinkClicked
        pt.Dolgozom(Me, True)
        Process.Start("http://shop.unas.hu/admin_config_connect_api.php")
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Selecting this webshop option enables the group of its own settings and disables the custom
    ''' data-transfer URL box. The custom option below does the opposite, so only one set of
    ''' settings is editable at a time.
    ''' </summary>
    Private Sub rdo_WebaruhazUnas_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_WebaruhazUnas.CheckedChanged
        If set_sql_rdo_WebaruhazUnas.Checked Then
            Me.grp_UnasWebaruhazak.Enabled = True
            set_sql_txt_WebaruhazEgyediAdatatvetelURL.Enabled = False
        End If
    End Sub

    Private Sub rdo_WebaruhazEgyedi_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_WebaruhazEgyedi.CheckedChanged
        If set_sql_rdo_WebaruhazEgyedi.Checked Then
            set_sql_txt_WebaruhazEgyediAdatatvetelURL.Enabled = True
            Me.grp_UnasWebaruhazak.Enabled = False
        End If
    End Sub

    Private Sub lnk_Webaruhaz_EgyediDokumentacio_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Webaruhaz_EgyediDokumentacio.LinkClicked
        pt.Dolgozom(Me, True)
        Process.Start("http://most.zaldavik.example/sites/default/files/MOST_szamlazo_program_adatatvetel.pdf")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lnk_UnasApiBeallitasokTeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnk_EmlekeztetoLeirasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EmlekeztetoLeirasa.LinkClicked
        pt.Dolgozom(Me, True)
        Process.Start("http://most.zaldavik.example/most_emlekezteto")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lnk_ElektronikusSzamlaInfokWeben_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_ElektronikusSzamlaInfokWeben.LinkClicked
        pt.Dolgozom(Me, True)
        Process.Start("http://most.zaldavik.example/elektronikus_szamla")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lnk_EszamlaMasolatokHelye_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EszamlaMasolatokHelye.LinkClicked
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        dlg.SelectedPath = Me.txt_EszamlaMasolatUtvonal.Text
        dlg.Description = "Könyvtár megadása az elektronikus számlák másolataihoz."

        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txt_EszamlaMasolatUtvonal.Text = dlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Opens the e-invoice copy folder. A failure, such as a folder that does not exist, is
    ''' reported in a message box instead of being raised.
    ''' </summary>
    Private Sub lnk_EszamlaMasolatokHelye_Megtekintes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EszamlaMasolatokHelye_Megtekintes.LinkClicked
        If Me.txt_EszamlaMasolatUtvonal.Text <> "" Then
            Try
                System.Diagnostics.Process.Start(Me.txt_EszamlaMasolatUtvonal.Text)
            Catch ex As Exception
                pt_MsgBox.MsgBox("Könyvtár tartalmának megjelenítése nem sikerült: " & Err.Description, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End If
    End Sub
    Private Sub pct_SzinCimkekEsAdatok_Click(sender As Object, e As EventArgs) Handles set_sql_pct_SzinCimkekEsAdatok.Click
        Szinvalaszt(sender)
    End Sub
    Private Sub pct_SzinVonalak_Click(sender As Object, e As EventArgs) Handles set_sql_pct_SzinVonalak.Click
        Szinvalaszt(sender)
    End Sub
    Private Sub pct_SzinHatter_Click(sender As Object, e As EventArgs) Handles set_sql_pct_SzinHatter.Click
        Szinvalaszt(sender)
    End Sub
    ''' <summary>
    ''' Shared by the three colour boxes. The dialog starts from the box's current BackColor, and
    ''' the chosen colour is kept in BackColor only when the dialog is confirmed with OK.
    ''' </summary>
    Public Sub Szinvalaszt(ByRef pct As PictureBox)
        Dim dlg As New System.Windows.Forms.ColorDialog
        dlg.Color = pct.BackColor
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            pct.BackColor = dlg.Color
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        pt.TobbCegBeallitasa()
    End Sub

    ''' <summary>
    ''' Fills only the three e-invoice connection text boxes with test-service values; nothing else
    ''' on the form changes here.
    ''' </summary>
    Private Sub lnk_EszamlaTesztFejlesztes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EszamlaTesztFejlesztes.LinkClicked
        Me.set_sql_txt_Eszamla_KiszolgaloCime.Text = "http://test.szamlakiallitas.hu:8080/services/createdocumentnav.asmx"
        Me.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Text = "<TESZT_FELHASZNALO>"
        Me.set_sql_txt_Eszamla_KiszolgaloJelszo.Text = "<TESZT_JELSZO>"
    End Sub

    Private Sub lnk_UnasPtTesztAdatok_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Turning article-number use on enables the prefix/suffix separator. It also enables the "may
    ''' be identical" option, unless item selection is set to "Cikkszám". Turning it off disables
    ''' all three.
    ''' </summary>
    Private Sub set_sql_chk_CikkszamHasznalata_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_CikkszamHasznalata.CheckedChanged
        If set_sql_chk_CikkszamHasznalata.CheckState = CheckState.Checked Then
            If Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Text <> "Cikkszám" Then set_sql_chk_CikkszamHasznalata_LehetAzonos.Enabled = True
            Me.lbl_CikkszamEloUtotagElvalaszto.Enabled = True
            Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Enabled = True
        Else
            set_sql_chk_CikkszamHasznalata_LehetAzonos.Enabled = False
            Me.lbl_CikkszamEloUtotagElvalaszto.Enabled = False
            Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Enabled = False
        End If
    End Sub

    Private Sub set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.SelectedIndexChanged
        ' Choosing "Cikkszám" forces article numbers on and "may be identical" off and disabled.
        ' For example, setting the main checkbox to Checked here raises its CheckedChanged.
        ' Because the combo text is now "Cikkszám", that handler enables only the separator and
        ' leaves "may be identical" disabled.
        If Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Text = "Cikkszám" Then
            set_sql_chk_CikkszamHasznalata_LehetAzonos.Enabled = False
            set_sql_chk_CikkszamHasznalata_LehetAzonos.CheckState = CheckState.Unchecked
            set_sql_chk_CikkszamHasznalata.CheckState = CheckState.Checked
        Else
            If set_sql_chk_CikkszamHasznalata.CheckState = CheckState.Checked Then set_sql_chk_CikkszamHasznalata_LehetAzonos.Enabled = True
        End If

    End Sub

    Private Sub set_sql_chk_EmailKuldeseIktataskorMasolatoknak_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_EmailKuldeseIktataskorMasolatoknak.CheckedChanged
        ' Sending copies requires sending to the recipient, so checking copies also checks the
        ' recipient box. That triggers the recipient handler, which acts only on Unchecked, so the
        ' two handlers do not loop.
        If set_sql_chk_EmailKuldeseIktataskorMasolatoknak.CheckState = CheckState.Checked Then
            set_sql_chk_EmailKuldeseIktataskorCimzettnek.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub set_sql_chk_EmailKuldeseIktataskorCimzettnek_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_EmailKuldeseIktataskorCimzettnek.CheckedChanged
        ' The reverse rule: clearing the recipient box also clears copies, so copies never stay
        ' checked without the recipient.
        If set_sql_chk_EmailKuldeseIktataskorCimzettnek.CheckState = CheckState.Unchecked Then
            set_sql_chk_EmailKuldeseIktataskorMasolatoknak.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub lnk_EdiWeben_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiWeben.LinkClicked
        Process.Start("http://most.zaldavik.example/edi_elektronikus_adatcsere_modul")
    End Sub

    ''' <summary>
    ''' Tests the EDI connection by writing a small text file to the TEMP folder and uploading it to
    ''' six server folders in turn. The folders are MESSAGES_IN and MESSAGES_OUT, each with its
    ''' FAILED and PROCESSED subfolders. The first failed upload, or any runtime error, jumps to
    ''' hiba and marks the link as failed.
    ''' </summary>
    Private Sub lnk_EdiKapcsolatTesztelese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiKapcsolatTesztelese.LinkClicked
        ErrorProvider1.Clear()
        On Error GoTo hiba
        Dim ftp As New cls_FtpClient()
        ' lEnableSsl is taken from the stored setting, while each Upload call below receives the
        ' checkbox's current state.
        ftp.lEnableSsl = pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EdiPortSslEnable", 0))
        Dim fname As String = Environ("TEMP") & "\zaldavik_edi_teszt.txt"
        Dim kimenet As String = ""
        kimenet = "---" & vbCrLf &
                  "Ez egy teszt állomány amely a ZaldaVik MOST programmal készült. " &
                  "Ez a fájl törölhető, a működéshez nem szükséges." & vbCrLf &
                  "---" & vbCrLf &
                  "Kelt: " & Now.ToString & vbCrLf &
                  "http://zaldavik.example" & vbCrLf
        File.WriteAllText(fname, kimenet)
        pt.Dolgozom(Me, True)

        ' Ha valamelyikbe nem sikerült akkor jelezzük is és befejeződik az egész teszt
        If Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_IN", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        ElseIf Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_IN/FAILED", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        ElseIf Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_IN/PROCESSED", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        ElseIf Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_OUT", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        ElseIf Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_OUT/FAILED", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        ElseIf Not ftp.Upload(fname, set_sql_txt_EdiSzerver.Text, "MESSAGES_OUT/PROCESSED", set_sql_txt_EdiFelhasznalo.Text, set_sql_txt_EdiJelszo.Text, pt.CheckState2Bool(set_sql_chk_EdiPortSslEnable.CheckState), True, False) Then
            GoTo hiba
        End If
        ' Reached only when all six uploads return True.
        pt_MsgBox.MsgBox("Az EDI kapcsolat működik.", MsgBoxStyle.Information, Me.Text)
        pt.Dolgozom(Me, False)
        Exit Sub
hiba:
        pt.SetError(sender, ErrorProvider1, "EDI kapcsolat nem működik.")
        pt.Dolgozom(Me, False)

    End Sub

    Private Sub set_sql_txt_EdiKonyvtarBejovo_TextChanged(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Opens the cash-register form and, on OK, inserts a new row from its fields. Type id and
    ''' connection mode id are both fixed at 1. The logo is stored afterwards into the same row, and
    ''' then the list is reloaded.
    ''' </summary>
    Private Sub lnk_PenztargepUj_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PenztargepUj.LinkClicked
        Dim penztargep As New frm_F_Beallitasok_PenztargepAdatlap()
        penztargep.Text = Me.lnk_PenztargepUj.Text
        If penztargep.ShowDialog() = DialogResult.OK Then
            ' Rögzíteni kell az adatbázisba: nincs UNAS, mentés:

            Dim last_ins_id As Integer = 0
            pt.SQL.Sql2Execute(
                                        "INSERT INTO pt_t_penztargep SET [Pénztárgép elnevezése]='" & pt.SqlT(penztargep.txt_PenztargepNeve.Text) & "'," &
                                        "[pt_t_penztargep_tipus_id]=" & 1 & "," &
                                        "[Csatlakozás módja id]=" & 1 & "," &
                                        "[pt_t_raktarak_id]=" & penztargep.cmb_Raktar.SelectedValue & "," &
                                        "[pt_t_arkategoria_csoport_id]=" & penztargep.cmb_Arkategoria.SelectedValue & "," &
                                        "[Azonos sorok összevonása]=" & pt.CheckState2SqlBool(penztargep.chk_PosNyomtato_AzonostetelekOsszevonasa.CheckState) & "," &
                                        "[Ne nyomtasson vonalkódot a végére]=" & pt.CheckState2SqlBool(penztargep.chk_NeNyomtassonVonalkodotAzOsszesitoVegere.CheckState) & "," &
                                        "[Ne nyomtasson semmilyen logót]=" & pt.CheckState2SqlBool(penztargep.chk_NeNyomtassonSemmilyenLogot.CheckState) & "," &
                                        "[Csak igény esetén nyomtasson]=" & pt.CheckState2SqlBool(penztargep.chk_CsakIgenyEsetenNyomtasson.CheckState) & "," &
                                        "[Összesítő zárószövege]='" & pt.SqlT(penztargep.txt_PosNyomtato_Zaroszoveg.Text) & "'" &
                                        "", False, last_ins_id, True, 60, -1, "", "id")
            ' The logo comes from pct_Logo.Tag and is written separately into the "Logo fájl
            ' tartalma" column of the row just inserted.
            pt.UpdateFile2DatabaseField(penztargep.pct_Logo.Tag, "pt_t_penztargep", "Logo fájl tartalma", last_ins_id)

            PenztargepekFelolvasasa()
        End If


    End Sub

    ''' <summary>
    ''' Reloads the cash-register grid, sorted by name.
    ''' </summary>
    Private Sub PenztargepekFelolvasasa()
        ' If any cash register exists, barcode use is switched on. With an empty grid the checkbox
        ' is left as it is, never switched off.
        pt.Sql2Datagrid("SELECT [Pénztárgép elnevezése],[id] FROM pt_t_penztargep ORDER BY [Pénztárgép elnevezése]", grd_Penztargepek, Nothing, True)
        grd_Penztargepek.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ' === Megjelennek a vonalkódok? ===
        If grd_Penztargepek.Rows.Count > 0 Then set_sql_chk_VonalkodHasznalata.CheckState = CheckState.Checked
    End Sub

End Class
