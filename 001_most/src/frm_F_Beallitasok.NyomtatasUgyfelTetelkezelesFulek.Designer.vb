Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Beallitasok))
        '
        'set_reg_chk_ArfolyamFrissitesbelepeskor
        '
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.Location = New System.Drawing.Point(16, 32)
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.Name = "set_reg_chk_ArfolyamFrissitesbelepeskor"
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.Size = New System.Drawing.Size(275, 17)
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.TabIndex = 4
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.Text = "MNB árfolyamok lekérdezése és frissítése a törzsben"
        Me.set_reg_chk_ArfolyamFrissitesbelepeskor.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(168, 52)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(69, 13)
        Me.LinkLabel3.TabIndex = 7
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "www.mnb.hu"
        '
        'lnk_ArfolyamokFrissiteseMost
        '
        Me.lnk_ArfolyamokFrissiteseMost.AutoSize = True
        Me.lnk_ArfolyamokFrissiteseMost.Location = New System.Drawing.Point(32, 52)
        Me.lnk_ArfolyamokFrissiteseMost.Name = "lnk_ArfolyamokFrissiteseMost"
        Me.lnk_ArfolyamokFrissiteseMost.Size = New System.Drawing.Size(129, 13)
        Me.lnk_ArfolyamokFrissiteseMost.TabIndex = 5
        Me.lnk_ArfolyamokFrissiteseMost.TabStop = True
        Me.lnk_ArfolyamokFrissiteseMost.Text = "Árfolyamok frissítése most"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(16, 96)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(98, 13)
        Me.LinkLabel5.TabIndex = 11
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Több cég kezelése"
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.Controls.Add(Me.lnk_EmlekeztetoLeirasa)
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.set_reg_chk_MostEmlekeztetoInditasa)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 160)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(1115, 152)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Bejelentkezéskor a windowsba"
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.Location = New System.Drawing.Point(32, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(1058, 56)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'set_reg_chk_MostEmlekeztetoInditasa
        '
        Me.set_reg_chk_MostEmlekeztetoInditasa.AutoSize = True
        Me.set_reg_chk_MostEmlekeztetoInditasa.Location = New System.Drawing.Point(16, 32)
        Me.set_reg_chk_MostEmlekeztetoInditasa.Name = "set_reg_chk_MostEmlekeztetoInditasa"
        Me.set_reg_chk_MostEmlekeztetoInditasa.Size = New System.Drawing.Size(271, 17)
        Me.set_reg_chk_MostEmlekeztetoInditasa.TabIndex = 0
        Me.set_reg_chk_MostEmlekeztetoInditasa.Text = "ZaldaVik MOST Emlékeztető program indítása"
        Me.set_reg_chk_MostEmlekeztetoInditasa.UseVisualStyleBackColor = True
        '
        'grp_Telefon
        '
        Me.grp_Telefon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Telefon.Controls.Add(Me.lnk_TelefonModulInditasaMost)
        Me.grp_Telefon.Controls.Add(Me.set_sql_chk_TelefonInditasabelepeskor)
        Me.grp_Telefon.Location = New System.Drawing.Point(16, 320)
        Me.grp_Telefon.Name = "grp_Telefon"
        Me.grp_Telefon.Size = New System.Drawing.Size(1057, 90)
        Me.grp_Telefon.TabIndex = 13
        Me.grp_Telefon.TabStop = False
        Me.grp_Telefon.Text = "Telefon"
        '
        'lnk_TelefonModulInditasaMost
        '
        Me.lnk_TelefonModulInditasaMost.AutoSize = True
        Me.lnk_TelefonModulInditasaMost.Location = New System.Drawing.Point(13, 65)
        Me.lnk_TelefonModulInditasaMost.Name = "lnk_TelefonModulInditasaMost"
        Me.lnk_TelefonModulInditasaMost.Size = New System.Drawing.Size(140, 13)
        Me.lnk_TelefonModulInditasaMost.TabIndex = 1
        Me.lnk_TelefonModulInditasaMost.TabStop = True
        Me.lnk_TelefonModulInditasaMost.Text = "Telefon modul indítása most"
        '
        'set_sql_chk_TelefonInditasabelepeskor
        '
        Me.set_sql_chk_TelefonInditasabelepeskor.AutoSize = True
        Me.set_sql_chk_TelefonInditasabelepeskor.Location = New System.Drawing.Point(19, 30)
        Me.set_sql_chk_TelefonInditasabelepeskor.Name = "set_sql_chk_TelefonInditasabelepeskor"
        Me.set_sql_chk_TelefonInditasabelepeskor.Size = New System.Drawing.Size(279, 17)
        Me.set_sql_chk_TelefonInditasabelepeskor.TabIndex = 0
        Me.set_sql_chk_TelefonInditasabelepeskor.Text = "Telefon modul indítása számítógép bekapcsolásakor."
        Me.set_sql_chk_TelefonInditasabelepeskor.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Controls.Add(Me.GroupBox23)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nyomtatás"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox18.Controls.Add(Me.set_reg_cmb_Vonalkod_Nyomtato)
        Me.GroupBox18.Controls.Add(Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva)
        Me.GroupBox18.Controls.Add(Me.set_reg_chk_MostVonalkodolvasoMobilBekapcs)
        Me.GroupBox18.Location = New System.Drawing.Point(16, 659)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(884, 80)
        Me.GroupBox18.TabIndex = 16
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Vonalkód nyomtatás"
        '
        'set_reg_cmb_Vonalkod_Nyomtato
        '
        Me.set_reg_cmb_Vonalkod_Nyomtato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_Vonalkod_Nyomtato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_Vonalkod_Nyomtato.Enabled = False
        Me.set_reg_cmb_Vonalkod_Nyomtato.FormattingEnabled = True
        Me.set_reg_cmb_Vonalkod_Nyomtato.Location = New System.Drawing.Point(16, 40)
        Me.set_reg_cmb_Vonalkod_Nyomtato.Name = "set_reg_cmb_Vonalkod_Nyomtato"
        Me.set_reg_cmb_Vonalkod_Nyomtato.Size = New System.Drawing.Size(716, 21)
        Me.set_reg_cmb_Vonalkod_Nyomtato.Sorted = True
        Me.set_reg_cmb_Vonalkod_Nyomtato.TabIndex = 22
        '
        'set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva
        '
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.AutoSize = True
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.Location = New System.Drawing.Point(16, 24)
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.Name = "set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva"
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.Size = New System.Drawing.Size(138, 17)
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.TabIndex = 25
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.Text = "Vonalkód nyomtató:"
        Me.set_reg_chk_Vonalkod_Nyomtato_Bekapcsolva.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox23.Controls.Add(Me.pct_PosPrinter)
        Me.GroupBox23.Controls.Add(Me.set_reg_chk_POS_Nyomtato_Bekapcsolva)
        Me.GroupBox23.Controls.Add(Me.lnk_POSteszt)
        Me.GroupBox23.Controls.Add(Me.Label64)
        Me.GroupBox23.Controls.Add(Me.set_reg_cmb_POS_Nyomtato)
        Me.GroupBox23.Location = New System.Drawing.Point(16, 496)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(884, 157)
        Me.GroupBox23.TabIndex = 15
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "POS (keskeny, blokk) nyomtató"
        '
        'pct_PosPrinter
        '
        Me.pct_PosPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.pct_PosPrinter.Image = CType(resources.GetObject("pct_PosPrinter.Image"), System.Drawing.Image)
        Me.pct_PosPrinter.Location = New System.Drawing.Point(748, 16)
        Me.pct_PosPrinter.Name = "pct_PosPrinter"
        Me.pct_PosPrinter.Size = New System.Drawing.Size(128, 120)
        Me.pct_PosPrinter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pct_PosPrinter.TabIndex = 24
        Me.pct_PosPrinter.TabStop = False
        '
        'set_reg_chk_POS_Nyomtato_Bekapcsolva
        '
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.AutoSize = True
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.Location = New System.Drawing.Point(16, 32)
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.Name = "set_reg_chk_POS_Nyomtato_Bekapcsolva"
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.Size = New System.Drawing.Size(159, 17)
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.TabIndex = 23
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.Text = "POS nyomtás bekapcsolása"
        Me.set_reg_chk_POS_Nyomtato_Bekapcsolva.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label64.Location = New System.Drawing.Point(13, 65)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(91, 13)
        Me.Label64.TabIndex = 9
        Me.Label64.Text = "POS nyomtató:"
        '
        'set_reg_cmb_POS_Nyomtato
        '
        Me.set_reg_cmb_POS_Nyomtato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_POS_Nyomtato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_POS_Nyomtato.Enabled = False
        Me.set_reg_cmb_POS_Nyomtato.FormattingEnabled = True
        Me.set_reg_cmb_POS_Nyomtato.Location = New System.Drawing.Point(13, 81)
        Me.set_reg_cmb_POS_Nyomtato.Name = "set_reg_cmb_POS_Nyomtato"
        Me.set_reg_cmb_POS_Nyomtato.Size = New System.Drawing.Size(717, 21)
        Me.set_reg_cmb_POS_Nyomtato.Sorted = True
        Me.set_reg_cmb_POS_Nyomtato.TabIndex = 8
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.LinkLabel4)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 391)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(884, 96)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Egyéb formanyomtatványok nyomtatása"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(733, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Tálca:"
        '
        'set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca
        '
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.FormattingEnabled = True
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.Location = New System.Drawing.Point(733, 40)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.Name = "set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca"
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.Size = New System.Drawing.Size(136, 21)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Nyomtató:"
        '
        'set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye
        '
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.FormattingEnabled = True
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Location = New System.Drawing.Point(16, 40)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Name = "set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye"
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Size = New System.Drawing.Size(709, 21)
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.Sorted = True
        Me.set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(853, 24)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Postai feladóvények, sárga csekkek és egyéb előnyomtatott adatlapok nyomtatása."
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.LinkLabel2)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.set_reg_cmb_BoritekNyomtatasanakHelye)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(884, 104)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Boríték nyomtatása"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(733, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Tálca:"
        '
        'set_reg_cmb_BoritekNyomtatasanakHelyeTalca
        '
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.FormattingEnabled = True
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.Location = New System.Drawing.Point(733, 40)
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.Name = "set_reg_cmb_BoritekNyomtatasanakHelyeTalca"
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.Size = New System.Drawing.Size(136, 21)
        Me.set_reg_cmb_BoritekNyomtatasanakHelyeTalca.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nyomtató:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(853, 32)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Boríték nyomtatásának helye, amely lehet azonos a bizonylatok nyomtatásával, de má" &
            "sik nyomtató is beállítható."
        '
        'set_reg_cmb_BoritekNyomtatasanakHelye
        '
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.FormattingEnabled = True
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.Location = New System.Drawing.Point(16, 40)
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.Name = "set_reg_cmb_BoritekNyomtatasanakHelye"
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.Size = New System.Drawing.Size(709, 21)
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.Sorted = True
        Me.set_reg_cmb_BoritekNyomtatasanakHelye.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lnk_SargaCsekkPozicionalasBeallitasa)
        Me.GroupBox2.Controls.Add(Me.set_sql_chk_LablecbenNyomtatasIdopont)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.set_reg_cmb_BizonylatokNyomtatasanakHelye)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(884, 205)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bizonylatok nyomtatása"
        '
        'lnk_SargaCsekkPozicionalasBeallitasa
        '
        Me.lnk_SargaCsekkPozicionalasBeallitasa.AutoSize = True
        Me.lnk_SargaCsekkPozicionalasBeallitasa.Location = New System.Drawing.Point(344, 110)
        Me.lnk_SargaCsekkPozicionalasBeallitasa.Name = "lnk_SargaCsekkPozicionalasBeallitasa"
        Me.lnk_SargaCsekkPozicionalasBeallitasa.Size = New System.Drawing.Size(187, 13)
        Me.lnk_SargaCsekkPozicionalasBeallitasa.TabIndex = 18
        Me.lnk_SargaCsekkPozicionalasBeallitasa.TabStop = True
        Me.lnk_SargaCsekkPozicionalasBeallitasa.Text = "Sárga csekk nyomtatás pozícionálása"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(725, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Tálca:"
        '
        'set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca
        '
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),
            System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.FormattingEnabled = True
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.Location = New System.Drawing.Point(725, 40)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.Name = "set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca"
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.Size = New System.Drawing.Size(144, 21)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Nyomtató:"
        '
        'set_reg_cmb_BizonylatokNyomtatasanakHelye
        '
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.FormattingEnabled = True
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Location = New System.Drawing.Point(16, 40)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Name = "set_reg_cmb_BizonylatokNyomtatasanakHelye"
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Size = New System.Drawing.Size(701, 21)
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.Sorted = True
        Me.set_reg_cmb_BizonylatokNyomtatasanakHelye.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(853, 29)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Válassza ki azt a nyomtatót és tálcát amelyen a bizonylatokat nyomtatni szeretné." &
            " Bizonylat rögzítésekor mindig lesz lehetősége másik nyomtatót választania."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.tp_Szerviz)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(15, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1159, 931)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ügyfélkezelés"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelEmalKotelezo)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelTelefonszamKotelezo)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelAdoszamLehetAzonos)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelKodgeneralasa)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo)
        Me.GroupBox8.Controls.Add(Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1113, 253)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Ügyfél alapadatok"
        '
        'set_sql_chk_UgyfelAdoszamLehetAzonos
        '
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.AutoSize = True
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.Location = New System.Drawing.Point(24, 55)
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.Name = "set_sql_chk_UgyfelAdoszamLehetAzonos"
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.Size = New System.Drawing.Size(132, 17)
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.TabIndex = 4
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.Text = "Adószám lehet azonos"
        Me.set_sql_chk_UgyfelAdoszamLehetAzonos.UseVisualStyleBackColor = True
        '
        'set_sql_chk_UgyfelKodgeneralasa
        '
        Me.set_sql_chk_UgyfelKodgeneralasa.AutoSize = True
        Me.set_sql_chk_UgyfelKodgeneralasa.Location = New System.Drawing.Point(24, 101)
        Me.set_sql_chk_UgyfelKodgeneralasa.Name = "set_sql_chk_UgyfelKodgeneralasa"
        Me.set_sql_chk_UgyfelKodgeneralasa.Size = New System.Drawing.Size(223, 17)
        Me.set_sql_chk_UgyfelKodgeneralasa.TabIndex = 3
        Me.set_sql_chk_UgyfelKodgeneralasa.Text = "Ügyfélkód automata generálása (sorszám)"
        Me.set_sql_chk_UgyfelKodgeneralasa.UseVisualStyleBackColor = True
        '
        'set_sql_chk_UgyfelnevenekEgyedinekKellLennie
        '
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.AutoSize = True
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.Checked = True
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.Location = New System.Drawing.Point(24, 124)
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.Name = "set_sql_chk_UgyfelnevenekEgyedinekKellLennie"
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.Size = New System.Drawing.Size(203, 17)
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.TabIndex = 2
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.Text = "Ügyfél nevének egyedinek kell lennie"
        Me.set_sql_chk_UgyfelnevenekEgyedinekKellLennie.UseVisualStyleBackColor = True
        '
        'set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo
        '
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.AutoSize = True
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.Location = New System.Drawing.Point(24, 78)
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.Name = "set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo"
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.Size = New System.Drawing.Size(202, 17)
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.TabIndex = 1
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.Text = "Egyedi ügyfélkód megadása kötelező"
        Me.set_sql_chk_UgyfelEgyediAzonositoMegadasaKotelezo.UseVisualStyleBackColor = True
        '
        'set_sql_chk_UgyfelAdoszamMegadasaKotelezo
        '
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.AutoSize = True
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.Location = New System.Drawing.Point(24, 32)
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.Name = "set_sql_chk_UgyfelAdoszamMegadasaKotelezo"
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.Size = New System.Drawing.Size(498, 17)
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.TabIndex = 0
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.Text = "Belföldi vagy közösségi adószám megadása az ügyfélhez kötelező (nem magánszemélye" &
            "k esetében)"
        Me.set_sql_chk_UgyfelAdoszamMegadasaKotelezo.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox24)
        Me.TabPage3.Controls.Add(Me.GroupBox22)
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tételkezelés"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.set_sql_chk_DRS_bekapcsolva)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 1896)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1032, 71)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visszaváltási díjas rendszer"
        '
        'set_sql_chk_DRS_bekapcsolva
        '
        Me.set_sql_chk_DRS_bekapcsolva.AutoSize = True
        Me.set_sql_chk_DRS_bekapcsolva.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_chk_DRS_bekapcsolva.Name = "set_sql_chk_DRS_bekapcsolva"
        Me.set_sql_chk_DRS_bekapcsolva.Size = New System.Drawing.Size(256, 17)
        Me.set_sql_chk_DRS_bekapcsolva.TabIndex = 0
        Me.set_sql_chk_DRS_bekapcsolva.Text = "Visszaváltási díjas rendszer bekapcsolása (DRS)"
        Me.set_sql_chk_DRS_bekapcsolva.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox22.Controls.Add(Me.lnk_EdiKodMiEz)
        Me.GroupBox22.Controls.Add(Me.set_sql_chk_IFA_bekapcsolva)
        Me.GroupBox22.Location = New System.Drawing.Point(16, 1075)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(706, 67)
        Me.GroupBox22.TabIndex = 12
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "IFA"
        '
        'GroupBox17
        '
        Me.GroupBox17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox17.Controls.Add(Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral)
        Me.GroupBox17.Controls.Add(Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve)
        Me.GroupBox17.Controls.Add(Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban)
        Me.GroupBox17.Controls.Add(Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol)
        Me.GroupBox17.Location = New System.Drawing.Point(16, 939)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(706, 125)
        Me.GroupBox17.TabIndex = 11
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Kedvezmény feltüntetése bizonylatokon"
        '
        'set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral
        '
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.AutoSize = True
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Enabled = False
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Location = New System.Drawing.Point(40, 96)
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Name = "set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral"
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Size = New System.Drawing.Size(252, 17)
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.TabIndex = 3
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Text = "Kedvezmény nélküli nettó listaár is jelenjen meg."
        Me.set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve
        '
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.AutoSize = True
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.Name = "set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve"
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.Size = New System.Drawing.Size(392, 17)
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.TabIndex = 2
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.Text = "A kedvezményes ár szerepeljen,  a kedvezmény mértéke és értéke a tétel alá."
        Me.set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_KedvNyomtat_TetelAlaNegativban
        '
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.AutoSize = True
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.Name = "set_sql_rdo_KedvNyomtat_TetelAlaNegativban"
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.Size = New System.Drawing.Size(295, 17)
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.TabIndex = 1
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.Text = "A kedvezmény a tétel alá levonásként legyen feltüntetve."
        Me.set_sql_rdo_KedvNyomtat_TetelAlaNegativban.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol
        '
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.AutoSize = True
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.Checked = True
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.Name = "set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol"
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.Size = New System.Drawing.Size(336, 17)
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.TabIndex = 0
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.TabStop = True
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.Text = "Egyszerűen csak vonja le a listaárból, ne legyen külön feltüntetve."
        Me.set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata)
        Me.GroupBox6.Controls.Add(Me.lnk_CikkszamGeneralasOsszestetelhez)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_AdattorloKodFunkcioBekapcsolasa)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_CikkszamKozepebenIsKeressen)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_TeruletEsTerfogatSzamitasBe)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_CikkszamAutomataGeneralasa)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_VonalkodAutomataGeneralasa)
        Me.GroupBox6.Controls.Add(Me.set_sql_txt__CikkszamEloUtotagElvalaszto)
        Me.GroupBox6.Controls.Add(Me.lbl_CikkszamEloUtotagElvalaszto)
        Me.GroupBox6.Controls.Add(Me.set_sql_nud_MennyisegTizedeseinekSzama)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_CikkszamHasznalata_LehetAzonos)
        Me.GroupBox6.Controls.Add(Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_VTSZSZJBekapcsolva)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_CikkszamHasznalata)
        Me.GroupBox6.Controls.Add(Me.set_sql_chk_VonalkodHasznalata)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 488)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(706, 435)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Tételek jellemzői"
        '
        'set_sql_chk_TeruletEsTerfogatSzamitasBe
        '
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.AutoSize = True
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.Location = New System.Drawing.Point(16, 296)
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.Name = "set_sql_chk_TeruletEsTerfogatSzamitasBe"
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.Size = New System.Drawing.Size(348, 17)
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.TabIndex = 10
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.Text = "Terület- és térfogatszámítási segéd bekapcsolása tételkiválasztókon"
        Me.set_sql_chk_TeruletEsTerfogatSzamitasBe.UseVisualStyleBackColor = True
        '
        'set_sql_txt__CikkszamEloUtotagElvalaszto
        '
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Enabled = False
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Name = "set_sql_txt__CikkszamEloUtotagElvalaszto"
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto.Size = New System.Drawing.Size(272, 20)
        Me.set_sql_txt__CikkszamEloUtotagElvalaszto.TabIndex = 6
        '
        'lbl_CikkszamEloUtotagElvalaszto
        '
        Me.lbl_CikkszamEloUtotagElvalaszto.AutoSize = True
        Me.lbl_CikkszamEloUtotagElvalaszto.Enabled = False
        Me.lbl_CikkszamEloUtotagElvalaszto.Location = New System.Drawing.Point(16, 120)
        Me.lbl_CikkszamEloUtotagElvalaszto.Name = "lbl_CikkszamEloUtotagElvalaszto"
        Me.lbl_CikkszamEloUtotagElvalaszto.Size = New System.Drawing.Size(335, 13)
        Me.lbl_CikkszamEloUtotagElvalaszto.TabIndex = 12
        Me.lbl_CikkszamEloUtotagElvalaszto.Text = "Cikkszám elő és utótag elválasztó karakter(ek) vesszővel elválasztva:"
        '
        'set_sql_nud_MennyisegTizedeseinekSzama
        '
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Location = New System.Drawing.Point(16, 256)
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Name = "set_sql_nud_MennyisegTizedeseinekSzama"
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Size = New System.Drawing.Size(112, 20)
        Me.set_sql_nud_MennyisegTizedeseinekSzama.TabIndex = 9
        Me.set_sql_nud_MennyisegTizedeseinekSzama.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(223, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Nem egész mennyiségek tizedeseinek száma:"
        '
        'set_sql_chk_CikkszamHasznalata_LehetAzonos
        '
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.AutoSize = True
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.Enabled = False
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.Location = New System.Drawing.Point(16, 168)
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.Name = "set_sql_chk_CikkszamHasznalata_LehetAzonos"
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.Size = New System.Drawing.Size(193, 17)
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.TabIndex = 7
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.Text = "Előfordulhat azonos cikkszám érték"
        Me.set_sql_chk_CikkszamHasznalata_LehetAzonos.UseVisualStyleBackColor = True
        '
        'set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor
        '
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.FormattingEnabled = True
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Items.AddRange(New Object() {"Megnevezés", "Cikkszám", "Vonalkód"})
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Location = New System.Drawing.Point(16, 208)
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Name = "set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor"
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.Size = New System.Drawing.Size(272, 21)
        Me.set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 192)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(277, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tétel azonosításához, kiválasztásához használható adat:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'set_sql_chk_VTSZSZJBekapcsolva
        '
        Me.set_sql_chk_VTSZSZJBekapcsolva.AutoSize = True
        Me.set_sql_chk_VTSZSZJBekapcsolva.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_chk_VTSZSZJBekapcsolva.Name = "set_sql_chk_VTSZSZJBekapcsolva"
        Me.set_sql_chk_VTSZSZJBekapcsolva.Size = New System.Drawing.Size(302, 17)
        Me.set_sql_chk_VTSZSZJBekapcsolva.TabIndex = 0
        Me.set_sql_chk_VTSZSZJBekapcsolva.Text = "Besorolási szám használata (VTSZ/SZJ/TESZOR/egyéb) "
        Me.set_sql_chk_VTSZSZJBekapcsolva.UseVisualStyleBackColor = True
        '
        'set_sql_chk_CikkszamHasznalata
        '
        Me.set_sql_chk_CikkszamHasznalata.AutoSize = True
        Me.set_sql_chk_CikkszamHasznalata.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_chk_CikkszamHasznalata.Name = "set_sql_chk_CikkszamHasznalata"
        Me.set_sql_chk_CikkszamHasznalata.Size = New System.Drawing.Size(125, 17)
        Me.set_sql_chk_CikkszamHasznalata.TabIndex = 3
        Me.set_sql_chk_CikkszamHasznalata.Text = "Cikkszám használata"
        Me.set_sql_chk_CikkszamHasznalata.UseVisualStyleBackColor = True
        '
        'set_sql_chk_VonalkodHasznalata
        '
        Me.set_sql_chk_VonalkodHasznalata.AutoSize = True
        Me.set_sql_chk_VonalkodHasznalata.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_chk_VonalkodHasznalata.Name = "set_sql_chk_VonalkodHasznalata"
        Me.set_sql_chk_VonalkodHasznalata.Size = New System.Drawing.Size(125, 17)
        Me.set_sql_chk_VonalkodHasznalata.TabIndex = 1
        Me.set_sql_chk_VonalkodHasznalata.Text = "Vonalkód használata"
        Me.set_sql_chk_VonalkodHasznalata.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.set_sql_chk_ArresAlattNemErtekesithet)
        Me.GroupBox5.Controls.Add(Me.set_sql_chk_BevetelezeskorElteroBeszerArEsetenNeArazzon)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.set_sql_nud_ArresMinimumFigyelese)
        Me.GroupBox5.Controls.Add(Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat)
        Me.GroupBox5.Controls.Add(Me.set_sql_nud_EgysegarTizedeseinekSzama)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.set_sql_chk_TetelModositasaKeszBizonylatonMegengedett)
        Me.GroupBox5.Controls.Add(Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul)
        Me.GroupBox5.Controls.Add(Me.set_sql_rdo_UtolsoAr_NeKeresse)
        Me.GroupBox5.Controls.Add(Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 208)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(707, 272)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Eladási árképzés"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(16, 120)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(89, 13)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "Minimális árrés %:"
        '
        'set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat
        '
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.AutoSize = True
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.Location = New System.Drawing.Point(16, 96)
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.Name = "set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat"
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.Size = New System.Drawing.Size(365, 17)
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.TabIndex = 6
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.TabStop = True
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.Text = "Beszerzési árból tételcsoportonként százalékosan képezzen eladási árat"
        Me.set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat.UseVisualStyleBackColor = True
        '
        'set_sql_nud_EgysegarTizedeseinekSzama
        '
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Location = New System.Drawing.Point(16, 208)
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Name = "set_sql_nud_EgysegarTizedeseinekSzama"
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Size = New System.Drawing.Size(112, 20)
        Me.set_sql_nud_EgysegarTizedeseinekSzama.TabIndex = 5
        Me.set_sql_nud_EgysegarTizedeseinekSzama.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(16, 192)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(149, 13)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "Egységár tizedeseinek száma:"
        '
        'set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul
        '
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.AutoSize = True
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.Name = "set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul"
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.Size = New System.Drawing.Size(375, 17)
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.TabIndex = 2
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.TabStop = True
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.Text = "Utolsó eladási árral dolgozzon, de csak az adott ügyfelet vegye figyelembe"
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_UtolsoAr_NeKeresse
        '
        Me.set_sql_rdo_UtolsoAr_NeKeresse.AutoSize = True
        Me.set_sql_rdo_UtolsoAr_NeKeresse.Checked = True
        Me.set_sql_rdo_UtolsoAr_NeKeresse.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_UtolsoAr_NeKeresse.Name = "set_sql_rdo_UtolsoAr_NeKeresse"
        Me.set_sql_rdo_UtolsoAr_NeKeresse.Size = New System.Drawing.Size(303, 17)
        Me.set_sql_rdo_UtolsoAr_NeKeresse.TabIndex = 0
        Me.set_sql_rdo_UtolsoAr_NeKeresse.TabStop = True
        Me.set_sql_rdo_UtolsoAr_NeKeresse.Text = "Tételtörzsben és / vagy ügyfélhez beállított árral dolgozzon"
        Me.set_sql_rdo_UtolsoAr_NeKeresse.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon
        '
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.AutoSize = True
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.Name = "set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon"
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.Size = New System.Drawing.Size(165, 17)
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.TabIndex = 1
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.TabStop = True
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.Text = "Utolsó eladási árral dolgozzon"
        Me.set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.grp_SmsKuldesBeallitasa)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1151, 905)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "E-Mail / SMS"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'grp_SmsKuldesBeallitasa
        '
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.lnk_SmsTeszt)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.set_sql_txt_SmsJelszo)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.Label76)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.set_sql_txt_SmsEmailFelhasznalonev)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.Label75)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.Label74)
        Me.grp_SmsKuldesBeallitasa.Controls.Add(Me.set_sql_cmb_SmsSzolgaltato)
        Me.grp_SmsKuldesBeallitasa.Location = New System.Drawing.Point(13, 527)
        Me.grp_SmsKuldesBeallitasa.Name = "grp_SmsKuldesBeallitasa"
        Me.grp_SmsKuldesBeallitasa.Size = New System.Drawing.Size(1071, 217)
        Me.grp_SmsKuldesBeallitasa.TabIndex = 13
        Me.grp_SmsKuldesBeallitasa.TabStop = False
        Me.grp_SmsKuldesBeallitasa.Text = "SMS"
        '
        'set_sql_txt_SmsJelszo
        '
        Me.set_sql_txt_SmsJelszo.Location = New System.Drawing.Point(16, 147)
        Me.set_sql_txt_SmsJelszo.MaxLength = 100
        Me.set_sql_txt_SmsJelszo.Name = "set_sql_txt_SmsJelszo"
        Me.set_sql_txt_SmsJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.set_sql_txt_SmsJelszo.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_SmsJelszo.TabIndex = 18
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(13, 131)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(39, 13)
        Me.Label76.TabIndex = 17
        Me.Label76.Text = "Jelszó:"
        '
        'set_sql_txt_SmsEmailFelhasznalonev
        '
        Me.set_sql_txt_SmsEmailFelhasznalonev.Location = New System.Drawing.Point(16, 99)
        Me.set_sql_txt_SmsEmailFelhasznalonev.MaxLength = 100
        Me.set_sql_txt_SmsEmailFelhasznalonev.Name = "set_sql_txt_SmsEmailFelhasznalonev"
        Me.set_sql_txt_SmsEmailFelhasznalonev.Size = New System.Drawing.Size(328, 20)
        Me.set_sql_txt_SmsEmailFelhasznalonev.TabIndex = 16
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(13, 83)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(135, 13)
        Me.Label75.TabIndex = 2
        Me.Label75.Text = "Email vagy felhasználónév:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(16, 30)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(86, 13)
        Me.Label74.TabIndex = 1
        Me.Label74.Text = "SMS szolgáltató:"
        '
        'set_sql_cmb_SmsSzolgaltato
        '
        Me.set_sql_cmb_SmsSzolgaltato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_SmsSzolgaltato.FormattingEnabled = True
        Me.set_sql_cmb_SmsSzolgaltato.Items.AddRange(New Object() {"Nincs", "Bip! Kampámy"})
        Me.set_sql_cmb_SmsSzolgaltato.Location = New System.Drawing.Point(16, 46)
        Me.set_sql_cmb_SmsSzolgaltato.Name = "set_sql_cmb_SmsSzolgaltato"
        Me.set_sql_cmb_SmsSzolgaltato.Size = New System.Drawing.Size(328, 21)
        Me.set_sql_cmb_SmsSzolgaltato.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.lnk_EmailNaploMegtekintese)
        Me.GroupBox7.Controls.Add(Me.lnk_SmtpAdatokZaldavik_ms)
        Me.GroupBox7.Controls.Add(Me.set_sql_txt_EmailReplyEmail)
        Me.GroupBox7.Controls.Add(Me.lbl_ValaszEmailCim)
    End Sub

End Class
