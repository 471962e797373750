Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Beallitasok))
        Me.GroupBox7.Controls.Add(Me.LinkLabel10)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpOlvashatoNev)
        Me.GroupBox7.Controls.Add(Me.Label72)
        Me.GroupBox7.Controls.Add(Me.lnk_SmtpAdatokZaldavik)
        Me.GroupBox7.Controls.Add(Me.set_sql_chk_EmailKikapcsolva)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpEmailBCC)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.lnk_SmtpAdatok_gmail)
        Me.GroupBox7.Controls.Add(Me.lnk_SmtpEllenorzes)
        Me.GroupBox7.Controls.Add(Me.set_sql_chk_EmailSmtpSSLTLS)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.set_sql_nud_EmailSmtpPort)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpEmail)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpJelszo)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpFelhasznalo)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailSmtpSzerver)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.lnk_EmailJelszoLatható)
        Me.GroupBox7.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(743, 509)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "SMTP szerver a kimenő levelekhez"
        '
        'lnk_SmtpAdatokZaldavik_ms
        '
        Me.lnk_SmtpAdatokZaldavik_ms.AutoSize = True
        Me.lnk_SmtpAdatokZaldavik_ms.Location = New System.Drawing.Point(526, 40)
        Me.lnk_SmtpAdatokZaldavik_ms.Name = "lnk_SmtpAdatokZaldavik_ms"
        Me.lnk_SmtpAdatokZaldavik_ms.Size = New System.Drawing.Size(74, 13)
        Me.lnk_SmtpAdatokZaldavik_ms.TabIndex = 23
        Me.lnk_SmtpAdatokZaldavik_ms.TabStop = True
        Me.lnk_SmtpAdatokZaldavik_ms.Text = "Teszt ms smtp"
        Me.lnk_SmtpAdatokZaldavik_ms.Visible = False
        '
        'lbl_ValaszEmailCim
        '
        Me.lbl_ValaszEmailCim.AutoSize = True
        Me.lbl_ValaszEmailCim.Location = New System.Drawing.Point(369, 168)
        Me.lbl_ValaszEmailCim.Name = "lbl_ValaszEmailCim"
        Me.lbl_ValaszEmailCim.Size = New System.Drawing.Size(94, 13)
        Me.lbl_ValaszEmailCim.TabIndex = 22
        Me.lbl_ValaszEmailCim.Text = "Válasz E-Mail cím:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(16, 216)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(113, 13)
        Me.Label72.TabIndex = 20
        Me.Label72.Text = "Küldő olvasható neve:"
        '
        'lnk_SmtpAdatokZaldavik
        '
        Me.lnk_SmtpAdatokZaldavik.AutoSize = True
        Me.lnk_SmtpAdatokZaldavik.Location = New System.Drawing.Point(438, 40)
        Me.lnk_SmtpAdatokZaldavik.Name = "lnk_SmtpAdatokZaldavik"
        Me.lnk_SmtpAdatokZaldavik.Size = New System.Drawing.Size(70, 13)
        Me.lnk_SmtpAdatokZaldavik.TabIndex = 18
        Me.lnk_SmtpAdatokZaldavik.TabStop = True
        Me.lnk_SmtpAdatokZaldavik.Text = "Teszt pt smtp"
        Me.lnk_SmtpAdatokZaldavik.Visible = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(16, 304)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(416, 32)
        Me.Label47.TabIndex = 16
        Me.Label47.Text = "Minden kiküldött email másolatként erre a címre is ki lesz küldve. Ez a megoldás " &
        "alkalmas a kiküldött üzenetek megbítható dokumentálására."
        '
        'set_sql_txt_EmailSmtpEmailBCC
        '
        Me.set_sql_txt_EmailSmtpEmailBCC.Location = New System.Drawing.Point(16, 280)
        Me.set_sql_txt_EmailSmtpEmailBCC.MaxLength = 100
        Me.set_sql_txt_EmailSmtpEmailBCC.Name = "set_sql_txt_EmailSmtpEmailBCC"
        Me.set_sql_txt_EmailSmtpEmailBCC.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailSmtpEmailBCC.TabIndex = 15
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 264)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(135, 13)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "Titkos másolat címe (BCC):"
        '
        'lnk_SmtpAdatok_gmail
        '
        Me.lnk_SmtpAdatok_gmail.AutoSize = True
        Me.lnk_SmtpAdatok_gmail.Location = New System.Drawing.Point(357, 40)
        Me.lnk_SmtpAdatok_gmail.Name = "lnk_SmtpAdatok_gmail"
        Me.lnk_SmtpAdatok_gmail.Size = New System.Drawing.Size(60, 13)
        Me.lnk_SmtpAdatok_gmail.TabIndex = 13
        Me.lnk_SmtpAdatok_gmail.TabStop = True
        Me.lnk_SmtpAdatok_gmail.Text = "Teszt gmail"
        Me.lnk_SmtpAdatok_gmail.Visible = False
        '
        'set_sql_chk_EmailSmtpSSLTLS
        '
        Me.set_sql_chk_EmailSmtpSSLTLS.AutoSize = True
        Me.set_sql_chk_EmailSmtpSSLTLS.Location = New System.Drawing.Point(16, 352)
        Me.set_sql_chk_EmailSmtpSSLTLS.Name = "set_sql_chk_EmailSmtpSSLTLS"
        Me.set_sql_chk_EmailSmtpSSLTLS.Size = New System.Drawing.Size(232, 17)
        Me.set_sql_chk_EmailSmtpSSLTLS.TabIndex = 16
        Me.set_sql_chk_EmailSmtpSSLTLS.Text = "Kapcsolódás direct SSL/TLS használatával"
        Me.set_sql_chk_EmailSmtpSSLTLS.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(280, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Port:"
        '
        'set_sql_nud_EmailSmtpPort
        '
        Me.set_sql_nud_EmailSmtpPort.Location = New System.Drawing.Point(280, 40)
        Me.set_sql_nud_EmailSmtpPort.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.set_sql_nud_EmailSmtpPort.Name = "set_sql_nud_EmailSmtpPort"
        Me.set_sql_nud_EmailSmtpPort.Size = New System.Drawing.Size(64, 20)
        Me.set_sql_nud_EmailSmtpPort.TabIndex = 8
        Me.set_sql_nud_EmailSmtpPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'set_sql_txt_EmailSmtpEmail
        '
        Me.set_sql_txt_EmailSmtpEmail.Location = New System.Drawing.Point(16, 184)
        Me.set_sql_txt_EmailSmtpEmail.MaxLength = 100
        Me.set_sql_txt_EmailSmtpEmail.Name = "set_sql_txt_EmailSmtpEmail"
        Me.set_sql_txt_EmailSmtpEmail.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailSmtpEmail.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 168)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Küldő E-Mail cím:"
        '
        'set_sql_txt_EmailSmtpJelszo
        '
        Me.set_sql_txt_EmailSmtpJelszo.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_txt_EmailSmtpJelszo.MaxLength = 100
        Me.set_sql_txt_EmailSmtpJelszo.Name = "set_sql_txt_EmailSmtpJelszo"
        Me.set_sql_txt_EmailSmtpJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.set_sql_txt_EmailSmtpJelszo.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailSmtpJelszo.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Jelszó:"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(13, 436)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(711, 48)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'set_sql_txt_EmailSmtpFelhasznalo
        '
        Me.set_sql_txt_EmailSmtpFelhasznalo.Location = New System.Drawing.Point(16, 88)
        Me.set_sql_txt_EmailSmtpFelhasznalo.MaxLength = 100
        Me.set_sql_txt_EmailSmtpFelhasznalo.Name = "set_sql_txt_EmailSmtpFelhasznalo"
        Me.set_sql_txt_EmailSmtpFelhasznalo.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_EmailSmtpFelhasznalo.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Bejelentkező név:"
        '
        'set_sql_txt_EmailSmtpSzerver
        '
        Me.set_sql_txt_EmailSmtpSzerver.Location = New System.Drawing.Point(16, 40)
        Me.set_sql_txt_EmailSmtpSzerver.MaxLength = 100
        Me.set_sql_txt_EmailSmtpSzerver.Name = "set_sql_txt_EmailSmtpSzerver"
        Me.set_sql_txt_EmailSmtpSzerver.Size = New System.Drawing.Size(240, 20)
        Me.set_sql_txt_EmailSmtpSzerver.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "SMTP szerver neve vagy IP címe:"
        '
        'lnk_EmailJelszoLatható
        '
        Me.lnk_EmailJelszoLatható.Location = New System.Drawing.Point(248, 120)
        Me.lnk_EmailJelszoLatható.Name = "lnk_EmailJelszoLatható"
        Me.lnk_EmailJelszoLatható.Size = New System.Drawing.Size(100, 23)
        Me.lnk_EmailJelszoLatható.TabIndex = 19
        Me.lnk_EmailJelszoLatható.TabStop = True
        Me.lnk_EmailJelszoLatható.Text = "Legyen látható"
        Me.lnk_EmailJelszoLatható.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lnk_EmailJelszoLatható.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Biztonsági mentés"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.lbl_BiztonsagiMentesKonyvtara)
        Me.GroupBox10.Controls.Add(Me.set_reg_txt_BiztonsagiMentesKonyvtara)
        Me.GroupBox10.Controls.Add(Me.set_reg_chk_NekeszuljonBiztonsagiMentes)
        Me.GroupBox10.Controls.Add(Me.lnk_KonyvtarNyitasa)
        Me.GroupBox10.Controls.Add(Me.lbl_CsakSqlSzerveren)
        Me.GroupBox10.Controls.Add(Me.lnk_Dirselect)
        Me.GroupBox10.Controls.Add(Me.Label23)
        Me.GroupBox10.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(1105, 320)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Biztonsági mentés beállítása"
        '
        'lbl_BiztonsagiMentesKonyvtara
        '
        Me.lbl_BiztonsagiMentesKonyvtara.AutoSize = True
        Me.lbl_BiztonsagiMentesKonyvtara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BiztonsagiMentesKonyvtara.Location = New System.Drawing.Point(16, 56)
        Me.lbl_BiztonsagiMentesKonyvtara.Name = "lbl_BiztonsagiMentesKonyvtara"
        Me.lbl_BiztonsagiMentesKonyvtara.Size = New System.Drawing.Size(173, 13)
        Me.lbl_BiztonsagiMentesKonyvtara.TabIndex = 9
        Me.lbl_BiztonsagiMentesKonyvtara.Text = "Biztonsági mentés könyvtára:"
        '
        'set_reg_txt_BiztonsagiMentesKonyvtara
        '
        Me.set_reg_txt_BiztonsagiMentesKonyvtara.Location = New System.Drawing.Point(16, 72)
        Me.set_reg_txt_BiztonsagiMentesKonyvtara.Name = "set_reg_txt_BiztonsagiMentesKonyvtara"
        Me.set_reg_txt_BiztonsagiMentesKonyvtara.Size = New System.Drawing.Size(424, 20)
        Me.set_reg_txt_BiztonsagiMentesKonyvtara.TabIndex = 3
        '
        'set_reg_chk_NekeszuljonBiztonsagiMentes
        '
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.AutoSize = True
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Location = New System.Drawing.Point(16, 32)
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Name = "set_reg_chk_NekeszuljonBiztonsagiMentes"
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Size = New System.Drawing.Size(174, 17)
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.TabIndex = 8
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Text = "Ne készüljön biztonsági mentés"
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.UseVisualStyleBackColor = True
        '
        'lbl_CsakSqlSzerveren
        '
        Me.lbl_CsakSqlSzerveren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_CsakSqlSzerveren.ForeColor = System.Drawing.Color.Red
        Me.lbl_CsakSqlSzerveren.Location = New System.Drawing.Point(16, 152)
        Me.lbl_CsakSqlSzerveren.Name = "lbl_CsakSqlSzerveren"
        Me.lbl_CsakSqlSzerveren.Size = New System.Drawing.Size(424, 48)
        Me.lbl_CsakSqlSzerveren.TabIndex = 6
        Me.lbl_CsakSqlSzerveren.Text = "A mentés beállítását ezen a számítógépen nem lehet elvégezni, mert az SQL adatbáz" &
        "is szoftver, - azaz a mentendő adatbázis - nem ezen a számítógépen fut."
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(16, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1073, 72)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.Add(Me.grp_Raktar)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Raktár"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'grp_Raktar
        '
        Me.grp_Raktar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Raktar.Controls.Add(Me.pnl_Raktar)
        Me.grp_Raktar.Location = New System.Drawing.Point(24, 24)
        Me.grp_Raktar.Name = "grp_Raktar"
        Me.grp_Raktar.Size = New System.Drawing.Size(1101, 863)
        Me.grp_Raktar.TabIndex = 11
        Me.grp_Raktar.TabStop = False
        Me.grp_Raktar.Text = "Raktárak kezelése"
        '
        'pnl_Raktar
        '
        Me.pnl_Raktar.AutoScroll = True
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarFoglalasKeszletenFelul)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas)
        Me.pnl_Raktar.Controls.Add(Me.GroupBox19)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarFoglalasKiajanlottArAlapbolNullaLegyen)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_LOTkezelese)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_lejaratiDatumKezelese)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_cmb_SulyMertekegysegNeve)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel)
        Me.pnl_Raktar.Controls.Add(Me.Label66)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_GyariSzamHasznalata)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa)
        Me.pnl_Raktar.Controls.Add(Me.PictureBox1)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan)
        Me.pnl_Raktar.Controls.Add(Me.set_sql_chk_SulyMertekegyseg)
        Me.pnl_Raktar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Raktar.Location = New System.Drawing.Point(3, 16)
        Me.pnl_Raktar.Name = "pnl_Raktar"
        Me.pnl_Raktar.Size = New System.Drawing.Size(1095, 844)
        Me.pnl_Raktar.TabIndex = 19
        '
        'set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas
        '
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.AutoSize = True
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.Location = New System.Drawing.Point(16, 688)
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.Name = "set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas"
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.Size = New System.Drawing.Size(355, 17)
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.TabIndex = 23
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.Text = "Tételtörzsben új tétel létrehozásakor kötelező készlet megadás legyen"
        Me.set_sql_chk_UjtetelLetrehozasakorKotelezoKeszletMegadas.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox19.Controls.Add(Me.set_sql_chk_Foglalas_AutomataKirendeles)
        Me.GroupBox19.Controls.Add(Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban)
        Me.GroupBox19.Controls.Add(Me.Label58)
        Me.GroupBox19.Controls.Add(Me.Label57)
        Me.GroupBox19.Controls.Add(Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban)
        Me.GroupBox19.Controls.Add(Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas)
        Me.GroupBox19.Location = New System.Drawing.Point(16, 480)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(629, 190)
        Me.GroupBox19.TabIndex = 22
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Automatikus foglalás és kirendelés módja"
        '
        'set_sql_chk_Foglalas_AutomataKirendeles
        '
        Me.set_sql_chk_Foglalas_AutomataKirendeles.AutoSize = True
        Me.set_sql_chk_Foglalas_AutomataKirendeles.Location = New System.Drawing.Point(16, 155)
        Me.set_sql_chk_Foglalas_AutomataKirendeles.Name = "set_sql_chk_Foglalas_AutomataKirendeles"
        Me.set_sql_chk_Foglalas_AutomataKirendeles.Size = New System.Drawing.Size(412, 17)
        Me.set_sql_chk_Foglalas_AutomataKirendeles.TabIndex = 28
        Me.set_sql_chk_Foglalas_AutomataKirendeles.Text = "A foglaláson felüli maradó bejövő rendeléseket tegye automatikusan kirendelésbe."
        Me.set_sql_chk_Foglalas_AutomataKirendeles.UseVisualStyleBackColor = True
        '
        'set_sql_nud_AutomataKeszletFoglalasHosszaNapokban
        '
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Location = New System.Drawing.Point(16, 117)
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Name = "set_sql_nud_AutomataKeszletFoglalasHosszaNapokban"
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Size = New System.Drawing.Size(152, 20)
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.TabIndex = 27
        Me.set_sql_nud_AutomataKeszletFoglalasHosszaNapokban.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(16, 101)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(214, 13)
        Me.Label58.TabIndex = 26
        Me.Label58.Text = "Automata foglalás érvényessége napokban:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(16, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(398, 13)
        Me.Label57.TabIndex = 25
        Me.Label57.Text = "Felrögzített bejövő rendelés esetén milyen módon végezze el a foglalást a program." &
    ""
        '
        'set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban
        '
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.AutoSize = True
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.Name = "set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban"
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.Size = New System.Drawing.Size(377, 17)
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.TabIndex = 22
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.Text = "Csak a beállított raktárakban foglaljon (Törzsadatok / Raktárak menüpont)"
        Me.set_sql_rdo_Foglalas_CsakAzAlapertelmezettRaktarban.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas
        '
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.AutoSize = True
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.Checked = True
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.Name = "set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas"
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.Size = New System.Drawing.Size(188, 17)
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.TabIndex = 21
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.TabStop = True
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.Text = "Ne foglaljon automatikusan semmit"
        Me.set_sql_rdo_Foglalas_NeLegyenAutomataFoglalas.UseVisualStyleBackColor = True
        '
        'set_sql_chk_LOTkezelese
        '
        Me.set_sql_chk_LOTkezelese.AutoSize = True
        Me.set_sql_chk_LOTkezelese.Location = New System.Drawing.Point(16, 445)
        Me.set_sql_chk_LOTkezelese.Name = "set_sql_chk_LOTkezelese"
        Me.set_sql_chk_LOTkezelese.Size = New System.Drawing.Size(290, 17)
        Me.set_sql_chk_LOTkezelese.TabIndex = 19
        Me.set_sql_chk_LOTkezelese.Text = "LOT / Sarzs szám kezelése (túra modullal nem működik)"
        Me.set_sql_chk_LOTkezelese.UseVisualStyleBackColor = True
        '
        'set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles
        '
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.Location = New System.Drawing.Point(16, 16)
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.Name = "set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles"
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.Size = New System.Drawing.Size(1004, 48)
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.TabIndex = 5
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.Text = resources.GetString("set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.Text")
        Me.set_sql_chk_RaktarKoziMozgasnalAzonaliKeszletTerheles.UseVisualStyleBackColor = True
        '
        'set_sql_chk_lejaratiDatumKezelese
        '
        Me.set_sql_chk_lejaratiDatumKezelese.AutoSize = True
        Me.set_sql_chk_lejaratiDatumKezelese.Location = New System.Drawing.Point(16, 412)
        Me.set_sql_chk_lejaratiDatumKezelese.Name = "set_sql_chk_lejaratiDatumKezelese"
        Me.set_sql_chk_lejaratiDatumKezelese.Size = New System.Drawing.Size(137, 17)
        Me.set_sql_chk_lejaratiDatumKezelese.TabIndex = 17
        Me.set_sql_chk_lejaratiDatumKezelese.Text = "Lejárati dátum kezelése"
        Me.set_sql_chk_lejaratiDatumKezelese.UseVisualStyleBackColor = True
        '
        'set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel
        '
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.AutoSize = True
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.Location = New System.Drawing.Point(16, 349)
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.Name = "set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel"
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.Size = New System.Drawing.Size(271, 17)
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.TabIndex = 16
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.Text = "Bevételezés végén értékkel nyomtasson bzonylatot."
        Me.set_sql_chk_RaktarbevetVegenBizonylatNyomtatasErtekkel.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(16, 145)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(424, 40)
        Me.Label66.TabIndex = 10
        Me.Label66.Text = "Beállítása esetén a bizonylatok tételeinek az összes súly adatát is megjeleníti a" &
    " program az itt megadott mértékegységben."
        '
        'set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen
        '
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.AutoSize = True
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.Location = New System.Drawing.Point(16, 317)
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.Name = "set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen"
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.Size = New System.Drawing.Size(314, 17)
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.TabIndex = 14
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.Text = "Bevételezéskor a felajánlott mennyiség ne 1, hanem 0 legyen"
        Me.set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen.UseVisualStyleBackColor = True
        '
        'set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa
        '
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.AutoSize = True
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.Location = New System.Drawing.Point(16, 285)
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.Name = "set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa"
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.Size = New System.Drawing.Size(352, 17)
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.TabIndex = 13
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.Text = "Bevételezéskor a törzsben beállított beszerzési egységárat ajánlja fel."
        Me.set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(160, 123)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan
        '
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.AutoSize = True
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.Location = New System.Drawing.Point(16, 193)
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.Name = "set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan"
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.Size = New System.Drawing.Size(204, 17)
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.TabIndex = 12
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.Text = "Foglalásokat ne törölje automatikusan"
        Me.set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Controls.Add(Me.grp_WebaruhazFul)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Webáruház"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'grp_WebaruhazFul
        '
        Me.grp_WebaruhazFul.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_WebaruhazFul.Controls.Add(Me.grp_WebaruhazAPI)
        Me.grp_WebaruhazFul.Controls.Add(Me.grp_UnasWebaruhazak)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles)
        Me.grp_WebaruhazFul.Controls.Add(Me.LinkLabel8)
        Me.grp_WebaruhazFul.Controls.Add(Me.pnl_WebaruhazModulFunkciok)
        Me.grp_WebaruhazFul.Controls.Add(Me.lnk_ShopRenterTeszt)
        Me.grp_WebaruhazFul.Controls.Add(Me.Label79)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_txt_WebaruhazShopRenter_ApiUrl)
        Me.grp_WebaruhazFul.Controls.Add(Me.Label78)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_txt_WebaruhazShopRenter_Jelszo)
        Me.grp_WebaruhazFul.Controls.Add(Me.Label65)
        Me.grp_WebaruhazFul.Controls.Add(Me.LinkLabel11)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_rdo_WebaruhazShopRenter)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL)
        Me.grp_WebaruhazFul.Controls.Add(Me.Label11)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_rdo_WebaruhazEgyedi)
        Me.grp_WebaruhazFul.Controls.Add(Me.lnk_Webaruhaz_EgyediDokumentacio)
        Me.grp_WebaruhazFul.Controls.Add(Me.Label9)
        Me.grp_WebaruhazFul.Controls.Add(Me.set_sql_rdo_WebaruhazUnas)
        Me.grp_WebaruhazFul.Controls.Add(Me.lnk_SrjelszoMutat)
        Me.grp_WebaruhazFul.Location = New System.Drawing.Point(16, 16)
        Me.grp_WebaruhazFul.Name = "grp_WebaruhazFul"
        Me.grp_WebaruhazFul.Size = New System.Drawing.Size(926, 1129)
        Me.grp_WebaruhazFul.TabIndex = 0
        Me.grp_WebaruhazFul.TabStop = False
        Me.grp_WebaruhazFul.Text = "Webáruház számlázásának beállítása"
        '
        'grp_WebaruhazAPI
        '
        Me.grp_WebaruhazAPI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_WebaruhazAPI.Controls.Add(Me.lnk_WebaruhazEgyebTeszt)
        Me.grp_WebaruhazAPI.Controls.Add(Me.Usr_Info_label1)
        Me.grp_WebaruhazAPI.Controls.Add(Me.set_sql_txt_WebaruhazEgyeb_API)
        Me.grp_WebaruhazAPI.Controls.Add(Me.lbl_WebaruhazEgyeb_API)
        Me.grp_WebaruhazAPI.Controls.Add(Me.set_sql_chk_WebaruhazEgyeb)
        Me.grp_WebaruhazAPI.Controls.Add(Me.set_sql_txt_WebaruhazEgyeb_URL)
        Me.grp_WebaruhazAPI.Controls.Add(Me.lbl_WebaruhazEgyeb_URL)
        Me.grp_WebaruhazAPI.Location = New System.Drawing.Point(24, 904)
        Me.grp_WebaruhazAPI.Name = "grp_WebaruhazAPI"
        Me.grp_WebaruhazAPI.Size = New System.Drawing.Size(879, 212)
        Me.grp_WebaruhazAPI.TabIndex = 1
        Me.grp_WebaruhazAPI.TabStop = False
        Me.grp_WebaruhazAPI.Text = "Webáruház API - egyedi"
        '
        'set_sql_txt_WebaruhazEgyeb_API
        '
        Me.set_sql_txt_WebaruhazEgyeb_API.Enabled = False
        Me.set_sql_txt_WebaruhazEgyeb_API.Location = New System.Drawing.Point(40, 120)
        Me.set_sql_txt_WebaruhazEgyeb_API.Name = "set_sql_txt_WebaruhazEgyeb_API"
        Me.set_sql_txt_WebaruhazEgyeb_API.Size = New System.Drawing.Size(376, 20)
        Me.set_sql_txt_WebaruhazEgyeb_API.TabIndex = 33
        '
        'lbl_WebaruhazEgyeb_API
        '
        Me.lbl_WebaruhazEgyeb_API.AutoSize = True
        Me.lbl_WebaruhazEgyeb_API.Enabled = False
        Me.lbl_WebaruhazEgyeb_API.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_WebaruhazEgyeb_API.Location = New System.Drawing.Point(40, 104)
        Me.lbl_WebaruhazEgyeb_API.Name = "lbl_WebaruhazEgyeb_API"
        Me.lbl_WebaruhazEgyeb_API.Size = New System.Drawing.Size(56, 13)
        Me.lbl_WebaruhazEgyeb_API.TabIndex = 32
        Me.lbl_WebaruhazEgyeb_API.Text = "API kód:"
        '
        'set_sql_chk_WebaruhazEgyeb
        '
        Me.set_sql_chk_WebaruhazEgyeb.AutoSize = True
        Me.set_sql_chk_WebaruhazEgyeb.Location = New System.Drawing.Point(24, 32)
        Me.set_sql_chk_WebaruhazEgyeb.Name = "set_sql_chk_WebaruhazEgyeb"
        Me.set_sql_chk_WebaruhazEgyeb.Size = New System.Drawing.Size(216, 17)
        Me.set_sql_chk_WebaruhazEgyeb.TabIndex = 31
        Me.set_sql_chk_WebaruhazEgyeb.Text = "API használata, egyéb webáruházakhoz"
        Me.set_sql_chk_WebaruhazEgyeb.UseVisualStyleBackColor = True
        '
        'set_sql_txt_WebaruhazEgyeb_URL
        '
        Me.set_sql_txt_WebaruhazEgyeb_URL.Enabled = False
        Me.set_sql_txt_WebaruhazEgyeb_URL.Location = New System.Drawing.Point(40, 72)
        Me.set_sql_txt_WebaruhazEgyeb_URL.Name = "set_sql_txt_WebaruhazEgyeb_URL"
        Me.set_sql_txt_WebaruhazEgyeb_URL.Size = New System.Drawing.Size(376, 20)
        Me.set_sql_txt_WebaruhazEgyeb_URL.TabIndex = 30
        '
        'lbl_WebaruhazEgyeb_URL
        '
        Me.lbl_WebaruhazEgyeb_URL.AutoSize = True
        Me.lbl_WebaruhazEgyeb_URL.Enabled = False
        Me.lbl_WebaruhazEgyeb_URL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_WebaruhazEgyeb_URL.Location = New System.Drawing.Point(40, 56)
        Me.lbl_WebaruhazEgyeb_URL.Name = "lbl_WebaruhazEgyeb_URL"
        Me.lbl_WebaruhazEgyeb_URL.Size = New System.Drawing.Size(104, 13)
        Me.lbl_WebaruhazEgyeb_URL.TabIndex = 0
        Me.lbl_WebaruhazEgyeb_URL.Text = "Webáruház URL:"
        '
        'grp_UnasWebaruhazak
        '
        Me.grp_UnasWebaruhazak.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_UnasWebaruhazak.Controls.Add(Me.lnk_WebaruhazTorles)
        Me.grp_UnasWebaruhazak.Controls.Add(Me.grd_Webaruhazak)
        Me.grp_UnasWebaruhazak.Controls.Add(Me.lnk_UnasApiBeallitasok)
        Me.grp_UnasWebaruhazak.Controls.Add(Me.lnk_WebaruhazModositas)
        Me.grp_UnasWebaruhazak.Controls.Add(Me.lnk_WebaruhazFelvitel)
        Me.grp_UnasWebaruhazak.Location = New System.Drawing.Point(40, 264)
        Me.grp_UnasWebaruhazak.Name = "grp_UnasWebaruhazak"
        Me.grp_UnasWebaruhazak.Size = New System.Drawing.Size(855, 186)
        Me.grp_UnasWebaruhazak.TabIndex = 34
        Me.grp_UnasWebaruhazak.TabStop = False
        Me.grp_UnasWebaruhazak.Text = "UNAS webáruházak"
        '
        'grd_Webaruhazak
        '
        Me.grd_Webaruhazak.AllowUserToAddRows = False
        Me.grd_Webaruhazak.AllowUserToDeleteRows = False
        Me.grd_Webaruhazak.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Webaruhazak.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grd_Webaruhazak.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grd_Webaruhazak.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_Webaruhazak.Location = New System.Drawing.Point(8, 16)
        Me.grd_Webaruhazak.Name = "grd_Webaruhazak"
        Me.grd_Webaruhazak.Size = New System.Drawing.Size(839, 136)
        Me.grd_Webaruhazak.TabIndex = 34
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LinkLabel8.Location = New System.Drawing.Point(22, 702)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(216, 13)
        Me.LinkLabel8.TabIndex = 30
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Egyéb - Webáruház Modul Funkciók:"
        '
        'pnl_WebaruhazModulFunkciok
        '
        Me.pnl_WebaruhazModulFunkciok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_WebaruhazModulFunkciok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_chk_Webaruhaz_EladasiArAdatokFrissitese)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_dtp_WebaruhazShopRenter_Datumtol)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_chk_Webaruhaz_KeszletAdatokFrissitese)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.Label80)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_chk_WebaruhazShopRenter_RendelésekbeolvasasaIndulaskor)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.Label81)
        Me.pnl_WebaruhazModulFunkciok.Controls.Add(Me.set_sql_cmb_WebaruhazShopRenter_RendelésekTombje)
        Me.pnl_WebaruhazModulFunkciok.Location = New System.Drawing.Point(24, 719)
        Me.pnl_WebaruhazModulFunkciok.Name = "pnl_WebaruhazModulFunkciok"
        Me.pnl_WebaruhazModulFunkciok.Size = New System.Drawing.Size(879, 169)
        Me.pnl_WebaruhazModulFunkciok.TabIndex = 30
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(217, 32)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(72, 13)
        Me.Label80.TabIndex = 22
        Me.Label80.Text = "Kezdő dátum:"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(13, 32)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(125, 13)
        Me.Label81.TabIndex = 25
        Me.Label81.Text = "Rendelés bizonylat tömb:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(38, 622)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(41, 13)
        Me.Label79.TabIndex = 19
        Me.Label79.Text = "API url:"
        '
        'set_sql_txt_WebaruhazShopRenter_ApiUrl
        '
        Me.set_sql_txt_WebaruhazShopRenter_ApiUrl.Location = New System.Drawing.Point(40, 638)
        Me.set_sql_txt_WebaruhazShopRenter_ApiUrl.Name = "set_sql_txt_WebaruhazShopRenter_ApiUrl"
        Me.set_sql_txt_WebaruhazShopRenter_ApiUrl.Size = New System.Drawing.Size(376, 20)
        Me.set_sql_txt_WebaruhazShopRenter_ApiUrl.TabIndex = 18
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(38, 577)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(39, 13)
        Me.Label78.TabIndex = 17
        Me.Label78.Text = "Jelszó:"
        '
        'set_sql_txt_WebaruhazShopRenter_Jelszo
        '
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo.Location = New System.Drawing.Point(40, 593)
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo.Name = "set_sql_txt_WebaruhazShopRenter_Jelszo"
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo.Size = New System.Drawing.Size(376, 20)
        Me.set_sql_txt_WebaruhazShopRenter_Jelszo.TabIndex = 16
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(38, 529)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(84, 13)
        Me.Label65.TabIndex = 15
        Me.Label65.Text = "Felhasználónév:"
        '
        'set_sql_txt_WebaruhazShopRenter_Felhasznalonev
        '
        Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev.Location = New System.Drawing.Point(40, 545)
        Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev.Name = "set_sql_txt_WebaruhazShopRenter_Felhasznalonev"
        Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev.Size = New System.Drawing.Size(376, 20)
        Me.set_sql_txt_WebaruhazShopRenter_Felhasznalonev.TabIndex = 13
        '
        'set_sql_rdo_WebaruhazShopRenter
        '
        Me.set_sql_rdo_WebaruhazShopRenter.AutoSize = True
        Me.set_sql_rdo_WebaruhazShopRenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_WebaruhazShopRenter.Location = New System.Drawing.Point(24, 502)
        Me.set_sql_rdo_WebaruhazShopRenter.Name = "set_sql_rdo_WebaruhazShopRenter"
        Me.set_sql_rdo_WebaruhazShopRenter.Size = New System.Drawing.Size(161, 17)
        Me.set_sql_rdo_WebaruhazShopRenter.TabIndex = 12
        Me.set_sql_rdo_WebaruhazShopRenter.Text = "ShopRenter webáruház "
        Me.set_sql_rdo_WebaruhazShopRenter.UseVisualStyleBackColor = True
        '
        'set_sql_txt_WebaruhazEgyediAdatatvetelURL
        '
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Location = New System.Drawing.Point(40, 64)
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Multiline = True
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Name = "set_sql_txt_WebaruhazEgyediAdatatvetelURL"
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.Size = New System.Drawing.Size(856, 96)
        Me.set_sql_txt_WebaruhazEgyediAdatatvetelURL.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(314, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "URL ahonnét az adatok lekérése történik (egy sorban, egy URL):"
        '
        'set_sql_rdo_WebaruhazEgyedi
        '
        Me.set_sql_rdo_WebaruhazEgyedi.AutoSize = True
        Me.set_sql_rdo_WebaruhazEgyedi.Checked = True
        Me.set_sql_rdo_WebaruhazEgyedi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_WebaruhazEgyedi.Location = New System.Drawing.Point(24, 24)
        Me.set_sql_rdo_WebaruhazEgyedi.Name = "set_sql_rdo_WebaruhazEgyedi"
        Me.set_sql_rdo_WebaruhazEgyedi.Size = New System.Drawing.Size(246, 17)
        Me.set_sql_rdo_WebaruhazEgyedi.TabIndex = 0
        Me.set_sql_rdo_WebaruhazEgyedi.TabStop = True
        Me.set_sql_rdo_WebaruhazEgyedi.Text = "Egyedi webáruházból számla kilállítása"
        Me.set_sql_rdo_WebaruhazEgyedi.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(40, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(365, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Pl.: https://webshop.example/szamlazo_program_exportdemo.php?hiv_szam="
        '
        'set_sql_rdo_WebaruhazUnas
        '
        Me.set_sql_rdo_WebaruhazUnas.AutoSize = True
        Me.set_sql_rdo_WebaruhazUnas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_WebaruhazUnas.Location = New System.Drawing.Point(32, 240)
        Me.set_sql_rdo_WebaruhazUnas.Name = "set_sql_rdo_WebaruhazUnas"
        Me.set_sql_rdo_WebaruhazUnas.Size = New System.Drawing.Size(242, 17)
        Me.set_sql_rdo_WebaruhazUnas.TabIndex = 1
        Me.set_sql_rdo_WebaruhazUnas.Text = "UNAS webáruházból számla kilállítása"
        Me.set_sql_rdo_WebaruhazUnas.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.AutoScroll = True
        Me.TabPage14.Controls.Add(Me.grp_EDI)
        Me.TabPage14.Controls.Add(Me.grp_XmlExportBizonylatonkent)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "EDI"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'grp_EDI
        '
        Me.grp_EDI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_EDI.Controls.Add(Me.set_sql_chk_Edi_FunkciokBekapcsolasa)
        Me.grp_EDI.Controls.Add(Me.tab_EdiSzolgaltato)
        Me.grp_EDI.Controls.Add(Me.lnk_EdiWeben)
        Me.grp_EDI.Controls.Add(Me.Label49)
        Me.grp_EDI.Location = New System.Drawing.Point(24, 24)
        Me.grp_EDI.Name = "grp_EDI"
        Me.grp_EDI.Size = New System.Drawing.Size(1090, 696)
        Me.grp_EDI.TabIndex = 12
        Me.grp_EDI.TabStop = False
        Me.grp_EDI.Text = "EDI"
        '
        'set_sql_chk_Edi_FunkciokBekapcsolasa
        '
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.AutoSize = True
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.Location = New System.Drawing.Point(27, 91)
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.Name = "set_sql_chk_Edi_FunkciokBekapcsolasa"
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.Size = New System.Drawing.Size(157, 17)
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.TabIndex = 13
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.Text = "EDI funkciók bekapcsolása"
        Me.set_sql_chk_Edi_FunkciokBekapcsolasa.UseVisualStyleBackColor = True
        '
        'tab_EdiSzolgaltato
        '
        Me.tab_EdiSzolgaltato.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tab_EdiSzolgaltato.Controls.Add(Me.tp_EdiPort)
        Me.tab_EdiSzolgaltato.Controls.Add(Me.tp_EdiTel)
        Me.tab_EdiSzolgaltato.Controls.Add(Me.tp_EdiFact)
        Me.tab_EdiSzolgaltato.Enabled = False
        Me.tab_EdiSzolgaltato.Location = New System.Drawing.Point(27, 122)
        Me.tab_EdiSzolgaltato.Name = "tab_EdiSzolgaltato"
        Me.tab_EdiSzolgaltato.SelectedIndex = 0
        Me.tab_EdiSzolgaltato.Size = New System.Drawing.Size(1027, 555)
        Me.tab_EdiSzolgaltato.TabIndex = 12
        '
        'tp_EdiPort
        '
        Me.tp_EdiPort.Controls.Add(Me.Panel3)
        Me.tp_EdiPort.Location = New System.Drawing.Point(4, 22)
        Me.tp_EdiPort.Name = "tp_EdiPort"
        Me.tp_EdiPort.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_EdiPort.Size = New System.Drawing.Size(1019, 529)
        Me.tp_EdiPort.TabIndex = 0
        Me.tp_EdiPort.Text = "EdiPort"
        Me.tp_EdiPort.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.set_sql_chk_EdiPortSslEnable)
        Me.Panel3.Controls.Add(Me.lbl_AdatFeladasXmlVerzio)
        Me.Panel3.Controls.Add(Me.set_sql_cmb_Ediport_XmlVerzio)
        Me.Panel3.Controls.Add(Me.lnk_PtEdiportteszt)
        Me.Panel3.Controls.Add(Me.set_sql_rdo_Edi_Ediport_valasztasa)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.set_sql_txt_EdiSzerver)
        Me.Panel3.Controls.Add(Me.lnk_EdiKapcsolatTesztelese)
        Me.Panel3.Controls.Add(Me.Label53)
        Me.Panel3.Controls.Add(Me.Label52)
        Me.Panel3.Controls.Add(Me.set_sql_txt_EdiFelhasznalo)
        Me.Panel3.Controls.Add(Me.set_sql_txt_EdiJelszo)
        Me.Panel3.Controls.Add(Me.lnk_EdiportFtpJelszoMutat)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1013, 523)
        Me.Panel3.TabIndex = 0
        '
        'set_sql_chk_EdiPortSslEnable
        '
        Me.set_sql_chk_EdiPortSslEnable.AutoSize = True
        Me.set_sql_chk_EdiPortSslEnable.Location = New System.Drawing.Point(430, 85)
        Me.set_sql_chk_EdiPortSslEnable.Name = "set_sql_chk_EdiPortSslEnable"
        Me.set_sql_chk_EdiPortSslEnable.Size = New System.Drawing.Size(69, 17)
        Me.set_sql_chk_EdiPortSslEnable.TabIndex = 17
        Me.set_sql_chk_EdiPortSslEnable.Text = "SSL mód"
        Me.set_sql_chk_EdiPortSslEnable.UseVisualStyleBackColor = True
        '
        'lbl_AdatFeladasXmlVerzio
        '
        Me.lbl_AdatFeladasXmlVerzio.AutoSize = True
        Me.lbl_AdatFeladasXmlVerzio.Location = New System.Drawing.Point(16, 239)
        Me.lbl_AdatFeladasXmlVerzio.Name = "lbl_AdatFeladasXmlVerzio"
        Me.lbl_AdatFeladasXmlVerzio.Size = New System.Drawing.Size(63, 13)
        Me.lbl_AdatFeladasXmlVerzio.TabIndex = 15
        Me.lbl_AdatFeladasXmlVerzio.Text = "XML verzió:"
        '
        'lnk_PtEdiportteszt
        '
        Me.lnk_PtEdiportteszt.AutoSize = True
        Me.lnk_PtEdiportteszt.Location = New System.Drawing.Point(172, 209)
        Me.lnk_PtEdiportteszt.Name = "lnk_PtEdiportteszt"
        Me.lnk_PtEdiportteszt.Size = New System.Drawing.Size(82, 13)
        Me.lnk_PtEdiportteszt.TabIndex = 13
        Me.lnk_PtEdiportteszt.TabStop = True
        Me.lnk_PtEdiportteszt.Text = "PT teszt adatok"
        Me.lnk_PtEdiportteszt.Visible = False
        '
        'set_sql_rdo_Edi_Ediport_valasztasa
        '
        Me.set_sql_rdo_Edi_Ediport_valasztasa.AutoSize = True
        Me.set_sql_rdo_Edi_Ediport_valasztasa.Location = New System.Drawing.Point(15, 19)
        Me.set_sql_rdo_Edi_Ediport_valasztasa.Name = "set_sql_rdo_Edi_Ediport_valasztasa"
        Me.set_sql_rdo_Edi_Ediport_valasztasa.Size = New System.Drawing.Size(120, 17)
        Me.set_sql_rdo_Edi_Ediport_valasztasa.TabIndex = 12
        Me.set_sql_rdo_Edi_Ediport_valasztasa.TabStop = True
        Me.set_sql_rdo_Edi_Ediport_valasztasa.Text = "EdiPort kiválasztása"
        Me.set_sql_rdo_Edi_Ediport_valasztasa.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(530, 24)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(187, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(16, 64)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(94, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "Kiszolgáló szerver:"
        '
        'set_sql_txt_EdiSzerver
        '
        Me.set_sql_txt_EdiSzerver.Location = New System.Drawing.Point(16, 80)
        Me.set_sql_txt_EdiSzerver.Name = "set_sql_txt_EdiSzerver"
        Me.set_sql_txt_EdiSzerver.Size = New System.Drawing.Size(400, 20)
        Me.set_sql_txt_EdiSzerver.TabIndex = 3
        '
        'lnk_EdiKapcsolatTesztelese
        '
        Me.lnk_EdiKapcsolatTesztelese.AutoSize = True
        Me.lnk_EdiKapcsolatTesztelese.Location = New System.Drawing.Point(12, 209)
        Me.lnk_EdiKapcsolatTesztelese.Name = "lnk_EdiKapcsolatTesztelese"
        Me.lnk_EdiKapcsolatTesztelese.Size = New System.Drawing.Size(124, 13)
        Me.lnk_EdiKapcsolatTesztelese.TabIndex = 8
        Me.lnk_EdiKapcsolatTesztelese.TabStop = True
        Me.lnk_EdiKapcsolatTesztelese.Text = "EDI kapcsolat tesztelése"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(16, 165)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 13)
        Me.Label53.TabIndex = 8
        Me.Label53.Text = "Jelszó:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(16, 112)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(66, 13)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "Felhasználó:"
        '
        'set_sql_txt_EdiFelhasznalo
        '
        Me.set_sql_txt_EdiFelhasznalo.Location = New System.Drawing.Point(16, 128)
        Me.set_sql_txt_EdiFelhasznalo.Name = "set_sql_txt_EdiFelhasznalo"
        Me.set_sql_txt_EdiFelhasznalo.Size = New System.Drawing.Size(400, 20)
        Me.set_sql_txt_EdiFelhasznalo.TabIndex = 6
        '
        'set_sql_txt_EdiJelszo
        '
        Me.set_sql_txt_EdiJelszo.Location = New System.Drawing.Point(16, 181)
        Me.set_sql_txt_EdiJelszo.Name = "set_sql_txt_EdiJelszo"
        Me.set_sql_txt_EdiJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.set_sql_txt_EdiJelszo.Size = New System.Drawing.Size(400, 20)
        Me.set_sql_txt_EdiJelszo.TabIndex = 7
        '
        'lnk_EdiportFtpJelszoMutat
        '
        Me.lnk_EdiportFtpJelszoMutat.Location = New System.Drawing.Point(312, 165)
        Me.lnk_EdiportFtpJelszoMutat.Name = "lnk_EdiportFtpJelszoMutat"
        Me.lnk_EdiportFtpJelszoMutat.Size = New System.Drawing.Size(101, 22)
        Me.lnk_EdiportFtpJelszoMutat.TabIndex = 16
        Me.lnk_EdiportFtpJelszoMutat.TabStop = True
        Me.lnk_EdiportFtpJelszoMutat.Text = "Mutat"
        Me.lnk_EdiportFtpJelszoMutat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tp_EdiTel
        '
        Me.tp_EdiTel.Controls.Add(Me.Panel4)
        Me.tp_EdiTel.Location = New System.Drawing.Point(4, 22)
        Me.tp_EdiTel.Name = "tp_EdiTel"
        Me.tp_EdiTel.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_EdiTel.Size = New System.Drawing.Size(1019, 529)
        Me.tp_EdiTel.TabIndex = 1
        Me.tp_EdiTel.Text = "EdiTel"
        Me.tp_EdiTel.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.Label55)
        Me.Panel4.Controls.Add(Me.lnk_Edi_KimenoSzamlakEditel)
        Me.Panel4.Controls.Add(Me.set_sql_txt_Edi_KimenoSzamlakEditel)
        Me.Panel4.Controls.Add(Me.Label24)
    End Sub

End Class
