Partial Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grp_Arfolyamok = New System.Windows.Forms.GroupBox()
        Me.lbl_UgyfelArkategoriaja = New System.Windows.Forms.Label()
        Me.pnl_Csomagolas = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nud_CsomagokSzama = New System.Windows.Forms.NumericUpDown()
        Me.chk_Raklapos = New System.Windows.Forms.CheckBox()
        Me.lbl_ElolegVagyVegszamla = New System.Windows.Forms.Label()
        Me.cmb_ElolegVagyVegszamla = New System.Windows.Forms.ComboBox()
        Me.lnk_AlapertelmezettNyelv = New System.Windows.Forms.LinkLabel()
        Me.txt_Ugyfel = New System.Windows.Forms.TextBox()
        Me.lnk_ErvenyesNapokbanAjanlat = New System.Windows.Forms.LinkLabel()
        Me.lbl_PenzBank = New System.Windows.Forms.Label()
        Me.dtp_Hatarido = New System.Windows.Forms.DateTimePicker()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.lbl_Hatarido = New System.Windows.Forms.Label()
        Me.lbl_TeljesitesDatuma = New System.Windows.Forms.Label()
        Me.dtp_Kelt = New System.Windows.Forms.DateTimePicker()
        Me.dtp_TeljesitesDatuma = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Kelt = New System.Windows.Forms.Label()
        Me.lbl_Fizetesihatarido = New System.Windows.Forms.Label()
        Me.dtp_Ervenyes = New System.Windows.Forms.DateTimePicker()
        Me.dtp_FizetesiHatarido = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Ervenyes = New System.Windows.Forms.Label()
        Me.nud_FizetesiHatarido = New System.Windows.Forms.NumericUpDown()
        Me.chk_FizetesiHataridoTeljesitesDatumatol = New System.Windows.Forms.CheckBox()
        Me.lbl_FizetesiMod = New System.Windows.Forms.Label()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.cmb_NyelvMasodlagos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmb_NyelvElsodleges = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmd_TetelEgyelLe = New System.Windows.Forms.Button()
        Me.cmd_TetelEgyelfel = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grp_SzamlaTargya = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lnk_KapcsolattartokSzerkesztese = New System.Windows.Forms.LinkLabel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmb_Kapcsolattarto = New System.Windows.Forms.ComboBox()
        Me.grp_Rakodas = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnl_SzallitasKulsoPartner = New System.Windows.Forms.Panel()
        Me.pnl_SzallitasSajatEszkozzel = New System.Windows.Forms.Panel()
        Me.cmb_GepkocsiVezeto = New System.Windows.Forms.Label()
        Me.cmb_RakodasRendszam = New System.Windows.Forms.ComboBox()
        Me.cmb_RakodasGepkocsivezeto = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmb_RakodasIlletekes = New System.Windows.Forms.ComboBox()
        Me.rdo_SzallitasKulsoPartner = New System.Windows.Forms.RadioButton()
        Me.rdo_SzallitasSajatEszkozzel = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lnk_EdiKodMiEz = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_SzallEDIkod = New System.Windows.Forms.TextBox()
        Me.txt_SzallNev = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lnk_NemkellSzallitasiCim = New System.Windows.Forms.LinkLabel()
        Me.txt_SzallCim = New System.Windows.Forms.TextBox()
        Me.cmb_SzallIrszam = New System.Windows.Forms.ComboBox()
        Me.cmb_SzallHelyseg = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmb_SzallOrszag = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_SzallitasiCim = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txt_AdatatadoFileNeveVagyUrl = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txt_BizonylatMegjegyzes = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmb_UgyfelSzerzodese = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtp_VevoiRendelesDatuma = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_VevoirendelesSorszama = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.grp_CsatoltDokumentumok = New System.Windows.Forms.GroupBox()
        Me.lnk_CsatoltFileEltavolit = New System.Windows.Forms.LinkLabel()
        Me.chk_DokumentumokIktatsaDokumentumkezelobe = New System.Windows.Forms.CheckBox()
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba = New System.Windows.Forms.CheckBox()
        Me.lnk_Csatol = New System.Windows.Forms.LinkLabel()
        Me.lbl_CsatoltFileok = New System.Windows.Forms.Label()
        Me.lst_CsatoltFajlok = New System.Windows.Forms.ListBox()
        Me.tp_NavZaradek = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_CsakSzamlaEsetenKellKitolteni = New System.Windows.Forms.Label()
        Me.lnk_NAV_ZaradekAtnezve = New System.Windows.Forms.LinkLabel()
        Me.chk_NAV_ZaradekAtnezve = New System.Windows.Forms.CheckBox()
        Me.tc_NavZaradekReszletek = New System.Windows.Forms.TabControl()
        Me.tp_NavZaradek_Altaanos = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chk_NAV_beszallokartya = New System.Windows.Forms.CheckBox()
        Me.lnk_NAV_kulonb_szer_szab = New System.Windows.Forms.LinkLabel()
        Me.pnl_NAV_beszallokartya = New System.Windows.Forms.Panel()
        Me.txt_NAV_uticel = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txt_NAV_kedv_neve = New System.Windows.Forms.TextBox()
        Me.txt_NAV_jaratszam = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmb_NAV_kulonb_szer_szab = New System.Windows.Forms.ComboBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nud_NAV_rezsicsokkentes = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nud_NAV_betet_dij = New System.Windows.Forms.NumericUpDown()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.tp_NAV_TermekdijAtvallalas = New System.Windows.Forms.TabPage()
        Me.pnl_NAV_TermekdijAtvallalas = New System.Windows.Forms.Panel()
        Me.txt_NAV_vissz_igeny_szla = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lnk_NAV_bekezdes_alpontja = New System.Windows.Forms.LinkLabel()
        Me.lnk_NAV_bekezdes_pontja = New System.Windows.Forms.LinkLabel()
        Me.txt_NAV_ahk = New System.Windows.Forms.TextBox()
        Me.nud_NAV_ahk = New System.Windows.Forms.Label()
        Me.chk_NAV_neta = New System.Windows.Forms.CheckBox()
        Me.pnl_NAV_csomszer_forg_hoz = New System.Windows.Forms.Panel()
        Me.txt_NAV_iktatott_idoszak = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chk_NAV_vevo_nem_fizet = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chk_NAV_reszenkent_forg_hoz = New System.Windows.Forms.CheckBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nud_NAV_termek_dij = New System.Windows.Forms.NumericUpDown()
        Me.chk_NAV_csomszer_forg_hoz = New System.Windows.Forms.CheckBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_energia_ado = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_reklam_papir = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt_NAV_kotelezett_adoszama = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt_NAV_kotelezett_neve = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.dtp_NAV_vissz_igeny_szla_kelte = New System.Windows.Forms.DateTimePicker()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_termdij_osszeg = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_NAV_kt = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_NAV_csk = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_NAV_bekezdes_alpontja = New System.Windows.Forms.TextBox()
        Me.txt_NAV_bekezdes_pontja = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_termekdij_szlas_atvallalas = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chk_NAV_TermekdijAtvallalas = New System.Windows.Forms.CheckBox()
        Me.tp_NAV_Jovedeki = New System.Windows.Forms.TabPage()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_csomagk_jovedeki_ado = New System.Windows.Forms.NumericUpDown()
        Me.nud_NAV_import_vamtarifa = New System.Windows.Forms.CheckBox()
        Me.chk_NAV_jov_eng_keresk_szla = New System.Windows.Forms.CheckBox()
        Me.pnl_NAV_jov_eng_ker = New System.Windows.Forms.Panel()
        Me.txt_NAV_vevo_szam = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_NAV_eng_szam = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chk_NAV_jov_eng_ker = New System.Windows.Forms.CheckBox()
        Me.pnl_NAV_gazolaj_beszerz = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas = New System.Windows.Forms.NumericUpDown()
        Me.txt_NAV_gazolaj_beszerz_rendszam = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chk_NAV_gazolaj_beszerz = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.nud_NAV_eng_import_ado = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chk_NAV_jovedeki_vamtarifa = New System.Windows.Forms.CheckBox()
        Me.tp_egyedimezo = New System.Windows.Forms.TabPage()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.txt_KovetkezoSorszam = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.cmd_BizonylatElonezet = New System.Windows.Forms.Button()
        Me.cmd_GyariSzamokMegadasa = New System.Windows.Forms.Button()
        Me.cmd_KedvezmenysorFelvitele = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_AdattorloKodok = New System.Windows.Forms.Button()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmnu_TetelModosit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TételMódosításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NAVAdatszolgáltatásParamétereiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cnmu_TetelekFelvitele = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BizonylatrólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoglalásbólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VonalkóddalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzövegesFájlbólToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunkalaprólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisSorDuplázásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeszerzésreFeladottTételekbőlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnl_Gombelvalaszto = New System.Windows.Forms.Panel()
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama = New most.usr_ArfolyamBeviteliMezo()
        Me.Usr_ArfolyamBeviteliMezo_KV = New most.usr_ArfolyamBeviteliMezo()
        Me.Usr_ArfolyamBeviteliMezo_HUF = New most.usr_ArfolyamBeviteliMezo()
        Me.cmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.ugrd_Tetelek = New most.usr_datagridview_egyszeru()
        Me.usr_RichTextBox1 = New most.usr_RichTextBox()
        Me.Usr_BizonylatTargya = New most.usr_RichTextBox()
        Me.UsrCmb_SzallitasKulsoPartner = New most.usr_ComboKeresovel()
        Me.UsrCmb_Megrendelo = New most.usr_ComboKeresovel()
        Me.Usr_Info_label_Szerzodesek = New most.usr_Info_label()
        Me.Usr_NAV_kotelezett_cime = New most.usr_NAV_Cimpanel()
        Me.Usr_EgyediMezok1 = New most.usr_EgyediMezok()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_Arfolyamok.SuspendLayout()
        Me.pnl_Csomagolas.SuspendLayout()
        CType(Me.nud_CsomagokSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_FizetesiHatarido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grp_SzamlaTargya.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.grp_Rakodas.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnl_SzallitasKulsoPartner.SuspendLayout()
        Me.pnl_SzallitasSajatEszkozzel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.grp_CsatoltDokumentumok.SuspendLayout()
        Me.tp_NavZaradek.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tc_NavZaradekReszletek.SuspendLayout()
        Me.tp_NavZaradek_Altaanos.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnl_NAV_beszallokartya.SuspendLayout()
        CType(Me.nud_NAV_rezsicsokkentes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_betet_dij, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_NAV_TermekdijAtvallalas.SuspendLayout()
        Me.pnl_NAV_TermekdijAtvallalas.SuspendLayout()
        Me.pnl_NAV_csomszer_forg_hoz.SuspendLayout()
        CType(Me.nud_NAV_termek_dij, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_energia_ado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_reklam_papir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_termdij_osszeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_termekdij_szlas_atvallalas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_NAV_Jovedeki.SuspendLayout()
        CType(Me.nud_NAV_csomagk_jovedeki_ado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_NAV_jov_eng_ker.SuspendLayout()
        Me.pnl_NAV_gazolaj_beszerz.SuspendLayout()
        CType(Me.nud_NAV_gazolaj_beszerz_km_ora_allas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NAV_eng_import_ado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_egyedimezo.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_TetelModosit.SuspendLayout()
        Me.cnmu_TetelekFelvitele.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.tp_NavZaradek)
        Me.TabControl1.Controls.Add(Me.tp_egyedimezo)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1503, 686)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1495, 660)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1463, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fejléc adatok"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Usr_ArfolyamForintosSzamlaEurArfolyama)
        Me.Panel1.Controls.Add(Me.grp_Arfolyamok)
        Me.Panel1.Controls.Add(Me.lbl_UgyfelArkategoriaja)
        Me.Panel1.Controls.Add(Me.pnl_Csomagolas)
        Me.Panel1.Controls.Add(Me.lbl_ElolegVagyVegszamla)
        Me.Panel1.Controls.Add(Me.cmb_ElolegVagyVegszamla)
        Me.Panel1.Controls.Add(Me.lnk_AlapertelmezettNyelv)
        Me.Panel1.Controls.Add(Me.cmb_Ugyfel)
        Me.Panel1.Controls.Add(Me.txt_Ugyfel)
        Me.Panel1.Controls.Add(Me.lnk_ErvenyesNapokbanAjanlat)
        Me.Panel1.Controls.Add(Me.lbl_PenzBank)
        Me.Panel1.Controls.Add(Me.dtp_Hatarido)
        Me.Panel1.Controls.Add(Me.cmb_Penznem)
        Me.Panel1.Controls.Add(Me.lbl_Hatarido)
        Me.Panel1.Controls.Add(Me.lbl_TeljesitesDatuma)
        Me.Panel1.Controls.Add(Me.dtp_Kelt)
        Me.Panel1.Controls.Add(Me.dtp_TeljesitesDatuma)
        Me.Panel1.Controls.Add(Me.lbl_Kelt)
        Me.Panel1.Controls.Add(Me.lbl_Fizetesihatarido)
        Me.Panel1.Controls.Add(Me.dtp_Ervenyes)
        Me.Panel1.Controls.Add(Me.dtp_FizetesiHatarido)
        Me.Panel1.Controls.Add(Me.lbl_Ervenyes)
        Me.Panel1.Controls.Add(Me.nud_FizetesiHatarido)
        Me.Panel1.Controls.Add(Me.chk_FizetesiHataridoTeljesitesDatumatol)
        Me.Panel1.Controls.Add(Me.lbl_FizetesiMod)
        Me.Panel1.Controls.Add(Me.cmb_FizetesiMod)
        Me.Panel1.Controls.Add(Me.cmb_NyelvMasodlagos)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmb_NyelvElsodleges)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1457, 133)
        Me.Panel1.TabIndex = 31
        '
        'grp_Arfolyamok
        '
        Me.grp_Arfolyamok.Controls.Add(Me.Usr_ArfolyamBeviteliMezo_KV)
        Me.grp_Arfolyamok.Controls.Add(Me.Usr_ArfolyamBeviteliMezo_HUF)
        Me.grp_Arfolyamok.Location = New System.Drawing.Point(1112, 8)
        Me.grp_Arfolyamok.Name = "grp_Arfolyamok"
        Me.grp_Arfolyamok.Size = New System.Drawing.Size(160, 112)
        Me.grp_Arfolyamok.TabIndex = 39
        Me.grp_Arfolyamok.TabStop = False
        Me.grp_Arfolyamok.Text = "Árfolyam"
        '
        'lbl_UgyfelArkategoriaja
        '
        Me.lbl_UgyfelArkategoriaja.Image = CType(resources.GetObject("lbl_UgyfelArkategoriaja.Image"), System.Drawing.Image)
        Me.lbl_UgyfelArkategoriaja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_UgyfelArkategoriaja.Location = New System.Drawing.Point(8, 104)
        Me.lbl_UgyfelArkategoriaja.Name = "lbl_UgyfelArkategoriaja"
        Me.lbl_UgyfelArkategoriaja.Size = New System.Drawing.Size(352, 23)
        Me.lbl_UgyfelArkategoriaja.TabIndex = 36
        Me.lbl_UgyfelArkategoriaja.Text = "      lbl_UgyfelArkategoriaja"
        Me.lbl_UgyfelArkategoriaja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl_UgyfelArkategoriaja, "Ügyfélre beállított árkategória.")
        Me.lbl_UgyfelArkategoriaja.Visible = False
        '
        'pnl_Csomagolas
        '
        Me.pnl_Csomagolas.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Csomagolas.Controls.Add(Me.Label54)
        Me.pnl_Csomagolas.Controls.Add(Me.nud_CsomagokSzama)
        Me.pnl_Csomagolas.Controls.Add(Me.chk_Raklapos)
        Me.pnl_Csomagolas.Location = New System.Drawing.Point(1280, 16)
        Me.pnl_Csomagolas.Name = "pnl_Csomagolas"
        Me.pnl_Csomagolas.Size = New System.Drawing.Size(150, 104)
        Me.pnl_Csomagolas.TabIndex = 35
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label54.Location = New System.Drawing.Point(8, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(134, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Csomagok száma (db):"
        '
        'nud_CsomagokSzama
        '
        Me.nud_CsomagokSzama.Location = New System.Drawing.Point(8, 24)
        Me.nud_CsomagokSzama.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nud_CsomagokSzama.Name = "nud_CsomagokSzama"
        Me.nud_CsomagokSzama.Size = New System.Drawing.Size(128, 20)
        Me.nud_CsomagokSzama.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nud_CsomagokSzama, "A termékek becsomagolása, postázása ennyi dobozban történik.")
        Me.nud_CsomagokSzama.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'chk_Raklapos
        '
        Me.chk_Raklapos.AutoSize = True
        Me.chk_Raklapos.Checked = True
        Me.chk_Raklapos.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Raklapos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_Raklapos.Location = New System.Drawing.Point(8, 56)
        Me.chk_Raklapos.Name = "chk_Raklapos"
        Me.chk_Raklapos.Size = New System.Drawing.Size(79, 17)
        Me.chk_Raklapos.TabIndex = 0
        Me.chk_Raklapos.Text = "Raklapos"
        Me.ToolTip1.SetToolTip(Me.chk_Raklapos, "Raklapos csomagolás esetén bejelölendő.")
        Me.chk_Raklapos.UseVisualStyleBackColor = True
        '
        'lbl_ElolegVagyVegszamla
        '
        Me.lbl_ElolegVagyVegszamla.AutoSize = True
        Me.lbl_ElolegVagyVegszamla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_ElolegVagyVegszamla.Location = New System.Drawing.Point(949, 8)
        Me.lbl_ElolegVagyVegszamla.Name = "lbl_ElolegVagyVegszamla"
        Me.lbl_ElolegVagyVegszamla.Size = New System.Drawing.Size(140, 13)
        Me.lbl_ElolegVagyVegszamla.TabIndex = 32
        Me.lbl_ElolegVagyVegszamla.Text = "Előleg vagy végszámla:"
        Me.lbl_ElolegVagyVegszamla.Visible = False
        '
        'cmb_ElolegVagyVegszamla
        '
        Me.cmb_ElolegVagyVegszamla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ElolegVagyVegszamla.FormattingEnabled = True
        Me.cmb_ElolegVagyVegszamla.Location = New System.Drawing.Point(949, 24)
        Me.cmb_ElolegVagyVegszamla.Name = "cmb_ElolegVagyVegszamla"
        Me.cmb_ElolegVagyVegszamla.Size = New System.Drawing.Size(152, 21)
        Me.cmb_ElolegVagyVegszamla.TabIndex = 33
        Me.cmb_ElolegVagyVegszamla.Visible = False
        '
        'lnk_AlapertelmezettNyelv
        '
        Me.lnk_AlapertelmezettNyelv.AutoSize = True
        Me.lnk_AlapertelmezettNyelv.Location = New System.Drawing.Point(949, 96)
        Me.lnk_AlapertelmezettNyelv.Name = "lnk_AlapertelmezettNyelv"
        Me.lnk_AlapertelmezettNyelv.Size = New System.Drawing.Size(79, 13)
        Me.lnk_AlapertelmezettNyelv.TabIndex = 31
        Me.lnk_AlapertelmezettNyelv.TabStop = True
        Me.lnk_AlapertelmezettNyelv.Text = "Alapértelmezett"
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettNyelv, "Nyelvi beállítás rögzítése ehhez a tömbhöz.")
        '
        'txt_Ugyfel
        '
        Me.txt_Ugyfel.Location = New System.Drawing.Point(8, 48)
        Me.txt_Ugyfel.Multiline = True
        Me.txt_Ugyfel.Name = "txt_Ugyfel"
        Me.txt_Ugyfel.ReadOnly = True
        Me.txt_Ugyfel.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Ugyfel.Size = New System.Drawing.Size(352, 56)
        Me.txt_Ugyfel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_Ugyfel, "Kiválasztott ügyfél adatai, duplakattintással módosítható.")
        '
        'lnk_ErvenyesNapokbanAjanlat
        '
        Me.lnk_ErvenyesNapokbanAjanlat.AutoSize = True
        Me.lnk_ErvenyesNapokbanAjanlat.Location = New System.Drawing.Point(485, 94)
        Me.lnk_ErvenyesNapokbanAjanlat.Name = "lnk_ErvenyesNapokbanAjanlat"
        Me.lnk_ErvenyesNapokbanAjanlat.Size = New System.Drawing.Size(102, 13)
        Me.lnk_ErvenyesNapokbanAjanlat.TabIndex = 29
        Me.lnk_ErvenyesNapokbanAjanlat.TabStop = True
        Me.lnk_ErvenyesNapokbanAjanlat.Text = "Érvényes napokban"
        Me.ToolTip1.SetToolTip(Me.lnk_ErvenyesNapokbanAjanlat, "Ajánlat alapértelmezett érvényességi határideje napokban.")
        '
        'lbl_PenzBank
        '
        Me.lbl_PenzBank.AutoSize = True
        Me.lbl_PenzBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_PenzBank.Location = New System.Drawing.Point(381, 8)
        Me.lbl_PenzBank.Name = "lbl_PenzBank"
        Me.lbl_PenzBank.Size = New System.Drawing.Size(185, 13)
        Me.lbl_PenzBank.TabIndex = 4
        Me.lbl_PenzBank.Text = "Pénznem és bank kiválasztása:"
        '
        'dtp_Hatarido
        '
        Me.dtp_Hatarido.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Hatarido.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Hatarido.Location = New System.Drawing.Point(381, 72)
        Me.dtp_Hatarido.Name = "dtp_Hatarido"
        Me.dtp_Hatarido.Size = New System.Drawing.Size(96, 20)
        Me.dtp_Hatarido.TabIndex = 28
        Me.dtp_Hatarido.Visible = False
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(381, 24)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(256, 21)
        Me.cmb_Penznem.TabIndex = 5
        '
        'lbl_Hatarido
        '
        Me.lbl_Hatarido.AutoSize = True
        Me.lbl_Hatarido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Hatarido.Location = New System.Drawing.Point(381, 56)
        Me.lbl_Hatarido.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_Hatarido.Name = "lbl_Hatarido"
        Me.lbl_Hatarido.Size = New System.Drawing.Size(59, 13)
        Me.lbl_Hatarido.TabIndex = 27
        Me.lbl_Hatarido.Text = "Határidő:"
        Me.lbl_Hatarido.Visible = False
        '
        'lbl_TeljesitesDatuma
        '
        Me.lbl_TeljesitesDatuma.AutoSize = True
        Me.lbl_TeljesitesDatuma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TeljesitesDatuma.Location = New System.Drawing.Point(525, 56)
        Me.lbl_TeljesitesDatuma.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_TeljesitesDatuma.Name = "lbl_TeljesitesDatuma"
        Me.lbl_TeljesitesDatuma.Size = New System.Drawing.Size(67, 13)
        Me.lbl_TeljesitesDatuma.TabIndex = 6
        Me.lbl_TeljesitesDatuma.Text = "Teljesítés:"
        '
        'dtp_Kelt
        '
        Me.dtp_Kelt.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Kelt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Kelt.Location = New System.Drawing.Point(645, 72)
        Me.dtp_Kelt.Name = "dtp_Kelt"
        Me.dtp_Kelt.Size = New System.Drawing.Size(112, 20)
        Me.dtp_Kelt.TabIndex = 24
        '
        'dtp_TeljesitesDatuma
        '
        Me.dtp_TeljesitesDatuma.CustomFormat = "yyyy.MM.dd"
        Me.dtp_TeljesitesDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_TeljesitesDatuma.Location = New System.Drawing.Point(525, 72)
        Me.dtp_TeljesitesDatuma.Name = "dtp_TeljesitesDatuma"
        Me.dtp_TeljesitesDatuma.Size = New System.Drawing.Size(112, 20)
        Me.dtp_TeljesitesDatuma.TabIndex = 7
        '
        'lbl_Kelt
        '
        Me.lbl_Kelt.AutoSize = True
        Me.lbl_Kelt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Kelt.Location = New System.Drawing.Point(645, 56)
        Me.lbl_Kelt.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_Kelt.Name = "lbl_Kelt"
        Me.lbl_Kelt.Size = New System.Drawing.Size(33, 13)
        Me.lbl_Kelt.TabIndex = 23
        Me.lbl_Kelt.Text = "Kelt:"
        '
        'lbl_Fizetesihatarido
        '
        Me.lbl_Fizetesihatarido.AutoSize = True
        Me.lbl_Fizetesihatarido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Fizetesihatarido.Location = New System.Drawing.Point(765, 56)
        Me.lbl_Fizetesihatarido.Name = "lbl_Fizetesihatarido"
        Me.lbl_Fizetesihatarido.Size = New System.Drawing.Size(104, 13)
        Me.lbl_Fizetesihatarido.TabIndex = 8
        Me.lbl_Fizetesihatarido.Text = "Fizetési határidő:"
        '
        'dtp_Ervenyes
        '
        Me.dtp_Ervenyes.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Ervenyes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Ervenyes.Location = New System.Drawing.Point(485, 72)
        Me.dtp_Ervenyes.Name = "dtp_Ervenyes"
        Me.dtp_Ervenyes.Size = New System.Drawing.Size(96, 20)
        Me.dtp_Ervenyes.TabIndex = 22
        '
        'dtp_FizetesiHatarido
        '
        Me.dtp_FizetesiHatarido.CustomFormat = "yyyy.MM.dd"
        Me.dtp_FizetesiHatarido.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_FizetesiHatarido.Location = New System.Drawing.Point(821, 72)
        Me.dtp_FizetesiHatarido.Name = "dtp_FizetesiHatarido"
        Me.dtp_FizetesiHatarido.Size = New System.Drawing.Size(112, 20)
        Me.dtp_FizetesiHatarido.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.dtp_FizetesiHatarido, "Fizetési határodó eddig a napig.")
        '
        'lbl_Ervenyes
        '
        Me.lbl_Ervenyes.AutoSize = True
        Me.lbl_Ervenyes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ervenyes.Location = New System.Drawing.Point(485, 56)
        Me.lbl_Ervenyes.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_Ervenyes.Name = "lbl_Ervenyes"
        Me.lbl_Ervenyes.Size = New System.Drawing.Size(63, 13)
        Me.lbl_Ervenyes.TabIndex = 21
        Me.lbl_Ervenyes.Text = "Érvényes:"
        '
        'nud_FizetesiHatarido
        '
        Me.nud_FizetesiHatarido.Location = New System.Drawing.Point(765, 72)
        Me.nud_FizetesiHatarido.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud_FizetesiHatarido.Name = "nud_FizetesiHatarido"
        Me.nud_FizetesiHatarido.Size = New System.Drawing.Size(48, 20)
        Me.nud_FizetesiHatarido.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.nud_FizetesiHatarido, "Fizetési határidő napokban.")
        '
        'chk_FizetesiHataridoTeljesitesDatumatol
        '
        Me.chk_FizetesiHataridoTeljesitesDatumatol.AutoSize = True
        Me.chk_FizetesiHataridoTeljesitesDatumatol.Location = New System.Drawing.Point(765, 96)
        Me.chk_FizetesiHataridoTeljesitesDatumatol.Name = "chk_FizetesiHataridoTeljesitesDatumatol"
        Me.chk_FizetesiHataridoTeljesitesDatumatol.Size = New System.Drawing.Size(121, 17)
        Me.chk_FizetesiHataridoTeljesitesDatumatol.TabIndex = 11
        Me.chk_FizetesiHataridoTeljesitesDatumatol.Text = "Teljesítés dátumától"
        Me.ToolTip1.SetToolTip(Me.chk_FizetesiHataridoTeljesitesDatumatol, "A fizetési határidőt ne a kel, hanem a teljesítés napjától számolja.")
        Me.chk_FizetesiHataridoTeljesitesDatumatol.UseVisualStyleBackColor = True
        '
        'lbl_FizetesiMod
        '
        Me.lbl_FizetesiMod.AutoSize = True
        Me.lbl_FizetesiMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_FizetesiMod.Location = New System.Drawing.Point(773, 8)
        Me.lbl_FizetesiMod.Name = "lbl_FizetesiMod"
        Me.lbl_FizetesiMod.Size = New System.Drawing.Size(81, 13)
        Me.lbl_FizetesiMod.TabIndex = 12
        Me.lbl_FizetesiMod.Text = "Fizetési mód:"
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(773, 24)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(160, 21)
        Me.cmb_FizetesiMod.TabIndex = 13
        '
        'cmb_NyelvMasodlagos
        '
        Me.cmb_NyelvMasodlagos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NyelvMasodlagos.FormattingEnabled = True
        Me.cmb_NyelvMasodlagos.Location = New System.Drawing.Point(1031, 72)
        Me.cmb_NyelvMasodlagos.Name = "cmb_NyelvMasodlagos"
        Me.cmb_NyelvMasodlagos.Size = New System.Drawing.Size(70, 21)
        Me.cmb_NyelvMasodlagos.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(946, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Nyelv:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1031, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Másodlagos:"
        '
        'cmb_NyelvElsodleges
        '
        Me.cmb_NyelvElsodleges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NyelvElsodleges.FormattingEnabled = True
        Me.cmb_NyelvElsodleges.Location = New System.Drawing.Point(949, 72)
        Me.cmb_NyelvElsodleges.Name = "cmb_NyelvElsodleges"
        Me.cmb_NyelvElsodleges.Size = New System.Drawing.Size(72, 21)
        Me.cmb_NyelvElsodleges.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ugrd_Tetelek)
        Me.GroupBox2.Controls.Add(Me.cmd_TetelEgyelLe)
        Me.GroupBox2.Controls.Add(Me.cmd_TetelEgyelfel)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1463, 477)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tételek"
        '
        'cmd_TetelEgyelLe
        '
        Me.cmd_TetelEgyelLe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelEgyelLe.Image = CType(resources.GetObject("cmd_TetelEgyelLe.Image"), System.Drawing.Image)
        Me.cmd_TetelEgyelLe.Location = New System.Drawing.Point(1411, 421)
        Me.cmd_TetelEgyelLe.Name = "cmd_TetelEgyelLe"
        Me.cmd_TetelEgyelLe.Size = New System.Drawing.Size(40, 40)
        Me.cmd_TetelEgyelLe.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmd_TetelEgyelLe, "Egy sorral lejjebb.")
        Me.cmd_TetelEgyelLe.UseVisualStyleBackColor = True
        '
        'cmd_TetelEgyelfel
        '
        Me.cmd_TetelEgyelfel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelEgyelfel.Image = CType(resources.GetObject("cmd_TetelEgyelfel.Image"), System.Drawing.Image)
        Me.cmd_TetelEgyelfel.Location = New System.Drawing.Point(1411, 24)
        Me.cmd_TetelEgyelfel.Name = "cmd_TetelEgyelfel"
        Me.cmd_TetelEgyelfel.Size = New System.Drawing.Size(40, 40)
        Me.cmd_TetelEgyelfel.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmd_TetelEgyelfel, "Egy sorral feljebb.")
        Me.cmd_TetelEgyelfel.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.grp_SzamlaTargya)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1495, 660)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Bizonylat fejléc és záró szöveg"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.usr_RichTextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1284, 461)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bizonylatzáró szöveg"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 437)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Ez a szöveg lesz kinyomtatva a tételek alá."
        '
        'grp_SzamlaTargya
        '
        Me.grp_SzamlaTargya.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_SzamlaTargya.Controls.Add(Me.Label4)
        Me.grp_SzamlaTargya.Controls.Add(Me.Usr_BizonylatTargya)
        Me.grp_SzamlaTargya.Location = New System.Drawing.Point(16, 16)
        Me.grp_SzamlaTargya.Name = "grp_SzamlaTargya"
        Me.grp_SzamlaTargya.Size = New System.Drawing.Size(1280, 160)
        Me.grp_SzamlaTargya.TabIndex = 5
        Me.grp_SzamlaTargya.TabStop = False
        Me.grp_SzamlaTargya.Text = "Fejléc szöveg"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(346, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Ez a szöveg a számla kibocsátó és vevő négyzet alatt lesz kinyomtatva."
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.grp_Rakodas)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1495, 660)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Szállítás és kapcsolat"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.lnk_KapcsolattartokSzerkesztese)
        Me.GroupBox8.Controls.Add(Me.Label58)
        Me.GroupBox8.Controls.Add(Me.cmb_Kapcsolattarto)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 552)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1472, 100)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Kapcsolattartó"
        '
        'lnk_KapcsolattartokSzerkesztese
        '
        Me.lnk_KapcsolattartokSzerkesztese.Location = New System.Drawing.Point(208, 72)
        Me.lnk_KapcsolattartokSzerkesztese.Name = "lnk_KapcsolattartokSzerkesztese"
        Me.lnk_KapcsolattartokSzerkesztese.Size = New System.Drawing.Size(201, 16)
        Me.lnk_KapcsolattartokSzerkesztese.TabIndex = 2
        Me.lnk_KapcsolattartokSzerkesztese.TabStop = True
        Me.lnk_KapcsolattartokSzerkesztese.Text = "Kapcsolattartók szerkesztése"
        Me.lnk_KapcsolattartokSzerkesztese.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(24, 32)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(105, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Kapcsolattartó neve:"
        '
        'cmb_Kapcsolattarto
        '
        Me.cmb_Kapcsolattarto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Kapcsolattarto.FormattingEnabled = True
        Me.cmb_Kapcsolattarto.Items.AddRange(New Object() {" Mindegy"})
        Me.cmb_Kapcsolattarto.Location = New System.Drawing.Point(24, 48)
        Me.cmb_Kapcsolattarto.Name = "cmb_Kapcsolattarto"
        Me.cmb_Kapcsolattarto.Size = New System.Drawing.Size(384, 21)
        Me.cmb_Kapcsolattarto.TabIndex = 0
        '
        'grp_Rakodas
        '
        Me.grp_Rakodas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Rakodas.Controls.Add(Me.Panel3)
        Me.grp_Rakodas.Location = New System.Drawing.Point(8, 320)
        Me.grp_Rakodas.Name = "grp_Rakodas"
        Me.grp_Rakodas.Size = New System.Drawing.Size(1472, 223)
        Me.grp_Rakodas.TabIndex = 1
        Me.grp_Rakodas.TabStop = False
        Me.grp_Rakodas.Text = "Rakodás és szállítás"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.pnl_SzallitasKulsoPartner)
        Me.Panel3.Controls.Add(Me.pnl_SzallitasSajatEszkozzel)
        Me.Panel3.Controls.Add(Me.rdo_SzallitasKulsoPartner)
        Me.Panel3.Controls.Add(Me.rdo_SzallitasSajatEszkozzel)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1466, 204)
        Me.Panel3.TabIndex = 6
        '
        'pnl_SzallitasKulsoPartner
        '
        Me.pnl_SzallitasKulsoPartner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_SzallitasKulsoPartner.Controls.Add(Me.UsrCmb_SzallitasKulsoPartner)
        Me.pnl_SzallitasKulsoPartner.Enabled = False
        Me.pnl_SzallitasKulsoPartner.Location = New System.Drawing.Point(35, 129)
        Me.pnl_SzallitasKulsoPartner.Name = "pnl_SzallitasKulsoPartner"
        Me.pnl_SzallitasKulsoPartner.Size = New System.Drawing.Size(1416, 50)
        Me.pnl_SzallitasKulsoPartner.TabIndex = 9
        '
        'pnl_SzallitasSajatEszkozzel
        '
        Me.pnl_SzallitasSajatEszkozzel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.cmb_GepkocsiVezeto)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.cmb_RakodasRendszam)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.cmb_RakodasGepkocsivezeto)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.Label5)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.Label21)
        Me.pnl_SzallitasSajatEszkozzel.Controls.Add(Me.cmb_RakodasIlletekes)
        Me.pnl_SzallitasSajatEszkozzel.Location = New System.Drawing.Point(35, 44)
        Me.pnl_SzallitasSajatEszkozzel.Name = "pnl_SzallitasSajatEszkozzel"
        Me.pnl_SzallitasSajatEszkozzel.Size = New System.Drawing.Size(1416, 45)
        Me.pnl_SzallitasSajatEszkozzel.TabIndex = 8
        '
        'cmb_GepkocsiVezeto
        '
        Me.cmb_GepkocsiVezeto.AutoSize = True
        Me.cmb_GepkocsiVezeto.Location = New System.Drawing.Point(3, 0)
        Me.cmb_GepkocsiVezeto.Name = "cmb_GepkocsiVezeto"
        Me.cmb_GepkocsiVezeto.Size = New System.Drawing.Size(84, 13)
        Me.cmb_GepkocsiVezeto.TabIndex = 1
        Me.cmb_GepkocsiVezeto.Text = "Gépkocsivezető"
        '
        'cmb_RakodasRendszam
        '
        Me.cmb_RakodasRendszam.FormattingEnabled = True
        Me.cmb_RakodasRendszam.Location = New System.Drawing.Point(395, 16)
        Me.cmb_RakodasRendszam.Name = "cmb_RakodasRendszam"
        Me.cmb_RakodasRendszam.Size = New System.Drawing.Size(384, 21)
        Me.cmb_RakodasRendszam.TabIndex = 2
        '
        'cmb_RakodasGepkocsivezeto
        '
        Me.cmb_RakodasGepkocsivezeto.FormattingEnabled = True
        Me.cmb_RakodasGepkocsivezeto.Location = New System.Drawing.Point(6, 16)
        Me.cmb_RakodasGepkocsivezeto.Name = "cmb_RakodasGepkocsivezeto"
        Me.cmb_RakodasGepkocsivezeto.Size = New System.Drawing.Size(384, 21)
        Me.cmb_RakodasGepkocsivezeto.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(395, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Rendszám:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(787, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(138, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Szállítás esetében illetékes:"
        '
        'cmb_RakodasIlletekes
        '
        Me.cmb_RakodasIlletekes.FormattingEnabled = True
        Me.cmb_RakodasIlletekes.Location = New System.Drawing.Point(787, 16)
        Me.cmb_RakodasIlletekes.Name = "cmb_RakodasIlletekes"
        Me.cmb_RakodasIlletekes.Size = New System.Drawing.Size(384, 21)
        Me.cmb_RakodasIlletekes.TabIndex = 4
        '
        'rdo_SzallitasKulsoPartner
        '
        Me.rdo_SzallitasKulsoPartner.AutoSize = True
        Me.rdo_SzallitasKulsoPartner.Location = New System.Drawing.Point(21, 106)
        Me.rdo_SzallitasKulsoPartner.Name = "rdo_SzallitasKulsoPartner"
        Me.rdo_SzallitasKulsoPartner.Size = New System.Drawing.Size(239, 17)
        Me.rdo_SzallitasKulsoPartner.TabIndex = 7
        Me.rdo_SzallitasKulsoPartner.Text = "Külső partner bevonásával történik a szállítás"
        Me.rdo_SzallitasKulsoPartner.UseVisualStyleBackColor = True
        '
        'rdo_SzallitasSajatEszkozzel
        '
        Me.rdo_SzallitasSajatEszkozzel.AutoSize = True
        Me.rdo_SzallitasSajatEszkozzel.Checked = True
        Me.rdo_SzallitasSajatEszkozzel.Location = New System.Drawing.Point(21, 21)
        Me.rdo_SzallitasSajatEszkozzel.Name = "rdo_SzallitasSajatEszkozzel"
        Me.rdo_SzallitasSajatEszkozzel.Size = New System.Drawing.Size(207, 17)
        Me.rdo_SzallitasSajatEszkozzel.TabIndex = 6
        Me.rdo_SzallitasSajatEszkozzel.TabStop = True
        Me.rdo_SzallitasSajatEszkozzel.Text = "Saját erőforrásokkal történik a szállítás"
        Me.rdo_SzallitasSajatEszkozzel.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.lnk_EdiKodMiEz)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txt_SzallEDIkod)
        Me.GroupBox4.Controls.Add(Me.txt_SzallNev)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.lnk_NemkellSzallitasiCim)
        Me.GroupBox4.Controls.Add(Me.txt_SzallCim)
        Me.GroupBox4.Controls.Add(Me.cmb_SzallIrszam)
        Me.GroupBox4.Controls.Add(Me.cmb_SzallHelyseg)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.cmb_SzallOrszag)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.cmb_SzallitasiCim)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1472, 304)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Szállítási cím"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(768, 232)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(424, 16)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Az itt megadott szállítási cím a bizonylaton a vevő neve alatt kerül kinyomtatásra" &
    "."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lnk_EdiKodMiEz
        '
        Me.lnk_EdiKodMiEz.AutoSize = True
        Me.lnk_EdiKodMiEz.Location = New System.Drawing.Point(72, 248)
        Me.lnk_EdiKodMiEz.Name = "lnk_EdiKodMiEz"
        Me.lnk_EdiKodMiEz.Size = New System.Drawing.Size(38, 13)
        Me.lnk_EdiKodMiEz.TabIndex = 42
        Me.lnk_EdiKodMiEz.TabStop = True
        Me.lnk_EdiKodMiEz.Text = "Mi ez?"
        Me.ToolTip1.SetToolTip(Me.lnk_EdiKodMiEz, "További információ az EDI kóddal kapcsolatban a weben.")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(24, 248)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "EDI kód:"
        '
        'txt_SzallEDIkod
        '
        Me.txt_SzallEDIkod.Location = New System.Drawing.Point(24, 264)
        Me.txt_SzallEDIkod.MaxLength = 50
        Me.txt_SzallEDIkod.Name = "txt_SzallEDIkod"
        Me.txt_SzallEDIkod.Size = New System.Drawing.Size(384, 20)
        Me.txt_SzallEDIkod.TabIndex = 7
        '
        'txt_SzallNev
        '
        Me.txt_SzallNev.Location = New System.Drawing.Point(416, 208)
        Me.txt_SzallNev.MaxLength = 50
        Me.txt_SzallNev.Name = "txt_SzallNev"
        Me.txt_SzallNev.Size = New System.Drawing.Size(384, 20)
        Me.txt_SzallNev.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(416, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Név:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(565, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "A szállítási címek ügyfelenként előre feltölthetőek a Törzsadatok / Ügyfelek / Mó" &
    "dosítás / Szállítási címek adatlapon."
        '
        'lnk_NemkellSzallitasiCim
        '
        Me.lnk_NemkellSzallitasiCim.AutoSize = True
        Me.lnk_NemkellSzallitasiCim.Location = New System.Drawing.Point(360, 32)
        Me.lnk_NemkellSzallitasiCim.Name = "lnk_NemkellSzallitasiCim"
        Me.lnk_NemkellSzallitasiCim.Size = New System.Drawing.Size(48, 13)
        Me.lnk_NemkellSzallitasiCim.TabIndex = 29
        Me.lnk_NemkellSzallitasiCim.TabStop = True
        Me.lnk_NemkellSzallitasiCim.Text = "Nem kell"
        Me.ToolTip1.SetToolTip(Me.lnk_NemkellSzallitasiCim, "Nem kell szállítási cím")
        '
        'txt_SzallCim
        '
        Me.txt_SzallCim.Location = New System.Drawing.Point(808, 208)
        Me.txt_SzallCim.MaxLength = 255
        Me.txt_SzallCim.Name = "txt_SzallCim"
        Me.txt_SzallCim.Size = New System.Drawing.Size(384, 20)
        Me.txt_SzallCim.TabIndex = 6
        '
        'cmb_SzallIrszam
        '
        Me.cmb_SzallIrszam.FormattingEnabled = True
        Me.cmb_SzallIrszam.Location = New System.Drawing.Point(24, 160)
        Me.cmb_SzallIrszam.MaxLength = 50
        Me.cmb_SzallIrszam.Name = "cmb_SzallIrszam"
        Me.cmb_SzallIrszam.Size = New System.Drawing.Size(152, 21)
        Me.cmb_SzallIrszam.TabIndex = 3
        '
        'cmb_SzallHelyseg
        '
        Me.cmb_SzallHelyseg.FormattingEnabled = True
        Me.cmb_SzallHelyseg.Location = New System.Drawing.Point(24, 208)
        Me.cmb_SzallHelyseg.MaxLength = 50
        Me.cmb_SzallHelyseg.Name = "cmb_SzallHelyseg"
        Me.cmb_SzallHelyseg.Size = New System.Drawing.Size(384, 21)
        Me.cmb_SzallHelyseg.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Irányítószám:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(808, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Cím:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Helység:"
        '
        'cmb_SzallOrszag
        '
        Me.cmb_SzallOrszag.FormattingEnabled = True
        Me.cmb_SzallOrszag.Location = New System.Drawing.Point(24, 112)
        Me.cmb_SzallOrszag.MaxLength = 50
        Me.cmb_SzallOrszag.Name = "cmb_SzallOrszag"
        Me.cmb_SzallOrszag.Size = New System.Drawing.Size(384, 21)
        Me.cmb_SzallOrszag.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Ország:"
        '
        'cmb_SzallitasiCim
        '
        Me.cmb_SzallitasiCim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_SzallitasiCim.FormattingEnabled = True
        Me.cmb_SzallitasiCim.Location = New System.Drawing.Point(24, 48)
        Me.cmb_SzallitasiCim.Name = "cmb_SzallitasiCim"
        Me.cmb_SzallitasiCim.Size = New System.Drawing.Size(384, 21)
        Me.cmb_SzallitasiCim.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Kiválasztás:"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1495, 660)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Rendelés, szerződés és egyéb"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.UsrCmb_Megrendelo)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 344)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1448, 80)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Megrendelő"
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.txt_AdatatadoFileNeveVagyUrl)
        Me.GroupBox7.Controls.Add(Me.Label59)
        Me.GroupBox7.Controls.Add(Me.Label57)
        Me.GroupBox7.Controls.Add(Me.Label56)
        Me.GroupBox7.Controls.Add(Me.txt_BizonylatMegjegyzes)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 432)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1158, 232)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Egyéb"
        '
        'txt_AdatatadoFileNeveVagyUrl
        '
        Me.txt_AdatatadoFileNeveVagyUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AdatatadoFileNeveVagyUrl.Location = New System.Drawing.Point(24, 192)
        Me.txt_AdatatadoFileNeveVagyUrl.Name = "txt_AdatatadoFileNeveVagyUrl"
        Me.txt_AdatatadoFileNeveVagyUrl.ReadOnly = True
        Me.txt_AdatatadoFileNeveVagyUrl.Size = New System.Drawing.Size(1118, 20)
        Me.txt_AdatatadoFileNeveVagyUrl.TabIndex = 4
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(24, 176)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(291, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Adatforrás hivatkozása (ha adatátvétellel készül a bizonylat):"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(24, 152)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(761, 13)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "Egyéb feljegyzés, amely a bizonylatra nem kerül nyomtatásra, de kereshető, visszan" &
    "lézhető Adatátadáskor futárnak ez a mező is átadásra kerül mint megjegyzés."
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(24, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(110, 13)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "Bizonylat megjegyzés:"
        '
        'txt_BizonylatMegjegyzes
        '
        Me.txt_BizonylatMegjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BizonylatMegjegyzes.Location = New System.Drawing.Point(24, 40)
        Me.txt_BizonylatMegjegyzes.Multiline = True
        Me.txt_BizonylatMegjegyzes.Name = "txt_BizonylatMegjegyzes"
        Me.txt_BizonylatMegjegyzes.Size = New System.Drawing.Size(1118, 104)
        Me.txt_BizonylatMegjegyzes.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Usr_Info_label_Szerzodesek)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.cmb_UgyfelSzerzodese)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 200)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1158, 136)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Szerződés adatai"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(24, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Szerződés száma:"
        '
        'cmb_UgyfelSzerzodese
        '
        Me.cmb_UgyfelSzerzodese.FormattingEnabled = True
        Me.cmb_UgyfelSzerzodese.Location = New System.Drawing.Point(24, 56)
        Me.cmb_UgyfelSzerzodese.MaxLength = 50
        Me.cmb_UgyfelSzerzodese.Name = "cmb_UgyfelSzerzodese"
        Me.cmb_UgyfelSzerzodese.Size = New System.Drawing.Size(304, 21)
        Me.cmb_UgyfelSzerzodese.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.dtp_VevoiRendelesDatuma)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txt_VevoirendelesSorszama)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1158, 176)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Rendelés adatai"
        '
        'dtp_VevoiRendelesDatuma
        '
        Me.dtp_VevoiRendelesDatuma.Checked = False
        Me.dtp_VevoiRendelesDatuma.CustomFormat = "yyyy.MM.dd"
        Me.dtp_VevoiRendelesDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_VevoiRendelesDatuma.Location = New System.Drawing.Point(24, 96)
        Me.dtp_VevoiRendelesDatuma.Name = "dtp_VevoiRendelesDatuma"
        Me.dtp_VevoiRendelesDatuma.ShowCheckBox = True
        Me.dtp_VevoiRendelesDatuma.Size = New System.Drawing.Size(128, 20)
        Me.dtp_VevoiRendelesDatuma.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.dtp_VevoiRendelesDatuma, "Vevői rendelés dátuma.")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Dátuma:"
        '
        'txt_VevoirendelesSorszama
        '
        Me.txt_VevoirendelesSorszama.Location = New System.Drawing.Point(24, 48)
        Me.txt_VevoirendelesSorszama.MaxLength = 50
        Me.txt_VevoirendelesSorszama.Name = "txt_VevoirendelesSorszama"
        Me.txt_VevoirendelesSorszama.Size = New System.Drawing.Size(304, 20)
        Me.txt_VevoirendelesSorszama.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_VevoirendelesSorszama, "vevői rendelés sorszáma a vevő oldalán.")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(127, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Vevői rendelés sorszáma:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(602, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Bizonylat kiállításához alapul vett bejövő vevői rendelés alapadatai. A bizonylato" &
    "n kinyomtatásra kerülnek a fejléc adatok alatt."
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.grp_CsatoltDokumentumok)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1495, 660)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Csatolt dokumentumok"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'grp_CsatoltDokumentumok
        '
        Me.grp_CsatoltDokumentumok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.lnk_CsatoltFileEltavolit)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.chk_DokumentumokIktatsaDokumentumkezelobe)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.chk_CsatoltDokumentumokKuldeseEszamlaba)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.lnk_Csatol)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.lbl_CsatoltFileok)
        Me.grp_CsatoltDokumentumok.Controls.Add(Me.lst_CsatoltFajlok)
        Me.grp_CsatoltDokumentumok.Location = New System.Drawing.Point(16, 16)
        Me.grp_CsatoltDokumentumok.Name = "grp_CsatoltDokumentumok"
        Me.grp_CsatoltDokumentumok.Size = New System.Drawing.Size(1460, 264)
        Me.grp_CsatoltDokumentumok.TabIndex = 0
        Me.grp_CsatoltDokumentumok.TabStop = False
        Me.grp_CsatoltDokumentumok.Text = "Csatolt dokumentumok"
        '
        'lnk_CsatoltFileEltavolit
        '
        Me.lnk_CsatoltFileEltavolit.Location = New System.Drawing.Point(88, 152)
        Me.lnk_CsatoltFileEltavolit.Name = "lnk_CsatoltFileEltavolit"
        Me.lnk_CsatoltFileEltavolit.Size = New System.Drawing.Size(48, 16)
        Me.lnk_CsatoltFileEltavolit.TabIndex = 5
        Me.lnk_CsatoltFileEltavolit.TabStop = True
        Me.lnk_CsatoltFileEltavolit.Text = "Eltávolít"
        Me.ToolTip1.SetToolTip(Me.lnk_CsatoltFileEltavolit, "Fájl törlése a listáról.")
        '
        'chk_DokumentumokIktatsaDokumentumkezelobe
        '
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.AutoSize = True
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.Location = New System.Drawing.Point(24, 224)
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.Name = "chk_DokumentumokIktatsaDokumentumkezelobe"
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.Size = New System.Drawing.Size(284, 17)
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.TabIndex = 4
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.Text = "Csatolt dokumentumok iktatása dokumentumkezelőbe."
        Me.chk_DokumentumokIktatsaDokumentumkezelobe.UseVisualStyleBackColor = True
        '
        'chk_CsatoltDokumentumokKuldeseEszamlaba
        '
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.AutoSize = True
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.Location = New System.Drawing.Point(24, 200)
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.Name = "chk_CsatoltDokumentumokKuldeseEszamlaba"
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.Size = New System.Drawing.Size(372, 17)
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.TabIndex = 3
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.Text = "Csatolt dokumentumok küldése eszámla  mellékletként (maximum 10MB). "
        Me.chk_CsatoltDokumentumokKuldeseEszamlaba.UseVisualStyleBackColor = True
        '
        'lnk_Csatol
        '
        Me.lnk_Csatol.Location = New System.Drawing.Point(24, 152)
        Me.lnk_Csatol.Name = "lnk_Csatol"
        Me.lnk_Csatol.Size = New System.Drawing.Size(56, 16)
        Me.lnk_Csatol.TabIndex = 2
        Me.lnk_Csatol.TabStop = True
        Me.lnk_Csatol.Text = "Csatol"
        Me.ToolTip1.SetToolTip(Me.lnk_Csatol, "Fájl csatolása")
        '
        'lbl_CsatoltFileok
        '
        Me.lbl_CsatoltFileok.AutoSize = True
        Me.lbl_CsatoltFileok.Location = New System.Drawing.Point(24, 32)
        Me.lbl_CsatoltFileok.Name = "lbl_CsatoltFileok"
        Me.lbl_CsatoltFileok.Size = New System.Drawing.Size(38, 13)
        Me.lbl_CsatoltFileok.TabIndex = 1
        Me.lbl_CsatoltFileok.Text = "Fájlok:"
        '
        'lst_CsatoltFajlok
        '
        Me.lst_CsatoltFajlok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_CsatoltFajlok.FormattingEnabled = True
        Me.lst_CsatoltFajlok.Location = New System.Drawing.Point(24, 48)
        Me.lst_CsatoltFajlok.Name = "lst_CsatoltFajlok"
        Me.lst_CsatoltFajlok.Size = New System.Drawing.Size(1412, 95)
        Me.lst_CsatoltFajlok.TabIndex = 0
        '
        'tp_NavZaradek
        '
        Me.tp_NavZaradek.Controls.Add(Me.Panel2)
        Me.tp_NavZaradek.Controls.Add(Me.tc_NavZaradekReszletek)
        Me.tp_NavZaradek.Location = New System.Drawing.Point(4, 22)
        Me.tp_NavZaradek.Name = "tp_NavZaradek"
        Me.tp_NavZaradek.Size = New System.Drawing.Size(1495, 660)
        Me.tp_NavZaradek.TabIndex = 5
        Me.tp_NavZaradek.Text = "NAV záradék"
        Me.tp_NavZaradek.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl_CsakSzamlaEsetenKellKitolteni)
        Me.Panel2.Controls.Add(Me.lnk_NAV_ZaradekAtnezve)
        Me.Panel2.Controls.Add(Me.chk_NAV_ZaradekAtnezve)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 612)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1495, 48)
        Me.Panel2.TabIndex = 23
        '
        'lbl_CsakSzamlaEsetenKellKitolteni
        '
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Location = New System.Drawing.Point(1187, 11)
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Name = "lbl_CsakSzamlaEsetenKellKitolteni"
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Size = New System.Drawing.Size(304, 24)
        Me.lbl_CsakSzamlaEsetenKellKitolteni.TabIndex = 23
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Text = "A NAV záradékot csak számla esetében kell kitölteni!"
        Me.lbl_CsakSzamlaEsetenKellKitolteni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_CsakSzamlaEsetenKellKitolteni.Visible = False
        '
        'lnk_NAV_ZaradekAtnezve
        '
        Me.lnk_NAV_ZaradekAtnezve.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_NAV_ZaradekAtnezve.AutoSize = True
        Me.lnk_NAV_ZaradekAtnezve.Location = New System.Drawing.Point(192, 16)
        Me.lnk_NAV_ZaradekAtnezve.Name = "lnk_NAV_ZaradekAtnezve"
        Me.lnk_NAV_ZaradekAtnezve.Size = New System.Drawing.Size(86, 13)
        Me.lnk_NAV_ZaradekAtnezve.TabIndex = 22
        Me.lnk_NAV_ZaradekAtnezve.TabStop = True
        Me.lnk_NAV_ZaradekAtnezve.Text = "Mindig ez legyen"
        Me.ToolTip1.SetToolTip(Me.lnk_NAV_ZaradekAtnezve, "Beállítás rögzítése, következő számlához azonos értékkel.")
        '
        'chk_NAV_ZaradekAtnezve
        '
        Me.chk_NAV_ZaradekAtnezve.AutoSize = True
        Me.chk_NAV_ZaradekAtnezve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_NAV_ZaradekAtnezve.Location = New System.Drawing.Point(16, 16)
        Me.chk_NAV_ZaradekAtnezve.Name = "chk_NAV_ZaradekAtnezve"
        Me.chk_NAV_ZaradekAtnezve.Size = New System.Drawing.Size(181, 17)
        Me.chk_NAV_ZaradekAtnezve.TabIndex = 6
        Me.chk_NAV_ZaradekAtnezve.Text = "Fenti paraméterek átnézve."
        Me.chk_NAV_ZaradekAtnezve.UseVisualStyleBackColor = True
        '
        'tc_NavZaradekReszletek
        '
        Me.tc_NavZaradekReszletek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc_NavZaradekReszletek.Controls.Add(Me.tp_NavZaradek_Altaanos)
        Me.tc_NavZaradekReszletek.Controls.Add(Me.tp_NAV_TermekdijAtvallalas)
        Me.tc_NavZaradekReszletek.Controls.Add(Me.tp_NAV_Jovedeki)
        Me.tc_NavZaradekReszletek.Location = New System.Drawing.Point(0, 0)
        Me.tc_NavZaradekReszletek.Name = "tc_NavZaradekReszletek"
        Me.tc_NavZaradekReszletek.SelectedIndex = 0
        Me.tc_NavZaradekReszletek.Size = New System.Drawing.Size(1495, 612)
        Me.tc_NavZaradekReszletek.TabIndex = 0
        '
        'tp_NavZaradek_Altaanos
        '
        Me.tp_NavZaradek_Altaanos.Controls.Add(Me.Panel4)
        Me.tp_NavZaradek_Altaanos.Location = New System.Drawing.Point(4, 22)
        Me.tp_NavZaradek_Altaanos.Name = "tp_NavZaradek_Altaanos"
        Me.tp_NavZaradek_Altaanos.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_NavZaradek_Altaanos.Size = New System.Drawing.Size(1487, 586)
        Me.tp_NavZaradek_Altaanos.TabIndex = 0
        Me.tp_NavZaradek_Altaanos.Text = "Általános"
        Me.tp_NavZaradek_Altaanos.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.chk_NAV_beszallokartya)
        Me.Panel4.Controls.Add(Me.lnk_NAV_kulonb_szer_szab)
        Me.Panel4.Controls.Add(Me.pnl_NAV_beszallokartya)
        Me.Panel4.Controls.Add(Me.cmb_NAV_kulonb_szer_szab)
        Me.Panel4.Controls.Add(Me.TextBox14)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.nud_NAV_rezsicsokkentes)
        Me.Panel4.Controls.Add(Me.Label47)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.nud_NAV_betet_dij)
        Me.Panel4.Controls.Add(Me.TextBox13)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1481, 580)
        Me.Panel4.TabIndex = 22
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(190, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Különbözet szerinti szabályozás:"
        '
        'chk_NAV_beszallokartya
        '
        Me.chk_NAV_beszallokartya.AutoSize = True
        Me.chk_NAV_beszallokartya.Location = New System.Drawing.Point(13, 193)
        Me.chk_NAV_beszallokartya.Name = "chk_NAV_beszallokartya"
        Me.chk_NAV_beszallokartya.Size = New System.Drawing.Size(97, 17)
        Me.chk_NAV_beszallokartya.TabIndex = 17
        Me.chk_NAV_beszallokartya.Text = "Beszállókártya:"
        Me.chk_NAV_beszallokartya.UseVisualStyleBackColor = True
        '
        'lnk_NAV_kulonb_szer_szab
        '
        Me.lnk_NAV_kulonb_szer_szab.AutoSize = True
        Me.lnk_NAV_kulonb_szer_szab.Location = New System.Drawing.Point(343, 34)
        Me.lnk_NAV_kulonb_szer_szab.Name = "lnk_NAV_kulonb_szer_szab"
        Me.lnk_NAV_kulonb_szer_szab.Size = New System.Drawing.Size(86, 13)
        Me.lnk_NAV_kulonb_szer_szab.TabIndex = 21
        Me.lnk_NAV_kulonb_szer_szab.TabStop = True
        Me.lnk_NAV_kulonb_szer_szab.Text = "Mindig ez legyen"
        Me.ToolTip1.SetToolTip(Me.lnk_NAV_kulonb_szer_szab, "Beállítás rögzítése, következő számlához azonos értékkel.")
        '
        'pnl_NAV_beszallokartya
        '
        Me.pnl_NAV_beszallokartya.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.txt_NAV_uticel)
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.Label50)
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.Label51)
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.txt_NAV_kedv_neve)
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.txt_NAV_jaratszam)
        Me.pnl_NAV_beszallokartya.Controls.Add(Me.Label49)
        Me.pnl_NAV_beszallokartya.Enabled = False
        Me.pnl_NAV_beszallokartya.Location = New System.Drawing.Point(13, 216)
        Me.pnl_NAV_beszallokartya.Name = "pnl_NAV_beszallokartya"
        Me.pnl_NAV_beszallokartya.Size = New System.Drawing.Size(416, 176)
        Me.pnl_NAV_beszallokartya.TabIndex = 16
        '
        'txt_NAV_uticel
        '
        Me.txt_NAV_uticel.Location = New System.Drawing.Point(16, 128)
        Me.txt_NAV_uticel.MaxLength = 100
        Me.txt_NAV_uticel.Name = "txt_NAV_uticel"
        Me.txt_NAV_uticel.Size = New System.Drawing.Size(376, 20)
        Me.txt_NAV_uticel.TabIndex = 20
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label50.Location = New System.Drawing.Point(16, 112)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(186, 13)
        Me.Label50.TabIndex = 19
        Me.Label50.Text = "Beszállókártyán szereplő uticél:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label51.Location = New System.Drawing.Point(16, 64)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(173, 13)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "Kedvezményre jogosult neve:"
        '
        'txt_NAV_kedv_neve
        '
        Me.txt_NAV_kedv_neve.Location = New System.Drawing.Point(16, 80)
        Me.txt_NAV_kedv_neve.MaxLength = 100
        Me.txt_NAV_kedv_neve.Name = "txt_NAV_kedv_neve"
        Me.txt_NAV_kedv_neve.Size = New System.Drawing.Size(376, 20)
        Me.txt_NAV_kedv_neve.TabIndex = 17
        '
        'txt_NAV_jaratszam
        '
        Me.txt_NAV_jaratszam.Location = New System.Drawing.Point(16, 32)
        Me.txt_NAV_jaratszam.MaxLength = 100
        Me.txt_NAV_jaratszam.Name = "txt_NAV_jaratszam"
        Me.txt_NAV_jaratszam.Size = New System.Drawing.Size(376, 20)
        Me.txt_NAV_jaratszam.TabIndex = 16
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label49.Location = New System.Drawing.Point(16, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(67, 13)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Járatszám:"
        '
        'cmb_NAV_kulonb_szer_szab
        '
        Me.cmb_NAV_kulonb_szer_szab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NAV_kulonb_szer_szab.FormattingEnabled = True
        Me.cmb_NAV_kulonb_szer_szab.Items.AddRange(New Object() {"Egyik sem", "Utazási irodák", "Használt cikkek", "Műalkotások", "Gyűjteménydarabok és régiségek"})
        Me.cmb_NAV_kulonb_szer_szab.Location = New System.Drawing.Point(13, 31)
        Me.cmb_NAV_kulonb_szer_szab.Name = "cmb_NAV_kulonb_szer_szab"
        Me.cmb_NAV_kulonb_szer_szab.Size = New System.Drawing.Size(312, 21)
        Me.cmb_NAV_kulonb_szer_szab.TabIndex = 4
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(141, 150)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(32, 20)
        Me.TextBox14.TabIndex = 11
        Me.TextBox14.TabStop = False
        Me.TextBox14.Text = "HUF"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 55)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(571, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Utazási irodák, használt cikkek, műalkotások, gyűjteménydarabok és régiségek köz" &
    "ül a megfelelő kifejezés feltüntetése."
        '
        'nud_NAV_rezsicsokkentes
        '
        Me.nud_NAV_rezsicsokkentes.DecimalPlaces = 2
        Me.nud_NAV_rezsicsokkentes.Location = New System.Drawing.Point(13, 150)
        Me.nud_NAV_rezsicsokkentes.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_rezsicsokkentes.Name = "nud_NAV_rezsicsokkentes"
        Me.nud_NAV_rezsicsokkentes.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_rezsicsokkentes.TabIndex = 10
        Me.nud_NAV_rezsicsokkentes.ThousandsSeparator = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 78)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(145, 13)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Betétdíj összege elkülönítve:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(13, 134)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(146, 13)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "Rezsicsökkentés eredménye:"
        '
        'nud_NAV_betet_dij
        '
        Me.nud_NAV_betet_dij.DecimalPlaces = 2
        Me.nud_NAV_betet_dij.Location = New System.Drawing.Point(13, 94)
        Me.nud_NAV_betet_dij.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_betet_dij.Name = "nud_NAV_betet_dij"
        Me.nud_NAV_betet_dij.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_betet_dij.TabIndex = 7
        Me.nud_NAV_betet_dij.ThousandsSeparator = True
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(141, 94)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(32, 20)
        Me.TextBox13.TabIndex = 8
        Me.TextBox13.TabStop = False
        Me.TextBox13.Text = "HUF"
        '
        'tp_NAV_TermekdijAtvallalas
        '
        Me.tp_NAV_TermekdijAtvallalas.Controls.Add(Me.pnl_NAV_TermekdijAtvallalas)
        Me.tp_NAV_TermekdijAtvallalas.Controls.Add(Me.chk_NAV_TermekdijAtvallalas)
        Me.tp_NAV_TermekdijAtvallalas.Location = New System.Drawing.Point(4, 22)
        Me.tp_NAV_TermekdijAtvallalas.Name = "tp_NAV_TermekdijAtvallalas"
        Me.tp_NAV_TermekdijAtvallalas.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_NAV_TermekdijAtvallalas.Size = New System.Drawing.Size(1487, 586)
        Me.tp_NAV_TermekdijAtvallalas.TabIndex = 1
        Me.tp_NAV_TermekdijAtvallalas.Text = "Termékdíj átvállalás"
        Me.tp_NAV_TermekdijAtvallalas.UseVisualStyleBackColor = True
        '
        'pnl_NAV_TermekdijAtvallalas
        '
        Me.pnl_NAV_TermekdijAtvallalas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_NAV_TermekdijAtvallalas.AutoScroll = True
        Me.pnl_NAV_TermekdijAtvallalas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_vissz_igeny_szla)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label52)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.lnk_NAV_bekezdes_alpontja)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.lnk_NAV_bekezdes_pontja)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_ahk)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.nud_NAV_ahk)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.chk_NAV_neta)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.pnl_NAV_csomszer_forg_hoz)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.chk_NAV_csomszer_forg_hoz)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.TextBox7)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.nud_NAV_energia_ado)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label37)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.TextBox6)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.nud_NAV_reklam_papir)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label36)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_kotelezett_adoszama)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label35)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Usr_NAV_kotelezett_cime)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_kotelezett_neve)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label34)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.dtp_NAV_vissz_igeny_szla_kelte)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label33)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label32)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.TextBox3)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.nud_NAV_termdij_osszeg)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label31)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_kt)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label30)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_csk)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label29)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label28)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label27)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_bekezdes_alpontja)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.txt_NAV_bekezdes_pontja)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label26)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.TextBox1)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.nud_NAV_termekdij_szlas_atvallalas)
        Me.pnl_NAV_TermekdijAtvallalas.Controls.Add(Me.Label25)
        Me.pnl_NAV_TermekdijAtvallalas.Enabled = False
        Me.pnl_NAV_TermekdijAtvallalas.Location = New System.Drawing.Point(24, 48)
        Me.pnl_NAV_TermekdijAtvallalas.Name = "pnl_NAV_TermekdijAtvallalas"
        Me.pnl_NAV_TermekdijAtvallalas.Size = New System.Drawing.Size(1444, 522)
        Me.pnl_NAV_TermekdijAtvallalas.TabIndex = 1
        '
        'txt_NAV_vissz_igeny_szla
        '
        Me.txt_NAV_vissz_igeny_szla.Location = New System.Drawing.Point(144, 389)
        Me.txt_NAV_vissz_igeny_szla.MaxLength = 100
        Me.txt_NAV_vissz_igeny_szla.Name = "txt_NAV_vissz_igeny_szla"
        Me.txt_NAV_vissz_igeny_szla.Size = New System.Drawing.Size(152, 20)
        Me.txt_NAV_vissz_igeny_szla.TabIndex = 38
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(144, 373)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 13)
        Me.Label52.TabIndex = 37
        Me.Label52.Text = "Sorszám:"
        '
        'lnk_NAV_bekezdes_alpontja
        '
        Me.lnk_NAV_bekezdes_alpontja.AutoSize = True
        Me.lnk_NAV_bekezdes_alpontja.Location = New System.Drawing.Point(768, 109)
        Me.lnk_NAV_bekezdes_alpontja.Name = "lnk_NAV_bekezdes_alpontja"
        Me.lnk_NAV_bekezdes_alpontja.Size = New System.Drawing.Size(86, 13)
        Me.lnk_NAV_bekezdes_alpontja.TabIndex = 36
        Me.lnk_NAV_bekezdes_alpontja.TabStop = True
        Me.lnk_NAV_bekezdes_alpontja.Text = "Mindig ez legyen"
        Me.ToolTip1.SetToolTip(Me.lnk_NAV_bekezdes_alpontja, "Beállítás rögzítése, következő számlához azonos értékkel.")
        '
        'lnk_NAV_bekezdes_pontja
        '
        Me.lnk_NAV_bekezdes_pontja.AutoSize = True
        Me.lnk_NAV_bekezdes_pontja.Location = New System.Drawing.Point(768, 61)
        Me.lnk_NAV_bekezdes_pontja.Name = "lnk_NAV_bekezdes_pontja"
        Me.lnk_NAV_bekezdes_pontja.Size = New System.Drawing.Size(86, 13)
        Me.lnk_NAV_bekezdes_pontja.TabIndex = 35
        Me.lnk_NAV_bekezdes_pontja.TabStop = True
        Me.lnk_NAV_bekezdes_pontja.Text = "Mindig ez legyen"
        Me.ToolTip1.SetToolTip(Me.lnk_NAV_bekezdes_pontja, "Beállítás rögzítése, következő számlához azonos értékkel.")
        '
        'txt_NAV_ahk
        '
        Me.txt_NAV_ahk.Location = New System.Drawing.Point(16, 1312)
        Me.txt_NAV_ahk.Name = "txt_NAV_ahk"
        Me.txt_NAV_ahk.Size = New System.Drawing.Size(256, 20)
        Me.txt_NAV_ahk.TabIndex = 34
        '
        'nud_NAV_ahk
        '
        Me.nud_NAV_ahk.AutoSize = True
        Me.nud_NAV_ahk.Location = New System.Drawing.Point(16, 1296)
        Me.nud_NAV_ahk.Name = "nud_NAV_ahk"
        Me.nud_NAV_ahk.Size = New System.Drawing.Size(59, 13)
        Me.nud_NAV_ahk.TabIndex = 33
        Me.nud_NAV_ahk.Text = "AHK-szám:"
        '
        'chk_NAV_neta
        '
        Me.chk_NAV_neta.AutoSize = True
        Me.chk_NAV_neta.Location = New System.Drawing.Point(16, 1267)
        Me.chk_NAV_neta.Name = "chk_NAV_neta"
        Me.chk_NAV_neta.Size = New System.Drawing.Size(342, 17)
        Me.chk_NAV_neta.TabIndex = 32
        Me.chk_NAV_neta.Text = "Neta tv-ben meghatározott adókötelezettség az adó alanyát terheli."
        Me.chk_NAV_neta.UseVisualStyleBackColor = True
        '
        'pnl_NAV_csomszer_forg_hoz
        '
        Me.pnl_NAV_csomszer_forg_hoz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.txt_NAV_iktatott_idoszak)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.Label40)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.chk_NAV_vevo_nem_fizet)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.Label39)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.chk_NAV_reszenkent_forg_hoz)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.TextBox8)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.Label38)
        Me.pnl_NAV_csomszer_forg_hoz.Controls.Add(Me.nud_NAV_termek_dij)
        Me.pnl_NAV_csomszer_forg_hoz.Enabled = False
        Me.pnl_NAV_csomszer_forg_hoz.Location = New System.Drawing.Point(16, 1042)
        Me.pnl_NAV_csomszer_forg_hoz.Name = "pnl_NAV_csomszer_forg_hoz"
        Me.pnl_NAV_csomszer_forg_hoz.Size = New System.Drawing.Size(840, 208)
        Me.pnl_NAV_csomszer_forg_hoz.TabIndex = 31
        '
        'txt_NAV_iktatott_idoszak
        '
        Me.txt_NAV_iktatott_idoszak.Location = New System.Drawing.Point(16, 168)
        Me.txt_NAV_iktatott_idoszak.Name = "txt_NAV_iktatott_idoszak"
        Me.txt_NAV_iktatott_idoszak.Size = New System.Drawing.Size(800, 20)
        Me.txt_NAV_iktatott_idoszak.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.txt_NAV_iktatott_idoszak, "A csomagolószer termékdíja a vevő...számon iktatott időszakra vonatkozó nyilatkoz" &
        "ata alapján nem kerül megfizetésre.")
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label40.Location = New System.Drawing.Point(16, 152)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(99, 13)
        Me.Label40.TabIndex = 37
        Me.Label40.Text = "Iktatott időszak:"
        '
        'chk_NAV_vevo_nem_fizet
        '
        Me.chk_NAV_vevo_nem_fizet.AutoSize = True
        Me.chk_NAV_vevo_nem_fizet.Location = New System.Drawing.Point(16, 120)
        Me.chk_NAV_vevo_nem_fizet.Name = "chk_NAV_vevo_nem_fizet"
        Me.chk_NAV_vevo_nem_fizet.Size = New System.Drawing.Size(430, 17)
        Me.chk_NAV_vevo_nem_fizet.TabIndex = 36
        Me.chk_NAV_vevo_nem_fizet.Text = "A csomagolószer termékdíja a vevő eseti nyilatkozata alapján nem kerül megfizetés" &
    "re."
        Me.chk_NAV_vevo_nem_fizet.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label39.Location = New System.Drawing.Point(16, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(108, 13)
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "Vevői nyilatkozat:"
        '
        'chk_NAV_reszenkent_forg_hoz
        '
        Me.chk_NAV_reszenkent_forg_hoz.AutoSize = True
        Me.chk_NAV_reszenkent_forg_hoz.Location = New System.Drawing.Point(16, 64)
        Me.chk_NAV_reszenkent_forg_hoz.Name = "chk_NAV_reszenkent_forg_hoz"
        Me.chk_NAV_reszenkent_forg_hoz.Size = New System.Drawing.Size(486, 17)
        Me.chk_NAV_reszenkent_forg_hoz.TabIndex = 34
        Me.chk_NAV_reszenkent_forg_hoz.Text = "Amennyiben a csomagolás részeként forgalomba hozott csomszer.termékdíj. köt. az e" &
    "ladót terheli."
        Me.chk_NAV_reszenkent_forg_hoz.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(144, 32)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(32, 20)
        Me.TextBox8.TabIndex = 33
        Me.TextBox8.TabStop = False
        Me.TextBox8.Text = "HUF"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(16, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(66, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Termékdij:"
        '
        'nud_NAV_termek_dij
        '
        Me.nud_NAV_termek_dij.DecimalPlaces = 2
        Me.nud_NAV_termek_dij.Location = New System.Drawing.Point(16, 32)
        Me.nud_NAV_termek_dij.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_termek_dij.Name = "nud_NAV_termek_dij"
        Me.nud_NAV_termek_dij.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_termek_dij.TabIndex = 32
        Me.nud_NAV_termek_dij.ThousandsSeparator = True
        '
        'chk_NAV_csomszer_forg_hoz
        '
        Me.chk_NAV_csomszer_forg_hoz.AutoSize = True
        Me.chk_NAV_csomszer_forg_hoz.Location = New System.Drawing.Point(16, 1018)
        Me.chk_NAV_csomszer_forg_hoz.Name = "chk_NAV_csomszer_forg_hoz"
        Me.chk_NAV_csomszer_forg_hoz.Size = New System.Drawing.Size(196, 17)
        Me.chk_NAV_csomszer_forg_hoz.TabIndex = 30
        Me.chk_NAV_csomszer_forg_hoz.Text = "Csomagolóanyag forgalombahozása"
        Me.chk_NAV_csomszer_forg_hoz.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(144, 981)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(32, 20)
        Me.TextBox7.TabIndex = 28
        Me.TextBox7.TabStop = False
        Me.TextBox7.Text = "HUF"
        '
        'nud_NAV_energia_ado
        '
        Me.nud_NAV_energia_ado.DecimalPlaces = 2
        Me.nud_NAV_energia_ado.Location = New System.Drawing.Point(16, 981)
        Me.nud_NAV_energia_ado.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_energia_ado.Name = "nud_NAV_energia_ado"
        Me.nud_NAV_energia_ado.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_energia_ado.TabIndex = 27
        Me.nud_NAV_energia_ado.ThousandsSeparator = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 965)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(177, 13)
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "Energia adó összege elkülönítetten:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(144, 928)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(32, 20)
        Me.TextBox6.TabIndex = 25
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = "HUF"
        '
        'nud_NAV_reklam_papir
        '
        Me.nud_NAV_reklam_papir.DecimalPlaces = 2
        Me.nud_NAV_reklam_papir.Location = New System.Drawing.Point(16, 928)
        Me.nud_NAV_reklam_papir.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_reklam_papir.Name = "nud_NAV_reklam_papir"
        Me.nud_NAV_reklam_papir.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_reklam_papir.TabIndex = 24
        Me.nud_NAV_reklam_papir.ThousandsSeparator = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 912)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(266, 13)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "Reklámhordozó papír termékdíj összege a bruttó árból:"
        '
        'txt_NAV_kotelezett_adoszama
        '
        Me.txt_NAV_kotelezett_adoszama.Location = New System.Drawing.Point(16, 875)
        Me.txt_NAV_kotelezett_adoszama.MaxLength = 100
        Me.txt_NAV_kotelezett_adoszama.Name = "txt_NAV_kotelezett_adoszama"
        Me.txt_NAV_kotelezett_adoszama.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_kotelezett_adoszama.TabIndex = 22
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(16, 859)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 13)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "Kötelezett adószáma:"
        '
        'txt_NAV_kotelezett_neve
        '
        Me.txt_NAV_kotelezett_neve.Location = New System.Drawing.Point(16, 443)
        Me.txt_NAV_kotelezett_neve.MaxLength = 100
        Me.txt_NAV_kotelezett_neve.Name = "txt_NAV_kotelezett_neve"
        Me.txt_NAV_kotelezett_neve.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_kotelezett_neve.TabIndex = 19
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(16, 427)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 13)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Kötelezett neve:"
        '
        'dtp_NAV_vissz_igeny_szla_kelte
        '
        Me.dtp_NAV_vissz_igeny_szla_kelte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_NAV_vissz_igeny_szla_kelte.Location = New System.Drawing.Point(16, 389)
        Me.dtp_NAV_vissz_igeny_szla_kelte.Name = "dtp_NAV_vissz_igeny_szla_kelte"
        Me.dtp_NAV_vissz_igeny_szla_kelte.ShowCheckBox = True
        Me.dtp_NAV_vissz_igeny_szla_kelte.Size = New System.Drawing.Size(120, 20)
        Me.dtp_NAV_vissz_igeny_szla_kelte.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 373)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(28, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Kelt:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label32.Location = New System.Drawing.Point(16, 352)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(231, 13)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "Kötelezett által kiállított számla számla:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(144, 312)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(32, 20)
        Me.TextBox3.TabIndex = 14
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "HUF"
        '
        'nud_NAV_termdij_osszeg
        '
        Me.nud_NAV_termdij_osszeg.DecimalPlaces = 2
        Me.nud_NAV_termdij_osszeg.Location = New System.Drawing.Point(16, 312)
        Me.nud_NAV_termdij_osszeg.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_termdij_osszeg.Name = "nud_NAV_termdij_osszeg"
        Me.nud_NAV_termdij_osszeg.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_termdij_osszeg.TabIndex = 13
        Me.nud_NAV_termdij_osszeg.ThousandsSeparator = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 296)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 13)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Termékdíj mértéke, összege:"
        '
        'txt_NAV_kt
        '
        Me.txt_NAV_kt.Location = New System.Drawing.Point(16, 264)
        Me.txt_NAV_kt.MaxLength = 100
        Me.txt_NAV_kt.Name = "txt_NAV_kt"
        Me.txt_NAV_kt.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_kt.TabIndex = 11
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 248)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 13)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "KT kód:"
        '
        'txt_NAV_csk
        '
        Me.txt_NAV_csk.Location = New System.Drawing.Point(16, 216)
        Me.txt_NAV_csk.MaxLength = 100
        Me.txt_NAV_csk.Name = "txt_NAV_csk"
        Me.txt_NAV_csk.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_csk.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 200)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "CSK kód:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 176)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(247, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Visszaigénylés alapjául megnevezett számla tételei:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Bekezdés alpontja:"
        '
        'txt_NAV_bekezdes_alpontja
        '
        Me.txt_NAV_bekezdes_alpontja.Location = New System.Drawing.Point(16, 128)
        Me.txt_NAV_bekezdes_alpontja.MaxLength = 100
        Me.txt_NAV_bekezdes_alpontja.Name = "txt_NAV_bekezdes_alpontja"
        Me.txt_NAV_bekezdes_alpontja.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_bekezdes_alpontja.TabIndex = 5
        '
        'txt_NAV_bekezdes_pontja
        '
        Me.txt_NAV_bekezdes_pontja.Location = New System.Drawing.Point(16, 80)
        Me.txt_NAV_bekezdes_pontja.MaxLength = 100
        Me.txt_NAV_bekezdes_pontja.Name = "txt_NAV_bekezdes_pontja"
        Me.txt_NAV_bekezdes_pontja.Size = New System.Drawing.Size(840, 20)
        Me.txt_NAV_bekezdes_pontja.TabIndex = 4
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Bekezdés pontja:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(144, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "HUF"
        '
        'nud_NAV_termekdij_szlas_atvallalas
        '
        Me.nud_NAV_termekdij_szlas_atvallalas.DecimalPlaces = 2
        Me.nud_NAV_termekdij_szlas_atvallalas.Location = New System.Drawing.Point(16, 32)
        Me.nud_NAV_termekdij_szlas_atvallalas.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_termekdij_szlas_atvallalas.Name = "nud_NAV_termekdij_szlas_atvallalas"
        Me.nud_NAV_termekdij_szlas_atvallalas.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_termekdij_szlas_atvallalas.TabIndex = 1
        Me.nud_NAV_termekdij_szlas_atvallalas.ThousandsSeparator = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(471, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Az egyéb kőolajtermék vevője nem termékdíj-kötelezett, a bruttó árból termékdíj á" &
    "tvállalásra került:"
        '
        'chk_NAV_TermekdijAtvallalas
        '
        Me.chk_NAV_TermekdijAtvallalas.AutoSize = True
        Me.chk_NAV_TermekdijAtvallalas.Location = New System.Drawing.Point(24, 24)
        Me.chk_NAV_TermekdijAtvallalas.Name = "chk_NAV_TermekdijAtvallalas"
        Me.chk_NAV_TermekdijAtvallalas.Size = New System.Drawing.Size(121, 17)
        Me.chk_NAV_TermekdijAtvallalas.TabIndex = 0
        Me.chk_NAV_TermekdijAtvallalas.Text = "Termékdíj átvállalás"
        Me.chk_NAV_TermekdijAtvallalas.UseVisualStyleBackColor = True
        '
        'tp_NAV_Jovedeki
        '
        Me.tp_NAV_Jovedeki.Controls.Add(Me.Label53)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.TextBox2)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.nud_NAV_csomagk_jovedeki_ado)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.nud_NAV_import_vamtarifa)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.chk_NAV_jov_eng_keresk_szla)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.pnl_NAV_jov_eng_ker)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.chk_NAV_jov_eng_ker)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.pnl_NAV_gazolaj_beszerz)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.chk_NAV_gazolaj_beszerz)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.TextBox10)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.nud_NAV_eng_import_ado)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.Label42)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.Label41)
        Me.tp_NAV_Jovedeki.Controls.Add(Me.chk_NAV_jovedeki_vamtarifa)
        Me.tp_NAV_Jovedeki.Location = New System.Drawing.Point(4, 22)
        Me.tp_NAV_Jovedeki.Name = "tp_NAV_Jovedeki"
        Me.tp_NAV_Jovedeki.Size = New System.Drawing.Size(1487, 586)
        Me.tp_NAV_Jovedeki.TabIndex = 2
        Me.tp_NAV_Jovedeki.Text = "Jövedéki adók"
        Me.tp_NAV_Jovedeki.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(16, 24)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(342, 13)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "A jövedéki terméket belföldön terhelő adót fel kell tüntetni (összes adó):"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(144, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 13
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "HUF"
        '
        'nud_NAV_csomagk_jovedeki_ado
        '
        Me.nud_NAV_csomagk_jovedeki_ado.DecimalPlaces = 2
        Me.nud_NAV_csomagk_jovedeki_ado.Location = New System.Drawing.Point(16, 40)
        Me.nud_NAV_csomagk_jovedeki_ado.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_csomagk_jovedeki_ado.Name = "nud_NAV_csomagk_jovedeki_ado"
        Me.nud_NAV_csomagk_jovedeki_ado.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_csomagk_jovedeki_ado.TabIndex = 12
        Me.nud_NAV_csomagk_jovedeki_ado.ThousandsSeparator = True
        '
        'nud_NAV_import_vamtarifa
        '
        Me.nud_NAV_import_vamtarifa.AutoSize = True
        Me.nud_NAV_import_vamtarifa.Location = New System.Drawing.Point(16, 520)
        Me.nud_NAV_import_vamtarifa.Name = "nud_NAV_import_vamtarifa"
        Me.nud_NAV_import_vamtarifa.Size = New System.Drawing.Size(388, 17)
        Me.nud_NAV_import_vamtarifa.TabIndex = 11
        Me.nud_NAV_import_vamtarifa.Text = "Az importáló a számlán köteles feltüntetni a jövedéki termék vámtarifaszámát."
        Me.nud_NAV_import_vamtarifa.UseVisualStyleBackColor = True
        '
        'chk_NAV_jov_eng_keresk_szla
        '
        Me.chk_NAV_jov_eng_keresk_szla.AutoSize = True
        Me.chk_NAV_jov_eng_keresk_szla.Location = New System.Drawing.Point(16, 496)
        Me.chk_NAV_jov_eng_keresk_szla.Name = "chk_NAV_jov_eng_keresk_szla"
        Me.chk_NAV_jov_eng_keresk_szla.Size = New System.Drawing.Size(414, 17)
        Me.chk_NAV_jov_eng_keresk_szla.TabIndex = 10
        Me.chk_NAV_jov_eng_keresk_szla.Text = "Továbbértékesítés esetén a jövedéki termék származásának igazolására alkalmas"
        Me.chk_NAV_jov_eng_keresk_szla.UseVisualStyleBackColor = True
        '
        'pnl_NAV_jov_eng_ker
        '
        Me.pnl_NAV_jov_eng_ker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_NAV_jov_eng_ker.Controls.Add(Me.txt_NAV_vevo_szam)
        Me.pnl_NAV_jov_eng_ker.Controls.Add(Me.Label46)
        Me.pnl_NAV_jov_eng_ker.Controls.Add(Me.txt_NAV_eng_szam)
        Me.pnl_NAV_jov_eng_ker.Controls.Add(Me.Label45)
        Me.pnl_NAV_jov_eng_ker.Enabled = False
        Me.pnl_NAV_jov_eng_ker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.pnl_NAV_jov_eng_ker.Location = New System.Drawing.Point(16, 352)
        Me.pnl_NAV_jov_eng_ker.Name = "pnl_NAV_jov_eng_ker"
        Me.pnl_NAV_jov_eng_ker.Size = New System.Drawing.Size(504, 128)
        Me.pnl_NAV_jov_eng_ker.TabIndex = 9
        '
        'txt_NAV_vevo_szam
        '
        Me.txt_NAV_vevo_szam.Location = New System.Drawing.Point(16, 80)
        Me.txt_NAV_vevo_szam.MaxLength = 100
        Me.txt_NAV_vevo_szam.Name = "txt_NAV_vevo_szam"
        Me.txt_NAV_vevo_szam.Size = New System.Drawing.Size(184, 20)
        Me.txt_NAV_vevo_szam.TabIndex = 6
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 64)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(204, 13)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "Vevő őstermelői igazolvány száma:"
        '
        'txt_NAV_eng_szam
        '
        Me.txt_NAV_eng_szam.Location = New System.Drawing.Point(16, 32)
        Me.txt_NAV_eng_szam.MaxLength = 100
        Me.txt_NAV_eng_szam.Name = "txt_NAV_eng_szam"
        Me.txt_NAV_eng_szam.Size = New System.Drawing.Size(184, 20)
        Me.txt_NAV_eng_szam.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label45.Location = New System.Drawing.Point(16, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(156, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Jövedéki engedély száma:"
        '
        'chk_NAV_jov_eng_ker
        '
        Me.chk_NAV_jov_eng_ker.AutoSize = True
        Me.chk_NAV_jov_eng_ker.Location = New System.Drawing.Point(16, 328)
        Me.chk_NAV_jov_eng_ker.Name = "chk_NAV_jov_eng_ker"
        Me.chk_NAV_jov_eng_ker.Size = New System.Drawing.Size(1036, 17)
        Me.chk_NAV_jov_eng_ker.TabIndex = 8
        Me.chk_NAV_jov_eng_ker.Text = resources.GetString("chk_NAV_jov_eng_ker.Text")
        Me.chk_NAV_jov_eng_ker.UseVisualStyleBackColor = True
        '
        'pnl_NAV_gazolaj_beszerz
        '
        Me.pnl_NAV_gazolaj_beszerz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_NAV_gazolaj_beszerz.Controls.Add(Me.Label44)
        Me.pnl_NAV_gazolaj_beszerz.Controls.Add(Me.nud_NAV_gazolaj_beszerz_km_ora_allas)
        Me.pnl_NAV_gazolaj_beszerz.Controls.Add(Me.txt_NAV_gazolaj_beszerz_rendszam)
        Me.pnl_NAV_gazolaj_beszerz.Controls.Add(Me.Label43)
        Me.pnl_NAV_gazolaj_beszerz.Enabled = False
        Me.pnl_NAV_gazolaj_beszerz.Location = New System.Drawing.Point(16, 192)
        Me.pnl_NAV_gazolaj_beszerz.Name = "pnl_NAV_gazolaj_beszerz"
        Me.pnl_NAV_gazolaj_beszerz.Size = New System.Drawing.Size(504, 120)
        Me.pnl_NAV_gazolaj_beszerz.TabIndex = 7
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label44.Location = New System.Drawing.Point(16, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(118, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Kilóméteróra állása:"
        '
        'nud_NAV_gazolaj_beszerz_km_ora_allas
        '
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas.Location = New System.Drawing.Point(16, 80)
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas.Name = "nud_NAV_gazolaj_beszerz_km_ora_allas"
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas.Size = New System.Drawing.Size(184, 20)
        Me.nud_NAV_gazolaj_beszerz_km_ora_allas.TabIndex = 2
        '
        'txt_NAV_gazolaj_beszerz_rendszam
        '
        Me.txt_NAV_gazolaj_beszerz_rendszam.Location = New System.Drawing.Point(16, 32)
        Me.txt_NAV_gazolaj_beszerz_rendszam.MaxLength = 100
        Me.txt_NAV_gazolaj_beszerz_rendszam.Name = "txt_NAV_gazolaj_beszerz_rendszam"
        Me.txt_NAV_gazolaj_beszerz_rendszam.Size = New System.Drawing.Size(184, 20)
        Me.txt_NAV_gazolaj_beszerz_rendszam.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label43.Location = New System.Drawing.Point(16, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Rendszám:"
        '
        'chk_NAV_gazolaj_beszerz
        '
        Me.chk_NAV_gazolaj_beszerz.AutoSize = True
        Me.chk_NAV_gazolaj_beszerz.Location = New System.Drawing.Point(16, 168)
        Me.chk_NAV_gazolaj_beszerz.Name = "chk_NAV_gazolaj_beszerz"
        Me.chk_NAV_gazolaj_beszerz.Size = New System.Drawing.Size(111, 17)
        Me.chk_NAV_gazolaj_beszerz.TabIndex = 6
        Me.chk_NAV_gazolaj_beszerz.Text = "Gázolaj beszerzés"
        Me.chk_NAV_gazolaj_beszerz.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(144, 120)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(32, 20)
        Me.TextBox10.TabIndex = 5
        Me.TextBox10.TabStop = False
        Me.TextBox10.Text = "HUF"
        '
        'nud_NAV_eng_import_ado
        '
        Me.nud_NAV_eng_import_ado.DecimalPlaces = 2
        Me.nud_NAV_eng_import_ado.Location = New System.Drawing.Point(16, 120)
        Me.nud_NAV_eng_import_ado.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_NAV_eng_import_ado.Name = "nud_NAV_eng_import_ado"
        Me.nud_NAV_eng_import_ado.Size = New System.Drawing.Size(120, 20)
        Me.nud_NAV_eng_import_ado.TabIndex = 4
        Me.nud_NAV_eng_import_ado.ThousandsSeparator = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(16, 144)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(875, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Adóraktár engedélyese/importáló/bejegyzett kereskedő/jöv. engedélyes kereskedő az " &
    "általa megfizetett, vételárban felszámított adót elkülönítve kell, hogy feltünte" &
    "sse a vevő kérésére."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 104)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(117, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Engedélyes import adó:"
        '
        'chk_NAV_jovedeki_vamtarifa
        '
        Me.chk_NAV_jovedeki_vamtarifa.AutoSize = True
        Me.chk_NAV_jovedeki_vamtarifa.Location = New System.Drawing.Point(16, 72)
        Me.chk_NAV_jovedeki_vamtarifa.Name = "chk_NAV_jovedeki_vamtarifa"
        Me.chk_NAV_jovedeki_vamtarifa.Size = New System.Drawing.Size(215, 17)
        Me.chk_NAV_jovedeki_vamtarifa.TabIndex = 1
        Me.chk_NAV_jovedeki_vamtarifa.Text = "Jövedéki vámtarifa fizetésére kötelezett."
        Me.chk_NAV_jovedeki_vamtarifa.UseVisualStyleBackColor = True
        '
        'tp_egyedimezo
        '
        Me.tp_egyedimezo.Controls.Add(Me.Usr_EgyediMezok1)
        Me.tp_egyedimezo.Location = New System.Drawing.Point(4, 22)
        Me.tp_egyedimezo.Name = "tp_egyedimezo"
        Me.tp_egyedimezo.Size = New System.Drawing.Size(1495, 660)
        Me.tp_egyedimezo.TabIndex = 6
        Me.tp_egyedimezo.Text = "Egyedi mezők"
        Me.tp_egyedimezo.UseVisualStyleBackColor = True
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 13
        Me.LineShape1.X2 = 1466
        Me.LineShape1.Y1 = 190
        Me.LineShape1.Y2 = 190
        '
        'txt_KovetkezoSorszam
        '
        Me.txt_KovetkezoSorszam.AcceptsReturn = True
        Me.txt_KovetkezoSorszam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_KovetkezoSorszam.BackColor = System.Drawing.SystemColors.Control
        Me.txt_KovetkezoSorszam.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_KovetkezoSorszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_KovetkezoSorszam.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_KovetkezoSorszam.Location = New System.Drawing.Point(1314, 18)
        Me.txt_KovetkezoSorszam.Name = "txt_KovetkezoSorszam"
        Me.txt_KovetkezoSorszam.ReadOnly = True
        Me.txt_KovetkezoSorszam.Size = New System.Drawing.Size(200, 15)
        Me.txt_KovetkezoSorszam.TabIndex = 25
        Me.txt_KovetkezoSorszam.TabStop = False
        Me.txt_KovetkezoSorszam.Text = "0000/000000"
        Me.txt_KovetkezoSorszam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt_KovetkezoSorszam, "Bizonylat várható sorszáma.")
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(1423, 715)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 36
        Me.cmd_BizonylatNyomtatása.Tag = "Label8"
        Me.cmd_BizonylatNyomtatása.Text = "&Rögzítés"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BizonylatNyomtatása, "Bizonylatok rögzítése és nyomtatása.")
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(16, 712)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 30
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új sor felvitele a bizonylatra, + SHIFT tétel másolás.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(120, 712)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 31
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "&Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "Aktuális sor módosítása.")
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(225, 711)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 32
        Me.cmd_Torles.Tag = ""
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt sor(ok) törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        '
        'cmd_BizonylatElonezet
        '
        Me.cmd_BizonylatElonezet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatElonezet.Image = CType(resources.GetObject("cmd_BizonylatElonezet.Image"), System.Drawing.Image)
        Me.cmd_BizonylatElonezet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatElonezet.Location = New System.Drawing.Point(1319, 714)
        Me.cmd_BizonylatElonezet.Name = "cmd_BizonylatElonezet"
        Me.cmd_BizonylatElonezet.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatElonezet.TabIndex = 40
        Me.cmd_BizonylatElonezet.Tag = "Label2"
        Me.cmd_BizonylatElonezet.Text = "&Előnézet"
        Me.cmd_BizonylatElonezet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_BizonylatElonezet, "Bizonylat megtekintése rögzítés nélkül.")
        Me.cmd_BizonylatElonezet.UseVisualStyleBackColor = True
        '
        'cmd_GyariSzamokMegadasa
        '
        Me.cmd_GyariSzamokMegadasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_GyariSzamokMegadasa.Image = CType(resources.GetObject("cmd_GyariSzamokMegadasa.Image"), System.Drawing.Image)
        Me.cmd_GyariSzamokMegadasa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_GyariSzamokMegadasa.Location = New System.Drawing.Point(451, 712)
        Me.cmd_GyariSzamokMegadasa.Name = "cmd_GyariSzamokMegadasa"
        Me.cmd_GyariSzamokMegadasa.Size = New System.Drawing.Size(96, 65)
        Me.cmd_GyariSzamokMegadasa.TabIndex = 52
        Me.cmd_GyariSzamokMegadasa.Tag = ""
        Me.cmd_GyariSzamokMegadasa.Text = "&Gyári számok"
        Me.cmd_GyariSzamokMegadasa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_GyariSzamokMegadasa, "Tételhez tartozó gyári szám(ok) megadása.")
        Me.cmd_GyariSzamokMegadasa.UseVisualStyleBackColor = True
        '
        'cmd_KedvezmenysorFelvitele
        '
        Me.cmd_KedvezmenysorFelvitele.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_KedvezmenysorFelvitele.Image = CType(resources.GetObject("cmd_KedvezmenysorFelvitele.Image"), System.Drawing.Image)
        Me.cmd_KedvezmenysorFelvitele.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_KedvezmenysorFelvitele.Location = New System.Drawing.Point(656, 712)
        Me.cmd_KedvezmenysorFelvitele.Name = "cmd_KedvezmenysorFelvitele"
        Me.cmd_KedvezmenysorFelvitele.Size = New System.Drawing.Size(96, 65)
        Me.cmd_KedvezmenysorFelvitele.TabIndex = 56
        Me.cmd_KedvezmenysorFelvitele.Tag = ""
        Me.cmd_KedvezmenysorFelvitele.Text = "Kedvezmény"
        Me.cmd_KedvezmenysorFelvitele.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_KedvezmenysorFelvitele, "Az eddig felvitt tételek alapján százalékos kedvezménysor felvitele.")
        Me.cmd_KedvezmenysorFelvitele.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(349, 712)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 65)
        Me.Button1.TabIndex = 57
        Me.Button1.Tag = ""
        Me.Button1.Text = "Felvitel..."
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Tétel felvitel egyéb forrásból, fájlból, foglalásbóll, stb.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_AdattorloKodok
        '
        Me.cmd_AdattorloKodok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_AdattorloKodok.Image = CType(resources.GetObject("cmd_AdattorloKodok.Image"), System.Drawing.Image)
        Me.cmd_AdattorloKodok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_AdattorloKodok.Location = New System.Drawing.Point(552, 712)
        Me.cmd_AdattorloKodok.Name = "cmd_AdattorloKodok"
        Me.cmd_AdattorloKodok.Size = New System.Drawing.Size(96, 65)
        Me.cmd_AdattorloKodok.TabIndex = 59
        Me.cmd_AdattorloKodok.Tag = ""
        Me.cmd_AdattorloKodok.Text = "Adattörlő kódok"
        Me.cmd_AdattorloKodok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_AdattorloKodok, "Tételhez tartozó gyári szám(ok) megadása.")
        Me.cmd_AdattorloKodok.UseVisualStyleBackColor = True
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(16, 780)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Felvitel.TabIndex = 35
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(120, 780)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 33
        Me.lbl_Modositas.Text = "ALT+M"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(1421, 780)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "ALT+R"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(1213, 779)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "CTRL+F4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(1317, 779)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "ALT+E"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(1212, 714)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 53
        Me.cmd_Megsem.Tag = "Label1"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmnu_TetelModosit
        '
        Me.cmnu_TetelModosit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TételMódosításaToolStripMenuItem, Me.NAVAdatszolgáltatásParamétereiToolStripMenuItem, Me.KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem, Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem, Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem, Me.TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem})
        Me.cmnu_TetelModosit.Name = "cmnu_TetelModosit"
        Me.cmnu_TetelModosit.Size = New System.Drawing.Size(346, 136)
        '
        'TételMódosításaToolStripMenuItem
        '
        Me.TételMódosításaToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TételMódosításaToolStripMenuItem.Name = "TételMódosításaToolStripMenuItem"
        Me.TételMódosításaToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.TételMódosításaToolStripMenuItem.Text = "Tétel módosítása"
        '
        'NAVAdatszolgáltatásParamétereiToolStripMenuItem
        '
        Me.NAVAdatszolgáltatásParamétereiToolStripMenuItem.Name = "NAVAdatszolgáltatásParamétereiToolStripMenuItem"
        Me.NAVAdatszolgáltatásParamétereiToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.NAVAdatszolgáltatásParamétereiToolStripMenuItem.Text = "NAV adatszolgáltatás paraméterei"
        '
        'KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem
        '
        Me.KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Name = "KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem"
        Me.KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.KijelöltTételekÁFAKulcsánakCseréjeToolStripMenuItem.Text = "Kijelölt tételek ÁFA kulcsának cseréje"
        '
        'KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem
        '
        Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Image = CType(resources.GetObject("KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Name = "KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem"
        Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.KijelöltTételekEladásiÁrainakKiszámításaÜgyfélhezToolStripMenuItem.Text = "Kijelölt tételek eladási árainak kiszámítása ügyfélhez"
        '
        'RaktárBeállításaTételekLevonásáhozToolStripMenuItem
        '
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Image = CType(resources.GetObject("RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Name = "RaktárBeállításaTételekLevonásáhozToolStripMenuItem"
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Text = "Raktár beállítása tételek levonásához"
        Me.RaktárBeállításaTételekLevonásáhozToolStripMenuItem.ToolTipText = "A kijelölt tételek forrás raktárának beállítása."
        '
        'TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem
        '
        Me.TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem.Name = "TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem"
        Me.TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem.Text = "Lejárati dátum és/vagy LOT értékeinek beállítása"
        '
        'cnmu_TetelekFelvitele
        '
        Me.cnmu_TetelekFelvitele.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BizonylatrólToolStripMenuItem, Me.FoglalásbólToolStripMenuItem, Me.VonalkóddalToolStripMenuItem, Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1, Me.SzövegesFájlbólToolStripMenuItem1, Me.MunkalaprólToolStripMenuItem, Me.AktuálisSorDuplázásaToolStripMenuItem, Me.BeszerzésreFeladottTételekbőlToolStripMenuItem})
        Me.cnmu_TetelekFelvitele.Name = "cnmu_TetelekFelvitele"
        Me.cnmu_TetelekFelvitele.Size = New System.Drawing.Size(233, 180)
        '
        'BizonylatrólToolStripMenuItem
        '
        Me.BizonylatrólToolStripMenuItem.Image = CType(resources.GetObject("BizonylatrólToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BizonylatrólToolStripMenuItem.Name = "BizonylatrólToolStripMenuItem"
        Me.BizonylatrólToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.BizonylatrólToolStripMenuItem.Text = "Bizonylatról"
        Me.BizonylatrólToolStripMenuItem.ToolTipText = "Tételek átvétele kapcsolattal korábbi bizonylatokról."
        '
        'FoglalásbólToolStripMenuItem
        '
        Me.FoglalásbólToolStripMenuItem.Image = CType(resources.GetObject("FoglalásbólToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FoglalásbólToolStripMenuItem.Name = "FoglalásbólToolStripMenuItem"
        Me.FoglalásbólToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.FoglalásbólToolStripMenuItem.Text = "Foglalásból"
        Me.FoglalásbólToolStripMenuItem.ToolTipText = "Ügyfél foglalt tételeit bizonylatra."
        '
        'VonalkóddalToolStripMenuItem
        '
        Me.VonalkóddalToolStripMenuItem.Image = CType(resources.GetObject("VonalkóddalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VonalkóddalToolStripMenuItem.Name = "VonalkóddalToolStripMenuItem"
        Me.VonalkóddalToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.VonalkóddalToolStripMenuItem.Text = "Vonalkóddal"
        '
        'AdatgyűjtőrőlCipherLabToolStripMenuItem1
        '
        Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1.Image = CType(resources.GetObject("AdatgyűjtőrőlCipherLabToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1.Name = "AdatgyűjtőrőlCipherLabToolStripMenuItem1"
        Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.AdatgyűjtőrőlCipherLabToolStripMenuItem1.Text = "Adatgyűjtőről (CipherLab)"
        '
        'SzövegesFájlbólToolStripMenuItem1
        '
        Me.SzövegesFájlbólToolStripMenuItem1.Image = CType(resources.GetObject("SzövegesFájlbólToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SzövegesFájlbólToolStripMenuItem1.Name = "SzövegesFájlbólToolStripMenuItem1"
        Me.SzövegesFájlbólToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.SzövegesFájlbólToolStripMenuItem1.Text = "Szöveges fájlból"
        '
        'MunkalaprólToolStripMenuItem
        '
        Me.MunkalaprólToolStripMenuItem.Image = CType(resources.GetObject("MunkalaprólToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MunkalaprólToolStripMenuItem.Name = "MunkalaprólToolStripMenuItem"
        Me.MunkalaprólToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.MunkalaprólToolStripMenuItem.Text = "Hibajegyről (munkalapról)"
        '
        'AktuálisSorDuplázásaToolStripMenuItem
        '
        Me.AktuálisSorDuplázásaToolStripMenuItem.Image = CType(resources.GetObject("AktuálisSorDuplázásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AktuálisSorDuplázásaToolStripMenuItem.Name = "AktuálisSorDuplázásaToolStripMenuItem"
        Me.AktuálisSorDuplázásaToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.AktuálisSorDuplázásaToolStripMenuItem.Text = "Aktuális sor duplázása"
        '
        'BeszerzésreFeladottTételekbőlToolStripMenuItem
        '
        Me.BeszerzésreFeladottTételekbőlToolStripMenuItem.Name = "BeszerzésreFeladottTételekbőlToolStripMenuItem"
        Me.BeszerzésreFeladottTételekbőlToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.BeszerzésreFeladottTételekbőlToolStripMenuItem.Text = "Beszerzésre feladott tételekből"
        '
        'pnl_Gombelvalaszto
        '
        Me.pnl_Gombelvalaszto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl_Gombelvalaszto.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnl_Gombelvalaszto.Location = New System.Drawing.Point(329, 713)
        Me.pnl_Gombelvalaszto.Name = "pnl_Gombelvalaszto"
        Me.pnl_Gombelvalaszto.Size = New System.Drawing.Size(11, 64)
        Me.pnl_Gombelvalaszto.TabIndex = 58
        '
        'Usr_ArfolyamForintosSzamlaEurArfolyama
        '
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.KonyvvezetesiArfolyamOda = 1R
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.KonyvvezetesiArfolyamVissza = 1R
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.Location = New System.Drawing.Point(1440, 24)
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.Name = "Usr_ArfolyamForintosSzamlaEurArfolyama"
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.Size = New System.Drawing.Size(120, 64)
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.Usr_ArfolyamForintosSzamlaEurArfolyama, "Forintos számla EUR árfolyama")
        Me.Usr_ArfolyamForintosSzamlaEurArfolyama.Visible = False
        '
        'Usr_ArfolyamBeviteliMezo_KV
        '
        Me.Usr_ArfolyamBeviteliMezo_KV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_ArfolyamBeviteliMezo_KV.KonyvvezetesiArfolyamOda = 1R
        Me.Usr_ArfolyamBeviteliMezo_KV.KonyvvezetesiArfolyamVissza = 1R
        Me.Usr_ArfolyamBeviteliMezo_KV.Location = New System.Drawing.Point(8, 58)
        Me.Usr_ArfolyamBeviteliMezo_KV.Name = "Usr_ArfolyamBeviteliMezo_KV"
        Me.Usr_ArfolyamBeviteliMezo_KV.Size = New System.Drawing.Size(144, 40)
        Me.Usr_ArfolyamBeviteliMezo_KV.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.Usr_ArfolyamBeviteliMezo_KV, "Bizonylat árfolyama HUF-ra.")
        '
        'Usr_ArfolyamBeviteliMezo_HUF
        '
        Me.Usr_ArfolyamBeviteliMezo_HUF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamOda = 1R
        Me.Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamVissza = 1R
        Me.Usr_ArfolyamBeviteliMezo_HUF.Location = New System.Drawing.Point(8, 16)
        Me.Usr_ArfolyamBeviteliMezo_HUF.Name = "Usr_ArfolyamBeviteliMezo_HUF"
        Me.Usr_ArfolyamBeviteliMezo_HUF.Size = New System.Drawing.Size(144, 40)
        Me.Usr_ArfolyamBeviteliMezo_HUF.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.Usr_ArfolyamBeviteliMezo_HUF, "Bizonylat árfolyama HUF-ra.")
        '
        'cmb_Ugyfel
        '
        Me.cmb_Ugyfel.Caption = "Kiválaszt:"
        Me.cmb_Ugyfel.FelvitelMegengedett = True
        Me.cmb_Ugyfel.Kotelezo = True
        Me.cmb_Ugyfel.Location = New System.Drawing.Point(8, 8)
        Me.cmb_Ugyfel.ModositasMegengedett = False
        Me.cmb_Ugyfel.Name = "cmb_Ugyfel"
        Me.cmb_Ugyfel.SelectedValue = CType(0, Long)
        Me.cmb_Ugyfel.Size = New System.Drawing.Size(357, 40)
        Me.cmb_Ugyfel.TabIndex = 30
        '
        'ugrd_Tetelek
        '
        Me.ugrd_Tetelek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugrd_Tetelek.Location = New System.Drawing.Point(16, 24)
        Me.ugrd_Tetelek.Name = "ugrd_Tetelek"
        Me.ugrd_Tetelek.Size = New System.Drawing.Size(1383, 434)
        Me.ugrd_Tetelek.TabIndex = 8
        '
        'usr_RichTextBox1
        '
        Me.usr_RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usr_RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.usr_RichTextBox1.Location = New System.Drawing.Point(16, 24)
        Me.usr_RichTextBox1.Name = "usr_RichTextBox1"
        Me.usr_RichTextBox1.Size = New System.Drawing.Size(1252, 405)
        Me.usr_RichTextBox1.TabIndex = 0
        '
        'Usr_BizonylatTargya
        '
        Me.Usr_BizonylatTargya.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_BizonylatTargya.BackColor = System.Drawing.SystemColors.Window
        Me.Usr_BizonylatTargya.Location = New System.Drawing.Point(16, 24)
        Me.Usr_BizonylatTargya.Name = "Usr_BizonylatTargya"
        Me.Usr_BizonylatTargya.Size = New System.Drawing.Size(1248, 96)
        Me.Usr_BizonylatTargya.TabIndex = 1
        '
        'UsrCmb_SzallitasKulsoPartner
        '
        Me.UsrCmb_SzallitasKulsoPartner.Caption = "Kiválaszt:"
        Me.UsrCmb_SzallitasKulsoPartner.FelvitelMegengedett = False
        Me.UsrCmb_SzallitasKulsoPartner.Kotelezo = False
        Me.UsrCmb_SzallitasKulsoPartner.Location = New System.Drawing.Point(6, 3)
        Me.UsrCmb_SzallitasKulsoPartner.ModositasMegengedett = False
        Me.UsrCmb_SzallitasKulsoPartner.Name = "UsrCmb_SzallitasKulsoPartner"
        Me.UsrCmb_SzallitasKulsoPartner.SelectedValue = CType(0, Long)
        Me.UsrCmb_SzallitasKulsoPartner.Size = New System.Drawing.Size(491, 44)
        Me.UsrCmb_SzallitasKulsoPartner.TabIndex = 0
        '
        'UsrCmb_Megrendelo
        '
        Me.UsrCmb_Megrendelo.Caption = "Kiválaszt:"
        Me.UsrCmb_Megrendelo.FelvitelMegengedett = False
        Me.UsrCmb_Megrendelo.Kotelezo = False
        Me.UsrCmb_Megrendelo.Location = New System.Drawing.Point(24, 32)
        Me.UsrCmb_Megrendelo.ModositasMegengedett = False
        Me.UsrCmb_Megrendelo.Name = "UsrCmb_Megrendelo"
        Me.UsrCmb_Megrendelo.SelectedValue = CType(0, Long)
        Me.UsrCmb_Megrendelo.Size = New System.Drawing.Size(536, 40)
        Me.UsrCmb_Megrendelo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.UsrCmb_Megrendelo, "A vásárlást kezdeményező fél, aki eltérhet a számla címzettjétől (Invocee).")
        '
        'Usr_Info_label_Szerzodesek
        '
        Me.Usr_Info_label_Szerzodesek.AutoSize = True
        Me.Usr_Info_label_Szerzodesek.Location = New System.Drawing.Point(24, 88)
        Me.Usr_Info_label_Szerzodesek.Name = "Usr_Info_label_Szerzodesek"
        Me.Usr_Info_label_Szerzodesek.Size = New System.Drawing.Size(696, 24)
        Me.Usr_Info_label_Szerzodesek.Szoveg = "A választható szerződés számok a Törzsadatok / Ügyfelek menüpont alatt vagy ide k" &
    "attintva szerkeszthetőek."
        Me.Usr_Info_label_Szerzodesek.TabIndex = 2
        '
        'Usr_NAV_kotelezett_cime
        '
        Me.Usr_NAV_kotelezett_cime.Location = New System.Drawing.Point(16, 472)
        Me.Usr_NAV_kotelezett_cime.Name = "Usr_NAV_kotelezett_cime"
        Me.Usr_NAV_kotelezett_cime.Size = New System.Drawing.Size(288, 374)
        Me.Usr_NAV_kotelezett_cime.TabIndex = 20
        '
        'Usr_EgyediMezok1
        '
        Me.Usr_EgyediMezok1.AutoScroll = True
        Me.Usr_EgyediMezok1.BackColor = System.Drawing.Color.White
        Me.Usr_EgyediMezok1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_EgyediMezok1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_EgyediMezok1.Name = "Usr_EgyediMezok1"
        Me.Usr_EgyediMezok1.Size = New System.Drawing.Size(1495, 660)
        Me.Usr_EgyediMezok1.TabIndex = 0
        '
        'frm_M_UjBizonylatRogzitese
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1534, 800)
        Me.Controls.Add(Me.cmd_AdattorloKodok)
        Me.Controls.Add(Me.pnl_Gombelvalaszto)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmd_KedvezmenysorFelvitele)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_GyariSzamokMegadasa)
        Me.Controls.Add(Me.txt_KovetkezoSorszam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_BizonylatElonezet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_M_UjBizonylatRogzitese"
        Me.Text = "frm_M_UjBizonylatRogzitese"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_Arfolyamok.ResumeLayout(False)
        Me.pnl_Csomagolas.ResumeLayout(False)
        Me.pnl_Csomagolas.PerformLayout()
        CType(Me.nud_CsomagokSzama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_FizetesiHatarido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grp_SzamlaTargya.ResumeLayout(False)
        Me.grp_SzamlaTargya.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.grp_Rakodas.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnl_SzallitasKulsoPartner.ResumeLayout(False)
        Me.pnl_SzallitasSajatEszkozzel.ResumeLayout(False)
        Me.pnl_SzallitasSajatEszkozzel.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.grp_CsatoltDokumentumok.ResumeLayout(False)
        Me.grp_CsatoltDokumentumok.PerformLayout()
        Me.tp_NavZaradek.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tc_NavZaradekReszletek.ResumeLayout(False)
        Me.tp_NavZaradek_Altaanos.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnl_NAV_beszallokartya.ResumeLayout(False)
        Me.pnl_NAV_beszallokartya.PerformLayout()
        CType(Me.nud_NAV_rezsicsokkentes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_betet_dij, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_NAV_TermekdijAtvallalas.ResumeLayout(False)
        Me.tp_NAV_TermekdijAtvallalas.PerformLayout()
        Me.pnl_NAV_TermekdijAtvallalas.ResumeLayout(False)
        Me.pnl_NAV_TermekdijAtvallalas.PerformLayout()
        Me.pnl_NAV_csomszer_forg_hoz.ResumeLayout(False)
        Me.pnl_NAV_csomszer_forg_hoz.PerformLayout()
        CType(Me.nud_NAV_termek_dij, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_energia_ado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_reklam_papir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_termdij_osszeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_termekdij_szlas_atvallalas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_NAV_Jovedeki.ResumeLayout(False)
        Me.tp_NAV_Jovedeki.PerformLayout()
        CType(Me.nud_NAV_csomagk_jovedeki_ado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_NAV_jov_eng_ker.ResumeLayout(False)
        Me.pnl_NAV_jov_eng_ker.PerformLayout()
        Me.pnl_NAV_gazolaj_beszerz.ResumeLayout(False)
        Me.pnl_NAV_gazolaj_beszerz.PerformLayout()
        CType(Me.nud_NAV_gazolaj_beszerz_km_ora_allas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NAV_eng_import_ado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_egyedimezo.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_TetelModosit.ResumeLayout(False)
        Me.cnmu_TetelekFelvitele.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
