Partial Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_r_BevetelezesKiadas))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grp_Gyartas = New System.Windows.Forms.GroupBox()
        Me.pct_GyartasiUtasitasSzama = New System.Windows.Forms.PictureBox()
        Me.txt_GyartasiUtasitasSzama = New System.Windows.Forms.TextBox()
        Me.lbl_GyartasiUtasitasSzama = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_Szolgaltatas = New System.Windows.Forms.CheckBox()
        Me.chk_NemBeallitottArak = New System.Windows.Forms.CheckBox()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.grp_Bizonylat = New System.Windows.Forms.GroupBox()
        Me.Usr_ArfolyamBeviteliMezo1 = New most.usr_ArfolyamBeviteliMezo()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_EredetiBizonylatSorszama = New System.Windows.Forms.TextBox()
        Me.chk_BevetelezesSzamlaAlapjan = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtp_Kelt = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.grp_MozgasParameterek = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnk_Kimenorendeles = New System.Windows.Forms.LinkLabel()
        Me.lnk_NavLekeres = New System.Windows.Forms.LinkLabel()
        Me.usrcmb_Forras = New most.usr_ComboKeresovel()
        Me.rdo_Bizonylatrol = New System.Windows.Forms.RadioButton()
        Me.rdo_SajatRaktar = New System.Windows.Forms.RadioButton()
        Me.rdo_Beszallito = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_CelRaktar = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.lbl_Torles = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_MozgasRogzitese = New System.Windows.Forms.Button()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Vonalkoddal = New System.Windows.Forms.Button()
        Me.cmd_GyariSzamokmegadasa = New System.Windows.Forms.Button()
        Me.cmd_ImportFilebol = New System.Windows.Forms.Button()
        Me.cmd_TetelAzonositas = New System.Windows.Forms.Button()
        Me.lnk_TetelAzonositas = New System.Windows.Forms.LinkLabel()
        Me.cmd_EladasiArazoForm = New System.Windows.Forms.Button()
        Me.cmd_NyomtatniCimkekSzama = New System.Windows.Forms.Button()
        Me.cmd_FelvitelOsszekapcsolasSzerint = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_GyariSzamokmegadasa = New System.Windows.Forms.Label()
        Me.cmnu_ImportFilebol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LordaZoFájlBeolvasásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmnu_NyomtatniCimkekSzama = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EgyDarabCímkeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeNyomtassonCímkétToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Gyartas.SuspendLayout()
        CType(Me.pct_GyartasiUtasitasSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.grp_Bizonylat.SuspendLayout()
        Me.grp_MozgasParameterek.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_ImportFilebol.SuspendLayout()
        Me.cmnu_NyomtatniCimkekSzama.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1328, 514)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grp_Gyartas)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.grp_Bizonylat)
        Me.TabPage1.Controls.Add(Me.grp_MozgasParameterek)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1320, 488)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grp_Gyartas
        '
        Me.grp_Gyartas.Controls.Add(Me.pct_GyartasiUtasitasSzama)
        Me.grp_Gyartas.Controls.Add(Me.txt_GyartasiUtasitasSzama)
        Me.grp_Gyartas.Controls.Add(Me.lbl_GyartasiUtasitasSzama)
        Me.grp_Gyartas.Location = New System.Drawing.Point(1008, 16)
        Me.grp_Gyartas.Name = "grp_Gyartas"
        Me.grp_Gyartas.Size = New System.Drawing.Size(296, 144)
        Me.grp_Gyartas.TabIndex = 3
        Me.grp_Gyartas.TabStop = False
        Me.grp_Gyartas.Text = "Gyártás"
        '
        'pct_GyartasiUtasitasSzama
        '
        Me.pct_GyartasiUtasitasSzama.Image = CType(resources.GetObject("pct_GyartasiUtasitasSzama.Image"), System.Drawing.Image)
        Me.pct_GyartasiUtasitasSzama.Location = New System.Drawing.Point(257, 50)
        Me.pct_GyartasiUtasitasSzama.Name = "pct_GyartasiUtasitasSzama"
        Me.pct_GyartasiUtasitasSzama.Size = New System.Drawing.Size(16, 16)
        Me.pct_GyartasiUtasitasSzama.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_GyartasiUtasitasSzama.TabIndex = 2
        Me.pct_GyartasiUtasitasSzama.TabStop = False
        '
        'txt_GyartasiUtasitasSzama
        '
        Me.txt_GyartasiUtasitasSzama.Location = New System.Drawing.Point(16, 48)
        Me.txt_GyartasiUtasitasSzama.MaxLength = 50
        Me.txt_GyartasiUtasitasSzama.Name = "txt_GyartasiUtasitasSzama"
        Me.txt_GyartasiUtasitasSzama.Size = New System.Drawing.Size(232, 20)
        Me.txt_GyartasiUtasitasSzama.TabIndex = 1
        '
        'lbl_GyartasiUtasitasSzama
        '
        Me.lbl_GyartasiUtasitasSzama.AutoSize = True
        Me.lbl_GyartasiUtasitasSzama.Location = New System.Drawing.Point(16, 32)
        Me.lbl_GyartasiUtasitasSzama.Name = "lbl_GyartasiUtasitasSzama"
        Me.lbl_GyartasiUtasitasSzama.Size = New System.Drawing.Size(122, 13)
        Me.lbl_GyartasiUtasitasSzama.TabIndex = 0
        Me.lbl_GyartasiUtasitasSzama.Text = "Gyártási utasítás száma:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chk_Szolgaltatas)
        Me.GroupBox3.Controls.Add(Me.chk_NemBeallitottArak)
        Me.GroupBox3.Controls.Add(Me.Usr_datagridview1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1290, 304)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tételek"
        '
        'chk_Szolgaltatas
        '
        Me.chk_Szolgaltatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Szolgaltatas.AutoSize = True
        Me.chk_Szolgaltatas.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chk_Szolgaltatas.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Szolgaltatas.Checked = True
        Me.chk_Szolgaltatas.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Szolgaltatas.Location = New System.Drawing.Point(984, 19)
        Me.chk_Szolgaltatas.Name = "chk_Szolgaltatas"
        Me.chk_Szolgaltatas.Size = New System.Drawing.Size(83, 17)
        Me.chk_Szolgaltatas.TabIndex = 2
        Me.chk_Szolgaltatas.Text = "Szolgáltatás"
        Me.chk_Szolgaltatas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Szolgaltatas.ThreeState = True
        Me.chk_Szolgaltatas.UseVisualStyleBackColor = False
        '
        'chk_NemBeallitottArak
        '
        Me.chk_NemBeallitottArak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_NemBeallitottArak.AutoSize = True
        Me.chk_NemBeallitottArak.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_NemBeallitottArak.ForeColor = System.Drawing.Color.DarkRed
        Me.chk_NemBeallitottArak.Location = New System.Drawing.Point(1080, 19)
        Me.chk_NemBeallitottArak.Name = "chk_NemBeallitottArak"
        Me.chk_NemBeallitottArak.Size = New System.Drawing.Size(198, 17)
        Me.chk_NemBeallitottArak.TabIndex = 1
        Me.chk_NemBeallitottArak.Text = "Csak változott beszérzési árú tételek"
        Me.chk_NemBeallitottArak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_NemBeallitottArak.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 16)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1272, 280)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'grp_Bizonylat
        '
        Me.grp_Bizonylat.Controls.Add(Me.Usr_ArfolyamBeviteliMezo1)
        Me.grp_Bizonylat.Controls.Add(Me.Label7)
        Me.grp_Bizonylat.Controls.Add(Me.txt_EredetiBizonylatSorszama)
        Me.grp_Bizonylat.Controls.Add(Me.chk_BevetelezesSzamlaAlapjan)
        Me.grp_Bizonylat.Controls.Add(Me.Label5)
        Me.grp_Bizonylat.Controls.Add(Me.dtp_Kelt)
        Me.grp_Bizonylat.Controls.Add(Me.Label4)
        Me.grp_Bizonylat.Controls.Add(Me.cmb_Penznem)
        Me.grp_Bizonylat.Location = New System.Drawing.Point(576, 16)
        Me.grp_Bizonylat.Name = "grp_Bizonylat"
        Me.grp_Bizonylat.Size = New System.Drawing.Size(418, 144)
        Me.grp_Bizonylat.TabIndex = 1
        Me.grp_Bizonylat.TabStop = False
        Me.grp_Bizonylat.Text = "Bizonylat"
        '
        'Usr_ArfolyamBeviteliMezo1
        '
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamVissza = 1.0R
        Me.Usr_ArfolyamBeviteliMezo1.Location = New System.Drawing.Point(231, 32)
        Me.Usr_ArfolyamBeviteliMezo1.Name = "Usr_ArfolyamBeviteliMezo1"
        Me.Usr_ArfolyamBeviteliMezo1.Size = New System.Drawing.Size(128, 56)
        Me.Usr_ArfolyamBeviteliMezo1.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Usr_ArfolyamBeviteliMezo1, "Árfolyam - usr")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Eredeti külső bizonylat sorszáma:"
        '
        'txt_EredetiBizonylatSorszama
        '
        Me.txt_EredetiBizonylatSorszama.Location = New System.Drawing.Point(25, 105)
        Me.txt_EredetiBizonylatSorszama.MaxLength = 50
        Me.txt_EredetiBizonylatSorszama.Name = "txt_EredetiBizonylatSorszama"
        Me.txt_EredetiBizonylatSorszama.Size = New System.Drawing.Size(335, 20)
        Me.txt_EredetiBizonylatSorszama.TabIndex = 23
        '
        'chk_BevetelezesSzamlaAlapjan
        '
        Me.chk_BevetelezesSzamlaAlapjan.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_BevetelezesSzamlaAlapjan.Location = New System.Drawing.Point(208, 88)
        Me.chk_BevetelezesSzamlaAlapjan.Name = "chk_BevetelezesSzamlaAlapjan"
        Me.chk_BevetelezesSzamlaAlapjan.Size = New System.Drawing.Size(154, 17)
        Me.chk_BevetelezesSzamlaAlapjan.TabIndex = 22
        Me.chk_BevetelezesSzamlaAlapjan.Text = "Bevét számla alapján"
        Me.chk_BevetelezesSzamlaAlapjan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chk_BevetelezesSzamlaAlapjan, "Bepipálása esetén bejövő számla is felrögzítésre kerül majd.")
        Me.chk_BevetelezesSzamlaAlapjan.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Kelt:"
        '
        'dtp_Kelt
        '
        Me.dtp_Kelt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Kelt.Location = New System.Drawing.Point(24, 48)
        Me.dtp_Kelt.Name = "dtp_Kelt"
        Me.dtp_Kelt.Size = New System.Drawing.Size(112, 20)
        Me.dtp_Kelt.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(144, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Pénznem:"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(144, 48)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(80, 21)
        Me.cmb_Penznem.TabIndex = 7
        '
        'grp_MozgasParameterek
        '
        Me.grp_MozgasParameterek.Controls.Add(Me.Panel2)
        Me.grp_MozgasParameterek.Controls.Add(Me.usrcmb_Forras)
        Me.grp_MozgasParameterek.Controls.Add(Me.rdo_Bizonylatrol)
        Me.grp_MozgasParameterek.Controls.Add(Me.rdo_SajatRaktar)
        Me.grp_MozgasParameterek.Controls.Add(Me.rdo_Beszallito)
        Me.grp_MozgasParameterek.Controls.Add(Me.Label2)
        Me.grp_MozgasParameterek.Controls.Add(Me.cmb_CelRaktar)
        Me.grp_MozgasParameterek.Location = New System.Drawing.Point(16, 16)
        Me.grp_MozgasParameterek.Name = "grp_MozgasParameterek"
        Me.grp_MozgasParameterek.Size = New System.Drawing.Size(552, 144)
        Me.grp_MozgasParameterek.TabIndex = 0
        Me.grp_MozgasParameterek.TabStop = False
        Me.grp_MozgasParameterek.Text = "Forrás és cél"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lnk_Kimenorendeles)
        Me.Panel2.Controls.Add(Me.lnk_NavLekeres)
        Me.Panel2.Location = New System.Drawing.Point(152, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(191, 17)
        Me.Panel2.TabIndex = 11
        '
        'lnk_Kimenorendeles
        '
        Me.lnk_Kimenorendeles.AutoSize = True
        Me.lnk_Kimenorendeles.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnk_Kimenorendeles.Location = New System.Drawing.Point(40, 0)
        Me.lnk_Kimenorendeles.Name = "lnk_Kimenorendeles"
        Me.lnk_Kimenorendeles.Size = New System.Drawing.Size(85, 13)
        Me.lnk_Kimenorendeles.TabIndex = 10
        Me.lnk_Kimenorendeles.TabStop = True
        Me.lnk_Kimenorendeles.Text = "Kimenő rendelés"
        Me.ToolTip1.SetToolTip(Me.lnk_Kimenorendeles, "Tételek felolvasása beszállító részére kiküldött kimenő rendelés dokumentumból.")
        '
        'lnk_NavLekeres
        '
        Me.lnk_NavLekeres.AutoSize = True
        Me.lnk_NavLekeres.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnk_NavLekeres.Location = New System.Drawing.Point(125, 0)
        Me.lnk_NavLekeres.Name = "lnk_NavLekeres"
        Me.lnk_NavLekeres.Size = New System.Drawing.Size(66, 13)
        Me.lnk_NavLekeres.TabIndex = 9
        Me.lnk_NavLekeres.TabStop = True
        Me.lnk_NavLekeres.Text = "NAV lekérés"
        Me.lnk_NavLekeres.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_NavLekeres, "Számla adatok lekérése NAV Online Számla rendszeréből.")
        '
        'usrcmb_Forras
        '
        Me.usrcmb_Forras.Caption = "Forrás választás:"
        Me.usrcmb_Forras.FelvitelMegengedett = True
        Me.usrcmb_Forras.Kotelezo = True
        Me.usrcmb_Forras.Location = New System.Drawing.Point(24, 88)
        Me.usrcmb_Forras.ModositasMegengedett = False
        Me.usrcmb_Forras.Name = "usrcmb_Forras"
        Me.usrcmb_Forras.SelectedValue = 0
        Me.usrcmb_Forras.Size = New System.Drawing.Size(318, 40)
        Me.usrcmb_Forras.TabIndex = 7
        '
        'rdo_Bizonylatrol
        '
        Me.rdo_Bizonylatrol.AutoSize = True
        Me.rdo_Bizonylatrol.Location = New System.Drawing.Point(224, 32)
        Me.rdo_Bizonylatrol.Name = "rdo_Bizonylatrol"
        Me.rdo_Bizonylatrol.Size = New System.Drawing.Size(174, 17)
        Me.rdo_Bizonylatrol.TabIndex = 2
        Me.rdo_Bizonylatrol.Text = "Raktár mozgásbizonylat alapján"
        Me.rdo_Bizonylatrol.UseVisualStyleBackColor = True
        '
        'rdo_SajatRaktar
        '
        Me.rdo_SajatRaktar.AutoSize = True
        Me.rdo_SajatRaktar.Location = New System.Drawing.Point(136, 32)
        Me.rdo_SajatRaktar.Name = "rdo_SajatRaktar"
        Me.rdo_SajatRaktar.Size = New System.Drawing.Size(79, 17)
        Me.rdo_SajatRaktar.TabIndex = 1
        Me.rdo_SajatRaktar.Text = "Saját raktár"
        Me.rdo_SajatRaktar.UseVisualStyleBackColor = True
        '
        'rdo_Beszallito
        '
        Me.rdo_Beszallito.AutoSize = True
        Me.rdo_Beszallito.Checked = True
        Me.rdo_Beszallito.Location = New System.Drawing.Point(24, 32)
        Me.rdo_Beszallito.Name = "rdo_Beszallito"
        Me.rdo_Beszallito.Size = New System.Drawing.Size(108, 17)
        Me.rdo_Beszallito.TabIndex = 0
        Me.rdo_Beszallito.TabStop = True
        Me.rdo_Beszallito.Text = "Beszállító (ügyfél)"
        Me.rdo_Beszallito.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(348, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Cél raktár választás:"
        '
        'cmb_CelRaktar
        '
        Me.cmb_CelRaktar.FormattingEnabled = True
        Me.cmb_CelRaktar.Location = New System.Drawing.Point(352, 104)
        Me.cmb_CelRaktar.Name = "cmb_CelRaktar"
        Me.cmb_CelRaktar.Size = New System.Drawing.Size(176, 21)
        Me.cmb_CelRaktar.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1320, 488)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Megjegyzés"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txt_Megjegyzes)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1305, 456)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Megjegyzés"
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(16, 24)
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(1273, 416)
        Me.txt_Megjegyzes.TabIndex = 0
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(16, 609)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Felvitel.TabIndex = 41
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Felvitel.UseWaitCursor = True
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(225, 610)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 40
        Me.lbl_Torles.Text = "DEL"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Torles.UseWaitCursor = True
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(122, 609)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 39
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Modositas.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(1024, 608)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "CTRL+F4"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseWaitCursor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(1242, 611)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "ALT+R"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label8.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(1024, 544)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Megsem.TabIndex = 44
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Félkész bevételezési bizonylat eldobása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_MozgasRogzitese
        '
        Me.cmd_MozgasRogzitese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_MozgasRogzitese.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_MozgasRogzitese.Image = CType(resources.GetObject("cmd_MozgasRogzitese.Image"), System.Drawing.Image)
        Me.cmd_MozgasRogzitese.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_MozgasRogzitese.Location = New System.Drawing.Point(1248, 544)
        Me.cmd_MozgasRogzitese.Name = "cmd_MozgasRogzitese"
        Me.cmd_MozgasRogzitese.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_MozgasRogzitese.Size = New System.Drawing.Size(96, 64)
        Me.cmd_MozgasRogzitese.TabIndex = 42
        Me.cmd_MozgasRogzitese.Tag = "Label8"
        Me.cmd_MozgasRogzitese.Text = "&Rögzítés"
        Me.cmd_MozgasRogzitese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_MozgasRogzitese, "Raktármozgás bizonylat rögzítése.")
        Me.cmd_MozgasRogzitese.UseVisualStyleBackColor = True
        Me.cmd_MozgasRogzitese.UseWaitCursor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(16, 544)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 36
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Új tétel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.UseWaitCursor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(122, 544)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 37
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.UseWaitCursor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(226, 544)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 38
        Me.cmd_Torles.Tag = "lbl_Torles"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'cmd_Vonalkoddal
        '
        Me.cmd_Vonalkoddal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Vonalkoddal.Image = CType(resources.GetObject("cmd_Vonalkoddal.Image"), System.Drawing.Image)
        Me.cmd_Vonalkoddal.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Vonalkoddal.Location = New System.Drawing.Point(330, 544)
        Me.cmd_Vonalkoddal.Name = "cmd_Vonalkoddal"
        Me.cmd_Vonalkoddal.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_Vonalkoddal.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Vonalkoddal.TabIndex = 46
        Me.cmd_Vonalkoddal.Tag = "Label6"
        Me.cmd_Vonalkoddal.Text = "&Vonalkóddal"
        Me.cmd_Vonalkoddal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Vonalkoddal, "Tételek gyorsított felvitele vonalkóddal.")
        Me.cmd_Vonalkoddal.UseVisualStyleBackColor = True
        Me.cmd_Vonalkoddal.UseWaitCursor = True
        '
        'cmd_GyariSzamokmegadasa
        '
        Me.cmd_GyariSzamokmegadasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_GyariSzamokmegadasa.Image = CType(resources.GetObject("cmd_GyariSzamokmegadasa.Image"), System.Drawing.Image)
        Me.cmd_GyariSzamokmegadasa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_GyariSzamokmegadasa.Location = New System.Drawing.Point(640, 544)
        Me.cmd_GyariSzamokmegadasa.Name = "cmd_GyariSzamokmegadasa"
        Me.cmd_GyariSzamokmegadasa.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_GyariSzamokmegadasa.Size = New System.Drawing.Size(96, 65)
        Me.cmd_GyariSzamokmegadasa.TabIndex = 48
        Me.cmd_GyariSzamokmegadasa.Tag = "lbl_GyariSzamokmegadasa"
        Me.cmd_GyariSzamokmegadasa.Text = "&Gyári számok"
        Me.cmd_GyariSzamokmegadasa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_GyariSzamokmegadasa, "Tételhez tartozó gyári szám(ok) megadása")
        Me.cmd_GyariSzamokmegadasa.UseVisualStyleBackColor = True
        Me.cmd_GyariSzamokmegadasa.UseWaitCursor = True
        '
        'cmd_ImportFilebol
        '
        Me.cmd_ImportFilebol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_ImportFilebol.Image = CType(resources.GetObject("cmd_ImportFilebol.Image"), System.Drawing.Image)
        Me.cmd_ImportFilebol.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_ImportFilebol.Location = New System.Drawing.Point(432, 544)
        Me.cmd_ImportFilebol.Name = "cmd_ImportFilebol"
        Me.cmd_ImportFilebol.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_ImportFilebol.Size = New System.Drawing.Size(96, 65)
        Me.cmd_ImportFilebol.TabIndex = 50
        Me.cmd_ImportFilebol.Tag = ""
        Me.cmd_ImportFilebol.Text = "Fájlból"
        Me.cmd_ImportFilebol.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_ImportFilebol, "Tételek feolvasása külső fájlból.")
        Me.cmd_ImportFilebol.UseVisualStyleBackColor = True
        Me.cmd_ImportFilebol.UseWaitCursor = True
        '
        'cmd_TetelAzonositas
        '
        Me.cmd_TetelAzonositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelAzonositas.Image = CType(resources.GetObject("cmd_TetelAzonositas.Image"), System.Drawing.Image)
        Me.cmd_TetelAzonositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_TetelAzonositas.Location = New System.Drawing.Point(746, 543)
        Me.cmd_TetelAzonositas.Name = "cmd_TetelAzonositas"
        Me.cmd_TetelAzonositas.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_TetelAzonositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_TetelAzonositas.TabIndex = 52
        Me.cmd_TetelAzonositas.Tag = "lnk_TetelAzonositas"
        Me.cmd_TetelAzonositas.Text = "Azonosítás"
        Me.cmd_TetelAzonositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_TetelAzonositas, "Egy vagy több beszállítói tétel megnevezés/vagy összekapcsolása sajáttal.")
        Me.cmd_TetelAzonositas.UseVisualStyleBackColor = True
        Me.cmd_TetelAzonositas.UseWaitCursor = True
        '
        'lnk_TetelAzonositas
        '
        Me.lnk_TetelAzonositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_TetelAzonositas.Location = New System.Drawing.Point(744, 608)
        Me.lnk_TetelAzonositas.Name = "lnk_TetelAzonositas"
        Me.lnk_TetelAzonositas.Size = New System.Drawing.Size(96, 16)
        Me.lnk_TetelAzonositas.TabIndex = 53
        Me.lnk_TetelAzonositas.TabStop = True
        Me.lnk_TetelAzonositas.Text = "Táblázat"
        Me.lnk_TetelAzonositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lnk_TetelAzonositas, "Az eddigi összerendelések szerkesztése, hibák javítása.")
        '
        'cmd_EladasiArazoForm
        '
        Me.cmd_EladasiArazoForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_EladasiArazoForm.Image = CType(resources.GetObject("cmd_EladasiArazoForm.Image"), System.Drawing.Image)
        Me.cmd_EladasiArazoForm.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_EladasiArazoForm.Location = New System.Drawing.Point(848, 543)
        Me.cmd_EladasiArazoForm.Name = "cmd_EladasiArazoForm"
        Me.cmd_EladasiArazoForm.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_EladasiArazoForm.Size = New System.Drawing.Size(96, 65)
        Me.cmd_EladasiArazoForm.TabIndex = 54
        Me.cmd_EladasiArazoForm.Tag = ""
        Me.cmd_EladasiArazoForm.Text = "Új eladási ár"
        Me.cmd_EladasiArazoForm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_EladasiArazoForm, "Egy vagy több beszállítói tétel megnevezés/vagy összekapcsolása sajáttal.")
        Me.cmd_EladasiArazoForm.UseVisualStyleBackColor = True
        Me.cmd_EladasiArazoForm.UseWaitCursor = True
        '
        'cmd_NyomtatniCimkekSzama
        '
        Me.cmd_NyomtatniCimkekSzama.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_NyomtatniCimkekSzama.Image = CType(resources.GetObject("cmd_NyomtatniCimkekSzama.Image"), System.Drawing.Image)
        Me.cmd_NyomtatniCimkekSzama.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_NyomtatniCimkekSzama.Location = New System.Drawing.Point(1144, 544)
        Me.cmd_NyomtatniCimkekSzama.Name = "cmd_NyomtatniCimkekSzama"
        Me.cmd_NyomtatniCimkekSzama.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_NyomtatniCimkekSzama.Size = New System.Drawing.Size(96, 65)
        Me.cmd_NyomtatniCimkekSzama.TabIndex = 55
        Me.cmd_NyomtatniCimkekSzama.Tag = ""
        Me.cmd_NyomtatniCimkekSzama.Text = "Címkék száma"
        Me.cmd_NyomtatniCimkekSzama.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_NyomtatniCimkekSzama, "Kijelölt tételek címkéinek száma")
        Me.cmd_NyomtatniCimkekSzama.UseVisualStyleBackColor = True
        Me.cmd_NyomtatniCimkekSzama.UseWaitCursor = True
        '
        'cmd_FelvitelOsszekapcsolasSzerint
        '
        Me.cmd_FelvitelOsszekapcsolasSzerint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_FelvitelOsszekapcsolasSzerint.Enabled = False
        Me.cmd_FelvitelOsszekapcsolasSzerint.Image = CType(resources.GetObject("cmd_FelvitelOsszekapcsolasSzerint.Image"), System.Drawing.Image)
        Me.cmd_FelvitelOsszekapcsolasSzerint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_FelvitelOsszekapcsolasSzerint.Location = New System.Drawing.Point(536, 544)
        Me.cmd_FelvitelOsszekapcsolasSzerint.Name = "cmd_FelvitelOsszekapcsolasSzerint"
        Me.cmd_FelvitelOsszekapcsolasSzerint.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmd_FelvitelOsszekapcsolasSzerint.Size = New System.Drawing.Size(96, 65)
        Me.cmd_FelvitelOsszekapcsolasSzerint.TabIndex = 57
        Me.cmd_FelvitelOsszekapcsolasSzerint.Tag = "lbl_Felvitel"
        Me.cmd_FelvitelOsszekapcsolasSzerint.Text = "Összekapcsolt"
        Me.cmd_FelvitelOsszekapcsolasSzerint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_FelvitelOsszekapcsolasSzerint, "Tételek felvitele összekapcsolási lista szerint")
        Me.cmd_FelvitelOsszekapcsolasSzerint.UseVisualStyleBackColor = True
        Me.cmd_FelvitelOsszekapcsolasSzerint.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(330, 608)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "ALT + V"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.UseWaitCursor = True
        '
        'lbl_GyariSzamokmegadasa
        '
        Me.lbl_GyariSzamokmegadasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_GyariSzamokmegadasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_GyariSzamokmegadasa.ForeColor = System.Drawing.Color.Green
        Me.lbl_GyariSzamokmegadasa.Location = New System.Drawing.Point(640, 608)
        Me.lbl_GyariSzamokmegadasa.Name = "lbl_GyariSzamokmegadasa"
        Me.lbl_GyariSzamokmegadasa.Size = New System.Drawing.Size(96, 16)
        Me.lbl_GyariSzamokmegadasa.TabIndex = 49
        Me.lbl_GyariSzamokmegadasa.Text = "ALT + G"
        Me.lbl_GyariSzamokmegadasa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_GyariSzamokmegadasa.UseWaitCursor = True
        '
        'cmnu_ImportFilebol
        '
        Me.cmnu_ImportFilebol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem, Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem, Me.HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem, Me.LordaZoFájlBeolvasásaToolStripMenuItem})
        Me.cmnu_ImportFilebol.Name = "cmnu_ImportFilebol"
        Me.cmnu_ImportFilebol.Size = New System.Drawing.Size(307, 92)
        '
        'ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem
        '
        Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.Name = "ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem"
        Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.Text = "ZaldaVik MOST dokumentum XML fájl"
        Me.ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.ToolTipText = "ZaldaVik MOST bizonylat, szállítólevél, számla XML beolvasása."
        '
        'TabulátoralTagoltSzövegesFájlToolStripMenuItem
        '
        Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Name = "TabulátoralTagoltSzövegesFájlToolStripMenuItem"
        Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Text = "Tabulátoral tagolt szöveges fájl"
        '
        'HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem
        '
        Me.HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem.Name = "HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem"
        Me.HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem.Text = "Husqvarna számla csv betöltése"
        '
        'LordaZoFájlBeolvasásaToolStripMenuItem
        '
        Me.LordaZoFájlBeolvasásaToolStripMenuItem.Name = "LordaZoFájlBeolvasásaToolStripMenuItem"
        Me.LordaZoFájlBeolvasásaToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.LordaZoFájlBeolvasásaToolStripMenuItem.Text = "LordaZo fájl beolvasása"
        Me.LordaZoFájlBeolvasásaToolStripMenuItem.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(1128, 544)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(8, 64)
        Me.Panel1.TabIndex = 56
        '
        'cmnu_NyomtatniCimkekSzama
        '
        Me.cmnu_NyomtatniCimkekSzama.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem, Me.EgyDarabCímkeToolStripMenuItem, Me.NeNyomtassonCímkétToolStripMenuItem})
        Me.cmnu_NyomtatniCimkekSzama.Name = "cmnu_NyomtatniCimkekSzama"
        Me.cmnu_NyomtatniCimkekSzama.Size = New System.Drawing.Size(293, 70)
        '
        'TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem
        '
        Me.TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem.Name = "TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem"
        Me.TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem.Text = "Tétel mennyiségével azonos számú címke"
        '
        'EgyDarabCímkeToolStripMenuItem
        '
        Me.EgyDarabCímkeToolStripMenuItem.Name = "EgyDarabCímkeToolStripMenuItem"
        Me.EgyDarabCímkeToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.EgyDarabCímkeToolStripMenuItem.Text = "Egy darab címke"
        '
        'NeNyomtassonCímkétToolStripMenuItem
        '
        Me.NeNyomtassonCímkétToolStripMenuItem.Name = "NeNyomtassonCímkétToolStripMenuItem"
        Me.NeNyomtassonCímkétToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.NeNyomtassonCímkétToolStripMenuItem.Text = "Ne nyomtasson címkét"
        '
        'frm_r_BevetelezesKiadas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1360, 634)
        Me.Controls.Add(Me.cmd_FelvitelOsszekapcsolasSzerint)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmd_NyomtatniCimkekSzama)
        Me.Controls.Add(Me.cmd_EladasiArazoForm)
        Me.Controls.Add(Me.cmd_TetelAzonositas)
        Me.Controls.Add(Me.cmd_ImportFilebol)
        Me.Controls.Add(Me.cmd_GyariSzamokmegadasa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmd_Vonalkoddal)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmd_MozgasRogzitese)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Torles)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lbl_GyariSzamokmegadasa)
        Me.Controls.Add(Me.lnk_TetelAzonositas)
        Me.Controls.Add(Me.Label3)
        Me.KeyPreview = True
        Me.Name = "frm_r_BevetelezesKiadas"
        Me.Text = "frm_r_BevetelezesKiadas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grp_Gyartas.ResumeLayout(False)
        Me.grp_Gyartas.PerformLayout()
        CType(Me.pct_GyartasiUtasitasSzama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grp_Bizonylat.ResumeLayout(False)
        Me.grp_Bizonylat.PerformLayout()
        Me.grp_MozgasParameterek.ResumeLayout(False)
        Me.grp_MozgasParameterek.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_ImportFilebol.ResumeLayout(False)
        Me.cmnu_NyomtatniCimkekSzama.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
