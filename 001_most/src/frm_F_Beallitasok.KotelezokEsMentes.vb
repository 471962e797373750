' Validates the mandatory settings on this settings form and saves them. Cancel ends the whole
' process when mandatory settings are missing; otherwise the form closes with Cancel. OK clears
' old error markers and runs the same validation through KotelezokMegadva. It then writes registry
' values and ensures a VAT rate row exists. It saves every setting through FentiBeallitasokMentese
' and only then writes the "Program beállítva" flag. Database work is bracketed by Dolgozom(Me,
' True) and Dolgozom(Me, False).
Imports System.IO

Partial Public Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Environment.Exit(1) ends the process at once with exit code 1, so no further form closing or
    ''' application shutdown code runs.
    ''' </summary>
    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        If KotelezokMegadva() = False Then
            pt_MsgBox.MsgBox("A kötelező beállítások elvégzése nélkül a szoftver nem használható, a program most kilép. A program újból indítható a Start menüből, a telepítéskor beállítoot asztali vagy tálca menüből. ", MsgBoxStyle.Exclamation, Me.Text)
            Environment.Exit(1)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, leaving that control marked
    ''' through ErrorProvider1; True is returned only when every applicable check passes.
    ''' </summary>
    Function KotelezokMegadva() As Boolean
        ' Starting at False lets each bare Exit Function below report failure without assigning
        ' the result again.
        KotelezokMegadva = False

        'Bizonylatok nyomtatásának helye
        If ComboBoxUres(set_reg_cmb_BizonylatokNyomtatasanakHelye, ErrorProvider1, False, Nothing) Then
            Exit Function
        End If

        'Borítékok nyomtatásának helye 
        If ComboBoxUres(set_reg_cmb_BoritekNyomtatasanakHelye, ErrorProvider1, False, Nothing) Then
            Exit Function
        End If

        'Formanyomtatványok nyomtatásának helye
        If ComboBoxUres(set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye, ErrorProvider1, False, Nothing) Then
            Exit Function
        End If

        'Email [ha van igény a küldésre]
        If set_sql_txt_EmailSmtpSzerver.Text <> "" Then
            If TextBoxUres(set_sql_txt_EmailSmtpEmail, ErrorProvider1, Nothing) = True Then
                Exit Function
            End If
        End If


        ' The reply address is required only while its label is bold, so the label's font weight
        ' serves as the flag for this requirement.
        If lbl_ValaszEmailCim.Font.Bold Then
            If TextBoxUres(set_sql_txt_EmailReplyEmail, ErrorProvider1, Nothing) = True Then
                Exit Function
            End If
        End If

        ' An empty backup directory is accepted; a filled one must exist, and the tab holding the
        ' field is selected so the error marker is visible.
        If set_reg_txt_BiztonsagiMentesKonyvtara.Text <> "" Then
            If Directory.Exists(set_reg_txt_BiztonsagiMentesKonyvtara.Text) = False Then
                Me.TabControl1.SelectedTab = Me.TabPage6
                SetError(set_reg_txt_BiztonsagiMentesKonyvtara, ErrorProvider1, "A beállított könvytár nem elérhető!")
                KotelezokMegadva = False
                Exit Function
            End If

        End If

        ' E-invoice server fields are enforced only while their group box is enabled; the copy
        ' path may stay empty (spaces count as empty after Trim) but must exist if filled.
        If Me.grp_ZaltaVan.Enabled Then
            If TextBoxUres(set_sql_txt_Eszamla_KiszolgaloCime, ErrorProvider1, Nothing) = True Then
                KotelezokMegadva = False
                Exit Function
            End If
            If TextBoxUres(set_sql_txt_Eszamla_KiszolgaloFelhasznalo, ErrorProvider1, Nothing) = True Then
                KotelezokMegadva = False
                Exit Function
            End If
            If TextBoxUres(set_sql_txt_Eszamla_KiszolgaloCime, ErrorProvider1, Nothing) = True Then
                KotelezokMegadva = False
                Exit Function
            End If
            If Trim(txt_EszamlaMasolatUtvonal.Text) <> "" And Directory.Exists(txt_EszamlaMasolatUtvonal.Text) = False Then
                Me.TabControl1.SelectedTab = Me.TabPage11
                SetError(txt_EszamlaMasolatUtvonal, ErrorProvider1, "A beállított könvytár nem elérhető!")
                Exit Function
            End If
        End If

        ' The webshop URL and API fields are required only while the webshop checkbox is checked.
        If set_sql_chk_WebaruhazEgyeb.CheckState = CheckState.Checked Then
            If TextBoxUres(set_sql_txt_WebaruhazEgyeb_URL, ErrorProvider1, Nothing) = True Then
                KotelezokMegadva = False
                Exit Function
            End If
            If TextBoxUres(set_sql_txt_WebaruhazEgyeb_API, ErrorProvider1, Nothing) = True Then
                KotelezokMegadva = False
                Exit Function
            End If
        End If

        ' A weight unit name is required only when the warehouse group is enabled and the weight
        ' unit checkbox is checked.
        If Me.grp_Raktar.Enabled Then
            If set_sql_chk_SulyMertekegyseg.CheckState = CheckState.Checked Then
                If ComboBoxUres(set_sql_cmb_SulyMertekegysegNeve, ErrorProvider1, False, Nothing) Then
                    KotelezokMegadva = False
                    Exit Function
                End If

            End If
        End If

        KotelezokMegadva = True
    End Function

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        ' Clearing first removes markers left by an earlier failed attempt, so only the current
        ' failure is shown.
        ErrorProvider1.Clear()
        If KotelezokMegadva() = False Then Exit Sub

        If set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex = 4 Then
            If Fejlesztes() Or SLeft(drPt_t_cegadatok("Adószám"), 8) = "12345678" Then
            Else

            End If
        End If


        ' The copy path is checked here even when the e-invoice group is disabled, because
        ' KotelezokMegadva tests it only inside that group.
        If Strim(txt_EszamlaMasolatUtvonal.Text, "", False) <> "" Then
            If Directory.Exists(txt_EszamlaMasolatUtvonal.Text) = False Then
                SetError(txt_EszamlaMasolatUtvonal, ErrorProvider1, pt_dic.x("A könyvtár nem elérhető"))
                Exit Sub
            End If
        End If

        ' The key name is suffixed with SLeft(Adószám, 8) from drPt_t_cegadatok, so each company
        ' keeps its own copy path.
        RegWrite("EszamlaMasolatUtvonal_" & SLeft(drPt_t_cegadatok("Adószám"), 8), txt_EszamlaMasolatUtvonal.Text)
        ' Must stay paired with the Dolgozom(Me, False) call before Close.
        Dolgozom(Me, True)
        ' Inserts the zero rate named ATK only when the view returns no row with case id 7, so
        ' repeated OK clicks do not add duplicates.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_afakulcs WHERE [pt_x_navosz30_vatrate0_case_id]=7 LIMIT 1", False, Nothing)
        If dt.Rows.Count = 0 Then
            SQL.Sql2Execute("INSERT INTO pt_t_afakulcs SET [ÁFA kulcs]=0,[ÁFA neve]='ATK',[Aktív]=TRUE,[pt_x_navosz30_vatrate0_case_id]=7", False, -1, True, 60, -1, "", "id")
        End If
        FentiBeallitasokMentese()
        ' Written after the save returns, so the flag marks a completed configuration.
        RegWrite("Program beállítva", "1")
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Reads the saved unit price decimal count back by control name, so the rest of the
        ' program uses the new value without a restart.
        nEgységárTizedesekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_EgysegarTizedeseinekSzama", "")

        'Bejelöléskor felveszi az indítópultba, egyébként törli onnan.
        If set_sql_chk_TelefonInditasabelepeskor.CheckState = CheckState.Checked Then
            ' The value is named after Application.ProductName and holds the executable path under
            ' the current user's Run key.
            RunAtStartup(Application.ProductName, Application.ExecutablePath)
        Else
            RemoveValue(Application.ProductName)
        End If


        ' The toolbar colour is stored as an integer produced by Color2Integer.
        RegWrite_AB("EszközSávHatterénekSzíne", Color2Integer(cEszközSávHatterénekSzíne.Color), True, 0)

        'Ha automata az üres vonalkódok feltöltése, akkor le kell gerenerálnunk, ha nem az.
        If Me.set_sql_chk_VonalkodAutomataGeneralasa.CheckState = CheckState.Checked Then
            SQL.UresVonalkodokFeltoltese()
            'Ha nem automata, akkor nincs olyan tartomány, amit le kellene generálni.
        End If

        Dolgozom(Me, False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' CreateSubKey opens the current user's Run key for writing, creating it if absent; SetValue
    ''' replaces an existing value of the same name, so repeated calls keep one entry.
    ''' </summary>
    Sub RunAtStartup(ByVal ApplicationName As String, ByVal ApplicationPath As String)
        'Default if app installed ("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        'Default if app uninstalled ("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce")
        Using runKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            With runKey
                Dim nyitottKulcs As Microsoft.Win32.RegistryKey = .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                If nyitottKulcs IsNot Nothing Then nyitottKulcs.Close()
                .SetValue(ApplicationName, ApplicationPath)
            End With
        End Using
    End Sub

    ''' <summary>
    ''' DeleteValue is called with throwOnMissingValue False, so removing an entry that was never
    ''' added raises no error.
    ''' </summary>
    Public Sub RemoveValue(ByVal ApplicationName As String)
        'Default if app installed ("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        'Default if app uninstalled ("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce")
        Using runKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            With runKey
                Dim nyitottKulcs As Microsoft.Win32.RegistryKey = .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                If nyitottKulcs IsNot Nothing Then nyitottKulcs.Close()
                .DeleteValue(ApplicationName, False)
            End With
        End Using
    End Sub

    Private Sub FentiBeallitasokMentese()
        ' Saves the settings controls found under TabControl1.
        BeallitasokMentese(TabControl1, 0)

        ' When the reminder is enabled, a shortcut is created and reminders are loaded for quotes,
        ' payment requests and invoices before the reminder executable starts; otherwise only the
        ' shortcut is deleted.
        If set_reg_chk_MostEmlekeztetoInditasa.CheckState = CheckState.Checked Then
            Shortcut_Letrehoz()
            Bizonylathoz_EmlekeztetoToltese(Biztip.Arajanlat)
            Bizonylathoz_EmlekeztetoToltese(Biztip.Dijbekero)
            Bizonylathoz_EmlekeztetoToltese(Biztip.Szamla)
            Process.Start(Most_EmlekeztetoExe())
        Else
            Shortcut_Torol()
        End If

        'Háttér fájl mentése
        SaveFile2Database(cEgyebekHatterkepFileNeve, -1, "programhatter", "pt_fajltarolo", 0, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "")
    End Sub

    Private Sub prg_Nyomtatas_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs)
        ' The InStr test adds the modified marker only once, however many property changes occur.
        If InStr(TabControl1.TabPages(0).Text, "*") = 0 Then
            TabControl1.TabPages(0).Text = TabControl1.TabPages(0).Text & "*"
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Process.Start passes the address to the system's default handler.
        System.Diagnostics.Process.Start("http://www.mnb.hu")
    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lnk_LogoKivalasztasa_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' After the trays are read for the chosen printer, the index is copied to the envelope and
    ''' form printer combos only where they are still unselected. For example, a document index of 2
    ''' fills an envelope combo at -1 with 2 and leaves a form combo at 0 unchanged.
    ''' </summary>
    Private Sub set_reg_cmb_BizonylatokNyomtatasanakHelye_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndexChanged
        ' Any runtime error jumps to L0, where it is cleared and discarded.
        On Error GoTo L0
        TalcakFelolvasasa(sender, set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca)

        If Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndex >= 0 Then
            If Me.set_reg_cmb_BoritekNyomtatasanakHelye.SelectedIndex < 0 Then
                Me.set_reg_cmb_BoritekNyomtatasanakHelye.SelectedIndex = Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndex
            End If

            If Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.SelectedIndex < 0 Then
                Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.SelectedIndex = Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.SelectedIndex
            End If

        End If

        ' Keeps the normal path from falling through into the L0 handler.
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
