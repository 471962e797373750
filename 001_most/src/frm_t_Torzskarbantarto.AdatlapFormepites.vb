' Builds the data-sheet window f from the field descriptors in k_mind. It walks them in array
' order and, for each field, places on the current tab page of f.TabControl1 a caption, optional
' marker icons, an optional bulk-edit checkbox and one input control. Two cursors carry the layout
' through the loop: nYkord is the running top position on the current page, and nTabIndex is the
' page being filled. An UjTab entry opens a new page, records the tallest page so far in nTopMax
' and resets nYkord. In bulk mode (f.lCsoportosModositas), fields that cannot change in bulk are
' flagged lCsoportosModositasMiattElrejtve and most input types then skip them. For the item table
' an extra cross-reference page follows, and afterwards the descriptors pass to f, custom-field
' inputs are tagged, and the form height is derived from nTopMax before the texts are processed
' and layout resumes.
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Public Sub Formepites_Fules(ByRef f As frm_t_Torzskarbantarto_Adatlap)
        'ablak feléépítése
        Dim kk_index As Integer
        Dim lJavitottErtek As Boolean = True ' mert ez most azért bonyolult, mert ebben az a kiindulási stílus, amikor csak annyi fül volt,hogy Adatok - Képek - Nyelvek. Ezt most át kellett írni, de a régi formáztatási rendben, aztán nem akartam egyből mindent átírkálni. Ezért egy kicsit speciális lett. Nem tudok jobbat, talán majd eláll a kedvem
        ' Bold copy of the form font, used only for captions of required fields (lKotelezo).
        Dim bo As New Font(Font.Name, Font.Size, FontStyle.Bold)
        ' Every page starts 24 pixels down, and inputs line up 24 pixels from the left, which
        ' leaves a left strip for the unique-value icon and the bulk-edit checkboxes at Left 5.
        Dim nYkord As Integer = 24
        Dim nXkord As Integer = 24
        Dim dt As DataTable = Nothing
        ' Monospaced font shared by most generated input controls.
        Dim font_normal As New Font("Courier New", Font.Size)


        ' Fields are placed from the first tab page onward; only UjTab entries and the
        ' cross-reference page move this index.
        nTabIndex = 0
        ' Clears the bulk-hide flag left from any earlier build, because the main loop only ever
        ' sets it to True.
        For i As Integer = 0 To UBound(k_mind)
            k_mind(i).lCsoportosModositasMiattElrejtve = False
        Next
        ' Layout stays suspended for the whole build and resumes once at the very end, after the
        ' height is set.
        f.SuspendLayout()
        For i As Integer = 0 To UBound(k_mind)

            ' Only fields shown on the sheet get a caption, and the ID column never does.
            If Not k_mind(i).lElrejteniAdatlapon And UA(k_mind(i).cText, -1) <> "ID" Then
                ' In bulk mode, unique-value fields and image pickers cannot take one shared
                ' value. They are flagged hidden and get no caption, and the matching control
                ' cases below then build nothing for them.
                If f.lCsoportosModositas And (k_mind(i).lEgyediErtek Or k_mind(i).cKontroll = IControlTypes.Listkepvalaszto) Then
                    k_mind(i).lCsoportosModositasMiattElrejtve = True
                Else
                    ' Only these control types get a separate caption above the input; checkboxes
                    ' carry their own text, and the other composite types show their caption
                    ' inside themselves or on their own page.
                    If k_mind(i).cKontroll = IControlTypes.RichTextBox Or k_mind(i).cKontroll = IControlTypes.Combobox Or k_mind(i).cKontroll = IControlTypes.Textbox _
                    Or k_mind(i).cKontroll = IControlTypes.MaskedTextbox Or k_mind(i).cKontroll = IControlTypes.Numericupdown Or k_mind(i).cKontroll = IControlTypes.Datetimepicker _
    Or k_mind(i).cKontroll = IControlTypes.Listkepvalaszto Then
                        Dim cim As New Label
                        cim.Text = k_mind(i).cText + ":"
                        cim.Left = nXkord
                        cim.Top = nYkord
                        cim.AutoSize = True
                        If k_mind(i).lKotelezo Then
                            cim.Font = bo
                        End If
                        If k_mind(i).lReadOnly Then
                            cim.Enabled = False
                        End If
                        f.TabControl1.TabPages(nTabIndex).Controls.Add(cim)
                        k_mind(i).cControlReferencia_Cimke = cim

                        ' The caption takes 16 pixels, so the input placed next sits directly
                        ' under it.
                        nYkord = nYkord + 16

                    End If

                End If
            End If

            If k_mind(i).lNyelvekEngedve And Not f.lCsoportosModositas Then
                'vigyazok, ha csoportosan módosítunk, ezért kilépek innen
                'Nyelvtámogatás
                f.lblIdegenNyelvumezoneve.Text = "Adott " + LCase(k_mind(i).cText) + " különböző nyelveken:"
                ' Every language text box gets this field's length limit; when several fields
                ' allow languages, the last one processed sets both the limit and the caption text
                ' above.
                f.Usr_NyelvfuggoSzovegekBekerese1.txt_ENG.MaxLength = k_mind(i).nTextBox_Maxlength
                f.Usr_NyelvfuggoSzovegekBekerese1.txt_GER.MaxLength = k_mind(i).nTextBox_Maxlength
                f.Usr_NyelvfuggoSzovegekBekerese1.txt_ROM.MaxLength = k_mind(i).nTextBox_Maxlength
                f.Usr_NyelvfuggoSzovegekBekerese1.txt_ITA.MaxLength = k_mind(i).nTextBox_Maxlength
                f.Usr_NyelvfuggoSzovegekBekerese1.txt_SLK.MaxLength = k_mind(i).nTextBox_Maxlength

                Dim Nyelvikon As New PictureBox
                Nyelvikon.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                Nyelvikon.Image = f.pct_Foldgomb.Image
                Nyelvikon.SizeMode = PictureBoxSizeMode.AutoSize
                Nyelvikon.Visible = True
                Nyelvikon.Top = nYkord
                ' Puts the globe icon just right of the input column, which is two thirds of the
                ' page wide. Example: page width 600 and icon width 16 give 24 + 400 + 4 = 428.
                ' The Top/Right anchor keeps its distance from the right edge when the page is
                ' resized.
                Nyelvikon.Left = nXkord + f.TabControl1.TabPages(nTabIndex).Width * 2 / 3 + Nyelvikon.Width / 4
                f.TabControl1.TabPages(nTabIndex).Controls.Add(Nyelvikon)
                f.ToolTip1.SetToolTip(Nyelvikon, "Ez a mező a nyelvek fülön idegen nyelven is beírható.")
            Else


            End If
            'LEZ Nyelvtámogatás

            If k_mind(i).lEgyediErtek And Not f.lCsoportosModositas Then
                'amikor csoportosan módosítunk,akkor ezt kihagyom!

                Dim EgyediErtek As New PictureBox
                EgyediErtek.Image = f.pct_EgyediErtekIkon.Image
                EgyediErtek.SizeMode = PictureBoxSizeMode.AutoSize
                EgyediErtek.Visible = True
                EgyediErtek.Top = nYkord
                ' The icon's right edge ends exactly where the input column starts, at nXkord.
                EgyediErtek.Left = nXkord - EgyediErtek.Width
                f.TabControl1.TabPages(nTabIndex).Controls.Add(EgyediErtek)
                f.ToolTip1.SetToolTip(EgyediErtek, "Egyedi értéket vár.")
            End If

            ' Bulk-edit checkboxes exist only in bulk mode and only for fields that may change in
            ' bulk. The "Alapértelmezett" field is excluded here and is also skipped in the
            ' Checkbox case.
            If f.lCsoportosModositas And Not k_mind(i).lEgyediErtek And Not k_mind(i).lElrejteniAdatlapon And k_mind(i).cText <> pt_dic.x("Alapértelmezett") Then

                ' This test is case-sensitive, unlike the ID test used for captions.
                If k_mind(i).cText <> "id" Then
                    Dim ch As New CheckBox
                    ' The index in the name lets the Checkbox case find this box again through
                    ' GetControl.
                    ch.Name = "chk_modositasra_jelolve_" & CStr(i)
                    ch.Text = "" 'a szöveg betűméretének állíthatósága és a többi miatt feliratozó labelt csinálok
                    ch.AutoSize = True
                    ch.CheckState = CheckState.Unchecked
                    ch.Top = nYkord
                    ch.Left = 5
                    ' Tag carries the field index, so one shared CheckedChanged handler serves
                    ' every field.
                    ch.Tag = i
                    If k_mind(i).lReadOnly Then
                        ch.Enabled = False
                        ch.CheckState = CheckState.Unchecked
                    End If
                    ' The box sits at Left 5 in the margin and goes behind overlapping controls.
                    ch.SendToBack()
                    f.ToolTip1.SetToolTip(ch, pt_dic.x(k_mind(i).cText) + " " + pt_dic.x("módosítása"))
                    AddHandler ch.CheckedChanged, AddressOf Chk_modositasra_jelolve_CheckedChanged
                    f.TabControl1.TabPages(nTabIndex).Controls.Add(ch)

                End If
            Else
                ' In bulk mode, every field that got no bulk-edit checkbox is flagged hidden. This
                ' makes the search-combo, Combobox, Textbox, MaskedTextbox, NumericUpDown and
                ' image-picker cases skip its input.
                If f.lCsoportosModositas Then
                    k_mind(i).lCsoportosModositasMiattElrejtve = True
                End If
            End If

            ' Each case builds the input, places it at the cursor and advances nYkord by the space
            ' it uses; the cases that store the control keep it in cControlReferencia_Inputelem,
            ' and most also record its name in _cKontrollIndex.
            Select Case k_mind(i).cKontroll

                Case IControlTypes.Multilines
                    Dim m As New usr_CimAdat
                    m.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    m.Name = "input_" & CStr(i)
                    m.Font = font_normal
                    m.Kotelezo = k_mind(i).lKotelezo
                    m.GroupBox1.Text = k_mind(i).cText
                    m.Left = nXkord
                    m.Top = nYkord
                    m.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                    ' Advances by the control's own height plus an 8 pixel gap.
                    nYkord = nYkord + m.Height + 8
                    f.TabControl1.TabPages(nTabIndex).Controls.Add(m)

                Case IControlTypes.ComboKeresovel_Timer

                        ' The empty Then branch means a bulk-hidden field gets no input at all;
                        ' the same pattern recurs in several cases below.
                        If k_mind(i).lCsoportosModositasMiattElrejtve Then
                        Else
                            Dim cklf As New usr_ComboKeresovel
                            cklf.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                            cklf.Name = "input_" & CStr(i)
                            k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                            cklf.Font = font_normal
                            cklf.Left = nXkord
                            cklf.Top = nYkord
                            cklf.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                            f.ToolTip1.SetToolTip(cklf, k_mind(i).cTooltip)
                            nYkord = nYkord + cklf.Height + 4
                            f.TabControl1.TabPages(nTabIndex).Controls.Add(cklf)
                            ' The fill depends on the search type; the two item variants differ
                            ' only in the ninth argument to TetelKivalasztoIni.
                            Select Case k_mind(i).cComboboxKeresovelTipus
                                Case ComboKeresovelTipus.Ugyfel
                                    FillUgyfelCombo(cklf, False, "", "")
                                Case ComboKeresovelTipus.Tetel
                                    TetelKivalasztoIni(cklf, False, 0, False, False, 0, 1, False, False, 0)
                                Case ComboKeresovelTipus.Adasvetel
                                    TetelKivalasztoIni(cklf, False, 0, False, False, 0, 1, False, True, 0)
                            End Select
                            ' The required flag and caption go onto the control's own label, which
                            ' is why this type gets no separate caption above it.
                            cklf.Kotelezo = k_mind(i).lKotelezo
                            cklf.lbl_Kivalaszt.Text = k_mind(i).cText + ":"

                            k_mind(i).cControlReferencia_Inputelem = cklf
                        End If

                Case IControlTypes.Datetimepicker
                    ' idő vezérlés

                    Dim mdt As New DateTimePicker

                    ' An empty custom format falls back to the short date format.
                    If k_mind(i).cDateTimePicker_CustomFormat = "" Then
                        mdt.Format = DateTimePickerFormat.Short
                    Else
                        mdt.Format = DateTimePickerFormat.Custom
                        mdt.CustomFormat = k_mind(i).cDateTimePicker_CustomFormat
                    End If

                    mdt.Name = "input_" & CStr(i)
                    k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                    mdt.Font = font_normal
                    mdt.Left = nXkord
                    mdt.Top = nYkord
                    mdt.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                    f.ToolTip1.SetToolTip(mdt, k_mind(i).cTooltip)
                    nYkord = nYkord + 32
                    mdt.Value = Now

                    ' Optional dates show a checkbox that starts unchecked, so an untouched
                    ' optional date can be read as not given; required dates always hold a value,
                    ' starting at the current time.
                    If k_mind(i).lKotelezo = False Then
                        mdt.ShowCheckBox = True
                        mdt.Checked = False

                    Else
                        mdt.ShowCheckBox = False
                    End If

                    f.TabControl1.TabPages(nTabIndex).Controls.Add(mdt)
                    k_mind(i).cControlReferencia_Inputelem = mdt

                Case IControlTypes.HtmlEditor
                    Dim hed As New usr_HtmlEditor
                    hed.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    ' The HTML editor gets its own new tab page, which it fills. nYkord and
                    ' nTabIndex stay unchanged, so later fields keep filling the current page.
                    Dim tpag As New TabPage


                    tpag.Text = k_mind(i).cText
                    tpag.Name = "tp_HtmlEditor"
                    f.TabControl1.TabPages.Add(tpag)

                    hed.Name = "input_" & CStr(i)
                    hed.Top = nYkord
                    hed.Dock = DockStyle.Fill

                    f.TabControl1.TabPages(tpag.Name).Controls.Add(hed)
                    k_mind(i).cControlReferencia_Inputelem = hed


                Case IControlTypes.RichTextBox

                    Dim rtb As New usr_RichTextBox
                    rtb.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    ' The printing object is created only to take its default normal font.
                    Dim printing As New cls_printing("A4", False, Nothing)

                    rtb.Font = printing.fntAlapertelmezettNormal
                    rtb.Name = "input_" & CStr(i)
                    rtb.Enabled = ModosithatoAdat(i)
                    rtb.Left = nXkord
                    ' Wider than other inputs: 90 percent of the page instead of two thirds.
                    rtb.Width = f.TabControl1.TabPages(nTabIndex).Width * 0.9
                    rtb.Height = 160
                    rtb.Top = nYkord
                    rtb.FormazasTiltasa(k_mind(i).lRichText_FormazasTiltasa)

                    ' A fixed 160 pixel editor plus a 32 pixel grey tooltip label below it, so 192
                    ' pixels in all.
                    nYkord = nYkord + 160
                    f.TabControl1.TabPages(nTabIndex).Controls.Add(rtb)
                    k_mind(i).cControlReferencia_Inputelem = rtb
                    'tooltip
                    Dim ltt As New Label
                    ltt.Text = k_mind(i).cTooltip
                    ltt.Top = nYkord
                    ltt.Left = nXkord
                    ltt.Width = rtb.Width
                    ltt.Height = 32
                    ltt.AutoSize = False
                    ltt.ForeColor = SystemColors.GrayText

                    nYkord = nYkord + 32
                    f.TabControl1.TabPages(nTabIndex).Controls.Add(ltt)



                Case IControlTypes.Combobox
                    If k_mind(i).lCsoportosModositasMiattElrejtve Then
                    Else
                        Dim x As New ComboBox
                        x.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

                        x.Name = "input_" & CStr(i)
                        x.Enabled = ModosithatoAdat(i)
                        f.ToolTip1.SetToolTip(x, k_mind(i).cTooltip)
                        x.Left = nXkord
                        x.Top = nYkord
                        nYkord = nYkord + 32
                        x.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                        ' A zero or negative width leaves the default drop-down width.
                        If Sval(k_mind(i).nComboBox_DropDownWidth) > 0 Then
                            x.DropDownWidth = k_mind(i).nComboBox_DropDownWidth
                        End If
                        If Not IsNothing(k_mind(i).cComboBox_ComboBoxStyle) Then
                            x.DropDownStyle = k_mind(i).cComboBox_ComboBoxStyle
                        End If
                        ' Items are loaded from the descriptor's SQL command only when one is
                        ' given.
                        If Not k_mind(i).cComboBox_SqlCommand = "" Then
                            SQL.Sql2ComboBox(k_mind(i).cComboBox_SqlCommand, x, "", False, "", "Összes")
                        End If
                        ' Printer-list combos are filled with printers, and choosing one fires the
                        ' handler named for filling the trays.
                        If k_mind(i).lComboBox_NyomtatoLista Then
                            PrinterList2Combo(x, False, False, False)
                            AddHandler x.SelectedIndexChanged, AddressOf NyomtatoValasztva_TalcakatFeltolteni
                        End If
                        ' The read-only flag is applied last, so it overrides whatever
                        ' ModosithatoAdat returned.
                        If k_mind(i).lReadOnly Then
                            x.Enabled = False
                        End If

                        f.TabControl1.TabPages(nTabIndex).Controls.Add(x)
                        k_mind(i).cControlReferencia_Inputelem = x
                    End If
                Case IControlTypes.Checkbox

                        ' In bulk mode the "Alapértelmezett" checkbox is never built, matching its
                        ' exclusion from bulk-edit checkboxes.
                        If k_mind(i).cText = pt_dic.x("Alapértelmezett") And f.lCsoportosModositas Then
                            k_mind(i).lCsoportosModositasMiattElrejtve = True
                        Else

                            ' An "AKTÍV" checkbox (compared in upper case) is preceded by a 1
                            ' pixel sunken separator line and 16 pixels of space, and it starts
                            ' checked.
                            If UCase(k_mind(i).cText) = "AKTÍV" Then
                                Dim sep As New Panel
                                sep.Top = nYkord
                                sep.Left = nXkord
                                sep.Height = 1
                                sep.Width = f.TabControl1.TabPages(nTabIndex).Width * 0.9
                                sep.BorderStyle = BorderStyle.Fixed3D
                                sep.BackColor = Color.LightGray
                                f.TabControl1.TabPages(nTabIndex).Controls.Add(sep)
                                nYkord = nYkord + 16
                            End If

                            Dim x As New CheckBox
                            x.Name = "input_" & CStr(i)
                            x.Enabled = ModosithatoAdat(i)
                            k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                            x.Text = k_mind(i).cText
                            f.ToolTip1.SetToolTip(x, k_mind(i).cTooltip)
                            x.AutoSize = True
                            x.Top = nYkord
                            x.Left = nXkord
                            If k_mind(i).lReadOnly Then
                                x.Enabled = False
                            End If
                            ' A field hidden on the sheet still gets its checkbox, so a value
                            ' exists, but the checkbox is invisible and uses no vertical space.
                            If k_mind(i).lElrejteniAdatlapon Then
                                x.Visible = False
                            Else
                                nYkord = nYkord + 32
                            End If

                            If UCase(k_mind(i).cText) = "AKTÍV" Then
                                x.CheckState = CheckState.Checked
                            End If

                            f.TabControl1.TabPages(nTabIndex).Controls.Add(x)
                            k_mind(i).cControlReferencia_Inputelem = x

                            AddHandler x.CheckStateChanged, AddressOf CheckBox_CheckStateChanged

                            ' The bulk-edit checkbox was placed at the cursor before the "AKTÍV"
                            ' separator may have pushed this checkbox 16 pixels down, so it is
                            ' moved to this checkbox's row.
                            If f.lCsoportosModositas Then
                                Dim c As CheckBox = GetControl(f, "chk_modositasra_jelolve_" & CStr(i))
                                'mondatom én, hoy megjelenítsem a módosítási checkboxot a checkből
                                If Not IsNothing(c) Then
                                    c.Top = x.Top + 1
                                End If
                            End If
                        End If
                Case IControlTypes.Textbox
                    If k_mind(i).lCsoportosModositasMiattElrejtve Then
                    Else
                        Dim x As New TextBox
                        x.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                        x.Name = "input_" & CStr(i)
                        x.Enabled = ModosithatoAdat(i)
                        x.CharacterCasing = k_mind(i).nTextBox_CharacterCasing
                        ' Case-insensitive test: any caption containing "JELSZÓ" gets a masked
                        ' text box.
                        If InStr(UCase(k_mind(i).cText), "JELSZÓ") > 0 Then
                            x.PasswordChar = "*"
                        End If
                        k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                        x.Font = font_normal
                        x.Text = ""
                        x.Left = nXkord
                        x.Top = nYkord
                        x.Width = f.TabControl1.TabPages(0).Width * 2 / 3
                        ' A non-positive configured length falls back to 50 characters.
                        If Sval(k_mind(i).nTextBox_Maxlength) > 0 Then
                            x.MaxLength = k_mind(i).nTextBox_Maxlength
                        Else
                            x.MaxLength = 50
                        End If

                        If Not IsNothing(k_mind(i).aTextBox_AutoComplete) Then
                            Dim dataSource As AutoCompleteStringCollection = New AutoCompleteStringCollection()
                            ' Suggestions come from the descriptor's string array; Suggest mode
                            ' lists them in a drop-down without completing the text.
                            dataSource.AddRange(k_mind(i).aTextBox_AutoComplete)
                            x.AutoCompleteCustomSource = dataSource
                            x.AutoCompleteMode = AutoCompleteMode.Suggest
                            x.AutoCompleteSource = AutoCompleteSource.CustomSource
                        End If
                        ' Multi-line boxes triple in height and allow at least 500 characters;
                        ' above 500 they triple again, to nine times one line. Net advance is
                        ' height + 16. Example: a 20 pixel box becomes 60, and the cursor moves 60
                        ' - 16 + 32 = 76.
                        If k_mind(i).lTextBox_MultiLine Then
                            x.Multiline = True
                            x.Height = x.Height * 3

                            x.MaxLength = Math.Max(500, k_mind(i).nTextBox_Maxlength)
                            If x.MaxLength > 500 Then
                                x.Height = x.Height * 3
                            End If

                            x.ScrollBars = ScrollBars.Vertical
                            nYkord = nYkord + x.Height - 16
                            x.Width = f.TabControl1.TabPages(0).Width * 2 / 3

                        End If
                        f.ToolTip1.SetToolTip(x, k_mind(i).cTooltip)
                        ' The descriptor's default value replaces the text cleared earlier.
                        x.Text = k_mind(i).cAlapertelmezett
                        If k_mind(i).lElrejteniAdatlapon Then
                            x.Visible = False
                        Else
                            nYkord = nYkord + 32
                        End If

                        f.TabControl1.TabPages(nTabIndex).Controls.Add(x)
                        k_mind(i).cControlReferencia_Inputelem = x

                        ' The show-password button is square, as tall as the box, 2 pixels to its
                        ' right and outside the tab order; Tag gives the click handler the field
                        ' index.
                        If InStr(UCase(k_mind(i).cText), "JELSZÓ") > 0 Then
                            x.PasswordChar = "*"
                            If k_mind(i).lJelszoMegtekinthetoAdatlapon Then
                                Dim oJelszoMutatoGomb As New Button
                                oJelszoMutatoGomb.Top = x.Top
                                oJelszoMutatoGomb.Tag = i
                                oJelszoMutatoGomb.Left = x.Left + x.Width + 2
                                oJelszoMutatoGomb.Width = x.Height : oJelszoMutatoGomb.Height = x.Height
                                oJelszoMutatoGomb.TabStop = False

                                oJelszoMutatoGomb.Image = ImageList16x16.Images("Show_16.png")
                                f.TabControl1.TabPages(nTabIndex).Controls.Add(oJelszoMutatoGomb)
                                AddHandler oJelszoMutatoGomb.Click, AddressOf JelszoMegtekinthetoAdatlapon_klikk
                                f.ToolTip1.SetToolTip(oJelszoMutatoGomb, "Jelszót mutat vagy elrejt.")
                            End If
                        End If


                    End If
                Case IControlTypes.MaskedTextbox
                    If k_mind(i).lCsoportosModositasMiattElrejtve Then
                    Else
                        Dim m As New MaskedTextBox
                        m.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                        m.Name = "input_" & CStr(i)
                        m.Enabled = ModosithatoAdat(i)
                        k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                        ' With ExcludePromptAndLiterals, Text returns only the typed characters,
                        ' without mask literals or prompt spaces.
                        m.Mask = k_mind(i).cMaskedTextBox_Mask
                        m.BeepOnError = True
                        m.HidePromptOnLeave = True
                        m.PromptChar = " "
                        m.Font = font_normal
                        m.Text = ""
                        m.Left = nXkord
                        m.Top = nYkord
                        m.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                        m.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                        nYkord = nYkord + 32
                        f.ToolTip1.SetToolTip(m, k_mind(i).cTooltip)
                        f.TabControl1.TabPages(nTabIndex).Controls.Add(m)
                        k_mind(i).cControlReferencia_Inputelem = m
                    End If
                Case IControlTypes.Numericupdown
                    If k_mind(i).lCsoportosModositasMiattElrejtve Then
                    Else
                        Dim x As New NumericUpDown

                        x.Enabled = ModosithatoAdat(i)
                        x.Font = font_normal
                        ' Locked only when lReadOnly is set and nID is positive; with nID zero or
                        ' less, the field stays editable.
                        If k_mind(i).lReadOnly And nID > 0 Then
                            x.ReadOnly = True
                            x.Enabled = False
                        End If
                        x.Name = "input_" & CStr(i)
                        k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                        x.Minimum = k_mind(i).nNumericUpDown_Min
                        x.Maximum = k_mind(i).nNumericUpDown_Max
                        ' Starts at the minimum when that is non-zero; a configured default,
                        ' applied next through NudSetValue, takes precedence.
                        If k_mind(i).nNumericUpDown_Min <> 0 Then
                            x.Value = k_mind(i).nNumericUpDown_Min
                        End If
                        x.DecimalPlaces = k_mind(i).nNumericUpDown_DecimalPlaces
                        If Not IsNothing(k_mind(i).nNumericUpDown_DefaultValue) Then
                            NudSetValue(x, k_mind(i).nNumericUpDown_DefaultValue)
                        End If
                        x.Left = nXkord
                        x.Top = nYkord
                        nYkord = nYkord + 32
                        f.ToolTip1.SetToolTip(x, k_mind(i).cTooltip)
                        f.TabControl1.TabPages(nTabIndex).Controls.Add(x)
                        k_mind(i).cControlReferencia_Inputelem = x

                        ' The unit-weight field gets a read-only box 10 pixels to its right,
                        ' showing the unit name read from the setting
                        ' "set_sql_cmb_SulyMertekegysegNeve".
                        If k_mind(i).cText = "Egységsúly" Then
                            Dim tb As New TextBox
                            tb.Width = 50
                            tb.ReadOnly = True
                            tb.Text = CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_SulyMertekegysegNeve", ""))
                            tb.Top = x.Top
                            tb.Left = x.Left + x.Width + 10
                            f.TabControl1.TabPages(nTabIndex).Controls.Add(tb)
                        End If
                    End If
                Case IControlTypes.Listkepvalaszto
                    If k_mind(i).lCsoportosModositasMiattElrejtve Then
                    Else
                        Dim x As New usr_Kepvalaszto
                        x.Enabled = ModosithatoAdat(i)
                        x.Name = "input_" & CStr(i)
                        k_mind(i)._cKontrollIndex = "input_" & CStr(i)
                        x.Left = nXkord
                        x.Top = nYkord
                        x.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3
                        ' Fixed 100 pixel height plus a 12 pixel gap below.
                        x.Height = 100

                        nYkord = nYkord + x.Height + 12
                        f.ToolTip1.SetToolTip(x, k_mind(i).cTooltip)
                        f.TabControl1.TabPages(nTabIndex).Controls.Add(x)
                        k_mind(i).cControlReferencia_Inputelem = x
                    End If

                Case IControlTypes.UjTab
                    '    ''új tab
                    f.TabControl1.TabPages.Add(pt.R(k_mind(i).cText))
                    nTabIndex = f.TabControl1.TabPages.Count - 1
                    f.TabControl1.TabPages(nTabIndex).AutoScroll = True
                    f.TabControl1.TabPages(nTabIndex).BackColor = Color.White
                    If k_mind(i).lEgyediMezo Then
                        ' This name lets the lookup after the loop find the custom-field inputs on
                        ' this page.
                        f.TabControl1.TabPages(nTabIndex).Name = "egyedimezo"
                    End If
                    nTopMax = Math.Max(nTopMax, nYkord) 'ez annak kell,hogy legyen az elemeknek ugye tabbetés, csak aztán akarhány tetőpozícióra vihetjük vissza a tabot, mindig megnöveli a nTOpMax a legmaGasabbra
                    ' Each new page starts again at the top.
                    nYkord = 24
            End Select

            'tooltip,ami a kontrollok alatt van,mert ezt egyszerre kell végrehajtani, nem pedig a kontrollok tej elkészülése után
            If k_mind(i).lToolTip_LegyenKirakvaVezerloAla Then
                Dim ltt As New Label
                ltt.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                ' The label moves up 8 pixels to tuck under the preceding control. Example: nYkord
                ' 100 gives top 92; with the default height 23, the next field starts at 92 + 23 +
                ' 8 = 123.
                nYkord = nYkord - 8
                ltt.Top = nYkord
                ltt.Left = nXkord
                ltt.Width = f.TabControl1.TabPages(nTabIndex).Width * 2 / 3

                ltt.Text = k_mind(i).cTooltip
                ltt.AutoSize = False
                ' Italic, two points larger than the lbl_Felvitel font.
                ltt.Font = New Font(lbl_Felvitel.Font.Name, lbl_Felvitel.Font.Size + 2, FontStyle.Italic)
                If k_mind(i).nToolTip_LegyenKirakvaVezerloAla_Height = 0 Then
                    ltt.Height = 23
                Else
                    ltt.Height = k_mind(i).nToolTip_LegyenKirakvaVezerloAla_Height
                End If

                nYkord = ltt.Top + ltt.Height + 8
                f.TabControl1.TabPages(nTabIndex).Controls.Add(ltt)

            End If

        Next

        ' The cross-reference page is built only for the item table and never in bulk mode.
        If cSqlTableName = "pt_v_t_tetel" And Not f.lCsoportosModositas Then
            'tételnél egy külön összerendelt vonalkódfájl generálása
            'vannak komplikációk
            ' - egyenlter alma típusnak nincs keresztreferencia mezője,mert nem tartozhat neki másik alma terméknév, ezért a listában csak akkor kell,hogy mutatójon,ha is az
            ' - egyenletes akazfa köbméter rönk termékhez,ugyanúgy, minthültetvényes meg siló módhoz

            'ez a "Keresztreferencia"
            Dim nsz As Integer = 125
            ' The stock page is added only when VanIlyenModul(40, False) holds and f.nID is zero
            ' or less.
            If VanIlyenModul(40, False) And f.nID <= 0 Then 'csak ha van készlet és tétel alairasidőban 0
                f.TabControl1.TabPages.Add(f.tp_KeszletMegadasaUjTetelFelvitelekor)
                ValaszthatoRaktarak2Cmb(f.cmb_KeszletAdatok_Raktar, False, False)
            End If

            ' The cross-reference page is added after all field pages and becomes the current
            ' page.
            f.TabControl1.TabPages.Add(pt_dic.x("Keresztreferencia"))
            nTabIndex = f.TabControl1.TabPages.Count - 1
            f.TabControl1.TabPages(nTabIndex).AutoScroll = True
            f.TabControl1.TabPages(nTabIndex).BackColor = Color.White


            ' The last field page's height counts too, as at every new tab.
            nTopMax = Math.Max(nTopMax, nYkord)
            nYkord = 24
            Dim cimCikkszam As New Label
            cimCikkszam.Text = pt_dic.x("Cikkszám") + ":"
            cimCikkszam.AutoSize = False
            cimCikkszam.Width = nsz
            cimCikkszam.Left = nXkord
            cimCikkszam.Top = nYkord
            f.TabControl1.TabPages(nTabIndex).Controls.Add(cimCikkszam)

            Dim cimMegnev As New Label
            cimMegnev.Text = pt_dic.x("Gyártmány") + ":"
            cimMegnev.AutoSize = False
            ' The three columns are each 125 pixels wide with 10 pixel gaps, so they start at 24,
            ' 159 and 294.
            cimMegnev.Left = cimCikkszam.Left + cimCikkszam.Width + 10
            cimMegnev.Width = nsz
            cimMegnev.Top = nYkord
            f.TabControl1.TabPages(nTabIndex).Controls.Add(cimMegnev)

            Dim cimMegjegyzés As New Label
            cimMegjegyzés.Text = pt_dic.x("Megjegyzés") + ":"
            cimMegjegyzés.AutoSize = True
            cimMegjegyzés.Left = cimMegnev.Left + cimMegnev.Width + 10
            cimMegjegyzés.Top = nYkord
            f.TabControl1.TabPages(nTabIndex).Controls.Add(cimMegjegyzés)

            Dim dta() As String

            ' Distinct manufacturer names, sorted, supply the items of every row's combo box.
            Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [Keresztreferencia gyártmány] FROM pt_t_tetel_keresztreferencia_cikkszam ORDER BY [Keresztreferencia gyártmány]", False, Nothing)


            ' With no rows this becomes ReDim dta(-1), an empty array whose UBound is -1, so the
            ' combo fill loops never run.
            ReDim dta(dt2.Rows.Count - 1)
            For i As Integer = 0 To dt2.Rows.Count - 1
                ' Copying the first column into a plain array lets the table be disposed before
                ' the 20 rows are built.
                dta(i) = dt2.Rows(i)(0)
            Next

            dt2.Dispose()


            ' The rows start just below the header labels.
            nYkord = nYkord + cimCikkszam.Height

            ' A fixed 20 rows, each holding a number label, an upper-case code box, a manufacturer
            ' combo and a note box.
            For i As Integer = 1 To 20

                Dim ltt As New Label
                ltt.AutoSize = False
                ltt.Width = 20
                ltt.Text = i
                ' The right-aligned, 20 pixel number label ends 5 pixels left of the first column:
                ' 24 - 25 = -1.
                ltt.Left = nXkord - 25
                ltt.Top = nYkord
                ltt.TextAlign = ContentAlignment.MiddleRight
                f.TabControl1.TabPages(nTabIndex).Controls.Add(ltt)

                Dim txt As New TextBox
                txt.Top = nYkord
                ' Names end in a zero-padded row number, 01 to 20.
                txt.Name = "txt_KeresztreferenciaCikkszam_" & Format(i, "00")
                txt.MaxLength = 50
                txt.Left = nXkord
                txt.CharacterCasing = CharacterCasing.Upper
                txt.Width = nsz
                f.TabControl1.TabPages(nTabIndex).Controls.Add(txt)

                Dim cmb As New ComboBox
                cmb.Top = nYkord
                cmb.Name = "cmb_KeresztreferenciaGyartmany_" & Format(i, "00")
                cmb.MaxLength = 50
                cmb.Left = txt.Left + txt.Width + 10
                cmb.Width = nsz
                For i2 As Integer = 0 To UBound(dta)
                    cmb.Items.Add(dta(i2))
                Next
                f.TabControl1.TabPages(nTabIndex).Controls.Add(cmb)


                Dim txt2 As New TextBox
                txt2.Top = nYkord
                txt2.Name = "txt_KeresztreferenciaMegjegyzes_" & Format(i, "00")
                ' 24 + 125 + 10 + 125 + 10 = 294, the same left edge as the note header.
                txt2.Left = nXkord + nsz + 10 + nsz + 10
                txt2.MaxLength = 50
                txt2.Width = nsz
                f.TabControl1.TabPages(nTabIndex).Controls.Add(txt2)

                ' Row spacing is the text box height plus 5 pixels.
                nYkord = nYkord + txt.Height + 5

            Next

        End If
        ' The language branch rewrites this label's text. If the text still equals the label's own
        ' Name, no field enabled languages or the form is in bulk mode, and TabPage2 is disposed.
        If f.lblIdegenNyelvumezoneve.Text = f.lblIdegenNyelvumezoneve.Name Then
            f.TabPage2.Dispose()
        End If

        ' f receives the same descriptor array, including the control references stored during the
        ' build.
        f.k_mind = k_mind
        f.cSqlTableName = cSqlTableName

        ' lJavitottErtek is set to True at the start and never changed, so this call always runs;
        ' it receives Me rather than f.
        If IsNothing(k_mind) Or lJavitottErtek = True Then 'azért lett ez a változó valamikor ,mert ha erre kerül a sor, de nincs egyedi mező, akkor is elbassza az ideje,ezért csekkolni kell üres- e aot
            pt_crm.EgyediMezokKipakolasaHaVannak(Me)
        End If

        'ingatlan adatainál bent maradt egyre 
        For i As Integer = 0 To UBound(k_mind)
            'innentől az egyedi megjelenítés
            If k_mind(i).lEgyediMezo = True Then
                Dim cim_ As Control = f.TabControl1.TabPages("egyedimezo").Controls("input_" & CStr(i))
                If Not IsNothing(cim_) Then
                    cim_.Tag = k_mind(i).cText
                End If
            End If
        Next
        Dim h_min As Integer = 520
        Dim h_max As Integer = Screen.PrimaryScreen.WorkingArea.Height * (5 / 6)
        ' nTopMax grows when a new tab starts, and the final nYkord is compared too, so the last
        ' page's height also counts.
        If nYkord > nTopMax Then
            nTopMax = nYkord
        End If
        ' The height is the tallest page plus 170, capped at five sixths of the working area and
        ' raised to 520 only when the first descriptor allows languages. Example: nTopMax 300
        ' gives 470, raised to 520 with languages; a 1020 pixel working area caps 900 + 170 at
        ' 850.
        kk_index = nTopMax + 170
        If kk_index > h_max Then
            kk_index = h_max
        End If
        If k_mind(0).lNyelvekEngedve And kk_index < h_min Then
            kk_index = h_min
        End If
        f.Height = kk_index
        ' Runs on the finished form and its tooltip component, so every generated control and
        ' tooltip is already present.
        pt_dic.FormFordit(f, f.ToolTip1)
        f.ResumeLayout()

    End Sub

End Class
