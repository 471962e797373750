Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Beallitasok))
        Me.set_sql_nud_SzervizVallalasiHataridoNapokban.Size = New System.Drawing.Size(120, 20)
        Me.set_sql_nud_SzervizVallalasiHataridoNapokban.TabIndex = 2
        '
        'set_sql_chk_SzervizhataridomegadasaKotelezo
        '
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.AutoSize = True
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.Location = New System.Drawing.Point(16, 392)
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.Name = "set_sql_chk_SzervizhataridomegadasaKotelezo"
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.Size = New System.Drawing.Size(273, 17)
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.TabIndex = 12
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.Text = "Hibabejegy felvételekor határidő megadása kötelező"
        Me.set_sql_chk_SzervizhataridomegadasaKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese
        '
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.AutoSize = True
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Location = New System.Drawing.Point(16, 232)
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Name = "set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese"
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Size = New System.Drawing.Size(248, 17)
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.TabIndex = 3
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.Text = "Munkalapokon fizetendő összeg megjelenítése"
        Me.set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese.UseVisualStyleBackColor = True
        '
        'set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval
        '
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.AutoSize = True
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.Location = New System.Drawing.Point(16, 360)
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.Name = "set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval"
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.Size = New System.Drawing.Size(421, 17)
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.TabIndex = 6
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.Text = "Munkalap tételeinek szerkesztése bejelentkezett felhasználótól eltérő felhasznál" & _
    "óval"
        Me.set_sql_chk_SzervizbenMunkalapTerhelesMasikFelhasznaloval.UseVisualStyleBackColor = True
        '
        'set_sql_chk_MunkalapokonSzervizesModosithatArat
        '
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.AutoSize = True
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.Enabled = False
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.Location = New System.Drawing.Point(16, 296)
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.Name = "set_sql_chk_MunkalapokonSzervizesModosithatArat"
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.Size = New System.Drawing.Size(195, 17)
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.TabIndex = 4
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.Text = "A kiszámított ár legyen módosítható"
        Me.set_sql_chk_MunkalapokonSzervizesModosithatArat.UseVisualStyleBackColor = True
        '
        'set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval
        '
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.AutoSize = True
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.Location = New System.Drawing.Point(16, 328)
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.Name = "set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval"
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.Size = New System.Drawing.Size(259, 17)
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.TabIndex = 5
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.Text = "Garanciális tételek számlára kerüljenek 0 értékkel"
        Me.set_sql_chk_MunkalapGarosTeteleitSzamlaraNullaval.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me.GroupBox9)
        Me.TabPage7.Controls.Add(Me.GroupBox16)
        Me.TabPage7.Controls.Add(Me.GroupBox11)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Megjelenés"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.set_sql_PenznemMegjelenitesTablazatCellaban)
        Me.GroupBox9.Controls.Add(Me.set_sql_LetiltottMenupontokElrejtese)
        Me.GroupBox9.Location = New System.Drawing.Point(24, 568)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1105, 240)
        Me.GroupBox9.TabIndex = 12
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Egyéb"
        '
        'set_sql_PenznemMegjelenitesTablazatCellaban
        '
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.AutoSize = True
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.Location = New System.Drawing.Point(24, 64)
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.Name = "set_sql_PenznemMegjelenitesTablazatCellaban"
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.Size = New System.Drawing.Size(293, 17)
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.TabIndex = 1
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.Text = "Pénznem megjelenítése táblázatban az összegcellákban"
        Me.set_sql_PenznemMegjelenitesTablazatCellaban.UseVisualStyleBackColor = True
        '
        'set_sql_LetiltottMenupontokElrejtese
        '
        Me.set_sql_LetiltottMenupontokElrejtese.AutoSize = True
        Me.set_sql_LetiltottMenupontokElrejtese.Location = New System.Drawing.Point(24, 40)
        Me.set_sql_LetiltottMenupontokElrejtese.Name = "set_sql_LetiltottMenupontokElrejtese"
        Me.set_sql_LetiltottMenupontokElrejtese.Size = New System.Drawing.Size(377, 17)
        Me.set_sql_LetiltottMenupontokElrejtese.TabIndex = 0
        Me.set_sql_LetiltottMenupontokElrejtese.Text = "Letiltott, nem elérhető menüpontok teljes elrejtése (újra belépés szükséges)"
        Me.set_sql_LetiltottMenupontokElrejtese.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.Controls.Add(Me.Label40)
        Me.GroupBox16.Controls.Add(Me.set_sql_pct_SzinHatter)
        Me.GroupBox16.Controls.Add(Me.Label39)
        Me.GroupBox16.Controls.Add(Me.set_sql_pct_SzinVonalak)
        Me.GroupBox16.Controls.Add(Me.Label38)
        Me.GroupBox16.Controls.Add(Me.set_sql_pct_SzinCimkekEsAdatok)
        Me.GroupBox16.Controls.Add(Me.Label36)
        Me.GroupBox16.Location = New System.Drawing.Point(24, 376)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(1105, 176)
        Me.GroupBox16.TabIndex = 11
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Bizonylatok színei"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(24, 120)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(408, 40)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "Nyomtatott bizonylatok, számlák és egyéb minden nyomtatás ezekkel a színekkel tört" & _
    "énjen. A nyomtatásban megjelenő színek intenzitása és árnyalata jelentősen függ " & _
    "a nyomtatótól."
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label39.Location = New System.Drawing.Point(24, 80)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(111, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "Kitöltések háttere:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 56)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Vonalak:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.Location = New System.Drawing.Point(24, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(114, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Címkék és adatok:"
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.lbl_reg_cmb_MdiParentWindowState)
        Me.GroupBox11.Controls.Add(Me.set_reg_cmb_MdiParentWindowState)
        Me.GroupBox11.Controls.Add(Me.set_reg_chk_MdiParentOff)
        Me.GroupBox11.Controls.Add(Me.pct_EszkozSavHattere)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.lnk_kepmentese)
        Me.GroupBox11.Controls.Add(Me.LinkLabel7)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterSzin)
        Me.GroupBox11.Controls.Add(Me.lnk_EgyediKepMegadasa)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterEpulet)
        Me.GroupBox11.Controls.Add(Me.pct_Hatterkep)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterKavics)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterEgyedi)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterVirag)
        Me.GroupBox11.Controls.Add(Me.set_sql_rdo_HatterAlapertelmezett)
        Me.GroupBox11.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(1105, 336)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Főképernyő megjelenése"
        '
        'lbl_reg_cmb_MdiParentWindowState
        '
        Me.lbl_reg_cmb_MdiParentWindowState.AutoSize = True
        Me.lbl_reg_cmb_MdiParentWindowState.Enabled = False
        Me.lbl_reg_cmb_MdiParentWindowState.Location = New System.Drawing.Point(48, 280)
        Me.lbl_reg_cmb_MdiParentWindowState.Name = "lbl_reg_cmb_MdiParentWindowState"
        Me.lbl_reg_cmb_MdiParentWindowState.Size = New System.Drawing.Size(123, 13)
        Me.lbl_reg_cmb_MdiParentWindowState.TabIndex = 18
        Me.lbl_reg_cmb_MdiParentWindowState.Text = "Megnyíló ablak állapota:"
        '
        'set_reg_cmb_MdiParentWindowState
        '
        Me.set_reg_cmb_MdiParentWindowState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_MdiParentWindowState.Enabled = False
        Me.set_reg_cmb_MdiParentWindowState.FormattingEnabled = True
        Me.set_reg_cmb_MdiParentWindowState.Items.AddRange(New Object() {"Normál", "Teljes képernyő"})
        Me.set_reg_cmb_MdiParentWindowState.Location = New System.Drawing.Point(48, 296)
        Me.set_reg_cmb_MdiParentWindowState.Name = "set_reg_cmb_MdiParentWindowState"
        Me.set_reg_cmb_MdiParentWindowState.Size = New System.Drawing.Size(216, 21)
        Me.set_reg_cmb_MdiParentWindowState.TabIndex = 17
        '
        'pct_EszkozSavHattere
        '
        Me.pct_EszkozSavHattere.Image = CType(resources.GetObject("pct_EszkozSavHattere.Image"), System.Drawing.Image)
        Me.pct_EszkozSavHattere.Location = New System.Drawing.Point(24, 194)
        Me.pct_EszkozSavHattere.Name = "pct_EszkozSavHattere"
        Me.pct_EszkozSavHattere.Size = New System.Drawing.Size(48, 40)
        Me.pct_EszkozSavHattere.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pct_EszkozSavHattere.TabIndex = 15
        Me.pct_EszkozSavHattere.TabStop = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(21, 178)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(144, 13)
        Me.Label44.TabIndex = 14
        Me.Label44.Text = "Eszközsáv hátterének színe:"
        '
        'lnk_kepmentese
        '
        Me.lnk_kepmentese.AutoSize = True
        Me.lnk_kepmentese.Location = New System.Drawing.Point(280, 136)
        Me.lnk_kepmentese.Name = "lnk_kepmentese"
        Me.lnk_kepmentese.Size = New System.Drawing.Size(69, 13)
        Me.lnk_kepmentese.TabIndex = 13
        Me.lnk_kepmentese.TabStop = True
        Me.lnk_kepmentese.Text = "Kép mentése"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(40, 152)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(102, 13)
        Me.LinkLabel7.TabIndex = 12
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Egy szín használata"
        '
        'set_sql_rdo_HatterSzin
        '
        Me.set_sql_rdo_HatterSzin.AutoSize = True
        Me.set_sql_rdo_HatterSzin.Location = New System.Drawing.Point(24, 152)
        Me.set_sql_rdo_HatterSzin.Name = "set_sql_rdo_HatterSzin"
        Me.set_sql_rdo_HatterSzin.Size = New System.Drawing.Size(14, 13)
        Me.set_sql_rdo_HatterSzin.TabIndex = 11
        Me.set_sql_rdo_HatterSzin.UseVisualStyleBackColor = True
        '
        'lnk_EgyediKepMegadasa
        '
        Me.lnk_EgyediKepMegadasa.AutoSize = True
        Me.lnk_EgyediKepMegadasa.Location = New System.Drawing.Point(40, 128)
        Me.lnk_EgyediKepMegadasa.Name = "lnk_EgyediKepMegadasa"
        Me.lnk_EgyediKepMegadasa.Size = New System.Drawing.Size(121, 13)
        Me.lnk_EgyediKepMegadasa.TabIndex = 9
        Me.lnk_EgyediKepMegadasa.TabStop = True
        Me.lnk_EgyediKepMegadasa.Text = "Egyedi kép kiválasztása"
        '
        'set_sql_rdo_HatterEpulet
        '
        Me.set_sql_rdo_HatterEpulet.AutoSize = True
        Me.set_sql_rdo_HatterEpulet.Location = New System.Drawing.Point(24, 104)
        Me.set_sql_rdo_HatterEpulet.Name = "set_sql_rdo_HatterEpulet"
        Me.set_sql_rdo_HatterEpulet.Size = New System.Drawing.Size(55, 17)
        Me.set_sql_rdo_HatterEpulet.TabIndex = 8
        Me.set_sql_rdo_HatterEpulet.Text = "Épület"
        Me.set_sql_rdo_HatterEpulet.UseVisualStyleBackColor = True
        '
        'pct_Hatterkep
        '
        Me.pct_Hatterkep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pct_Hatterkep.Location = New System.Drawing.Point(280, 32)
        Me.pct_Hatterkep.Name = "pct_Hatterkep"
        Me.pct_Hatterkep.Size = New System.Drawing.Size(152, 96)
        Me.pct_Hatterkep.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_Hatterkep.TabIndex = 7
        Me.pct_Hatterkep.TabStop = False
        '
        'set_sql_rdo_HatterKavics
        '
        Me.set_sql_rdo_HatterKavics.AutoSize = True
        Me.set_sql_rdo_HatterKavics.Location = New System.Drawing.Point(24, 80)
        Me.set_sql_rdo_HatterKavics.Name = "set_sql_rdo_HatterKavics"
        Me.set_sql_rdo_HatterKavics.Size = New System.Drawing.Size(57, 17)
        Me.set_sql_rdo_HatterKavics.TabIndex = 6
        Me.set_sql_rdo_HatterKavics.Text = "Kavics"
        Me.set_sql_rdo_HatterKavics.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_HatterEgyedi
        '
        Me.set_sql_rdo_HatterEgyedi.AutoSize = True
        Me.set_sql_rdo_HatterEgyedi.Location = New System.Drawing.Point(24, 128)
        Me.set_sql_rdo_HatterEgyedi.Name = "set_sql_rdo_HatterEgyedi"
        Me.set_sql_rdo_HatterEgyedi.Size = New System.Drawing.Size(14, 13)
        Me.set_sql_rdo_HatterEgyedi.TabIndex = 5
        Me.set_sql_rdo_HatterEgyedi.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_HatterVirag
        '
        Me.set_sql_rdo_HatterVirag.AutoSize = True
        Me.set_sql_rdo_HatterVirag.Location = New System.Drawing.Point(24, 56)
        Me.set_sql_rdo_HatterVirag.Name = "set_sql_rdo_HatterVirag"
        Me.set_sql_rdo_HatterVirag.Size = New System.Drawing.Size(49, 17)
        Me.set_sql_rdo_HatterVirag.TabIndex = 2
        Me.set_sql_rdo_HatterVirag.Text = "Virág"
        Me.set_sql_rdo_HatterVirag.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_HatterAlapertelmezett
        '
        Me.set_sql_rdo_HatterAlapertelmezett.AutoSize = True
        Me.set_sql_rdo_HatterAlapertelmezett.Checked = True
        Me.set_sql_rdo_HatterAlapertelmezett.Location = New System.Drawing.Point(24, 32)
        Me.set_sql_rdo_HatterAlapertelmezett.Name = "set_sql_rdo_HatterAlapertelmezett"
        Me.set_sql_rdo_HatterAlapertelmezett.Size = New System.Drawing.Size(97, 17)
        Me.set_sql_rdo_HatterAlapertelmezett.TabIndex = 1
        Me.set_sql_rdo_HatterAlapertelmezett.TabStop = True
        Me.set_sql_rdo_HatterAlapertelmezett.Text = "Alapértelmezett"
        Me.set_sql_rdo_HatterAlapertelmezett.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(906, 1003)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "ESC"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(1042, 1003)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "ENTER"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl_FolyamatbanKeremVarjon
        '
        Me.pnl_FolyamatbanKeremVarjon.Controls.Add(Me.Label77)
        Me.pnl_FolyamatbanKeremVarjon.Location = New System.Drawing.Point(19, 959)
        Me.pnl_FolyamatbanKeremVarjon.Name = "pnl_FolyamatbanKeremVarjon"
        Me.pnl_FolyamatbanKeremVarjon.Size = New System.Drawing.Size(101, 47)
        Me.pnl_FolyamatbanKeremVarjon.TabIndex = 30
        '
        'Label77
        '
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label77.Location = New System.Drawing.Point(0, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Padding = New System.Windows.Forms.Padding(10)
        Me.Label77.Size = New System.Drawing.Size(101, 47)
        Me.Label77.TabIndex = 0
        Me.Label77.Text = "Folyamatban, kérem várjon..."
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label77.Visible = False
        '
        'lnk_EmailNaploMegtekintese
        '
        Me.lnk_EmailNaploMegtekintese.AutoSize = True
        Me.lnk_EmailNaploMegtekintese.Location = New System.Drawing.Point(176, 376)
        Me.lnk_EmailNaploMegtekintese.Name = "lnk_EmailNaploMegtekintese"
        Me.lnk_EmailNaploMegtekintese.Size = New System.Drawing.Size(101, 13)
        Me.lnk_EmailNaploMegtekintese.TabIndex = 24
        Me.lnk_EmailNaploMegtekintese.TabStop = True
        Me.lnk_EmailNaploMegtekintese.Text = "Napló megtekintése"
        Me.lnk_EmailNaploMegtekintese.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_EmailNaploMegtekintese, "Email küldés részletes előzményeinek listázása.")
        '
        'Usr_Info_label1
        '
        Me.Usr_Info_label1.Location = New System.Drawing.Point(16, 176)
        Me.Usr_Info_label1.Name = "Usr_Info_label1"
        Me.Usr_Info_label1.Size = New System.Drawing.Size(536, 32)
        Me.Usr_Info_label1.Szoveg = "Egyedi webáruházak, egyedi funkciók beállítása. A pontos értékeket kérje webfejle" & _
    "sztőjétől."
        Me.Usr_Info_label1.TabIndex = 34
        '
        'frm_F_Beallitasok
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1185, 1022)
        Me.Controls.Add(Me.pnl_FolyamatbanKeremVarjon)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_Beallitasok"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_pct_SzinCimkekEsAdatok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_pct_SzinVonalak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_pct_SzinHatter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_nud_ArresMinimumFigyelese, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.pct_Gs1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.ResumeLayout(False)
        Me.grp_AutomatikusMuveletekProgramIndulasakor.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.grp_Telefon.ResumeLayout(False)
        Me.grp_Telefon.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.pct_PosPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.set_sql_nud_MennyisegTizedeseinekSzama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.set_sql_nud_EgysegarTizedeseinekSzama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.grp_SmsKuldesBeallitasa.ResumeLayout(False)
        Me.grp_SmsKuldesBeallitasa.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.set_sql_nud_EmailSmtpPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.grp_Raktar.ResumeLayout(False)
        Me.pnl_Raktar.ResumeLayout(False)
        Me.pnl_Raktar.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.grp_WebaruhazFul.ResumeLayout(False)
        Me.grp_WebaruhazFul.PerformLayout()
        Me.grp_WebaruhazAPI.ResumeLayout(False)
        Me.grp_WebaruhazAPI.PerformLayout()
        Me.grp_UnasWebaruhazak.ResumeLayout(False)
        Me.grp_UnasWebaruhazak.PerformLayout()
        CType(Me.grd_Webaruhazak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_WebaruhazModulFunkciok.ResumeLayout(False)
        Me.pnl_WebaruhazModulFunkciok.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.grp_EDI.ResumeLayout(False)
        Me.grp_EDI.PerformLayout()
        Me.tab_EdiSzolgaltato.ResumeLayout(False)
        Me.tp_EdiPort.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_EdiTel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_EdiFact.ResumeLayout(False)
        Me.tp_EdiFact.PerformLayout()
        Me.grp_XmlExportBizonylatonkent.ResumeLayout(False)
        Me.grp_XmlExportBizonylatonkent.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grp_Virprint.ResumeLayout(False)
        Me.grp_Virprint.PerformLayout()
        Me.grp_ZaltaVan.ResumeLayout(False)
        Me.grp_ZaltaVan.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.grp_PenztarGepEgyebek.ResumeLayout(False)
        Me.grp_PenztarGepEgyebek.PerformLayout()
        Me.grp_PenztarGepAutomatikusJelentes.ResumeLayout(False)
        Me.grp_PenztarGepAutomatikusJelentes.PerformLayout()
        Me.grp_PenztargepVonalkodFormatum.ResumeLayout(False)
        Me.grp_PenztargepVonalkodFormatum.PerformLayout()
        CType(Me.set_sql_nud__VonalkodSulyHosszKarakter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Penztargep.ResumeLayout(False)
        Me.grp_Penztargep.PerformLayout()
        CType(Me.grd_Penztargepek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_Szerviz.ResumeLayout(False)
        Me.grp_Szerviz.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_nud_SzervizVallalasiHataridoNapokban, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.pct_EszkozSavHattere, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Hatterkep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_FolyamatbanKeremVarjon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
