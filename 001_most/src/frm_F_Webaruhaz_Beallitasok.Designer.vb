Partial Class frm_F_Webaruhaz_Beallitasok
    Inherits System.Windows.Forms.Form

    'FIGYELEM: az alábbi eljárás szükséges az űrlaptervezőhöz.
    'Módosítás az űrlaptervezővel végezhető el.  
    'Ne használja a kódszerkesztőt a módosításához.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_Webaruhaz_Beallitasok))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege = New System.Windows.Forms.TextBox()
        Me.set_sql_cmb_W_WebaruhazrendelesTombje = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pct_Logo = New System.Windows.Forms.PictureBox()
        Me.set_sql_txt_W_WebaruhazElnevezese = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala = New System.Windows.Forms.TextBox()
        Me.lnk_NelegyenLogo = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_WebaruhazFax = New System.Windows.Forms.TextBox()
        Me.lnk_LogoKivalasztasa = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_WebaruhazLeirasa = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_WebaruhazTelefon = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_WebaruhazEmailCim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.set_sql_cmb_AruhazPenzneme = New System.Windows.Forms.ComboBox()
        Me.rdo_ArkategoriaSzerintiArkepzes = New System.Windows.Forms.RadioButton()
        Me.set_sql_cmb_WebesArkategoria = New System.Windows.Forms.ComboBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen = New System.Windows.Forms.RadioButton()
        Me.rdo_keszletInformaciok = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.set_sql_cmb_W_WebaruhazRaktara = New System.Windows.Forms.ComboBox()
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten = New System.Windows.Forms.CheckBox()
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen = New System.Windows.Forms.RadioButton()
        Me.tp_TetelCsoportok = New System.Windows.Forms.TabPage()
        Me.grd_WebenElerhetoTetelcsoport = New System.Windows.Forms.DataGridView()
        Me.lnk_TetelcsoportokKijelFordit = New System.Windows.Forms.LinkLabel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tp_AszfOldal = New System.Windows.Forms.TabPage()
        Me.pnl_Jog = New System.Windows.Forms.Panel()
        Me.grp_Sutitajekoztato = New System.Windows.Forms.GroupBox()
        Me.grp_Aszf = New System.Windows.Forms.GroupBox()
        Me.grp_AdatvedelmiTajekoztato = New System.Windows.Forms.GroupBox()
        Me.tp_KeresesOldal = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul = New System.Windows.Forms.TextBox()
        Me.tp_RegisztracioOldal = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett = New System.Windows.Forms.RadioButton()
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio = New System.Windows.Forms.RadioButton()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett = New System.Windows.Forms.RadioButton()
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg = New System.Windows.Forms.TextBox()
        Me.tp_SzallitasiHataridok = New System.Windows.Forms.TabPage()
        Me.set_sql_txt_W_Webaruhaz_Orszagok = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lnk_MunkanapCserekNaptara = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok = New System.Windows.Forms.TextBox()
        Me.tp_KosarOldal = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.set_sql_chk_W_KosarKikapcsolas = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul = New System.Windows.Forms.TextBox()
        Me.tp_PenztarOldal = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott = New System.Windows.Forms.CheckBox()
        Me.lbl_PenztarFizetesBankiAdatok = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.set_sql_chk_W_PenztarEloreutalas = New System.Windows.Forms.CheckBox()
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul = New System.Windows.Forms.TextBox()
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul = New System.Windows.Forms.TextBox()
        Me.cmb_Webaruhazak = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_NyelvGomb_WebaruhazElnevezese = New most.usr_NyelvGomb()
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez = New most.usr_Kepvalaszto()
        Me.set_sql_htm_W_SutiTajekoztatoSzovege = New most.usr_HtmlEditor()
        Me.set_sql_htm_W_AszfSzovege = New most.usr_HtmlEditor()
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege = New most.usr_HtmlEditor()
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rdo_keszletInformaciok.SuspendLayout()
        Me.tp_TetelCsoportok.SuspendLayout()
        CType(Me.grd_WebenElerhetoTetelcsoport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_AszfOldal.SuspendLayout()
        Me.pnl_Jog.SuspendLayout()
        Me.grp_Sutitajekoztato.SuspendLayout()
        Me.grp_Aszf.SuspendLayout()
        Me.grp_AdatvedelmiTajekoztato.SuspendLayout()
        Me.tp_KeresesOldal.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.tp_RegisztracioOldal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tp_SzallitasiHataridok.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_KosarOldal.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tp_PenztarOldal.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tp_TetelCsoportok)
        Me.TabControl1.Controls.Add(Me.tp_AszfOldal)
        Me.TabControl1.Controls.Add(Me.tp_KeresesOldal)
        Me.TabControl1.Controls.Add(Me.tp_RegisztracioOldal)
        Me.TabControl1.Controls.Add(Me.tp_SzallitasiHataridok)
        Me.TabControl1.Controls.Add(Me.tp_KosarOldal)
        Me.TabControl1.Controls.Add(Me.tp_PenztarOldal)
        Me.TabControl1.Location = New System.Drawing.Point(16, 80)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1258, 609)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1250, 583)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Alapadatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1244, 577)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Elnevezések"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Usr_NyelvGomb_WebaruhazElnevezese)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege)
        Me.Panel1.Controls.Add(Me.set_sql_cmb_W_WebaruhazrendelesTombje)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pct_Logo)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazElnevezese)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala)
        Me.Panel1.Controls.Add(Me.lnk_NelegyenLogo)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazFax)
        Me.Panel1.Controls.Add(Me.lnk_LogoKivalasztasa)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazLeirasa)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazTelefon)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.set_sql_txt_W_WebaruhazEmailCim)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1238, 558)
        Me.Panel1.TabIndex = 32
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 564)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 13)
        Me.Label41.TabIndex = 35
        Me.Label41.Text = "Emailek aláíró szövege:"
        '
        'set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege
        '
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege.Location = New System.Drawing.Point(16, 580)
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege.Multiline = True
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege.Name = "set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege"
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege.Size = New System.Drawing.Size(360, 56)
        Me.set_sql_txt_W_Webaruhaz_EmailekAlairoSzovege.TabIndex = 13
        '
        'set_sql_cmb_W_WebaruhazrendelesTombje
        '
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.FormattingEnabled = True
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.Location = New System.Drawing.Point(16, 529)
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.Name = "set_sql_cmb_W_WebaruhazrendelesTombje"
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.Size = New System.Drawing.Size(360, 21)
        Me.set_sql_cmb_W_WebaruhazrendelesTombje.TabIndex = 33
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.Location = New System.Drawing.Point(13, 513)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(213, 13)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "Webáruházak rendeléseinek tömbje:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Webáruház neve (például: Kerékpár alkatrészek, Babaruha bolt, stb.):"
        '
        'pct_Logo
        '
        Me.pct_Logo.BackColor = System.Drawing.SystemColors.Control
        Me.pct_Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pct_Logo.Location = New System.Drawing.Point(16, 208)
        Me.pct_Logo.Name = "pct_Logo"
        Me.pct_Logo.Size = New System.Drawing.Size(360, 144)
        Me.pct_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct_Logo.TabIndex = 31
        Me.pct_Logo.TabStop = False
        '
        'set_sql_txt_W_WebaruhazElnevezese
        '
        Me.set_sql_txt_W_WebaruhazElnevezese.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_txt_W_WebaruhazElnevezese.Name = "set_sql_txt_W_WebaruhazElnevezese"
        Me.set_sql_txt_W_WebaruhazElnevezese.Size = New System.Drawing.Size(360, 20)
        Me.set_sql_txt_W_WebaruhazElnevezese.TabIndex = 1
        '
        'set_sql_txt_W_WebaruhazUzemeltetoWeboldala
        '
        Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala.Location = New System.Drawing.Point(16, 480)
        Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala.Name = "set_sql_txt_W_WebaruhazUzemeltetoWeboldala"
        Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala.Size = New System.Drawing.Size(360, 20)
        Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_W_WebaruhazUzemeltetoWeboldala, "Weboldalon feltüntetett kapcsolati emailcím, automata emailek feladójának címe.")
        '
        'lnk_NelegyenLogo
        '
        Me.lnk_NelegyenLogo.AutoSize = True
        Me.lnk_NelegyenLogo.Location = New System.Drawing.Point(152, 192)
        Me.lnk_NelegyenLogo.Name = "lnk_NelegyenLogo"
        Me.lnk_NelegyenLogo.Size = New System.Drawing.Size(78, 13)
        Me.lnk_NelegyenLogo.TabIndex = 30
        Me.lnk_NelegyenLogo.TabStop = True
        Me.lnk_NelegyenLogo.Text = "Ne legyen logó"
        Me.ToolTip1.SetToolTip(Me.lnk_NelegyenLogo, "Logó kikapcsolása.")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 464)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(133, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Üzemeltető weboldal URL:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Webáruház rövid leírása, jelmondata:"
        '
        'set_sql_txt_W_WebaruhazFax
        '
        Me.set_sql_txt_W_WebaruhazFax.Location = New System.Drawing.Point(16, 432)
        Me.set_sql_txt_W_WebaruhazFax.Name = "set_sql_txt_W_WebaruhazFax"
        Me.set_sql_txt_W_WebaruhazFax.Size = New System.Drawing.Size(360, 20)
        Me.set_sql_txt_W_WebaruhazFax.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_W_WebaruhazFax, "Weboldalon feltüntetett kapcsolati emailcím, automata emailek feladójának címe.")
        '
        'lnk_LogoKivalasztasa
        '
        Me.lnk_LogoKivalasztasa.AutoSize = True
        Me.lnk_LogoKivalasztasa.Location = New System.Drawing.Point(56, 192)
        Me.lnk_LogoKivalasztasa.Name = "lnk_LogoKivalasztasa"
        Me.lnk_LogoKivalasztasa.Size = New System.Drawing.Size(84, 13)
        Me.lnk_LogoKivalasztasa.TabIndex = 29
        Me.lnk_LogoKivalasztasa.TabStop = True
        Me.lnk_LogoKivalasztasa.Text = "Fájl kiválasztása"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 416)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Fax:"
        '
        'set_sql_txt_W_WebaruhazLeirasa
        '
        Me.set_sql_txt_W_WebaruhazLeirasa.Location = New System.Drawing.Point(16, 80)
        Me.set_sql_txt_W_WebaruhazLeirasa.Multiline = True
        Me.set_sql_txt_W_WebaruhazLeirasa.Name = "set_sql_txt_W_WebaruhazLeirasa"
        Me.set_sql_txt_W_WebaruhazLeirasa.Size = New System.Drawing.Size(360, 56)
        Me.set_sql_txt_W_WebaruhazLeirasa.TabIndex = 3
        '
        'set_sql_txt_W_WebaruhazTelefon
        '
        Me.set_sql_txt_W_WebaruhazTelefon.Location = New System.Drawing.Point(16, 384)
        Me.set_sql_txt_W_WebaruhazTelefon.Name = "set_sql_txt_W_WebaruhazTelefon"
        Me.set_sql_txt_W_WebaruhazTelefon.Size = New System.Drawing.Size(360, 20)
        Me.set_sql_txt_W_WebaruhazTelefon.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_W_WebaruhazTelefon, "Weboldalon feltüntetett kapcsolati emailcím, automata emailek feladójának címe.")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 192)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Logó:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 368)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Telefon (;-vel felsorolás):"
        '
        'set_sql_txt_W_WebaruhazEmailCim
        '
        Me.set_sql_txt_W_WebaruhazEmailCim.Location = New System.Drawing.Point(16, 160)
        Me.set_sql_txt_W_WebaruhazEmailCim.Name = "set_sql_txt_W_WebaruhazEmailCim"
        Me.set_sql_txt_W_WebaruhazEmailCim.Size = New System.Drawing.Size(360, 20)
        Me.set_sql_txt_W_WebaruhazEmailCim.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.set_sql_txt_W_WebaruhazEmailCim, "Weboldalon feltüntetett kapcsolati emailcím, automata emailek feladójának címe.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Email cím:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 520)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Emailek aláíró szövege:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1250, 583)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tételek megjelenítése"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.rdo_keszletInformaciok)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1244, 577)
        Me.Panel2.TabIndex = 3
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg)
        Me.GroupBox11.Controls.Add(Me.set_sql_chk_W_NettoEladasiArJelenjenMeg)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.set_sql_cmb_AruhazPenzneme)
        Me.GroupBox11.Controls.Add(Me.rdo_ArkategoriaSzerintiArkepzes)
        Me.GroupBox11.Controls.Add(Me.set_sql_cmb_WebesArkategoria)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox11.Location = New System.Drawing.Point(0, 557)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(1227, 253)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Árképzés"
        '
        'set_sql_chk_W_BruttoEladasiArJelenjenMeg
        '
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.AutoSize = True
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Location = New System.Drawing.Point(16, 168)
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Name = "set_sql_chk_W_BruttoEladasiArJelenjenMeg"
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Size = New System.Drawing.Size(164, 17)
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.TabIndex = 6
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.Text = "Bruttó eladási ár jelenjen meg"
        Me.set_sql_chk_W_BruttoEladasiArJelenjenMeg.UseVisualStyleBackColor = True
        '
        'set_sql_chk_W_NettoEladasiArJelenjenMeg
        '
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.AutoSize = True
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.Location = New System.Drawing.Point(16, 144)
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.Name = "set_sql_chk_W_NettoEladasiArJelenjenMeg"
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.Size = New System.Drawing.Size(162, 17)
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.TabIndex = 5
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.Text = "Nettó eladási ár jelenjen meg"
        Me.set_sql_chk_W_NettoEladasiArJelenjenMeg.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 88)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Áruház pénzneme:"
        '
        'set_sql_cmb_AruhazPenzneme
        '
        Me.set_sql_cmb_AruhazPenzneme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_AruhazPenzneme.FormattingEnabled = True
        Me.set_sql_cmb_AruhazPenzneme.Location = New System.Drawing.Point(16, 104)
        Me.set_sql_cmb_AruhazPenzneme.Name = "set_sql_cmb_AruhazPenzneme"
        Me.set_sql_cmb_AruhazPenzneme.Size = New System.Drawing.Size(232, 21)
        Me.set_sql_cmb_AruhazPenzneme.TabIndex = 3
        '
        'rdo_ArkategoriaSzerintiArkepzes
        '
        Me.rdo_ArkategoriaSzerintiArkepzes.AutoSize = True
        Me.rdo_ArkategoriaSzerintiArkepzes.Checked = True
        Me.rdo_ArkategoriaSzerintiArkepzes.Location = New System.Drawing.Point(16, 32)
        Me.rdo_ArkategoriaSzerintiArkepzes.Name = "rdo_ArkategoriaSzerintiArkepzes"
        Me.rdo_ArkategoriaSzerintiArkepzes.Size = New System.Drawing.Size(160, 17)
        Me.rdo_ArkategoriaSzerintiArkepzes.TabIndex = 2
        Me.rdo_ArkategoriaSzerintiArkepzes.TabStop = True
        Me.rdo_ArkategoriaSzerintiArkepzes.Text = "Árkategória szerinti árképzés"
        Me.rdo_ArkategoriaSzerintiArkepzes.UseVisualStyleBackColor = True
        '
        'set_sql_cmb_WebesArkategoria
        '
        Me.set_sql_cmb_WebesArkategoria.FormattingEnabled = True
        Me.set_sql_cmb_WebesArkategoria.Location = New System.Drawing.Point(16, 56)
        Me.set_sql_cmb_WebesArkategoria.Name = "set_sql_cmb_WebesArkategoria"
        Me.set_sql_cmb_WebesArkategoria.Size = New System.Drawing.Size(232, 21)
        Me.set_sql_cmb_WebesArkategoria.TabIndex = 1
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa)
        Me.GroupBox10.Controls.Add(Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox10.Location = New System.Drawing.Point(0, 331)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(1227, 226)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Képkezelés"
        '
        'set_sql_chk_W_TetelKepkezelesKikapcsolasa
        '
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.AutoSize = True
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.Name = "set_sql_chk_W_TetelKepkezelesKikapcsolasa"
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.Size = New System.Drawing.Size(119, 17)
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.TabIndex = 3
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.Text = "Ne legyenek képek"
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa, "A weboldalon nem lesznek megjelenítve képek, még akkor sem, ha lennének.")
        Me.set_sql_chk_W_TetelKepkezelesKikapcsolasa.UseVisualStyleBackColor = True
        '
        'set_sql_chk_W_TetelErjeteseWebenHaNincsKep
        '
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.AutoSize = True
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.Location = New System.Drawing.Point(16, 200)
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.Name = "set_sql_chk_W_TetelErjeteseWebenHaNincsKep"
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.Size = New System.Drawing.Size(200, 17)
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.TabIndex = 2
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.Text = "Tétel elrejtése a weben ha nincs kép"
        Me.set_sql_chk_W_TetelErjeteseWebenHaNincsKep.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(194, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Kép megadása ha nincs kép a tételhez:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint)
        Me.GroupBox1.Controls.Add(Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1227, 136)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Csoportosítás"
        '
        'set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon
        '
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.Location = New System.Drawing.Point(16, 96)
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.Name = "set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon"
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.Size = New System.Drawing.Size(136, 20)
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.TabIndex = 3
        Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(287, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Tételek száma egy lapon (lapozás kikapcsolva ha ez nulla):"
        '
        'set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint
        '
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.AutoSize = True
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.Name = "set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint"
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.Size = New System.Drawing.Size(204, 17)
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.TabIndex = 1
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.TabStop = True
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.Text = "Tétel és szolgáltatás csoportok szerint"
        Me.set_sql_rdo_W_TetelCsoportositas_TetelSzolgaltatasCsoportSzerint.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_TetelCsoportositas_NeLegyen
        '
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.AutoSize = True
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.Name = "set_sql_rdo_W_TetelCsoportositas_NeLegyen"
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.Size = New System.Drawing.Size(140, 17)
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.TabIndex = 0
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.TabStop = True
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.Text = "Ne legyen csoportosítás"
        Me.set_sql_rdo_W_TetelCsoportositas_NeLegyen.UseVisualStyleBackColor = True
        '
        'rdo_keszletInformaciok
        '
        Me.rdo_keszletInformaciok.Controls.Add(Me.Label40)
        Me.rdo_keszletInformaciok.Controls.Add(Me.set_sql_cmb_W_WebaruhazRaktara)
        Me.rdo_keszletInformaciok.Controls.Add(Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten)
        Me.rdo_keszletInformaciok.Controls.Add(Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet)
        Me.rdo_keszletInformaciok.Controls.Add(Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs)
        Me.rdo_keszletInformaciok.Controls.Add(Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen)
        Me.rdo_keszletInformaciok.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdo_keszletInformaciok.Location = New System.Drawing.Point(0, 0)
        Me.rdo_keszletInformaciok.Name = "rdo_keszletInformaciok"
        Me.rdo_keszletInformaciok.Size = New System.Drawing.Size(1227, 195)
        Me.rdo_keszletInformaciok.TabIndex = 2
        Me.rdo_keszletInformaciok.TabStop = False
        Me.rdo_keszletInformaciok.Text = "Készlet információk kijelzése weben"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(16, 138)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(101, 13)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Webáruház raktára:"
        '
        'set_sql_cmb_W_WebaruhazRaktara
        '
        Me.set_sql_cmb_W_WebaruhazRaktara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.set_sql_cmb_W_WebaruhazRaktara.FormattingEnabled = True
        Me.set_sql_cmb_W_WebaruhazRaktara.Location = New System.Drawing.Point(19, 154)
        Me.set_sql_cmb_W_WebaruhazRaktara.Name = "set_sql_cmb_W_WebaruhazRaktara"
        Me.set_sql_cmb_W_WebaruhazRaktara.Size = New System.Drawing.Size(227, 21)
        Me.set_sql_cmb_W_WebaruhazRaktara.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.set_sql_cmb_W_WebaruhazRaktara, "A webáruházban az itt kiválasztott raktár készleteit veszi figyelembe.")
        '
        'set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten
        '
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.AutoSize = True
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.Location = New System.Drawing.Point(16, 104)
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.Name = "set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten"
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.Size = New System.Drawing.Size(183, 17)
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.TabIndex = 3
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.Text = "Tétel elrejtése ha nincs készleten"
        Me.set_sql_chk_W_KeszletKijelzes_TetelElrejtesHaNincsKeszleten.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_KeszletKijelzes_PontosKeszlet
        '
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.AutoSize = True
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.Name = "set_sql_rdo_W_KeszletKijelzes_PontosKeszlet"
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.Size = New System.Drawing.Size(137, 17)
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.TabIndex = 2
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.TabStop = True
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.Text = "Pontos készlet kijelzése"
        Me.set_sql_rdo_W_KeszletKijelzes_PontosKeszlet.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_KeszletKijelzes_VanVagyNincs
        '
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.AutoSize = True
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.Name = "set_sql_rdo_W_KeszletKijelzes_VanVagyNincs"
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.Size = New System.Drawing.Size(230, 17)
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.TabIndex = 1
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.TabStop = True
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.Text = "Csak raktáron vagy nincs raktáron kijelzése"
        Me.set_sql_rdo_W_KeszletKijelzes_VanVagyNincs.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_KeszletKijelzes_NeLegyen
        '
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.AutoSize = True
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.Name = "set_sql_rdo_W_KeszletKijelzes_NeLegyen"
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.Size = New System.Drawing.Size(117, 17)
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.TabIndex = 0
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.TabStop = True
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.Text = "Ne legyen kijelezve"
        Me.set_sql_rdo_W_KeszletKijelzes_NeLegyen.UseVisualStyleBackColor = True
        '
        'tp_TetelCsoportok
        '
        Me.tp_TetelCsoportok.Controls.Add(Me.grd_WebenElerhetoTetelcsoport)
        Me.tp_TetelCsoportok.Controls.Add(Me.lnk_TetelcsoportokKijelFordit)
        Me.tp_TetelCsoportok.Controls.Add(Me.Label27)
        Me.tp_TetelCsoportok.Controls.Add(Me.Label10)
        Me.tp_TetelCsoportok.Location = New System.Drawing.Point(4, 22)
        Me.tp_TetelCsoportok.Name = "tp_TetelCsoportok"
        Me.tp_TetelCsoportok.Size = New System.Drawing.Size(1250, 583)
        Me.tp_TetelCsoportok.TabIndex = 4
        Me.tp_TetelCsoportok.Text = "Tételcsoportok"
        Me.tp_TetelCsoportok.UseVisualStyleBackColor = True
        '
        'grd_WebenElerhetoTetelcsoport
        '
        Me.grd_WebenElerhetoTetelcsoport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_WebenElerhetoTetelcsoport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_WebenElerhetoTetelcsoport.Location = New System.Drawing.Point(19, 32)
        Me.grd_WebenElerhetoTetelcsoport.Name = "grd_WebenElerhetoTetelcsoport"
        Me.grd_WebenElerhetoTetelcsoport.Size = New System.Drawing.Size(1204, 507)
        Me.grd_WebenElerhetoTetelcsoport.TabIndex = 4
        '
        'lnk_TetelcsoportokKijelFordit
        '
        Me.lnk_TetelcsoportokKijelFordit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_TetelcsoportokKijelFordit.AutoSize = True
        Me.lnk_TetelcsoportokKijelFordit.Location = New System.Drawing.Point(16, 550)
        Me.lnk_TetelcsoportokKijelFordit.Name = "lnk_TetelcsoportokKijelFordit"
        Me.lnk_TetelcsoportokKijelFordit.Size = New System.Drawing.Size(90, 13)
        Me.lnk_TetelcsoportokKijelFordit.TabIndex = 3
        Me.lnk_TetelcsoportokKijelFordit.TabStop = True
        Me.lnk_TetelcsoportokKijelFordit.Text = "Kijelölés fordítása"
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.Location = New System.Drawing.Point(24, 618)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(1177, 31)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "A bejelölt tételcsoportok jelennek meg a webáruházban. ha egy sincs bejelölve, aka" &
    "kor mind megjelenik."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(225, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Webáruházban forgalmazott termékcsoportok:"
        '
        'tp_AszfOldal
        '
        Me.tp_AszfOldal.Controls.Add(Me.pnl_Jog)
        Me.tp_AszfOldal.Location = New System.Drawing.Point(4, 22)
        Me.tp_AszfOldal.Name = "tp_AszfOldal"
        Me.tp_AszfOldal.Size = New System.Drawing.Size(1250, 583)
        Me.tp_AszfOldal.TabIndex = 10
        Me.tp_AszfOldal.Text = "Jog"
        Me.tp_AszfOldal.UseVisualStyleBackColor = True
        '
        'pnl_Jog
        '
        Me.pnl_Jog.AutoScroll = True
        Me.pnl_Jog.Controls.Add(Me.grp_Sutitajekoztato)
        Me.pnl_Jog.Controls.Add(Me.grp_Aszf)
        Me.pnl_Jog.Controls.Add(Me.grp_AdatvedelmiTajekoztato)
        Me.pnl_Jog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Jog.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Jog.Name = "pnl_Jog"
        Me.pnl_Jog.Size = New System.Drawing.Size(1250, 583)
        Me.pnl_Jog.TabIndex = 4
        '
        'grp_Sutitajekoztato
        '
        Me.grp_Sutitajekoztato.Controls.Add(Me.set_sql_htm_W_SutiTajekoztatoSzovege)
        Me.grp_Sutitajekoztato.Dock = System.Windows.Forms.DockStyle.Top
        Me.grp_Sutitajekoztato.Location = New System.Drawing.Point(0, 512)
        Me.grp_Sutitajekoztato.Name = "grp_Sutitajekoztato"
        Me.grp_Sutitajekoztato.Size = New System.Drawing.Size(1233, 279)
        Me.grp_Sutitajekoztato.TabIndex = 4
        Me.grp_Sutitajekoztato.TabStop = False
        Me.grp_Sutitajekoztato.Text = "Tájékoztató a sütik használatáról"
        '
        'grp_Aszf
        '
        Me.grp_Aszf.Controls.Add(Me.set_sql_htm_W_AszfSzovege)
        Me.grp_Aszf.Dock = System.Windows.Forms.DockStyle.Top
        Me.grp_Aszf.Location = New System.Drawing.Point(0, 233)
        Me.grp_Aszf.Name = "grp_Aszf"
        Me.grp_Aszf.Size = New System.Drawing.Size(1233, 279)
        Me.grp_Aszf.TabIndex = 2
        Me.grp_Aszf.TabStop = False
        Me.grp_Aszf.Text = "Általános Szerződési Feltételek szövege"
        '
        'grp_AdatvedelmiTajekoztato
        '
        Me.grp_AdatvedelmiTajekoztato.Controls.Add(Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege)
        Me.grp_AdatvedelmiTajekoztato.Dock = System.Windows.Forms.DockStyle.Top
        Me.grp_AdatvedelmiTajekoztato.Location = New System.Drawing.Point(0, 0)
        Me.grp_AdatvedelmiTajekoztato.Name = "grp_AdatvedelmiTajekoztato"
        Me.grp_AdatvedelmiTajekoztato.Size = New System.Drawing.Size(1233, 233)
        Me.grp_AdatvedelmiTajekoztato.TabIndex = 3
        Me.grp_AdatvedelmiTajekoztato.TabStop = False
        Me.grp_AdatvedelmiTajekoztato.Text = "Adatvédelmi tájékoztató"
        '
        'tp_KeresesOldal
        '
        Me.tp_KeresesOldal.AutoScroll = True
        Me.tp_KeresesOldal.Controls.Add(Me.Panel3)
        Me.tp_KeresesOldal.Location = New System.Drawing.Point(4, 22)
        Me.tp_KeresesOldal.Name = "tp_KeresesOldal"
        Me.tp_KeresesOldal.Size = New System.Drawing.Size(1250, 583)
        Me.tp_KeresesOldal.TabIndex = 8
        Me.tp_KeresesOldal.Text = "Keresés oldal"
        Me.tp_KeresesOldal.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox9)
        Me.Panel3.Controls.Add(Me.GroupBox6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1250, 583)
        Me.Panel3.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan)
        Me.GroupBox4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(793, 88)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Keresés elérhetősége"
        '
        'set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.Name = "set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan"
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.Size = New System.Drawing.Size(399, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.TabIndex = 1
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.Text = "Csak regisztrált és bejelentkezett felhasználó kereshet az oldalon, zárt rendszer." &
    ""
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesCsakBejelentkezesUtan.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.Name = "set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges"
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.Size = New System.Drawing.Size(224, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.TabIndex = 0
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.Text = "Bárki kereshet az oldalon, nyitott rendszer."
        Me.set_sql_rdo_W_FelhasznaloKezeles_KeresesLehetseges.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 381)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(793, 237)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Korlátozások"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 128)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(270, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Limit elérése esetén figyelmeztető szöveg a weboldalon:"
        '
        'set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg
        '
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.Location = New System.Drawing.Point(24, 144)
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.Multiline = True
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.Name = "set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg"
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.Size = New System.Drawing.Size(752, 80)
        Me.set_sql_txt_W_KeresesKorlatTajekoztatoSzoveg.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 80)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(143, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Maximális keresések száma::"
        '
        'set_sql_nud_W_KeresesKorlatMaxKeresesekSzama
        '
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama.Location = New System.Drawing.Point(24, 96)
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama.Name = "set_sql_nud_W_KeresesKorlatMaxKeresesekSzama"
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama.Size = New System.Drawing.Size(144, 20)
        Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(177, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Figyelelt időszak hossza percekben:"
        '
        'set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc
        '
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc.Location = New System.Drawing.Point(24, 48)
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc.Name = "set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc"
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc.Size = New System.Drawing.Size(144, 20)
        Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 113)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(793, 264)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Keresés oldal szövegei"
        '
        'set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul
        '
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.Location = New System.Drawing.Point(16, 152)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.Multiline = True
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.Name = "set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul"
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.Size = New System.Drawing.Size(762, 96)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegAlul.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(155, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Kiegészítő szöveg felül és alul: "
        '
        'set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul
        '
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.Location = New System.Drawing.Point(16, 48)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.Multiline = True
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.Name = "set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul"
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.Size = New System.Drawing.Size(762, 96)
        Me.set_sql_txt_W_KeresesOldalKiegeszitoSzovegFelul.TabIndex = 20
        '
        'tp_RegisztracioOldal
        '
        Me.tp_RegisztracioOldal.AutoScroll = True
        Me.tp_RegisztracioOldal.Controls.Add(Me.GroupBox2)
        Me.tp_RegisztracioOldal.Location = New System.Drawing.Point(4, 22)
        Me.tp_RegisztracioOldal.Name = "tp_RegisztracioOldal"
        Me.tp_RegisztracioOldal.Size = New System.Drawing.Size(1250, 583)
        Me.tp_RegisztracioOldal.TabIndex = 2
        Me.tp_RegisztracioOldal.Text = "Regisztráció oldal"
        Me.tp_RegisztracioOldal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1219, 546)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Regisztráció"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett)
        Me.Panel4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett)
        Me.Panel4.Controls.Add(Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1213, 527)
        Me.Panel4.TabIndex = 17
        '
        'set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Enabled = False
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Location = New System.Drawing.Point(16, 683)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Name = "set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Size = New System.Drawing.Size(277, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.TabIndex = 17
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.Text = "Regisztráció nélküli vásárlás is megengedett"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioNelkuliVasarlasMegengedett.UseVisualStyleBackColor = True
        '
        'set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.Location = New System.Drawing.Point(16, 16)
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.Name = "set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio"
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.Size = New System.Drawing.Size(237, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.TabIndex = 0
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.Text = "Webes regisztráció nem megengedett"
        Me.set_sql_rdo_W_FelhasznaloKezeles_NincsRegisztracio.UseVisualStyleBackColor = True
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde.Location = New System.Drawing.Point(16, 739)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde.Size = New System.Drawing.Size(408, 20)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracioUtanEmailKuldeseIde.TabIndex = 4
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.Location = New System.Drawing.Point(32, 520)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegAlul.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 723)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(277, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Regisztráció esetén értesítő email ide (titkos másolatban):"
        '
        'set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.Location = New System.Drawing.Point(16, 136)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.Name = "set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.Size = New System.Drawing.Size(363, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.TabIndex = 1
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.Text = "Webes regisztráció megengedett, de jóváhagyás szükséges"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioJovahagyassal.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(32, 432)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(271, 13)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Regisztrációs weboldal kiegészítő szövege felül és alul: "
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.Location = New System.Drawing.Point(32, 56)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_NemMegengedettKiegeszitoSzoveg.TabIndex = 7
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.Location = New System.Drawing.Point(32, 448)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaKiegeszitoSzovegFelul.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(32, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(351, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "A webes regisztrációra kattintáskor ez a kiegészítő szöveg jelenjen meg::"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(32, 592)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(258, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Regisztrációt visszaigazoló email kiegészítő szövege:"
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.Location = New System.Drawing.Point(32, 248)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzo" &
    "vegAlul"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegAlul.TabIndex = 13
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.Location = New System.Drawing.Point(32, 608)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_SzabaEmailKiegeszitoSzoveg.TabIndex = 9
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.Location = New System.Drawing.Point(32, 176)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzo" &
    "vegFelul"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesKiegeszitoSzovegFelul.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(271, 13)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Regisztrációs weboldal kiegészítő szövege felül és alul: "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(32, 320)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(258, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Regisztrációt visszaigazoló email kiegészítő szövege:"
        '
        'set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett
        '
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.AutoSize = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.Location = New System.Drawing.Point(16, 408)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.Name = "set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.Size = New System.Drawing.Size(210, 17)
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.TabIndex = 2
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.TabStop = True
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.Text = "Webes regisztráció megengedett"
        Me.set_sql_rdo_W_FelhasznaloKezeles_RegisztracioMegengedett.UseVisualStyleBackColor = True
        '
        'set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg
        '
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.Location = New System.Drawing.Point(32, 336)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.Multiline = True
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.Name = "set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszi" &
    "toSzoveg"
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.Size = New System.Drawing.Size(392, 64)
        Me.set_sql_txt_W_FelhasznaloKezeles_UgyfelRegisztracio_JovahagasSzuksegesEmailKiegeszitoSzoveg.TabIndex = 5
        '
        'tp_SzallitasiHataridok
        '
        Me.tp_SzallitasiHataridok.AutoScroll = True
        Me.tp_SzallitasiHataridok.Controls.Add(Me.set_sql_txt_W_Webaruhaz_Orszagok)
        Me.tp_SzallitasiHataridok.Controls.Add(Me.GroupBox13)
        Me.tp_SzallitasiHataridok.Controls.Add(Me.GroupBox12)
        Me.tp_SzallitasiHataridok.Location = New System.Drawing.Point(4, 22)
        Me.tp_SzallitasiHataridok.Name = "tp_SzallitasiHataridok"
        Me.tp_SzallitasiHataridok.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_SzallitasiHataridok.Size = New System.Drawing.Size(1250, 583)
        Me.tp_SzallitasiHataridok.TabIndex = 11
        Me.tp_SzallitasiHataridok.Text = "Szállítás paraméterei"
        Me.tp_SzallitasiHataridok.UseVisualStyleBackColor = True
        '
        'set_sql_txt_W_Webaruhaz_Orszagok
        '
        Me.set_sql_txt_W_Webaruhaz_Orszagok.Location = New System.Drawing.Point(24, 228)
        Me.set_sql_txt_W_Webaruhaz_Orszagok.Multiline = True
        Me.set_sql_txt_W_Webaruhaz_Orszagok.Name = "set_sql_txt_W_Webaruhaz_Orszagok"
        Me.set_sql_txt_W_Webaruhaz_Orszagok.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_Webaruhaz_Orszagok.Size = New System.Drawing.Size(480, 76)
        Me.set_sql_txt_W_Webaruhaz_Orszagok.TabIndex = 4
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot)
        Me.GroupBox13.Controls.Add(Me.lnk_MunkanapCserekNaptara)
        Me.GroupBox13.Controls.Add(Me.LinkLabel1)
        Me.GroupBox13.Controls.Add(Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.set_sql_txt_W_AznapiFeldolgozasHatarideje)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox13.Location = New System.Drawing.Point(3, 360)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(1244, 192)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Szállítási határidők"
        '
        'lnk_MunkanapCserekNaptara
        '
        Me.lnk_MunkanapCserekNaptara.AutoSize = True
        Me.lnk_MunkanapCserekNaptara.Location = New System.Drawing.Point(24, 72)
        Me.lnk_MunkanapCserekNaptara.Name = "lnk_MunkanapCserekNaptara"
        Me.lnk_MunkanapCserekNaptara.Size = New System.Drawing.Size(132, 13)
        Me.lnk_MunkanapCserekNaptara.TabIndex = 6
        Me.lnk_MunkanapCserekNaptara.TabStop = True
        Me.lnk_MunkanapCserekNaptara.Text = "Munkanap cserék naptára"
        Me.ToolTip1.SetToolTip(Me.lnk_MunkanapCserekNaptara, "Alapesetben minden H-P munkanap, minden más nem az.")
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(24, 176)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(268, 13)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Készleten nem lévő termékek határidejének megadása."
        '
        'set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap
        '
        Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap.Location = New System.Drawing.Point(24, 144)
        Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap.Name = "set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap"
        Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap.Size = New System.Drawing.Size(56, 20)
        Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap, "Nulla, az aznapi postázást jelenti a fenti időpont előtt feladott rendelésekre..")
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(24, 128)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(294, 13)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Készleten lévő termék esetében postázás határideje napban:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(24, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(409, 13)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Feladott rendelés eddig az időpontig aznap kerül feldolgozásra (ÓÓ:PP formátumban)" &
    ":"
        '
        'set_sql_txt_W_AznapiFeldolgozasHatarideje
        '
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.Location = New System.Drawing.Point(24, 48)
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.MaxLength = 5
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.Name = "set_sql_txt_W_AznapiFeldolgozasHatarideje"
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.Size = New System.Drawing.Size(56, 20)
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.TabIndex = 0
        Me.set_sql_txt_W_AznapiFeldolgozasHatarideje.Text = "14:00"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Controls.Add(Me.set_sql_txt_W_Webaruhaz_SzallitasiModok)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox12.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(1244, 357)
        Me.GroupBox12.TabIndex = 3
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Szállítási módok"
        '
        'set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke
        '
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke.Location = New System.Drawing.Point(24, 328)
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke.Name = "set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke"
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke.Size = New System.Drawing.Size(120, 20)
        Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(24, 312)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(335, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Ingyenes kiszállítás ezen nettó érték felett (nulla, ha sosem ingyenes):"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(16, 208)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(272, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Ország (egy sorban egy, az első lesz az alapértelmezett):"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(480, 56)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'set_sql_txt_W_Webaruhaz_SzallitasiModok
        '
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.Location = New System.Drawing.Point(16, 80)
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.Multiline = True
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.Name = "set_sql_txt_W_Webaruhaz_SzallitasiModok"
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.Size = New System.Drawing.Size(480, 104)
        Me.set_sql_txt_W_Webaruhaz_SzallitasiModok.TabIndex = 2
        '
        'tp_KosarOldal
        '
        Me.tp_KosarOldal.Controls.Add(Me.GroupBox7)
        Me.tp_KosarOldal.Location = New System.Drawing.Point(4, 22)
        Me.tp_KosarOldal.Name = "tp_KosarOldal"
        Me.tp_KosarOldal.Size = New System.Drawing.Size(1250, 583)
        Me.tp_KosarOldal.TabIndex = 7
        Me.tp_KosarOldal.Text = "Kosár oldal"
        Me.tp_KosarOldal.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.Panel5)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1218, 550)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Kosár oldal"
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.set_sql_chk_W_KosarKikapcsolas)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul)
        Me.Panel5.Controls.Add(Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 16)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1212, 531)
        Me.Panel5.TabIndex = 17
        '
        'set_sql_chk_W_KosarKikapcsolas
        '
        Me.set_sql_chk_W_KosarKikapcsolas.AutoSize = True
        Me.set_sql_chk_W_KosarKikapcsolas.Location = New System.Drawing.Point(16, 304)
        Me.set_sql_chk_W_KosarKikapcsolas.Name = "set_sql_chk_W_KosarKikapcsolas"
        Me.set_sql_chk_W_KosarKikapcsolas.Size = New System.Drawing.Size(287, 17)
        Me.set_sql_chk_W_KosarKikapcsolas.TabIndex = 17
        Me.set_sql_chk_W_KosarKikapcsolas.Text = "Kosár kikapcsolása, mert ez egy termékkatalógus oldal."
        Me.ToolTip1.SetToolTip(Me.set_sql_chk_W_KosarKikapcsolas, "A weboldalon nem lehet közvetlenül renelni.")
        Me.set_sql_chk_W_KosarKikapcsolas.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(380, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Eltérő szállítási határidejű tételek rendelésénél az ügyfelet figyelmeztetű üzenet" &
    ":"
        '
        'set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul
        '
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.Location = New System.Drawing.Point(16, 200)
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.Multiline = True
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.Name = "set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul"
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegAlul.TabIndex = 16
        '
        'set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes
        '
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.Multiline = True
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.Name = "set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes"
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_Webaruhaz_ElteroSzallitasiHataridokRendelveFigyelmeztetes.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 112)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(155, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Kiegészítő szöveg felül és alul: "
        '
        'set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul
        '
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.Location = New System.Drawing.Point(16, 128)
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.Multiline = True
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.Name = "set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul"
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_KosarOldalKiegeszitoSzovegFelul.TabIndex = 14
        '
        'tp_PenztarOldal
        '
        Me.tp_PenztarOldal.AutoScroll = True
        Me.tp_PenztarOldal.Controls.Add(Me.GroupBox5)
        Me.tp_PenztarOldal.Location = New System.Drawing.Point(4, 22)
        Me.tp_PenztarOldal.Name = "tp_PenztarOldal"
        Me.tp_PenztarOldal.Size = New System.Drawing.Size(1250, 583)
        Me.tp_PenztarOldal.TabIndex = 3
        Me.tp_PenztarOldal.Text = "Pénztár oldal"
        Me.tp_PenztarOldal.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.set_sql_txt_W_PenztarFizetesBankiAdatok)
        Me.GroupBox5.Controls.Add(Me.Panel6)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1218, 550)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pénztár oldal"
        '
        'set_sql_txt_W_PenztarFizetesBankiAdatok
        '
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.Enabled = False
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.Location = New System.Drawing.Point(35, 464)
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.Multiline = True
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.Name = "set_sql_txt_W_PenztarFizetesBankiAdatok"
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_PenztarFizetesBankiAdatok.TabIndex = 27
        '
        'Panel6
        '
        Me.Panel6.AutoScroll = True
        Me.Panel6.Controls.Add(Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott)
        Me.Panel6.Controls.Add(Me.lbl_PenztarFizetesBankiAdatok)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.set_sql_chk_W_PenztarEloreutalas)
        Me.Panel6.Controls.Add(Me.set_sql_chk_W_PenztarFizetesiModUtanvet)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul)
        Me.Panel6.Controls.Add(Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1212, 531)
        Me.Panel6.TabIndex = 24
        '
        'set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott
        '
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.AutoSize = True
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.Location = New System.Drawing.Point(16, 360)
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.Name = "set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott"
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.Size = New System.Drawing.Size(234, 17)
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.TabIndex = 29
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.Text = "Csak ügyfélre törzsben beállított módon fizet"
        Me.set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott.UseVisualStyleBackColor = True
        '
        'lbl_PenztarFizetesBankiAdatok
        '
        Me.lbl_PenztarFizetesBankiAdatok.AutoSize = True
        Me.lbl_PenztarFizetesBankiAdatok.Enabled = False
        Me.lbl_PenztarFizetesBankiAdatok.Location = New System.Drawing.Point(32, 432)
        Me.lbl_PenztarFizetesBankiAdatok.Name = "lbl_PenztarFizetesBankiAdatok"
        Me.lbl_PenztarFizetesBankiAdatok.Size = New System.Drawing.Size(198, 13)
        Me.lbl_PenztarFizetesBankiAdatok.TabIndex = 28
        Me.lbl_PenztarFizetesBankiAdatok.Text = "Bankszámla  információk előreutaláshoz:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 400)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(0, 13)
        Me.Label39.TabIndex = 27
        '
        'set_sql_chk_W_PenztarEloreutalas
        '
        Me.set_sql_chk_W_PenztarEloreutalas.AutoSize = True
        Me.set_sql_chk_W_PenztarEloreutalas.Location = New System.Drawing.Point(16, 408)
        Me.set_sql_chk_W_PenztarEloreutalas.Name = "set_sql_chk_W_PenztarEloreutalas"
        Me.set_sql_chk_W_PenztarEloreutalas.Size = New System.Drawing.Size(334, 17)
        Me.set_sql_chk_W_PenztarEloreutalas.TabIndex = 26
        Me.set_sql_chk_W_PenztarEloreutalas.Text = "Előreutalás, fizetés rendelés visszaigazoló díjbekérő email alapján"
        Me.set_sql_chk_W_PenztarEloreutalas.UseVisualStyleBackColor = True
        '
        'set_sql_chk_W_PenztarFizetesiModUtanvet
        '
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.AutoSize = True
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.Checked = True
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.Location = New System.Drawing.Point(16, 384)
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.Name = "set_sql_chk_W_PenztarFizetesiModUtanvet"
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.Size = New System.Drawing.Size(151, 17)
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.TabIndex = 25
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.Text = "Fizetés átvételkor, utánvét"
        Me.set_sql_chk_W_PenztarFizetesiModUtanvet.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(16, 336)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(95, 13)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Fizetési módok:"
        '
        'set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim
        '
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim.Location = New System.Drawing.Point(16, 296)
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim.Name = "set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim"
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim.Size = New System.Drawing.Size(424, 20)
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailMasolatbanEmailCim.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 280)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(264, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Rendelés esetén értesítő email ide (titkos másolatban):"
        '
        'set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul
        '
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.Location = New System.Drawing.Point(16, 32)
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.Multiline = True
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.Name = "set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul"
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegFelul.TabIndex = 17
        '
        'set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege
        '
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.Location = New System.Drawing.Point(16, 200)
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.Multiline = True
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.Name = "set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege"
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_PenztarRendelesVisszaigazoloEmailSzovege.TabIndex = 21
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(155, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Kiegészítő szöveg felül és alul: "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 184)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(193, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Rendelést visszaigazoló email szövege:"
        '
        'set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul
        '
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.Location = New System.Drawing.Point(16, 104)
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.Multiline = True
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.Name = "set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul"
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.Size = New System.Drawing.Size(424, 64)
        Me.set_sql_txt_W_PenztarOldalKiegeszitoSzovegAlul.TabIndex = 19
        '
        'cmb_Webaruhazak
        '
        Me.cmb_Webaruhazak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Webaruhazak.FormattingEnabled = True
        Me.cmb_Webaruhazak.Location = New System.Drawing.Point(20, 38)
        Me.cmb_Webaruhazak.Name = "cmb_Webaruhazak"
        Me.cmb_Webaruhazak.Size = New System.Drawing.Size(412, 21)
        Me.cmb_Webaruhazak.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tárhely kiválasztása:"
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(872, 753)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "ESC"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(1146, 753)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "ENTER"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(874, 705)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label21"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(1146, 705)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 31
        Me.cmd_Rendben.Tag = "Label22"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1010, 705)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 47)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Alkalmaz"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(448, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        '
        'Usr_NyelvGomb_WebaruhazElnevezese
        '
        Me.Usr_NyelvGomb_WebaruhazElnevezese.Location = New System.Drawing.Point(384, 32)
        Me.Usr_NyelvGomb_WebaruhazElnevezese.Name = "Usr_NyelvGomb_WebaruhazElnevezese"
        Me.Usr_NyelvGomb_WebaruhazElnevezese.Size = New System.Drawing.Size(24, 24)
        Me.Usr_NyelvGomb_WebaruhazElnevezese.SzovegHUN = Nothing
        Me.Usr_NyelvGomb_WebaruhazElnevezese.TabIndex = 34
        '
        'set_sql_usr_Kepvalaszto_HaNincsKepTermekhez
        '
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.Location = New System.Drawing.Point(16, 72)
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.Name = "set_sql_usr_Kepvalaszto_HaNincsKepTermekhez"
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.Size = New System.Drawing.Size(232, 120)
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.TabIndex = 0
        Me.set_sql_usr_Kepvalaszto_HaNincsKepTermekhez.TorlesElottRakerdezzen = False
        '
        'set_sql_htm_W_SutiTajekoztatoSzovege
        '
        Me.set_sql_htm_W_SutiTajekoztatoSzovege.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_htm_W_SutiTajekoztatoSzovege.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_htm_W_SutiTajekoztatoSzovege.Name = "set_sql_htm_W_SutiTajekoztatoSzovege"
        Me.set_sql_htm_W_SutiTajekoztatoSzovege.Size = New System.Drawing.Size(1201, 239)
        Me.set_sql_htm_W_SutiTajekoztatoSzovege.TabIndex = 0
        '
        'set_sql_htm_W_AszfSzovege
        '
        Me.set_sql_htm_W_AszfSzovege.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_htm_W_AszfSzovege.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_htm_W_AszfSzovege.Name = "set_sql_htm_W_AszfSzovege"
        Me.set_sql_htm_W_AszfSzovege.Size = New System.Drawing.Size(1201, 239)
        Me.set_sql_htm_W_AszfSzovege.TabIndex = 0
        '
        'set_sql_htm_W_AdatvedelmiTajekoztatoSzovege
        '
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege.Location = New System.Drawing.Point(16, 24)
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege.Name = "set_sql_htm_W_AdatvedelmiTajekoztatoSzovege"
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege.Size = New System.Drawing.Size(1201, 193)
        Me.set_sql_htm_W_AdatvedelmiTajekoztatoSzovege.TabIndex = 0
        '
        'set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot
        '
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.AutoSize = True
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.Location = New System.Drawing.Point(24, 96)
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.Name = "set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot"
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.Size = New System.Drawing.Size(201, 17)
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.TabIndex = 7
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.Text = "Az ügyfél választhat kiszállítási napot"
        Me.set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot.UseVisualStyleBackColor = True
        '
        'frm_F_Webaruhaz_Beallitasok
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1288, 778)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmb_Webaruhazak)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Name = "frm_F_Webaruhaz_Beallitasok"
        Me.Text = "frm_F_Webaruhaz_Beallitasok"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.set_sql_nud_W_TetelCsoportositas_TetelekSzamaEgyLapon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rdo_keszletInformaciok.ResumeLayout(False)
        Me.rdo_keszletInformaciok.PerformLayout()
        Me.tp_TetelCsoportok.ResumeLayout(False)
        Me.tp_TetelCsoportok.PerformLayout()
        CType(Me.grd_WebenElerhetoTetelcsoport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_AszfOldal.ResumeLayout(False)
        Me.pnl_Jog.ResumeLayout(False)
        Me.grp_Sutitajekoztato.ResumeLayout(False)
        Me.grp_Aszf.ResumeLayout(False)
        Me.grp_AdatvedelmiTajekoztato.ResumeLayout(False)
        Me.tp_KeresesOldal.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.set_sql_nud_W_KeresesKorlatMaxKeresesekSzama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.set_sql_nud_W_KeresesKorlatFigyeltIdoszakPerc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tp_RegisztracioOldal.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tp_SzallitasiHataridok.ResumeLayout(False)
        Me.tp_SzallitasiHataridok.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_KosarOldal.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tp_PenztarOldal.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
