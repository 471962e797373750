' Keeps the main window's menus and toolbar consistent with what is enabled, opens the program's
' forms from menu clicks, and drives a shared progress bar. NemEngedelyezettMenupuntokElrejtese
' works in passes: it first hides disabled entries, then hides the separators and top-level menus
' that became redundant, so it depends on the items' Enabled states already being set. Most
' master-data handlers build a frm_t_Torzskarbantarto the same way: fill one FormInputElem, call
' AddFormInputElem, change some of its fields, add it again, finish with an "id" element, set
' cSqlTableName, then call ShowForm. ProgressBarStart, ProgressBarLepj and ProgressBarStop share
' tsp_ProgressBar and the Dolgozom busy state. Start resets the bar, shows it and sets the busy
' state; each Lepj advances it by one; Stop hides it and, unless asked otherwise, clears the busy
' state.
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of the passes matters, because hiding happens first and the separator pass and the
    ''' visible-item check then work on its result. Separators are recognised only by empty Text,
    ''' not by their type, so any enabled dropdown item with empty Text is handled as a separator.
    ''' </summary>
    Private Sub NemEngedelyezettMenupuntokElrejtese()
        Dim i As Integer
        Dim ii As Integer
        Dim lElozoMenupontHagyjaLetezni As Boolean

        '***************************************************
        ' A nem enedélyezett almenü elrejtése
        '***************************************************
        For i = 0 To MenuStrip1.Items.Count - 1
            ' Each top-level item is later assigned to a ToolStripMenuItem variable, so this loop
            ' relies on every MenuStrip1 item being of that type. A disabled top-level menu is
            ' hidden but its dropdown is still processed.
            If MenuStrip1.Items(i).Enabled = False Then
                MenuStrip1.Items(i).Visible = False
            End If

            ' Visszaadása az almenüt
            Dim actMenu As System.Windows.Forms.ToolStripMenuItem = MenuStrip1.Items(i)
            ' Végignézi az almenüt
            For ii = 0 To actMenu.DropDownItems.Count - 1
                ' Disabled children are hidden here, and the separator pass below skips them
                ' because it only looks at enabled items.
                If actMenu.DropDownItems(ii).Enabled = False Then
                    actMenu.DropDownItems(ii).Visible = False
                End If
            Next
            '***************************************************
            ' Fölösleges szeparátorok elrejtése / törlése
            '***************************************************
            lElozoMenupontHagyjaLetezni = False
            ' Collapses runs of separators into one. The flag is set after an enabled empty-Text
            ' item, and any further enabled empty-Text item found while the flag is set is hidden.
            ' Disabled items are skipped without touching the flag, so for [A, sep, B(disabled),
            ' sep, C] the second sep is hidden, leaving A, sep, C. A separator at the very start
            ' or end of the list is left as it is.
            For ii = 0 To actMenu.DropDownItems.Count - 1

                If actMenu.DropDownItems(ii).Enabled = True Then
                    If lElozoMenupontHagyjaLetezni And actMenu.DropDownItems(ii).Text = "" Then
                        ' Ha előtte már van egy szeparátor, akkor az aktuális elrejtése
                        actMenu.DropDownItems(ii).Visible = False
                    Else
                        ' This reset is overwritten just below, where the flag is recomputed from
                        ' the current item's Text alone.
                        lElozoMenupontHagyjaLetezni = False
                    End If
                    If actMenu.DropDownItems(ii).Text = "" Then
                        lElozoMenupontHagyjaLetezni = True
                    Else
                        lElozoMenupontHagyjaLetezni = False
                    End If
                End If
            Next
            ' A menünek ha nem marad látható almenüje, akkor a látszódikja legyen hamis
            Dim lVanLathatoMenupont As Boolean = False
            ' The top-level menu stays visible only if at least one dropdown item is enabled and
            ' has non-empty Text. A menu with no dropdown items, or with only separators and
            ' disabled items, is hidden. Checking Enabled instead of Visible gives the same answer
            ' here, because every disabled child was hidden above.
            For ii = 0 To actMenu.DropDownItems.Count - 1
                If actMenu.DropDownItems(ii).Text <> "" Then
                    If actMenu.DropDownItems(ii).Enabled Then
                        lVanLathatoMenupont = True
                        ' One qualifying item is enough, so the scan stops at the first one.
                        Exit For
                    End If
                End If
            Next

            If Not lVanLathatoMenupont Then
                MenuStrip1.Items(i).Visible = False
            End If
        Next

        '***************************************************
        ' A nem enedélyezett toolStrip-ek elrejtése
        '***************************************************
        For i = 0 To ToolStrip1.Items.Count - 1
            ' Types are matched by their exact class name. Only ToolStripButton and
            ' ToolStripSplitButton items are hidden when disabled; other item kinds, and classes
            ' derived from these under another name, keep their visibility.
            If ToolStrip1.Items(i).GetType().Name.ToString = "ToolStripButton" Then
                Dim actItem As System.Windows.Forms.ToolStripButton = ToolStrip1.Items(i)
                If actItem.Enabled = False Then
                    actItem.Visible = False
                End If
            End If
            If ToolStrip1.Items(i).GetType().Name.ToString = "ToolStripSplitButton" Then
                Dim actItem As System.Windows.Forms.ToolStripSplitButton = ToolStrip1.Items(i)
                If actItem.Enabled = False Then
                    actItem.Visible = False
                End If
            End If
        Next

        '***************************************************
        ' A felesleges szeparátorok elrejtése
        ' első szeparátorok után lévő szeparátor elrejtése
        '***************************************************
        Dim _lElsoSzeparator As Boolean = False

        ' Only visible items take part, so hidden buttons between two separators do not keep them
        ' apart. In [btn, sep, btn(hidden), sep, btn] the second separator is met with the flag
        ' still set and is hidden. As in the menu pass, leading and trailing separators remain.
        For ii = 0 To ToolStrip1.Items.Count - 1
            If ToolStrip1.Items(ii).Visible Then
                If _lElsoSzeparator And ToolStrip1.Items(ii).GetType().Name.ToString = "ToolStripSeparator" Then
                    ToolStrip1.Items(ii).Visible = False
                End If
                If ToolStrip1.Items(ii).GetType().Name.ToString = "ToolStripSeparator" Then
                    _lElsoSzeparator = True
                Else
                    _lElsoSzeparator = False
                End If
            End If
        Next

    End Sub

    Private Sub Button1_Click_55(sender As Object, e As EventArgs)
        ' Reads the stored setting that belongs to the named control, passes it through BVal and
        ' shows the result in a message box.
        MsgBox(BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa")))
    End Sub

    Private Sub ÚjEsetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjEsetToolStripMenuItem.Click
        Dim frmUj As New frm_crm_UgyUjFelvitel_Adatlap
        ' The fifth argument True is the same flag that the RendelésekFelolvasásaMD handler marks
        ' as TopMost.
        Call ShowForm(frmUj, ToolTip1, Me, sender, True)
    End Sub

    Private Sub FőFolyamatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FőFolyamatokToolStripMenuItem.Click
        ' InputElem is a single object reused for every field. Any property not reassigned before
        ' the next AddFormInputElem call still holds the value from the previous field. For
        ' example, the description field below is added with lKotelezo, lEgyediErtek, a max length
        ' of 50 and the name field's tooltip still set.
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A főfolyamatok alá szerveződnek az alfolymatok."

        InputElem.cText = "Főfolyamat elnevezése"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.nTextBox_Maxlength = 50
        InputElem.cTooltip = "Például: alkatrész rendelés, hibabejelntés, stb."
        InputElem.lKotelezo = True
        InputElem.lNyelvekEngedve = False
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Főfolyamat leírása"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.lTextBox_MultiLine = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox ' Checkbox
        InputElem.cTooltip = "Új ügyet csak aktív főfolyamat alá lehet felvinni."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' Only cText changes here, so the "id" element is passed with cKontroll still
        ' kontroll_CheckBox and the tooltip of "Aktív".
        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' The cText values match this table's columns; the combobox query in the subprocess
        ' handler selects [Főfolyamat elnevezése] and [id] from the same table.
        FrmTorzskarbantarto.cSqlTableName = "pt_crm_fofolyamat"
        Call ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, sender)
    End Sub

    Private Sub AlFolyamatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlFolyamatokToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A főfolyamatok alá szerveződnek az alfolymatok. " _
            & "Egy főfeladat korlátlan számú alfeladattal rendelkezhet."

        InputElem.cText = "Főfolyamat elnevezése"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox ' Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' Lists only active main processes, with the name first and the id second, sorted by name.
        ' cComboBox_SqlIdCel names pt_crm_fofolyamat_id as the column the selected id belongs to.
        InputElem.cComboBox_SqlCommand = "SELECT [Főfolyamat elnevezése],[id] FROM pt_crm_fofolyamat WHERE [Aktív]=TRUE ORDER BY [Főfolyamat elnevezése]"
        InputElem.cComboBox_SqlIdCel = "pt_crm_fofolyamat_id"
        InputElem.cTooltip = "Az alfolyamat ehhez a főfolyamathoz tartozik."
        InputElem.lKotelezo = True
        InputElem.lNyelvekEngedve = False
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Alfolyamat elnevezése"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.nTextBox_Maxlength = 50
        InputElem.cTooltip = "Például: árajánlat összeállítása, alapanyag beszerzése, stb."
        InputElem.lKotelezo = True
        InputElem.lNyelvekEngedve = False
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Alfolyamat leírása"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.lTextBox_MultiLine = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Sorrend"
        ' Range 0 to 99999999 with no decimals. These numeric settings, and lMultiLine from the
        ' previous field, stay on InputElem for the "Aktív" and "id" elements as well.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown ' Nupdown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 99999999
        InputElem.nNumericUpDown_DecimalPlaces = 0
        InputElem.cTooltip = "Milyen sorrendben követik vagy követhetik egymást az alfolyamatok."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox ' Checkbox
        InputElem.cTooltip = "Új alfolyamatot csak aktív főfolyamat alá lehet felvinni."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        FrmTorzskarbantarto.cSqlTableName = "pt_v_crm_alfolyamat"
        Call ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, sender)
    End Sub

    Private Sub FolyamatbanLévőÜgyekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FolyamatbanLévőÜgyekToolStripMenuItem.Click
        Dim frmUgyLista As New frm_crm_UgyekBongeszese
        Call ShowForm(frmUgyLista, ToolTip1, Me, sender)
    End Sub

    Private Sub AktuálisIntézőToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisIntézőToolStripMenuItem.Click
        Dim AktuIntezo As New frm_crm_AktualisIntezo
        Call ShowForm(AktuIntezo, ToolTip1, Me, sender)
    End Sub

    Private Sub OrszágListaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrszágListaToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Országok és egyéb alapadataik."

        InputElem.cText = "Ország"
        InputElem.nTextBox_Maxlength = 50
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.cTooltip = "Ország neve magyarul."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Ország ENG"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.nTextBox_Maxlength = 50
        InputElem.cTooltip = "Ország neve angolul."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Saját nyelvén"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 50
        InputElem.cTooltip = "Az adott ország nyelvén, például Ausztria esetében ez Österreich."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "ISO Kód2"
        InputElem.nTextBox_Maxlength = 2
        InputElem.nTextBox_Minlength = 2
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_maskedTextBox
        ' In a MaskedTextBox mask, ">" uppercases what follows and "L" requires a letter, so
        ' ">L>L" accepts exactly two letters and turns the input "ab" into "AB". The minimum and
        ' maximum length of 2 match the mask.
        InputElem.cMaskedTextBox_Mask = ">L>L"
        InputElem.cTooltip = ""
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "ISO Kód3"
        InputElem.nTextBox_Maxlength = 3
        InputElem.nTextBox_Minlength = 3
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_maskedTextBox
        InputElem.cMaskedTextBox_Mask = ">L>L>L"
        InputElem.cTooltip = ""
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' Only cText and cKontroll change here, so both checkboxes still carry lKotelezo and
        ' lEgyediErtek True, the length limits of 3 and the ">L>L>L" mask from the ISO Kód3 field.
        InputElem.cText = "EU tagállam"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Alapértelmezett"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' Az ország nevét lehessen csoportosan módosítani.
        FrmTorzskarbantarto.k_mind(0).lEzenFormonCsoportosModositasMegengedett = True

        FrmTorzskarbantarto.cSqlTableName = "pt_t_orszag"
        Call ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, sender)
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        MsgBox(RegRead_AB("chk_NAV_adoment_hiv", "rossz"))
    End Sub

    Private Sub ÜgyfélKimutatásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélKimutatásokToolStripMenuItem.Click


    End Sub

    Private Sub GyorsBizonylatKeresőToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GyorsBizonylatKeresőToolStripMenuItem.Click
        Dim cGridKeresoSzoveg As String

        ' The last search text is stored in the registry under the form name and the menu item
        ' name joined by "_", and is offered as the InputBox default. InputBox returns an empty
        ' string on Cancel, so Cancel or an empty entry does nothing.
        cGridKeresoSzoveg = RegRead(Me.Name & "_" & GyorsBizonylatKeresőToolStripMenuItem.Name)
        cGridKeresoSzoveg = InputBox("Keresett bizonylat teljes sorszáma vagy sorszámának utolsó jegyei. " _
                                     & "Az SZH*001 keresés olyan bizonylatot keres mely SZH-val kezdődik és 001-re végződik.", GyorsBizonylatKeresőToolStripMenuItem.Text, cGridKeresoSzoveg)
        If cGridKeresoSzoveg <> "" Then
            Dolgozom(Me, True)
            RegWrite(Me.Name & "_" & GyorsBizonylatKeresőToolStripMenuItem.Name, cGridKeresoSzoveg)

            ' The entry goes through SqlT first, and only then are "*" replaced by "%". A "%" is
            ' added in front and nothing after, so the pattern matches the end of the number:
            ' "SZH*001" becomes "%SZH%001", which matches any number ending in 001 with SZH
            ' somewhere before it. ILIKE makes the match case-insensitive, and
            ' CsoportEgedelyTombokre adds a condition on pt_t_bizonylat_tombok_id. LIMIT 2 is
            ' enough to tell no match, one match and several matches apart.
            Dim Temp_Table As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám] ILIKE '%" & Replace(SqlT(cGridKeresoSzoveg), "*", "%") & "' AND " _
                                                            & CsoportEgedelyTombokre("pt_t_bizonylat_tombok_id") & " LIMIT 2")

            Dim nBizonylat_fej_id As Integer
            Dim NyomtatasParameterei As New most.bizonylat_nyomtatas.NyomtatasParameterei

            If Temp_Table.Rows.Count = 1 Then
                ' A keresendő rekord megtalálva
                nBizonylat_fej_id = CInt(Temp_Table.Rows(0).Item("id"))
                Call most.bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nBizonylat_fej_id, NyomtatasParameterei, "", True)
                Dolgozom(Me, False)
            Else
                ' On both failure paths the busy state is cleared before the message box opens. On
                ' success it is cleared only after the print call returns.
                Dolgozom(Me, False)
                If Temp_Table.Rows.Count > 1 Then
                    ' Hiba: A keresettből több is található
                    MsgBox("Több bizonylat is végződik a megadott értékkel, nem egyértelmű. A kereséshez több karakter megadása szükséges.", vbExclamation, Me.Text)

                Else
                    ' Hiba: Nem sikerült megtalálni a keresettet
                    MsgBox("Nem található bizonylat a megadott sorszámmal az engedéylezett bizonylat tömbökben." _
                       , vbExclamation, Me.Text)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The timer is stopped while the tick runs and restarted at the end, so the next interval
    ''' counts from the end of the query. The query runs only on a connection that is already open
    ''' and outside an active transaction, so the keep-alive never runs inside another operation's
    ''' transaction.
    ''' </summary>
    Private Sub tmr_KeepAlive_Tick_1(sender As Object, e As EventArgs) Handles tmr_KeepAlive.Tick
        ' Nem foglalom le a kapcsolatot utolsó PT dátum lekérdezésével.
        ' Ha a kapcsolat nem nyitott akkor nem nyitom meg ehhez.
        tmr_KeepAlive.Stop()
        If (SQL.PGcon.State = System.Data.ConnectionState.Open) Then
            If Not SQL.lTransactionActive Then
                SQL.Sql2Execute("select current_date", True)
            End If
        End If
        tmr_KeepAlive.Start()
    End Sub

    Private Sub TételElsőÉsUtolsóMozgásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TetelreOsszesitettMozgasokMenuItem.Click
        Dim frmMozgasok As New frm_R_TetelElseEsUtolsoMozgas
        Call ShowForm(frmMozgasok, ToolTip1, Me, sender)
    End Sub

    Private Sub Button1_Click_51(sender As Object, e As EventArgs)
        ' Itt készítem az addin-hoz szükséges utilityk titkosítását.
        Dim cAddinUtils As String
        cAddinUtils = "<ADDIN_UTILS_KEY>"    ' Ezt kell a clsModulokba tenni.

        Dim cTitokKiir As String
        ' The path is built by appending titok.txt directly to the TMP environment value. Only
        ' this file path, not the text itself, is handed to TitkosXmlFajl2pt_x_modulok.
        cTitokKiir = Environ("TMP") & "titok.txt"
        IO.File.WriteAllText(cTitokKiir, cAddinUtils)

        TitkosXmlFajl2pt_x_modulok(cTitokKiir)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim NAV_2018 As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' Every constructor argument is empty or False except "Nincs". The message shows the
        ' status returned for the single fixed transaction id.
        MsgBox("TR státusz: " & NAV_2018.queryTransactionStatus("2YO11HP8ROMY7LFH"))
    End Sub

    Private Sub RendelésekFelolvasásaMDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésekFelolvasásaMDToolStripMenuItem.Click
        Dim frm_PRITEFEN_RendelesekOlvasasaMySqlbol As New frm_PRITEFEN_RendelesekOlvasasaMySqlbol
        Call ShowForm(frm_PRITEFEN_RendelesekOlvasasaMySqlbol, ToolTip1, Me, sender, True)    ' TopMost
    End Sub

    Private Sub Button1_Click_54(sender As Object, e As EventArgs)
        ' The first argument is a pt_m_bizonylat_fej id, as in the quick search handler; printing
        ' uses default NyomtatasParameterei.
        Call bizonylat_nyomtatas.EgyBizonylatNyomtatasa(2710, New bizonylat_nyomtatas.NyomtatasParameterei)
    End Sub

    Private Sub GépkocsiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GépkocsiToolStripMenuItem.Click
        Dim frmSzallitoEszkoz As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        frmSzallitoEszkoz.Usr_lbl_leiras.Szoveg = "Szállítóeszközök, amelyeken a ki/be szállítások történhetnek." &
            " Raktár bevételezés kiadás illetve bizonylatok (szállítólevél, számla) esetlében is használható."

        InputElem.cText = "Rendszám"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_maskedTextBox
        InputElem.cTooltip = "Szállítóeszköz, gépkocsi renszáma."
        InputElem.lKotelezo = True
        InputElem.nTextBox_Maxlength = 10
        InputElem.lEgyediErtek = True
        frmSzallitoEszkoz.AddFormInputElem(InputElem)

        InputElem.cText = "Megjegyzés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.nTextBox_Maxlength = 20
        InputElem.cTooltip = ""
        frmSzallitoEszkoz.AddFormInputElem(InputElem)

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox ' Checkbox
        frmSzallitoEszkoz.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        frmSzallitoEszkoz.AddFormInputElem(InputElem)

        frmSzallitoEszkoz.cSqlTableName = "pt_t_szallitoeszkoz"
        ' Passes the menu item itself where the other handlers pass sender; this is the same
        ' object when the handler runs from its own Click.
        Call ShowForm(frmSzallitoEszkoz, frmSzallitoEszkoz.ToolTip1, Me, GépkocsiToolStripMenuItem)
    End Sub

    Private Sub Button1_Click_56(sender As Object, e As EventArgs)
        ' Selects customers whose billing and postal addresses differ, ordered by id.
        Dim dtUgyfelek As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Számlázási cím]<>[Postázási cím] ORDER BY [id]")

        For i As Integer = 0 To dtUgyfelek.Rows.Count - 1
        Next

        Call bizonylat_nyomtatas.EgyBizonylatNyomtatasa(28, New bizonylat_nyomtatas.NyomtatasParameterei)

    End Sub

    Private Sub ÖsszesFájlEgyszerreTávoliFTPSzerverreToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Matches the AsyncCompletedEventHandler signature, and UserState is read as a String token to
    ''' tag the console lines. The cancel and error checks are independent, so a cancelled operation
    ''' whose Error is Nothing writes both the cancel line and "Message sent.". The "true" message
    ''' box appears in every case.
    ''' </summary>
    Private Shared Sub SendCompletedCallback(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Get the unique identifier for this asynchronous operation.
        Dim token As String = CStr(e.UserState)

        If e.Cancelled Then
            Console.WriteLine("[{0}] Send canceled.", token)
        End If
        If Not (e.Error Is Nothing) Then
            Console.WriteLine("[{0}] {1}", token, e.Error.ToString())
        Else
            Console.WriteLine("Message sent.")

        End If
        MsgBox("true")

    End Sub

    Private Sub KüldésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KüldésToolStripMenuItem.Click
        Dim RALDELIX_EDI_kuldes_adatlap As New frm_f_RALDELIX_EDI_kuldes_adatlap
        Call ShowForm(RALDELIX_EDI_kuldes_adatlap, ToolTip1, Me, sender, True)
    End Sub

    Private Sub ÜgyfélSzerződésekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélSzerződésekToolStripMenuItem.Click
        Call UgyfelSzerzodesek(Nothing, "", "", sender)

    End Sub

    Sub ProgressBarStart(nMax As Integer, _
                         Optional cBuborekSzovegeIndulaskor As String = "", _
                         Optional lMegsemGombMegjelenit As Boolean = False)
        ' Sets the busy state that ProgressBarStop clears, unless Stop is told to keep it.
        Dolgozom(Me, True)
        ' Value is reset before the new Maximum is set, so a run always starts empty. With Step 1,
        ' nMax = 250 needs 250 ProgressBarLepj calls to fill the bar.
        tsp_ProgressBar.Value = 0
        tsp_ProgressBar.Maximum = nMax
        tsp_ProgressBar.Visible = True       ' Is csak láthatóság kedvéért
        tsp_ProgressBar.Step = 1

        ' The cancel panel is shown only on request. DoEvents lets it paint before the caller's
        ' long loop takes over the UI thread.
        If lMegsemGombMegjelenit Then
            pnl_ProgressBarMegsem.Visible = True
            pnl_ProgressBarMegsem.BringToFront()
            lbl_Szoveg.Text = cBuborekSzovegeIndulaskor
            pnl_ProgressBarMegsem.Refresh()
            Application.DoEvents()
        End If

        ' An empty text means no balloon at start; the panel label above still gets the same text.
        If cBuborekSzovegeIndulaskor <> "" Then
            Call BuborekTipp(StatusStrip1, cBuborekSzovegeIndulaskor, "Dolgozom...")
        End If

    End Sub

    Sub ProgressBarLepj()
        ' PerformStep does not go past Maximum, so extra calls leave the bar full.
        tsp_ProgressBar.PerformStep()
        ' Repainting and message pumping happen only when the value is a multiple of 100, which
        ' keeps their cost low in long loops. With Maximum 250, the values 100 and 200 trigger a
        ' refresh, but the final 250 does not.
        If tsp_ProgressBar.Value Mod 100 = 0 Then
            ToolStrip1.Refresh()
            Application.DoEvents()
        End If
    End Sub

    ' Ha másik ügyben nem engedtük a Dolgozom állapot feloldását lekérdezéseknél
    Public Sub ProgressBarStop(Optional cBuborekSzoveg As String = "", Optional lDolgozomMegEzutan As Boolean = False)
        ' Any error jumps to L0, is cleared and ends the method, skipping the remaining steps. For
        ' example, if BuborekTipp fails, the bar stays visible and the busy state is not cleared.
        On Error GoTo L0

        pnl_ProgressBarMegsem.Visible = False

        If cBuborekSzoveg <> "" Then
            Call BuborekTipp(StatusStrip1, cBuborekSzoveg, "Kész")
        End If
        tsp_ProgressBar.Value = 0
        tsp_ProgressBar.Visible = False

        ' Passing True leaves the busy state set by ProgressBarStart in place for work that
        ' continues after the bar is hidden.
        If Not lDolgozomMegEzutan Then
            Dolgozom(Me, False)
        End If

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub AkciósÁrakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AkciósÁrakToolStripMenuItem.Click
        Dim frmAkcio As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        frmAkcio.Usr_lbl_leiras.Szoveg = "Akciós árak és időszakok beállítása termékekre."

        ' Set once and never reset, so every field added to this form carries the
        ' group-modification flag.
        InputElem.lEzenFormonCsoportosModositasMegengedett = True

        InputElem.cText = "Megnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_ComboboxKereso
        ' A searchable combobox of the name-based type, whose selected id belongs to the
        ' pt_t_tetel_id column.
        InputElem.cComboboxKeresovelTipus = frm_t_Torzskarbantarto.comboboxKerehetoTipus_nevAlapu_2
        InputElem.cComboBox_SqlIdCel = "pt_t_tetel_id"

        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        frmAkcio.AddFormInputElem(InputElem)

        ' Inherits the searchable combobox control, lKotelezo and lEgyediErtek from Megnevezés and
        ' is hidden on the data sheet.
        InputElem.cText = "Tétel ID"
        InputElem.lElrejteniAdatlapon = True
        frmAkcio.AddFormInputElem(InputElem)

        ' The article number and barcode fields are added only when these options are in use.
        ' Vonalkód still inherits lEgyediErtek True from whichever item field came before it.
        If pt.Cikkszamhasznalata() Then
            InputElem.cText = "Cikkszám"
            InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
            InputElem.lElrejteniAdatlapon = True
            InputElem.lEgyediErtek = True
            frmAkcio.AddFormInputElem(InputElem)
        End If

        If pt.Vonalkodhasznalata Then
            InputElem.cText = "Vonalkód"
            InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
            InputElem.lElrejteniAdatlapon = True
            frmAkcio.AddFormInputElem(InputElem)
        End If

        ' A rejtett és egyedi jelölés csak a tétel mezőit illeti: az akció adatai látszanak, és nem egyediek.
        InputElem.lElrejteniAdatlapon = False : InputElem.lEgyediErtek = False
        InputElem.cText = "Megjegyzés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' Szövegbox
        InputElem.cTooltip = "Akció megnevezése, stb."
        InputElem.nTextBox_Maxlength = 100
        InputElem.lKotelezo = False
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_DateTimePicker ' DateTimePicker
        InputElem.cText = "Kezdő időpont"
        InputElem.lKotelezo = True
        ' Shows year.month.day followed by 24-hour hours and minutes. The next picker sets the
        ' same format, because the value stays on InputElem anyway.
        InputElem.cDateTimePicker_CustomFormat = "yyyy.MM.dd HH:mm"
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_DateTimePicker ' DateTimePicker
        InputElem.cText = "Befejező időpont"
        InputElem.cDateTimePicker_CustomFormat = "yyyy.MM.dd HH:mm"
        InputElem.lKotelezo = True
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_NumericUpDown
        ' Two decimals from 0 to 99999999; the bruttó field repeats these settings explicitly.
        InputElem.nNumericUpDown_DecimalPlaces = 2
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 99999999
        InputElem.cText = "Akciós ár nettó"
        InputElem.lKotelezo = True
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cText = "ÁFA neve"
        ' lReadOnly is never reset, so the bruttó field and the "id" element are also passed as
        ' read-only. lElrejteniImportban likewise carries over to "id".
        InputElem.lReadOnly = True
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlIdCel = "pt_t_afakulcs_id"
        InputElem.cComboBox_SqlCommand = "SELECT [ÁFA neve],[id] FROM pt_t_afakulcs ORDER BY [ÁFA neve]"
        InputElem.lKotelezo = True
        InputElem.lElrejteniImportban = True
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_NumericUpDown ' Nupdown
        InputElem.nNumericUpDown_DecimalPlaces = 2
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 99999999
        InputElem.cText = "Akciós ár bruttó"
        InputElem.lKotelezo = True
        InputElem.lElrejteniImportban = True
        frmAkcio.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        frmAkcio.AddFormInputElem(InputElem)

        frmAkcio.cSqlTableName = "pt_v_t_tetel_akciosar"
        Call ShowForm(frmAkcio, frmAkcio.ToolTip1, Me, sender)
    End Sub

    Private Sub ÜtemezésFuttatásaMostToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜtemezésFuttatásaMostToolStripMenuItem.Click
        ' The counter is set to 999 before Tmr_tick is called directly, so the tick runs with that
        ' value instead of the one built up by timer ticks. The balloon is shown for 3000 ms after
        ' Tmr_tick returns.
        clsPtRobot.nOptenKuldesPercSzamlalo = 999
        Call clsPtRobot.Tmr_tick()
        frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "Robot", "Az ütemezett feladatok befejeződtek.", ToolTipIcon.Info)

    End Sub

    Private Sub nti_PtRobot_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles nti_PtRobot.MouseDoubleClick

    End Sub
End Class
