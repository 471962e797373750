Partial Class frm_t_Ugyfel_Adatlap
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_Ugyfel_Adatlap))
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_UgyfelCsoport = New System.Windows.Forms.Label()
        Me.cmb_UgyfelCsoport = New System.Windows.Forms.ComboBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tp_Ceg = New System.Windows.Forms.TabPage()
        Me.lbl_Adoszam = New System.Windows.Forms.Label()
        Me.lbl_CsoportazonositoSzam = New System.Windows.Forms.Label()
        Me.txt_Adoszam = New System.Windows.Forms.TextBox()
        Me.txt_CegjegyzekSzama = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lnk_CsoportazonositoSzaobvoZozese = New System.Windows.Forms.LinkLabel()
        Me.lnk_EUAdoszaobvoZozese = New System.Windows.Forms.LinkLabel()
        Me.txt_CsoportazonositoSzam = New System.Windows.Forms.TextBox()
        Me.txt_EuAdoszam = New System.Windows.Forms.TextBox()
        Me.lnk_NavAfaAlanyokWebesKeresese = New System.Windows.Forms.LinkLabel()
        Me.lbl_EuAdoszam = New System.Windows.Forms.Label()
        Me.chk_AdoszaobvoZoizve = New System.Windows.Forms.CheckBox()
        Me.lnk_BelfoldiAdoszaobvoZozese = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tp_Maganszemely = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt_Foglalkozas = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt_AdoazonositoJele = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_SzemelyiIgazolvanySzama = New System.Windows.Forms.TextBox()
        Me.cmb_Telepules = New System.Windows.Forms.ComboBox()
        Me.cmb_Orszag_p = New System.Windows.Forms.ComboBox()
        Me.cmb_Irszam_p = New System.Windows.Forms.ComboBox()
        Me.lbl_Ugyfelkod = New System.Windows.Forms.Label()
        Me.cmb_Telepules_p = New System.Windows.Forms.ComboBox()
        Me.txt_Ugyfelkod = New System.Windows.Forms.TextBox()
        Me.txt_Cim_p = New System.Windows.Forms.TextBox()
        Me.txt_Ugyfelneve_p = New System.Windows.Forms.TextBox()
        Me.chk_PostacimAzonosSzamlazassal = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_Orszag = New System.Windows.Forms.ComboBox()
        Me.cmb_Irszam = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Cim = New System.Windows.Forms.TextBox()
        Me.txt_Ugyfelneve = New System.Windows.Forms.TextBox()
        Me.lbl_Ugyfelneve = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl_BetoltesFolymatban = New System.Windows.Forms.Label()
        Me.chk_NemAdokMegEmailCimet = New System.Windows.Forms.CheckBox()
        Me.lnk_Vonalban = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.lnk_EmailKuldes = New System.Windows.Forms.LinkLabel()
        Me.txt_Telefon = New System.Windows.Forms.TextBox()
        Me.lbl_Telefonok = New System.Windows.Forms.Label()
        Me.txt_Email = New System.Windows.Forms.TextBox()
        Me.lbl_Email = New System.Windows.Forms.Label()
        Me.txt_KapcsolattartoNeve = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.rdo_Kedvezmeny = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nud_KedvezmenySzazalek = New System.Windows.Forms.NumericUpDown()
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmb_AlapertelmezettPenznem = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chk_AlapertelmezettFizetesiModNincs = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmb_Arkategoria = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chk_ElsoPeldanyKuldeseEmailben = New System.Windows.Forms.CheckBox()
        Me.nud_AlapertelmezettFizetesihataridoNapokban = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chk_CsakEzzelFizetesiModdal = New System.Windows.Forms.CheckBox()
        Me.cmb_AlapertelmezettFizetesiMod = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_BankNeve = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_BankSWIFT = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_bankIBAN = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_BankSzamlaszam = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.pnl_EDIparameterek = New System.Windows.Forms.Panel()
        Me.cmb_EdiSzintaxisAzonosito = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chk_EditesztUzemmod = New System.Windows.Forms.CheckBox()
        Me.lbl_UgyfelEdiKodja = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_UgyfelEdiKodja_fogadashoz = New System.Windows.Forms.TextBox()
        Me.txt_UgyfelEdiKodja = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_UgyfelEdiKodja_kuldeshez = New System.Windows.Forms.TextBox()
        Me.lbl_UgyfelEdiKodja_kuleshez = New System.Windows.Forms.Label()
        Me.rdo_SzamlaModjaEmailbenPdf = New System.Windows.Forms.RadioButton()
        Me.lnk_EdiKodMiEz = New System.Windows.Forms.LinkLabel()
        Me.rdo_SzamlaModjaEDI = New System.Windows.Forms.RadioButton()
        Me.lbl_SzamlatovabbitasEmail_info = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txt_SzamlaTovabbitasEmail = New System.Windows.Forms.TextBox()
        Me.lbl_SzamlatovabbitasEmail = New System.Windows.Forms.Label()
        Me.rdo_SzamlaModjaEszamla = New System.Windows.Forms.RadioButton()
        Me.rdo_SzamlaModjaTavszamla = New System.Windows.Forms.RadioButton()
        Me.rdo_SzamlaModjaNormal = New System.Windows.Forms.RadioButton()
        Me.tpKapcsolattartok = New System.Windows.Forms.TabPage()
        Me.grp_Kapcsolattartok = New System.Windows.Forms.GroupBox()
        Me.lnk_KapcsolattartoTorles = New System.Windows.Forms.LinkLabel()
        Me.lnk_KapcsolattartoModosit = New System.Windows.Forms.LinkLabel()
        Me.lnk_KapcsolattartoUj = New System.Windows.Forms.LinkLabel()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lbl_SzallitasiInfo = New System.Windows.Forms.Label()
        Me.grp_SzallitasiCimek = New System.Windows.Forms.GroupBox()
        Me.lnk_SzallCimTorles = New System.Windows.Forms.LinkLabel()
        Me.lnk_SzallCimModositasa = New System.Windows.Forms.LinkLabel()
        Me.lnk_SzallCimUj = New System.Windows.Forms.LinkLabel()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.grp_Webaruhaz = New System.Windows.Forms.GroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.lnk_WebesJelszoMegvaltoztatasa = New System.Windows.Forms.LinkLabel()
        Me.cmb_WebaruhazbanPenznem = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chk_WebaruhazbaBelephet = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_SzallitoKodPartnerRenszereben = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_FokonyviSzam = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_BeszallitoiAdatok = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe = New System.Windows.Forms.CheckBox()
        Me.chk_MegjegyzesJelenjenmeg = New System.Windows.Forms.CheckBox()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.lbl_Megjegyzes = New System.Windows.Forms.Label()
        Me.egyedimezo = New System.Windows.Forms.TabPage()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Boritek = New System.Windows.Forms.Button()
        Me.chk_Aktiv = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.pct_EgyediErtek_UgyfelNeve = New System.Windows.Forms.PictureBox()
        Me.UsrGrd_Kapcsolattartok = New most.usr_datagridview()
        Me.usrgrd_SzallitasiCimek = New most.usr_datagridview()
        Me.Usr_EgyediMezok1 = New most.usr_EgyediMezok()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tp_Ceg.SuspendLayout()
        Me.tp_Maganszemely.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.rdo_Kedvezmeny.SuspendLayout()
        CType(Me.nud_KedvezmenySzazalek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nud_AlapertelmezettFizetesihataridoNapokban, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.pnl_EDIparameterek.SuspendLayout()
        Me.tpKapcsolattartok.SuspendLayout()
        Me.grp_Kapcsolattartok.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.grp_SzallitasiCimek.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.grp_Webaruhaz.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.egyedimezo.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_EgyediErtek_UgyfelNeve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(446, 614)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak eldobása, az adatok rögzítése nélkül.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(582, 614)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Ügyfél adatainak rögzítése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.UseWaitCursor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.pct_EgyediErtek_UgyfelNeve)
        Me.GroupBox1.Controls.Add(Me.lbl_UgyfelCsoport)
        Me.GroupBox1.Controls.Add(Me.cmb_UgyfelCsoport)
        Me.GroupBox1.Controls.Add(Me.TabControl2)
        Me.GroupBox1.Controls.Add(Me.cmb_Telepules)
        Me.GroupBox1.Controls.Add(Me.cmb_Orszag_p)
        Me.GroupBox1.Controls.Add(Me.cmb_Irszam_p)
        Me.GroupBox1.Controls.Add(Me.lbl_Ugyfelkod)
        Me.GroupBox1.Controls.Add(Me.cmb_Telepules_p)
        Me.GroupBox1.Controls.Add(Me.txt_Ugyfelkod)
        Me.GroupBox1.Controls.Add(Me.txt_Cim_p)
        Me.GroupBox1.Controls.Add(Me.txt_Ugyfelneve_p)
        Me.GroupBox1.Controls.Add(Me.chk_PostacimAzonosSzamlazassal)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmb_Orszag)
        Me.GroupBox1.Controls.Add(Me.cmb_Irszam)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Cim)
        Me.GroupBox1.Controls.Add(Me.txt_Ugyfelneve)
        Me.GroupBox1.Controls.Add(Me.lbl_Ugyfelneve)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 438)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Számlázási adatok"
        Me.GroupBox1.UseWaitCursor = True
        '
        'lbl_UgyfelCsoport
        '
        Me.lbl_UgyfelCsoport.AutoSize = True
        Me.lbl_UgyfelCsoport.Location = New System.Drawing.Point(16, 408)
        Me.lbl_UgyfelCsoport.Name = "lbl_UgyfelCsoport"
        Me.lbl_UgyfelCsoport.Size = New System.Drawing.Size(78, 13)
        Me.lbl_UgyfelCsoport.TabIndex = 37
        Me.lbl_UgyfelCsoport.Text = "Ügyfél csoport:"
        Me.lbl_UgyfelCsoport.UseWaitCursor = True
        '
        'cmb_UgyfelCsoport
        '
        Me.cmb_UgyfelCsoport.FormattingEnabled = True
        Me.cmb_UgyfelCsoport.Location = New System.Drawing.Point(144, 408)
        Me.cmb_UgyfelCsoport.Name = "cmb_UgyfelCsoport"
        Me.cmb_UgyfelCsoport.Size = New System.Drawing.Size(216, 21)
        Me.cmb_UgyfelCsoport.TabIndex = 36
        Me.cmb_UgyfelCsoport.UseWaitCursor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.tp_Ceg)
        Me.TabControl2.Controls.Add(Me.tp_Maganszemely)
        Me.TabControl2.Location = New System.Drawing.Point(16, 168)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(632, 192)
        Me.TabControl2.TabIndex = 35
        Me.TabControl2.UseWaitCursor = True
        '
        'tp_Ceg
        '
        Me.tp_Ceg.Controls.Add(Me.lbl_Adoszam)
        Me.tp_Ceg.Controls.Add(Me.lbl_CsoportazonositoSzam)
        Me.tp_Ceg.Controls.Add(Me.txt_Adoszam)
        Me.tp_Ceg.Controls.Add(Me.txt_CegjegyzekSzama)
        Me.tp_Ceg.Controls.Add(Me.Label30)
        Me.tp_Ceg.Controls.Add(Me.lnk_CsoportazonositoSzaobvoZozese)
        Me.tp_Ceg.Controls.Add(Me.lnk_EUAdoszaobvoZozese)
        Me.tp_Ceg.Controls.Add(Me.txt_CsoportazonositoSzam)
        Me.tp_Ceg.Controls.Add(Me.txt_EuAdoszam)
        Me.tp_Ceg.Controls.Add(Me.lnk_NavAfaAlanyokWebesKeresese)
        Me.tp_Ceg.Controls.Add(Me.lbl_EuAdoszam)
        Me.tp_Ceg.Controls.Add(Me.chk_AdoszaobvoZoizve)
        Me.tp_Ceg.Controls.Add(Me.lnk_BelfoldiAdoszaobvoZozese)
        Me.tp_Ceg.Controls.Add(Me.Label6)
        Me.tp_Ceg.Location = New System.Drawing.Point(4, 22)
        Me.tp_Ceg.Name = "tp_Ceg"
        Me.tp_Ceg.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Ceg.Size = New System.Drawing.Size(624, 166)
        Me.tp_Ceg.TabIndex = 0
        Me.tp_Ceg.Text = "Céges, vállalkozó azonosítók"
        Me.tp_Ceg.UseVisualStyleBackColor = True
        Me.tp_Ceg.UseWaitCursor = True
        '
        'lbl_Adoszam
        '
        Me.lbl_Adoszam.AutoSize = True
        Me.lbl_Adoszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Adoszam.Location = New System.Drawing.Point(12, 16)
        Me.lbl_Adoszam.Name = "lbl_Adoszam"
        Me.lbl_Adoszam.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Adoszam.TabIndex = 12
        Me.lbl_Adoszam.Text = "Adószám:"
        Me.lbl_Adoszam.UseWaitCursor = True
        '
        'lbl_CsoportazonositoSzam
        '
        Me.lbl_CsoportazonositoSzam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_CsoportazonositoSzam.Location = New System.Drawing.Point(12, 64)
        Me.lbl_CsoportazonositoSzam.Name = "lbl_CsoportazonositoSzam"
        Me.lbl_CsoportazonositoSzam.Size = New System.Drawing.Size(125, 16)
        Me.lbl_CsoportazonositoSzam.TabIndex = 29
        Me.lbl_CsoportazonositoSzam.Text = "Csoportazonosító szám:"
        Me.lbl_CsoportazonositoSzam.UseWaitCursor = True
        '
        'txt_Adoszam
        '
        Me.txt_Adoszam.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Adoszam.Location = New System.Drawing.Point(140, 16)
        Me.txt_Adoszam.MaxLength = 30
        Me.txt_Adoszam.Name = "txt_Adoszam"
        Me.txt_Adoszam.Size = New System.Drawing.Size(214, 20)
        Me.txt_Adoszam.TabIndex = 11
        Me.txt_Adoszam.UseWaitCursor = True
        '
        'txt_CegjegyzekSzama
        '
        Me.txt_CegjegyzekSzama.Location = New System.Drawing.Point(140, 128)
        Me.txt_CegjegyzekSzama.MaxLength = 30
        Me.txt_CegjegyzekSzama.Name = "txt_CegjegyzekSzama"
        Me.txt_CegjegyzekSzama.Size = New System.Drawing.Size(216, 20)
        Me.txt_CegjegyzekSzama.TabIndex = 32
        Me.txt_CegjegyzekSzama.UseWaitCursor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 128)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 13)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "Cégjegyzék száma:"
        Me.Label30.UseWaitCursor = True
        '
        'lnk_CsoportazonositoSzaobvoZozese
        '
        Me.lnk_CsoportazonositoSzaobvoZozese.AutoSize = True
        Me.lnk_CsoportazonositoSzaobvoZozese.Location = New System.Drawing.Point(372, 64)
        Me.lnk_CsoportazonositoSzaobvoZozese.Name = "lnk_CsoportazonositoSzaobvoZozese"
        Me.lnk_CsoportazonositoSzaobvoZozese.Size = New System.Drawing.Size(173, 13)
        Me.lnk_CsoportazonositoSzaobvoZozese.TabIndex = 30
        Me.lnk_CsoportazonositoSzaobvoZozese.TabStop = True
        Me.lnk_CsoportazonositoSzaobvoZozese.Text = "Csoportazonosító szám ellenőrzése"
        Me.ToolTip1.SetToolTip(Me.lnk_CsoportazonositoSzaobvoZozese, "Beírt adószám törzsszámának ellenőrzése interneten keresztül.")
        Me.lnk_CsoportazonositoSzaobvoZozese.UseWaitCursor = True
        '
        'lnk_EUAdoszaobvoZozese
        '
        Me.lnk_EUAdoszaobvoZozese.AutoSize = True
        Me.lnk_EUAdoszaobvoZozese.Location = New System.Drawing.Point(372, 96)
        Me.lnk_EUAdoszaobvoZozese.Name = "lnk_EUAdoszaobvoZozese"
        Me.lnk_EUAdoszaobvoZozese.Size = New System.Drawing.Size(123, 13)
        Me.lnk_EUAdoszaobvoZozese.TabIndex = 13
        Me.lnk_EUAdoszaobvoZozese.TabStop = True
        Me.lnk_EUAdoszaobvoZozese.Text = "EU adószám ellenőrzése"
        Me.ToolTip1.SetToolTip(Me.lnk_EUAdoszaobvoZozese, "Beírt adószám ellenőrzése interneten keresztül.")
        Me.lnk_EUAdoszaobvoZozese.UseWaitCursor = True
        '
        'txt_CsoportazonositoSzam
        '
        Me.txt_CsoportazonositoSzam.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_CsoportazonositoSzam.Location = New System.Drawing.Point(140, 64)
        Me.txt_CsoportazonositoSzam.MaxLength = 13
        Me.txt_CsoportazonositoSzam.Name = "txt_CsoportazonositoSzam"
        Me.txt_CsoportazonositoSzam.Size = New System.Drawing.Size(214, 20)
        Me.txt_CsoportazonositoSzam.TabIndex = 12
        Me.txt_CsoportazonositoSzam.UseWaitCursor = True
        '
        'txt_EuAdoszam
        '
        Me.txt_EuAdoszam.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_EuAdoszam.Location = New System.Drawing.Point(140, 96)
        Me.txt_EuAdoszam.MaxLength = 30
        Me.txt_EuAdoszam.Name = "txt_EuAdoszam"
        Me.txt_EuAdoszam.Size = New System.Drawing.Size(214, 20)
        Me.txt_EuAdoszam.TabIndex = 13
        Me.txt_EuAdoszam.UseWaitCursor = True
        '
        'lnk_NavAfaAlanyokWebesKeresese
        '
        Me.lnk_NavAfaAlanyokWebesKeresese.AutoSize = True
        Me.lnk_NavAfaAlanyokWebesKeresese.Location = New System.Drawing.Point(372, 39)
        Me.lnk_NavAfaAlanyokWebesKeresese.Name = "lnk_NavAfaAlanyokWebesKeresese"
        Me.lnk_NavAfaAlanyokWebesKeresese.Size = New System.Drawing.Size(224, 13)
        Me.lnk_NavAfaAlanyokWebesKeresese.TabIndex = 27
        Me.lnk_NavAfaAlanyokWebesKeresese.TabStop = True
        Me.lnk_NavAfaAlanyokWebesKeresese.Text = "NAV áfaalanyok egyszerű lekérdezése weben"
        Me.ToolTip1.SetToolTip(Me.lnk_NavAfaAlanyokWebesKeresese, "https://nav.gov.hu/nav/adatbazisok/adatbleker/afaalanyok/afaalanyok_egyszeru")
        Me.lnk_NavAfaAlanyokWebesKeresese.UseWaitCursor = True
        '
        'lbl_EuAdoszam
        '
        Me.lbl_EuAdoszam.AutoSize = True
        Me.lbl_EuAdoszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_EuAdoszam.Location = New System.Drawing.Point(12, 96)
        Me.lbl_EuAdoszam.Name = "lbl_EuAdoszam"
        Me.lbl_EuAdoszam.Size = New System.Drawing.Size(70, 13)
        Me.lbl_EuAdoszam.TabIndex = 22
        Me.lbl_EuAdoszam.Text = "EU adószám:"
        Me.lbl_EuAdoszam.UseWaitCursor = True
        '
        'chk_AdoszaobvoZoizve
        '
        Me.chk_AdoszaobvoZoizve.Location = New System.Drawing.Point(499, 19)
        Me.chk_AdoszaobvoZoizve.Name = "chk_AdoszaobvoZoizve"
        Me.chk_AdoszaobvoZoizve.Size = New System.Drawing.Size(88, 17)
        Me.chk_AdoszaobvoZoizve.TabIndex = 23
        Me.chk_AdoszaobvoZoizve.TabStop = False
        Me.chk_AdoszaobvoZoizve.Text = "Adószám jó!"
        Me.chk_AdoszaobvoZoizve.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chk_AdoszaobvoZoizve, "Az adószám a hibajelzés ellenére rendben van.")
        Me.chk_AdoszaobvoZoizve.UseVisualStyleBackColor = True
        Me.chk_AdoszaobvoZoizve.UseWaitCursor = True
        '
        'lnk_BelfoldiAdoszaobvoZozese
        '
        Me.lnk_BelfoldiAdoszaobvoZozese.AutoSize = True
        Me.lnk_BelfoldiAdoszaobvoZozese.Location = New System.Drawing.Point(372, 19)
        Me.lnk_BelfoldiAdoszaobvoZozese.Name = "lnk_BelfoldiAdoszaobvoZozese"
        Me.lnk_BelfoldiAdoszaobvoZozese.Size = New System.Drawing.Size(106, 13)
        Me.lnk_BelfoldiAdoszaobvoZozese.TabIndex = 25
        Me.lnk_BelfoldiAdoszaobvoZozese.TabStop = True
        Me.lnk_BelfoldiAdoszaobvoZozese.Text = "Adószám ellenőrzése"
        Me.ToolTip1.SetToolTip(Me.lnk_BelfoldiAdoszaobvoZozese, "Beírt adószám törzsszámának ellenőrzése interneten keresztül.")
        Me.lnk_BelfoldiAdoszaobvoZozese.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(137, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Magyar adószám formátum: 12345678-1-12"
        Me.Label6.UseWaitCursor = True
        '
        'tp_Maganszemely
        '
        Me.tp_Maganszemely.Controls.Add(Me.Label33)
        Me.tp_Maganszemely.Controls.Add(Me.txt_Foglalkozas)
        Me.tp_Maganszemely.Controls.Add(Me.Label32)
        Me.tp_Maganszemely.Controls.Add(Me.txt_AdoazonositoJele)
        Me.tp_Maganszemely.Controls.Add(Me.Label28)
        Me.tp_Maganszemely.Controls.Add(Me.txt_SzemelyiIgazolvanySzama)
        Me.tp_Maganszemely.Location = New System.Drawing.Point(4, 22)
        Me.tp_Maganszemely.Name = "tp_Maganszemely"
        Me.tp_Maganszemely.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Maganszemely.Size = New System.Drawing.Size(616, 166)
        Me.tp_Maganszemely.TabIndex = 1
        Me.tp_Maganszemely.Text = "Magánszemély"
        Me.tp_Maganszemely.UseVisualStyleBackColor = True
        Me.tp_Maganszemely.UseWaitCursor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 13)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "Foglalkozás:"
        Me.Label33.UseWaitCursor = True
        '
        'txt_Foglalkozas
        '
        Me.txt_Foglalkozas.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Foglalkozas.Location = New System.Drawing.Point(144, 80)
        Me.txt_Foglalkozas.MaxLength = 50
        Me.txt_Foglalkozas.Name = "txt_Foglalkozas"
        Me.txt_Foglalkozas.Size = New System.Drawing.Size(214, 20)
        Me.txt_Foglalkozas.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.txt_Foglalkozas, "Bizonyos esetekben szükséges, például vételi jegyhez.")
        Me.txt_Foglalkozas.UseWaitCursor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 13)
        Me.Label32.TabIndex = 35
        Me.Label32.Text = "Adóazonosító jele:"
        Me.Label32.UseWaitCursor = True
        '
        'txt_AdoazonositoJele
        '
        Me.txt_AdoazonositoJele.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_AdoazonositoJele.Location = New System.Drawing.Point(144, 48)
        Me.txt_AdoazonositoJele.MaxLength = 50
        Me.txt_AdoazonositoJele.Name = "txt_AdoazonositoJele"
        Me.txt_AdoazonositoJele.Size = New System.Drawing.Size(214, 20)
        Me.txt_AdoazonositoJele.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.txt_AdoazonositoJele, "Magánszemély esetében megadható a személyigazolvány száma.")
        Me.txt_AdoazonositoJele.UseWaitCursor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Személyi ig. száma: "
        Me.Label28.UseWaitCursor = True
        '
        'txt_SzemelyiIgazolvanySzama
        '
        Me.txt_SzemelyiIgazolvanySzama.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_SzemelyiIgazolvanySzama.Location = New System.Drawing.Point(144, 16)
        Me.txt_SzemelyiIgazolvanySzama.MaxLength = 50
        Me.txt_SzemelyiIgazolvanySzama.Name = "txt_SzemelyiIgazolvanySzama"
        Me.txt_SzemelyiIgazolvanySzama.Size = New System.Drawing.Size(214, 20)
        Me.txt_SzemelyiIgazolvanySzama.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.txt_SzemelyiIgazolvanySzama, "Magánszemély esetében megadható a személyigazolvány száma.")
        Me.txt_SzemelyiIgazolvanySzama.UseWaitCursor = True
        '
        'cmb_Telepules
        '
        Me.cmb_Telepules.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Telepules.FormattingEnabled = True
        Me.cmb_Telepules.Location = New System.Drawing.Point(224, 104)
        Me.cmb_Telepules.Name = "cmb_Telepules"
        Me.cmb_Telepules.Size = New System.Drawing.Size(136, 22)
        Me.cmb_Telepules.TabIndex = 6
        Me.cmb_Telepules.UseWaitCursor = True
        '
        'cmb_Orszag_p
        '
        Me.cmb_Orszag_p.Enabled = False
        Me.cmb_Orszag_p.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Orszag_p.FormattingEnabled = True
        Me.cmb_Orszag_p.Location = New System.Drawing.Point(401, 72)
        Me.cmb_Orszag_p.Name = "cmb_Orszag_p"
        Me.cmb_Orszag_p.Size = New System.Drawing.Size(214, 22)
        Me.cmb_Orszag_p.TabIndex = 4
        Me.cmb_Orszag_p.UseWaitCursor = True
        '
        'cmb_Irszam_p
        '
        Me.cmb_Irszam_p.Enabled = False
        Me.cmb_Irszam_p.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Irszam_p.FormattingEnabled = True
        Me.cmb_Irszam_p.Location = New System.Drawing.Point(400, 104)
        Me.cmb_Irszam_p.Name = "cmb_Irszam_p"
        Me.cmb_Irszam_p.Size = New System.Drawing.Size(76, 22)
        Me.cmb_Irszam_p.Sorted = True
        Me.cmb_Irszam_p.TabIndex = 7
        Me.cmb_Irszam_p.UseWaitCursor = True
        '
        'lbl_Ugyfelkod
        '
        Me.lbl_Ugyfelkod.AutoSize = True
        Me.lbl_Ugyfelkod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ugyfelkod.Location = New System.Drawing.Point(16, 376)
        Me.lbl_Ugyfelkod.Name = "lbl_Ugyfelkod"
        Me.lbl_Ugyfelkod.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Ugyfelkod.TabIndex = 20
        Me.lbl_Ugyfelkod.Text = "Ügyfélkód:"
        Me.lbl_Ugyfelkod.UseWaitCursor = True
        '
        'cmb_Telepules_p
        '
        Me.cmb_Telepules_p.Enabled = False
        Me.cmb_Telepules_p.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Telepules_p.FormattingEnabled = True
        Me.cmb_Telepules_p.Location = New System.Drawing.Point(480, 104)
        Me.cmb_Telepules_p.Name = "cmb_Telepules_p"
        Me.cmb_Telepules_p.Size = New System.Drawing.Size(135, 22)
        Me.cmb_Telepules_p.Sorted = True
        Me.cmb_Telepules_p.TabIndex = 8
        Me.cmb_Telepules_p.UseWaitCursor = True
        '
        'txt_Ugyfelkod
        '
        Me.txt_Ugyfelkod.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Ugyfelkod.Location = New System.Drawing.Point(144, 376)
        Me.txt_Ugyfelkod.MaxLength = 50
        Me.txt_Ugyfelkod.Name = "txt_Ugyfelkod"
        Me.txt_Ugyfelkod.Size = New System.Drawing.Size(216, 20)
        Me.txt_Ugyfelkod.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txt_Ugyfelkod, "Ügyfelet azonosító egyéb adat, ügyfélkártya, webáruházban, stb.")
        Me.txt_Ugyfelkod.UseWaitCursor = True
        '
        'txt_Cim_p
        '
        Me.txt_Cim_p.Enabled = False
        Me.txt_Cim_p.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Cim_p.Location = New System.Drawing.Point(401, 136)
        Me.txt_Cim_p.MaxLength = 100
        Me.txt_Cim_p.Name = "txt_Cim_p"
        Me.txt_Cim_p.Size = New System.Drawing.Size(214, 20)
        Me.txt_Cim_p.TabIndex = 10
        Me.txt_Cim_p.UseWaitCursor = True
        '
        'txt_Ugyfelneve_p
        '
        Me.txt_Ugyfelneve_p.Enabled = False
        Me.txt_Ugyfelneve_p.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Ugyfelneve_p.Location = New System.Drawing.Point(401, 40)
        Me.txt_Ugyfelneve_p.MaxLength = 255
        Me.txt_Ugyfelneve_p.Name = "txt_Ugyfelneve_p"
        Me.txt_Ugyfelneve_p.Size = New System.Drawing.Size(214, 20)
        Me.txt_Ugyfelneve_p.TabIndex = 1
        Me.txt_Ugyfelneve_p.UseWaitCursor = True
        '
        'chk_PostacimAzonosSzamlazassal
        '
        Me.chk_PostacimAzonosSzamlazassal.AutoSize = True
        Me.chk_PostacimAzonosSzamlazassal.Checked = True
        Me.chk_PostacimAzonosSzamlazassal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_PostacimAzonosSzamlazassal.Location = New System.Drawing.Point(400, 24)
        Me.chk_PostacimAzonosSzamlazassal.Name = "chk_PostacimAzonosSzamlazassal"
        Me.chk_PostacimAzonosSzamlazassal.Size = New System.Drawing.Size(226, 17)
        Me.chk_PostacimAzonosSzamlazassal.TabIndex = 2
        Me.chk_PostacimAzonosSzamlazassal.Text = "Postázási cím azonos a számlázási névvel"
        Me.chk_PostacimAzonosSzamlazassal.UseVisualStyleBackColor = True
        Me.chk_PostacimAzonosSzamlazassal.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ország:"
        Me.Label5.UseWaitCursor = True
        '
        'cmb_Orszag
        '
        Me.cmb_Orszag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Orszag.FormattingEnabled = True
        Me.cmb_Orszag.Location = New System.Drawing.Point(144, 72)
        Me.cmb_Orszag.Name = "cmb_Orszag"
        Me.cmb_Orszag.Size = New System.Drawing.Size(214, 22)
        Me.cmb_Orszag.TabIndex = 3
        Me.cmb_Orszag.UseWaitCursor = True
        '
        'cmb_Irszam
        '
        Me.cmb_Irszam.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmb_Irszam.FormattingEnabled = True
        Me.cmb_Irszam.Location = New System.Drawing.Point(144, 104)
        Me.cmb_Irszam.Name = "cmb_Irszam"
        Me.cmb_Irszam.Size = New System.Drawing.Size(76, 22)
        Me.cmb_Irszam.Sorted = True
        Me.cmb_Irszam.TabIndex = 5
        Me.cmb_Irszam.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cím:"
        Me.Label3.UseWaitCursor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(368, 376)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ir.szám / &Település:"
        Me.Label2.UseWaitCursor = True
        '
        'txt_Cim
        '
        Me.txt_Cim.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Cim.Location = New System.Drawing.Point(144, 136)
        Me.txt_Cim.MaxLength = 100
        Me.txt_Cim.Name = "txt_Cim"
        Me.txt_Cim.Size = New System.Drawing.Size(214, 20)
        Me.txt_Cim.TabIndex = 9
        Me.txt_Cim.UseWaitCursor = True
        '
        'txt_Ugyfelneve
        '
        Me.txt_Ugyfelneve.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Ugyfelneve.Location = New System.Drawing.Point(144, 40)
        Me.txt_Ugyfelneve.MaxLength = 255
        Me.txt_Ugyfelneve.Name = "txt_Ugyfelneve"
        Me.txt_Ugyfelneve.Size = New System.Drawing.Size(214, 20)
        Me.txt_Ugyfelneve.TabIndex = 0
        Me.txt_Ugyfelneve.UseWaitCursor = True
        '
        'lbl_Ugyfelneve
        '
        Me.lbl_Ugyfelneve.AutoSize = True
        Me.lbl_Ugyfelneve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ugyfelneve.Location = New System.Drawing.Point(16, 40)
        Me.lbl_Ugyfelneve.Name = "lbl_Ugyfelneve"
        Me.lbl_Ugyfelneve.Size = New System.Drawing.Size(79, 13)
        Me.lbl_Ugyfelneve.TabIndex = 0
        Me.lbl_Ugyfelneve.Text = "Ügyfél neve:"
        Me.lbl_Ugyfelneve.UseWaitCursor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.tpKapcsolattartok)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.egyedimezo)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(700, 594)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(692, 568)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Alapadatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lbl_BetoltesFolymatban)
        Me.GroupBox3.Controls.Add(Me.chk_NemAdokMegEmailCimet)
        Me.GroupBox3.Controls.Add(Me.lnk_Vonalban)
        Me.GroupBox3.Controls.Add(Me.LinkLabel5)
        Me.GroupBox3.Controls.Add(Me.LinkLabel4)
        Me.GroupBox3.Controls.Add(Me.lnk_EmailKuldes)
        Me.GroupBox3.Controls.Add(Me.txt_Telefon)
        Me.GroupBox3.Controls.Add(Me.lbl_Telefonok)
        Me.GroupBox3.Controls.Add(Me.txt_Email)
        Me.GroupBox3.Controls.Add(Me.lbl_Email)
        Me.GroupBox3.Controls.Add(Me.txt_KapcsolattartoNeve)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 454)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(656, 130)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Elérhetőségek"
        Me.GroupBox3.UseWaitCursor = True
        '
        'lbl_BetoltesFolymatban
        '
        Me.lbl_BetoltesFolymatban.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_BetoltesFolymatban.Location = New System.Drawing.Point(520, 200)
        Me.lbl_BetoltesFolymatban.Name = "lbl_BetoltesFolymatban"
        Me.lbl_BetoltesFolymatban.Size = New System.Drawing.Size(112, 8)
        Me.lbl_BetoltesFolymatban.TabIndex = 2
        Me.lbl_BetoltesFolymatban.Text = "Betötés folymatban..."
        Me.lbl_BetoltesFolymatban.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_BetoltesFolymatban.UseWaitCursor = True
        Me.lbl_BetoltesFolymatban.Visible = False
        '
        'chk_NemAdokMegEmailCimet
        '
        Me.chk_NemAdokMegEmailCimet.Location = New System.Drawing.Point(464, 88)
        Me.chk_NemAdokMegEmailCimet.Name = "chk_NemAdokMegEmailCimet"
        Me.chk_NemAdokMegEmailCimet.Size = New System.Drawing.Size(128, 17)
        Me.chk_NemAdokMegEmailCimet.TabIndex = 24
        Me.chk_NemAdokMegEmailCimet.TabStop = False
        Me.chk_NemAdokMegEmailCimet.Text = "Email cím kihagyása"
        Me.chk_NemAdokMegEmailCimet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chk_NemAdokMegEmailCimet, "Az ügyfél kifejezetten nem adta meg az email címét vagy nincs..")
        Me.chk_NemAdokMegEmailCimet.UseVisualStyleBackColor = True
        Me.chk_NemAdokMegEmailCimet.UseWaitCursor = True
        Me.chk_NemAdokMegEmailCimet.Visible = False
        '
        'lnk_Vonalban
        '
        Me.lnk_Vonalban.AutoSize = True
        Me.lnk_Vonalban.Location = New System.Drawing.Point(463, 56)
        Me.lnk_Vonalban.Name = "lnk_Vonalban"
        Me.lnk_Vonalban.Size = New System.Drawing.Size(52, 13)
        Me.lnk_Vonalban.TabIndex = 15
        Me.lnk_Vonalban.TabStop = True
        Me.lnk_Vonalban.Text = "Vonalban"
        Me.ToolTip1.SetToolTip(Me.lnk_Vonalban, "Vonalban lévő telefonszám beszúrása ide.")
        Me.lnk_Vonalban.UseWaitCursor = True
        Me.lnk_Vonalban.Visible = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(426, 56)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(30, 13)
        Me.LinkLabel5.TabIndex = 14
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "SMS"
        Me.LinkLabel5.UseWaitCursor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(384, 56)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(36, 13)
        Me.LinkLabel4.TabIndex = 13
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Hívás"
        Me.LinkLabel4.UseWaitCursor = True
        '
        'lnk_EmailKuldes
        '
        Me.lnk_EmailKuldes.AutoSize = True
        Me.lnk_EmailKuldes.Location = New System.Drawing.Point(384, 88)
        Me.lnk_EmailKuldes.Name = "lnk_EmailKuldes"
        Me.lnk_EmailKuldes.Size = New System.Drawing.Size(62, 13)
        Me.lnk_EmailKuldes.TabIndex = 9
        Me.lnk_EmailKuldes.TabStop = True
        Me.lnk_EmailKuldes.Text = "Üzenet írás"
        Me.lnk_EmailKuldes.UseWaitCursor = True
        '
        'txt_Telefon
        '
        Me.txt_Telefon.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Telefon.Location = New System.Drawing.Point(144, 56)
        Me.txt_Telefon.Name = "txt_Telefon"
        Me.txt_Telefon.Size = New System.Drawing.Size(214, 20)
        Me.txt_Telefon.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Telefon, "Pontosvesszővel elválasztva több is beírható.")
        Me.txt_Telefon.UseWaitCursor = True
        '
        'lbl_Telefonok
        '
        Me.lbl_Telefonok.AutoSize = True
        Me.lbl_Telefonok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Telefonok.Location = New System.Drawing.Point(16, 56)
        Me.lbl_Telefonok.Name = "lbl_Telefonok"
        Me.lbl_Telefonok.Size = New System.Drawing.Size(64, 13)
        Me.lbl_Telefonok.TabIndex = 6
        Me.lbl_Telefonok.Text = "Telefon(ok):"
        Me.ToolTip1.SetToolTip(Me.lbl_Telefonok, "Pontosvesszővel elválasztva több is beírható.")
        Me.lbl_Telefonok.UseWaitCursor = True
        '
        'txt_Email
        '
        Me.txt_Email.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Email.Location = New System.Drawing.Point(144, 88)
        Me.txt_Email.MaxLength = 255
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(214, 20)
        Me.txt_Email.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_Email, "Pontosvesszővel elválasztva több is beírható.")
        Me.txt_Email.UseWaitCursor = True
        '
        'lbl_Email
        '
        Me.lbl_Email.AutoSize = True
        Me.lbl_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Email.Location = New System.Drawing.Point(16, 88)
        Me.lbl_Email.Name = "lbl_Email"
        Me.lbl_Email.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Email.TabIndex = 4
        Me.lbl_Email.Text = "Email(ek):"
        Me.lbl_Email.UseWaitCursor = True
        '
        'txt_KapcsolattartoNeve
        '
        Me.txt_KapcsolattartoNeve.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_KapcsolattartoNeve.Location = New System.Drawing.Point(144, 24)
        Me.txt_KapcsolattartoNeve.Name = "txt_KapcsolattartoNeve"
        Me.txt_KapcsolattartoNeve.Size = New System.Drawing.Size(214, 20)
        Me.txt_KapcsolattartoNeve.TabIndex = 0
        Me.txt_KapcsolattartoNeve.UseWaitCursor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Kapcsolattartó neve:"
        Me.Label7.UseWaitCursor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.rdo_Kedvezmeny)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(692, 568)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Pénzügy"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.UseWaitCursor = True
        '
        'rdo_Kedvezmeny
        '
        Me.rdo_Kedvezmeny.Controls.Add(Me.Label26)
        Me.rdo_Kedvezmeny.Controls.Add(Me.Label25)
        Me.rdo_Kedvezmeny.Controls.Add(Me.nud_KedvezmenySzazalek)
        Me.rdo_Kedvezmeny.Controls.Add(Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra)
        Me.rdo_Kedvezmeny.Location = New System.Drawing.Point(8, 281)
        Me.rdo_Kedvezmeny.Name = "rdo_Kedvezmeny"
        Me.rdo_Kedvezmeny.Size = New System.Drawing.Size(656, 104)
        Me.rdo_Kedvezmeny.TabIndex = 1
        Me.rdo_Kedvezmeny.TabStop = False
        Me.rdo_Kedvezmeny.Text = "Kedvezmény"
        Me.rdo_Kedvezmeny.UseWaitCursor = True
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.Location = New System.Drawing.Point(184, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(408, 16)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Ez a kedvezmény levonásra kerül az Árkategória szerinti árból is."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label26.UseWaitCursor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label25.Location = New System.Drawing.Point(24, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Kedvezmény mértéke %-ban:"
        Me.Label25.UseWaitCursor = True
        '
        'nud_KedvezmenySzazalek
        '
        Me.nud_KedvezmenySzazalek.DecimalPlaces = 2
        Me.nud_KedvezmenySzazalek.Location = New System.Drawing.Point(24, 40)
        Me.nud_KedvezmenySzazalek.Name = "nud_KedvezmenySzazalek"
        Me.nud_KedvezmenySzazalek.Size = New System.Drawing.Size(72, 20)
        Me.nud_KedvezmenySzazalek.TabIndex = 2
        Me.nud_KedvezmenySzazalek.UseWaitCursor = True
        '
        'chk_KedvezmenyCsakSzamlanKeruljonLevonasra
        '
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.AutoSize = True
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.Location = New System.Drawing.Point(24, 72)
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.Name = "chk_KedvezmenyCsakSzamlanKeruljonLevonasra"
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.Size = New System.Drawing.Size(350, 17)
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.TabIndex = 4
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.Text = "Ügyfél kedvezménye csak a számlán legyen levonva egy összegben"
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.UseVisualStyleBackColor = True
        Me.chk_KedvezmenyCsakSzamlanKeruljonLevonasra.UseWaitCursor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmb_AlapertelmezettPenznem)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.chk_AlapertelmezettFizetesiModNincs)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.cmb_Arkategoria)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.chk_ElsoPeldanyKuldeseEmailben)
        Me.GroupBox5.Controls.Add(Me.nud_AlapertelmezettFizetesihataridoNapokban)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.chk_CsakEzzelFizetesiModdal)
        Me.GroupBox5.Controls.Add(Me.cmb_AlapertelmezettFizetesiMod)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(656, 267)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Fizetési kondíciók"
        Me.GroupBox5.UseWaitCursor = True
        '
        'cmb_AlapertelmezettPenznem
        '
        Me.cmb_AlapertelmezettPenznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AlapertelmezettPenznem.FormattingEnabled = True
        Me.cmb_AlapertelmezettPenznem.Location = New System.Drawing.Point(27, 221)
        Me.cmb_AlapertelmezettPenznem.Name = "cmb_AlapertelmezettPenznem"
        Me.cmb_AlapertelmezettPenznem.Size = New System.Drawing.Size(325, 21)
        Me.cmb_AlapertelmezettPenznem.TabIndex = 10
        Me.cmb_AlapertelmezettPenznem.UseWaitCursor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 205)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Alapértelmezett pénznem:"
        Me.Label29.UseWaitCursor = True
        '
        'chk_AlapertelmezettFizetesiModNincs
        '
        Me.chk_AlapertelmezettFizetesiModNincs.AutoSize = True
        Me.chk_AlapertelmezettFizetesiModNincs.Location = New System.Drawing.Point(373, 25)
        Me.chk_AlapertelmezettFizetesiModNincs.Name = "chk_AlapertelmezettFizetesiModNincs"
        Me.chk_AlapertelmezettFizetesiModNincs.Size = New System.Drawing.Size(118, 17)
        Me.chk_AlapertelmezettFizetesiModNincs.TabIndex = 8
        Me.chk_AlapertelmezettFizetesiModNincs.Text = "Ne legyen beállítva"
        Me.ToolTip1.SetToolTip(Me.chk_AlapertelmezettFizetesiModNincs, "Bejelölése esetén minden új bizonylat készítéskor meg kell majd adni a fizetési m" &
        "ódot.")
        Me.chk_AlapertelmezettFizetesiModNincs.UseVisualStyleBackColor = True
        Me.chk_AlapertelmezettFizetesiModNincs.UseWaitCursor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 178)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(398, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Árkategóriák és árak a Törzsadatok / Árkategóriák menüpontban szerkeszthetőek."
        Me.Label19.UseWaitCursor = True
        '
        'cmb_Arkategoria
        '
        Me.cmb_Arkategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Arkategoria.FormattingEnabled = True
        Me.cmb_Arkategoria.Location = New System.Drawing.Point(24, 152)
        Me.cmb_Arkategoria.Name = "cmb_Arkategoria"
        Me.cmb_Arkategoria.Size = New System.Drawing.Size(328, 21)
        Me.cmb_Arkategoria.TabIndex = 6
        Me.cmb_Arkategoria.UseWaitCursor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Árkategória:"
        Me.Label12.UseWaitCursor = True
        '
        'chk_ElsoPeldanyKuldeseEmailben
        '
        Me.chk_ElsoPeldanyKuldeseEmailben.AutoSize = True
        Me.chk_ElsoPeldanyKuldeseEmailben.Location = New System.Drawing.Point(24, 104)
        Me.chk_ElsoPeldanyKuldeseEmailben.Name = "chk_ElsoPeldanyKuldeseEmailben"
        Me.chk_ElsoPeldanyKuldeseEmailben.Size = New System.Drawing.Size(346, 17)
        Me.chk_ElsoPeldanyKuldeseEmailben.TabIndex = 4
        Me.chk_ElsoPeldanyKuldeseEmailben.Text = "Bizonylat ügyfél példányának küldése emailben (számla kivételével)."
        Me.chk_ElsoPeldanyKuldeseEmailben.UseVisualStyleBackColor = True
        Me.chk_ElsoPeldanyKuldeseEmailben.UseWaitCursor = True
        '
        'nud_AlapertelmezettFizetesihataridoNapokban
        '
        Me.nud_AlapertelmezettFizetesihataridoNapokban.Location = New System.Drawing.Point(155, 50)
        Me.nud_AlapertelmezettFizetesihataridoNapokban.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud_AlapertelmezettFizetesihataridoNapokban.Name = "nud_AlapertelmezettFizetesihataridoNapokban"
        Me.nud_AlapertelmezettFizetesihataridoNapokban.Size = New System.Drawing.Size(94, 20)
        Me.nud_AlapertelmezettFizetesihataridoNapokban.TabIndex = 1
        Me.nud_AlapertelmezettFizetesihataridoNapokban.UseWaitCursor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Határidő napokban:"
        Me.Label18.UseWaitCursor = True
        '
        'chk_CsakEzzelFizetesiModdal
        '
        Me.chk_CsakEzzelFizetesiModdal.AutoSize = True
        Me.chk_CsakEzzelFizetesiModdal.Location = New System.Drawing.Point(24, 80)
        Me.chk_CsakEzzelFizetesiModdal.Name = "chk_CsakEzzelFizetesiModdal"
        Me.chk_CsakEzzelFizetesiModdal.Size = New System.Drawing.Size(344, 17)
        Me.chk_CsakEzzelFizetesiModdal.TabIndex = 2
        Me.chk_CsakEzzelFizetesiModdal.Text = "Az ügyfél csak az itt megadott fizetési kondíciókkal kaphat számlát."
        Me.chk_CsakEzzelFizetesiModdal.UseVisualStyleBackColor = True
        Me.chk_CsakEzzelFizetesiModdal.UseWaitCursor = True
        '
        'cmb_AlapertelmezettFizetesiMod
        '
        Me.cmb_AlapertelmezettFizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AlapertelmezettFizetesiMod.FormattingEnabled = True
        Me.cmb_AlapertelmezettFizetesiMod.Location = New System.Drawing.Point(155, 23)
        Me.cmb_AlapertelmezettFizetesiMod.Name = "cmb_AlapertelmezettFizetesiMod"
        Me.cmb_AlapertelmezettFizetesiMod.Size = New System.Drawing.Size(195, 21)
        Me.cmb_AlapertelmezettFizetesiMod.TabIndex = 0
        Me.cmb_AlapertelmezettFizetesiMod.UseWaitCursor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Fizetési mód:"
        Me.Label17.UseWaitCursor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txt_BankNeve)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txt_BankSWIFT)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txt_bankIBAN)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txt_BankSzamlaszam)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 391)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(656, 146)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ügyfél bankszámlaszám adatai"
        Me.GroupBox4.UseWaitCursor = True
        '
        'txt_BankNeve
        '
        Me.txt_BankNeve.Location = New System.Drawing.Point(142, 106)
        Me.txt_BankNeve.Name = "txt_BankNeve"
        Me.txt_BankNeve.Size = New System.Drawing.Size(201, 20)
        Me.txt_BankNeve.TabIndex = 3
        Me.txt_BankNeve.UseWaitCursor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(17, 109)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Bank neve, címe:"
        Me.Label16.UseWaitCursor = True
        '
        'txt_BankSWIFT
        '
        Me.txt_BankSWIFT.Location = New System.Drawing.Point(142, 80)
        Me.txt_BankSWIFT.Name = "txt_BankSWIFT"
        Me.txt_BankSWIFT.Size = New System.Drawing.Size(201, 20)
        Me.txt_BankSWIFT.TabIndex = 2
        Me.txt_BankSWIFT.UseWaitCursor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(17, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "SWIFT kód:"
        Me.Label15.UseWaitCursor = True
        '
        'txt_bankIBAN
        '
        Me.txt_bankIBAN.Location = New System.Drawing.Point(142, 54)
        Me.txt_bankIBAN.Name = "txt_bankIBAN"
        Me.txt_bankIBAN.Size = New System.Drawing.Size(201, 20)
        Me.txt_bankIBAN.TabIndex = 1
        Me.txt_bankIBAN.UseWaitCursor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(17, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "IBAN szám:"
        Me.Label14.UseWaitCursor = True
        '
        'txt_BankSzamlaszam
        '
        Me.txt_BankSzamlaszam.Location = New System.Drawing.Point(142, 28)
        Me.txt_BankSzamlaszam.Name = "txt_BankSzamlaszam"
        Me.txt_BankSzamlaszam.Size = New System.Drawing.Size(201, 20)
        Me.txt_BankSzamlaszam.TabIndex = 0
        Me.txt_BankSzamlaszam.UseWaitCursor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Bankszámla szám:"
        Me.Label13.UseWaitCursor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(692, 568)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Számlatovábbítás"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.UseWaitCursor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.pnl_EDIparameterek)
        Me.GroupBox6.Controls.Add(Me.lbl_UgyfelEdiKodja_kuleshez)
        Me.GroupBox6.Controls.Add(Me.rdo_SzamlaModjaEmailbenPdf)
        Me.GroupBox6.Controls.Add(Me.lnk_EdiKodMiEz)
        Me.GroupBox6.Controls.Add(Me.rdo_SzamlaModjaEDI)
        Me.GroupBox6.Controls.Add(Me.lbl_SzamlatovabbitasEmail_info)
        Me.GroupBox6.Controls.Add(Me.LinkLabel1)
        Me.GroupBox6.Controls.Add(Me.txt_SzamlaTovabbitasEmail)
        Me.GroupBox6.Controls.Add(Me.lbl_SzamlatovabbitasEmail)
        Me.GroupBox6.Controls.Add(Me.rdo_SzamlaModjaEszamla)
        Me.GroupBox6.Controls.Add(Me.rdo_SzamlaModjaTavszamla)
        Me.GroupBox6.Controls.Add(Me.rdo_SzamlaModjaNormal)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(678, 533)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Számla kiállításának módja"
        Me.GroupBox6.UseWaitCursor = True
        '
        'pnl_EDIparameterek
        '
        Me.pnl_EDIparameterek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_EDIparameterek.AutoScroll = True
        Me.pnl_EDIparameterek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_EDIparameterek.Controls.Add(Me.cmb_EdiSzintaxisAzonosito)
        Me.pnl_EDIparameterek.Controls.Add(Me.Label31)
        Me.pnl_EDIparameterek.Controls.Add(Me.chk_EditesztUzemmod)
        Me.pnl_EDIparameterek.Controls.Add(Me.lbl_UgyfelEdiKodja)
        Me.pnl_EDIparameterek.Controls.Add(Me.Label27)
        Me.pnl_EDIparameterek.Controls.Add(Me.txt_UgyfelEdiKodja_fogadashoz)
        Me.pnl_EDIparameterek.Controls.Add(Me.txt_UgyfelEdiKodja)
        Me.pnl_EDIparameterek.Controls.Add(Me.Label20)
        Me.pnl_EDIparameterek.Controls.Add(Me.txt_UgyfelEdiKodja_kuldeshez)
        Me.pnl_EDIparameterek.Enabled = False
        Me.pnl_EDIparameterek.Location = New System.Drawing.Point(43, 104)
        Me.pnl_EDIparameterek.Name = "pnl_EDIparameterek"
        Me.pnl_EDIparameterek.Size = New System.Drawing.Size(584, 287)
        Me.pnl_EDIparameterek.TabIndex = 49
        Me.pnl_EDIparameterek.UseWaitCursor = True
        '
        'cmb_EdiSzintaxisAzonosito
        '
        Me.cmb_EdiSzintaxisAzonosito.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_EdiSzintaxisAzonosito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_EdiSzintaxisAzonosito.FormattingEnabled = True
        Me.cmb_EdiSzintaxisAzonosito.Items.AddRange(New Object() {"UNOC:ISO/IEC 8859-1:Latin1:English, Spanish, French, German, Italian, Portuguese...", "UNOD:ISO/IEC 8859-2:Latin2:Czech, Slovak, Polish, Hungarian, Slovene, Croatian..."})
        Me.cmb_EdiSzintaxisAzonosito.Location = New System.Drawing.Point(8, 176)
        Me.cmb_EdiSzintaxisAzonosito.Name = "cmb_EdiSzintaxisAzonosito"
        Me.cmb_EdiSzintaxisAzonosito.Size = New System.Drawing.Size(440, 21)
        Me.cmb_EdiSzintaxisAzonosito.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.cmb_EdiSzintaxisAzonosito, "Syntax identifier, EDIFACT üzemmód esetében.")
        Me.cmb_EdiSzintaxisAzonosito.UseWaitCursor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 160)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(101, 13)
        Me.Label31.TabIndex = 52
        Me.Label31.Text = "Szintaxis azonosító:"
        Me.ToolTip1.SetToolTip(Me.Label31, "Syntax identifier")
        Me.Label31.UseWaitCursor = True
        '
        'chk_EditesztUzemmod
        '
        Me.chk_EditesztUzemmod.AutoSize = True
        Me.chk_EditesztUzemmod.ForeColor = System.Drawing.Color.Red
        Me.chk_EditesztUzemmod.Location = New System.Drawing.Point(8, 224)
        Me.chk_EditesztUzemmod.Name = "chk_EditesztUzemmod"
        Me.chk_EditesztUzemmod.Size = New System.Drawing.Size(100, 17)
        Me.chk_EditesztUzemmod.TabIndex = 51
        Me.chk_EditesztUzemmod.Text = "Teszt üzemmód"
        Me.ToolTip1.SetToolTip(Me.chk_EditesztUzemmod, "Bekapcsolása esetén az EDI üzenetek teszt jelölővel lesznek elküldve.")
        Me.chk_EditesztUzemmod.UseVisualStyleBackColor = True
        Me.chk_EditesztUzemmod.UseWaitCursor = True
        '
        'lbl_UgyfelEdiKodja
        '
        Me.lbl_UgyfelEdiKodja.AutoSize = True
        Me.lbl_UgyfelEdiKodja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_UgyfelEdiKodja.Location = New System.Drawing.Point(8, 13)
        Me.lbl_UgyfelEdiKodja.Name = "lbl_UgyfelEdiKodja"
        Me.lbl_UgyfelEdiKodja.Size = New System.Drawing.Size(94, 13)
        Me.lbl_UgyfelEdiKodja.TabIndex = 13
        Me.lbl_UgyfelEdiKodja.Text = "EDI kód (GLN):"
        Me.lbl_UgyfelEdiKodja.UseWaitCursor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(233, 13)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "EDI kód fogadáshoz (partner oldali feladó GLN):"
        Me.ToolTip1.SetToolTip(Me.Label27, "S003, INTERCHANGE RECIPIENT")
        Me.Label27.UseWaitCursor = True
        '
        'txt_UgyfelEdiKodja_fogadashoz
        '
        Me.txt_UgyfelEdiKodja_fogadashoz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UgyfelEdiKodja_fogadashoz.Location = New System.Drawing.Point(8, 128)
        Me.txt_UgyfelEdiKodja_fogadashoz.MaxLength = 50
        Me.txt_UgyfelEdiKodja_fogadashoz.Name = "txt_UgyfelEdiKodja_fogadashoz"
        Me.txt_UgyfelEdiKodja_fogadashoz.Size = New System.Drawing.Size(442, 20)
        Me.txt_UgyfelEdiKodja_fogadashoz.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.txt_UgyfelEdiKodja_fogadashoz, "S002, INTERCHANGE SENDER")
        Me.txt_UgyfelEdiKodja_fogadashoz.UseWaitCursor = True
        '
        'txt_UgyfelEdiKodja
        '
        Me.txt_UgyfelEdiKodja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UgyfelEdiKodja.Location = New System.Drawing.Point(11, 29)
        Me.txt_UgyfelEdiKodja.MaxLength = 50
        Me.txt_UgyfelEdiKodja.Name = "txt_UgyfelEdiKodja"
        Me.txt_UgyfelEdiKodja.Size = New System.Drawing.Size(437, 20)
        Me.txt_UgyfelEdiKodja.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txt_UgyfelEdiKodja, "NAD, C082, Party identifier")
        Me.txt_UgyfelEdiKodja.UseWaitCursor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 62)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(162, 13)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Számlabefogadó GLN (NAD+IV):"
        Me.Label20.UseWaitCursor = True
        '
        'txt_UgyfelEdiKodja_kuldeshez
        '
        Me.txt_UgyfelEdiKodja_kuldeshez.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UgyfelEdiKodja_kuldeshez.Location = New System.Drawing.Point(11, 78)
        Me.txt_UgyfelEdiKodja_kuldeshez.MaxLength = 50
        Me.txt_UgyfelEdiKodja_kuldeshez.Name = "txt_UgyfelEdiKodja_kuldeshez"
        Me.txt_UgyfelEdiKodja_kuldeshez.Size = New System.Drawing.Size(437, 20)
        Me.txt_UgyfelEdiKodja_kuldeshez.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.txt_UgyfelEdiKodja_kuldeshez, "S003, INTERCHANGE RECIPIENT")
        Me.txt_UgyfelEdiKodja_kuldeshez.UseWaitCursor = True
        '
        'lbl_UgyfelEdiKodja_kuleshez
        '
        Me.lbl_UgyfelEdiKodja_kuleshez.AutoSize = True
        Me.lbl_UgyfelEdiKodja_kuleshez.Enabled = False
        Me.lbl_UgyfelEdiKodja_kuleshez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_UgyfelEdiKodja_kuleshez.Location = New System.Drawing.Point(40, 184)
        Me.lbl_UgyfelEdiKodja_kuleshez.Name = "lbl_UgyfelEdiKodja_kuleshez"
        Me.lbl_UgyfelEdiKodja_kuleshez.Size = New System.Drawing.Size(0, 13)
        Me.lbl_UgyfelEdiKodja_kuleshez.TabIndex = 42
        Me.lbl_UgyfelEdiKodja_kuleshez.UseWaitCursor = True
        '
        'rdo_SzamlaModjaEmailbenPdf
        '
        Me.rdo_SzamlaModjaEmailbenPdf.AutoSize = True
        Me.rdo_SzamlaModjaEmailbenPdf.Location = New System.Drawing.Point(24, 400)
        Me.rdo_SzamlaModjaEmailbenPdf.Name = "rdo_SzamlaModjaEmailbenPdf"
        Me.rdo_SzamlaModjaEmailbenPdf.Size = New System.Drawing.Size(309, 17)
        Me.rdo_SzamlaModjaEmailbenPdf.TabIndex = 41
        Me.rdo_SzamlaModjaEmailbenPdf.TabStop = True
        Me.rdo_SzamlaModjaEmailbenPdf.Text = "Emailben egyszerű PDF állomány (NEM elektronikus számla)"
        Me.rdo_SzamlaModjaEmailbenPdf.UseVisualStyleBackColor = True
        Me.rdo_SzamlaModjaEmailbenPdf.UseWaitCursor = True
        '
        'lnk_EdiKodMiEz
        '
        Me.lnk_EdiKodMiEz.AutoSize = True
        Me.lnk_EdiKodMiEz.Location = New System.Drawing.Point(194, 82)
        Me.lnk_EdiKodMiEz.Name = "lnk_EdiKodMiEz"
        Me.lnk_EdiKodMiEz.Size = New System.Drawing.Size(38, 13)
        Me.lnk_EdiKodMiEz.TabIndex = 40
        Me.lnk_EdiKodMiEz.TabStop = True
        Me.lnk_EdiKodMiEz.Text = "Mi ez?"
        Me.ToolTip1.SetToolTip(Me.lnk_EdiKodMiEz, "További információ az EDI kóddal kapcsolatban a weben.")
        Me.lnk_EdiKodMiEz.UseWaitCursor = True
        '
        'rdo_SzamlaModjaEDI
        '
        Me.rdo_SzamlaModjaEDI.AutoSize = True
        Me.rdo_SzamlaModjaEDI.Location = New System.Drawing.Point(24, 78)
        Me.rdo_SzamlaModjaEDI.Name = "rdo_SzamlaModjaEDI"
        Me.rdo_SzamlaModjaEDI.Size = New System.Drawing.Size(160, 17)
        Me.rdo_SzamlaModjaEDI.TabIndex = 12
        Me.rdo_SzamlaModjaEDI.TabStop = True
        Me.rdo_SzamlaModjaEDI.Text = "EDI - Elektronikus adatcsere"
        Me.rdo_SzamlaModjaEDI.UseVisualStyleBackColor = True
        Me.rdo_SzamlaModjaEDI.UseWaitCursor = True
        '
        'lbl_SzamlatovabbitasEmail_info
        '
        Me.lbl_SzamlatovabbitasEmail_info.Enabled = False
        Me.lbl_SzamlatovabbitasEmail_info.Location = New System.Drawing.Point(24, 476)
        Me.lbl_SzamlatovabbitasEmail_info.Name = "lbl_SzamlatovabbitasEmail_info"
        Me.lbl_SzamlatovabbitasEmail_info.Size = New System.Drawing.Size(602, 40)
        Me.lbl_SzamlatovabbitasEmail_info.TabIndex = 11
        Me.lbl_SzamlatovabbitasEmail_info.Text = resources.GetString("lbl_SzamlatovabbitasEmail_info.Text")
        Me.lbl_SzamlatovabbitasEmail_info.UseWaitCursor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(136, 56)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(101, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "E-számla működése"
        Me.LinkLabel1.UseWaitCursor = True
        '
        'txt_SzamlaTovabbitasEmail
        '
        Me.txt_SzamlaTovabbitasEmail.Location = New System.Drawing.Point(24, 455)
        Me.txt_SzamlaTovabbitasEmail.MaxLength = 255
        Me.txt_SzamlaTovabbitasEmail.Name = "txt_SzamlaTovabbitasEmail"
        Me.txt_SzamlaTovabbitasEmail.Size = New System.Drawing.Size(320, 20)
        Me.txt_SzamlaTovabbitasEmail.TabIndex = 8
        Me.txt_SzamlaTovabbitasEmail.UseWaitCursor = True
        '
        'lbl_SzamlatovabbitasEmail
        '
        Me.lbl_SzamlatovabbitasEmail.AutoSize = True
        Me.lbl_SzamlatovabbitasEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SzamlatovabbitasEmail.Location = New System.Drawing.Point(21, 439)
        Me.lbl_SzamlatovabbitasEmail.Name = "lbl_SzamlatovabbitasEmail"
        Me.lbl_SzamlatovabbitasEmail.Size = New System.Drawing.Size(322, 13)
        Me.lbl_SzamlatovabbitasEmail.TabIndex = 7
        Me.lbl_SzamlatovabbitasEmail.Text = "Ügyfél email címe(i) távszámla, e-számla és értesítők fogadásához:"
        Me.lbl_SzamlatovabbitasEmail.UseWaitCursor = True
        '
        'rdo_SzamlaModjaEszamla
        '
        Me.rdo_SzamlaModjaEszamla.AutoSize = True
        Me.rdo_SzamlaModjaEszamla.Enabled = False
        Me.rdo_SzamlaModjaEszamla.Location = New System.Drawing.Point(24, 55)
        Me.rdo_SzamlaModjaEszamla.Name = "rdo_SzamlaModjaEszamla"
        Me.rdo_SzamlaModjaEszamla.Size = New System.Drawing.Size(107, 17)
        Me.rdo_SzamlaModjaEszamla.TabIndex = 6
        Me.rdo_SzamlaModjaEszamla.TabStop = True
        Me.rdo_SzamlaModjaEszamla.Text = "E-számla küldése"
        Me.rdo_SzamlaModjaEszamla.UseVisualStyleBackColor = True
        Me.rdo_SzamlaModjaEszamla.UseWaitCursor = True
        '
        'rdo_SzamlaModjaTavszamla
        '
        Me.rdo_SzamlaModjaTavszamla.AutoSize = True
        Me.rdo_SzamlaModjaTavszamla.Enabled = False
        Me.rdo_SzamlaModjaTavszamla.Location = New System.Drawing.Point(362, 32)
        Me.rdo_SzamlaModjaTavszamla.Name = "rdo_SzamlaModjaTavszamla"
        Me.rdo_SzamlaModjaTavszamla.Size = New System.Drawing.Size(244, 17)
        Me.rdo_SzamlaModjaTavszamla.TabIndex = 5
        Me.rdo_SzamlaModjaTavszamla.TabStop = True
        Me.rdo_SzamlaModjaTavszamla.Text = "Távszámla küldése (megszűnt, kivezetés alatt)"
        Me.rdo_SzamlaModjaTavszamla.UseVisualStyleBackColor = True
        Me.rdo_SzamlaModjaTavszamla.UseWaitCursor = True
        Me.rdo_SzamlaModjaTavszamla.Visible = False
        '
        'rdo_SzamlaModjaNormal
        '
        Me.rdo_SzamlaModjaNormal.AutoSize = True
        Me.rdo_SzamlaModjaNormal.Checked = True
        Me.rdo_SzamlaModjaNormal.Location = New System.Drawing.Point(24, 32)
        Me.rdo_SzamlaModjaNormal.Name = "rdo_SzamlaModjaNormal"
        Me.rdo_SzamlaModjaNormal.Size = New System.Drawing.Size(208, 17)
        Me.rdo_SzamlaModjaNormal.TabIndex = 4
        Me.rdo_SzamlaModjaNormal.TabStop = True
        Me.rdo_SzamlaModjaNormal.Text = "A számla nyomtatása papírra történjen."
        Me.rdo_SzamlaModjaNormal.UseVisualStyleBackColor = True
        Me.rdo_SzamlaModjaNormal.UseWaitCursor = True
        '
        'tpKapcsolattartok
        '
        Me.tpKapcsolattartok.Controls.Add(Me.grp_Kapcsolattartok)
        Me.tpKapcsolattartok.Location = New System.Drawing.Point(4, 22)
        Me.tpKapcsolattartok.Name = "tpKapcsolattartok"
        Me.tpKapcsolattartok.Size = New System.Drawing.Size(692, 568)
        Me.tpKapcsolattartok.TabIndex = 7
        Me.tpKapcsolattartok.Text = "Kapcsolattartók"
        Me.tpKapcsolattartok.UseVisualStyleBackColor = True
        Me.tpKapcsolattartok.UseWaitCursor = True
        '
        'grp_Kapcsolattartok
        '
        Me.grp_Kapcsolattartok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Kapcsolattartok.Controls.Add(Me.lnk_KapcsolattartoTorles)
        Me.grp_Kapcsolattartok.Controls.Add(Me.lnk_KapcsolattartoModosit)
        Me.grp_Kapcsolattartok.Controls.Add(Me.lnk_KapcsolattartoUj)
        Me.grp_Kapcsolattartok.Controls.Add(Me.UsrGrd_Kapcsolattartok)
        Me.grp_Kapcsolattartok.Enabled = False
        Me.grp_Kapcsolattartok.Location = New System.Drawing.Point(8, 8)
        Me.grp_Kapcsolattartok.Name = "grp_Kapcsolattartok"
        Me.grp_Kapcsolattartok.Size = New System.Drawing.Size(678, 540)
        Me.grp_Kapcsolattartok.TabIndex = 0
        Me.grp_Kapcsolattartok.TabStop = False
        Me.grp_Kapcsolattartok.Text = "Kapcsolattartók"
        Me.grp_Kapcsolattartok.UseWaitCursor = True
        '
        'lnk_KapcsolattartoTorles
        '
        Me.lnk_KapcsolattartoTorles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_KapcsolattartoTorles.Location = New System.Drawing.Point(622, 510)
        Me.lnk_KapcsolattartoTorles.Name = "lnk_KapcsolattartoTorles"
        Me.lnk_KapcsolattartoTorles.Size = New System.Drawing.Size(48, 16)
        Me.lnk_KapcsolattartoTorles.TabIndex = 7
        Me.lnk_KapcsolattartoTorles.TabStop = True
        Me.lnk_KapcsolattartoTorles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.lnk_KapcsolattartoTorles, "Kapcsolattartó végleges törlése.")
        Me.lnk_KapcsolattartoTorles.UseWaitCursor = True
        '
        'lnk_KapcsolattartoModosit
        '
        Me.lnk_KapcsolattartoModosit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_KapcsolattartoModosit.Location = New System.Drawing.Point(558, 510)
        Me.lnk_KapcsolattartoModosit.Name = "lnk_KapcsolattartoModosit"
        Me.lnk_KapcsolattartoModosit.Size = New System.Drawing.Size(64, 16)
        Me.lnk_KapcsolattartoModosit.TabIndex = 6
        Me.lnk_KapcsolattartoModosit.TabStop = True
        Me.lnk_KapcsolattartoModosit.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.lnk_KapcsolattartoModosit, "Kapcsolattartó módosítása.")
        Me.lnk_KapcsolattartoModosit.UseWaitCursor = True
        '
        'lnk_KapcsolattartoUj
        '
        Me.lnk_KapcsolattartoUj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_KapcsolattartoUj.Location = New System.Drawing.Point(486, 510)
        Me.lnk_KapcsolattartoUj.Name = "lnk_KapcsolattartoUj"
        Me.lnk_KapcsolattartoUj.Size = New System.Drawing.Size(64, 16)
        Me.lnk_KapcsolattartoUj.TabIndex = 5
        Me.lnk_KapcsolattartoUj.TabStop = True
        Me.lnk_KapcsolattartoUj.Text = "Új felvitele"
        Me.ToolTip1.SetToolTip(Me.lnk_KapcsolattartoUj, "Új kapcsolattartó felvitele.")
        Me.lnk_KapcsolattartoUj.UseWaitCursor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lbl_SzallitasiInfo)
        Me.TabPage5.Controls.Add(Me.grp_SzallitasiCimek)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(692, 568)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Szállítási címek"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.UseWaitCursor = True
        '
        'lbl_SzallitasiInfo
        '
        Me.lbl_SzallitasiInfo.AutoSize = True
        Me.lbl_SzallitasiInfo.ForeColor = System.Drawing.Color.Red
        Me.lbl_SzallitasiInfo.Location = New System.Drawing.Point(21, 507)
        Me.lbl_SzallitasiInfo.Name = "lbl_SzallitasiInfo"
        Me.lbl_SzallitasiInfo.Size = New System.Drawing.Size(462, 13)
        Me.lbl_SzallitasiInfo.TabIndex = 2
        Me.lbl_SzallitasiInfo.Text = "Szállítási címek felviteléhez előbb rögzíteni kell az új ügyfelet, majd módosítás" &
    "sall visszatérni ide."
        Me.lbl_SzallitasiInfo.UseWaitCursor = True
        '
        'grp_SzallitasiCimek
        '
        Me.grp_SzallitasiCimek.Controls.Add(Me.usrgrd_SzallitasiCimek)
        Me.grp_SzallitasiCimek.Controls.Add(Me.lnk_SzallCimTorles)
        Me.grp_SzallitasiCimek.Controls.Add(Me.lnk_SzallCimModositasa)
        Me.grp_SzallitasiCimek.Controls.Add(Me.lnk_SzallCimUj)
        Me.grp_SzallitasiCimek.Enabled = False
        Me.grp_SzallitasiCimek.Location = New System.Drawing.Point(8, 8)
        Me.grp_SzallitasiCimek.Name = "grp_SzallitasiCimek"
        Me.grp_SzallitasiCimek.Size = New System.Drawing.Size(656, 472)
        Me.grp_SzallitasiCimek.TabIndex = 1
        Me.grp_SzallitasiCimek.TabStop = False
        Me.grp_SzallitasiCimek.Text = "Szállítási címek"
        Me.grp_SzallitasiCimek.UseWaitCursor = True
        '
        'lnk_SzallCimTorles
        '
        Me.lnk_SzallCimTorles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_SzallCimTorles.Location = New System.Drawing.Point(586, 432)
        Me.lnk_SzallCimTorles.Name = "lnk_SzallCimTorles"
        Me.lnk_SzallCimTorles.Size = New System.Drawing.Size(48, 16)
        Me.lnk_SzallCimTorles.TabIndex = 4
        Me.lnk_SzallCimTorles.TabStop = True
        Me.lnk_SzallCimTorles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.lnk_SzallCimTorles, "Szállítási cím törlése.")
        Me.lnk_SzallCimTorles.UseWaitCursor = True
        '
        'lnk_SzallCimModositasa
        '
        Me.lnk_SzallCimModositasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_SzallCimModositasa.Location = New System.Drawing.Point(522, 432)
        Me.lnk_SzallCimModositasa.Name = "lnk_SzallCimModositasa"
        Me.lnk_SzallCimModositasa.Size = New System.Drawing.Size(64, 16)
        Me.lnk_SzallCimModositasa.TabIndex = 3
        Me.lnk_SzallCimModositasa.TabStop = True
        Me.lnk_SzallCimModositasa.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.lnk_SzallCimModositasa, "Szállítási cím módosítása.")
        Me.lnk_SzallCimModositasa.UseWaitCursor = True
        '
        'lnk_SzallCimUj
        '
        Me.lnk_SzallCimUj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_SzallCimUj.Location = New System.Drawing.Point(434, 432)
        Me.lnk_SzallCimUj.Name = "lnk_SzallCimUj"
        Me.lnk_SzallCimUj.Size = New System.Drawing.Size(80, 16)
        Me.lnk_SzallCimUj.TabIndex = 2
        Me.lnk_SzallCimUj.TabStop = True
        Me.lnk_SzallCimUj.Text = "Új cím felvitele"
        Me.ToolTip1.SetToolTip(Me.lnk_SzallCimUj, "Új szállítási cím felvitele az adott ügyfélhez.")
        Me.lnk_SzallCimUj.UseWaitCursor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.grp_Webaruhaz)
        Me.TabPage6.Controls.Add(Me.Label24)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(692, 568)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Webáruház"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.UseWaitCursor = True
        '
        'grp_Webaruhaz
        '
        Me.grp_Webaruhaz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Webaruhaz.Controls.Add(Me.LinkLabel3)
        Me.grp_Webaruhaz.Controls.Add(Me.lnk_WebesJelszoMegvaltoztatasa)
        Me.grp_Webaruhaz.Controls.Add(Me.cmb_WebaruhazbanPenznem)
        Me.grp_Webaruhaz.Controls.Add(Me.Label23)
        Me.grp_Webaruhaz.Controls.Add(Me.chk_WebaruhazbaBelephet)
        Me.grp_Webaruhaz.Location = New System.Drawing.Point(8, 8)
        Me.grp_Webaruhaz.Name = "grp_Webaruhaz"
        Me.grp_Webaruhaz.Size = New System.Drawing.Size(678, 502)
        Me.grp_Webaruhaz.TabIndex = 0
        Me.grp_Webaruhaz.TabStop = False
        Me.grp_Webaruhaz.Text = "Webáruház"
        Me.grp_Webaruhaz.UseWaitCursor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(24, 56)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(164, 13)
        Me.LinkLabel3.TabIndex = 7
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Email küldése belépési adatokkal"
        Me.LinkLabel3.UseWaitCursor = True
        '
        'lnk_WebesJelszoMegvaltoztatasa
        '
        Me.lnk_WebesJelszoMegvaltoztatasa.AutoSize = True
        Me.lnk_WebesJelszoMegvaltoztatasa.Location = New System.Drawing.Point(24, 160)
        Me.lnk_WebesJelszoMegvaltoztatasa.Name = "lnk_WebesJelszoMegvaltoztatasa"
        Me.lnk_WebesJelszoMegvaltoztatasa.Size = New System.Drawing.Size(150, 13)
        Me.lnk_WebesJelszoMegvaltoztatasa.TabIndex = 6
        Me.lnk_WebesJelszoMegvaltoztatasa.TabStop = True
        Me.lnk_WebesJelszoMegvaltoztatasa.Text = "Webes jelszó megváltoztatása"
        Me.lnk_WebesJelszoMegvaltoztatasa.UseWaitCursor = True
        '
        'cmb_WebaruhazbanPenznem
        '
        Me.cmb_WebaruhazbanPenznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_WebaruhazbanPenznem.FormattingEnabled = True
        Me.cmb_WebaruhazbanPenznem.Location = New System.Drawing.Point(24, 112)
        Me.cmb_WebaruhazbanPenznem.Name = "cmb_WebaruhazbanPenznem"
        Me.cmb_WebaruhazbanPenznem.Size = New System.Drawing.Size(184, 21)
        Me.cmb_WebaruhazbanPenznem.TabIndex = 5
        Me.cmb_WebaruhazbanPenznem.UseWaitCursor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(24, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Webáruházban pénznem:"
        Me.Label23.UseWaitCursor = True
        '
        'chk_WebaruhazbaBelephet
        '
        Me.chk_WebaruhazbaBelephet.AutoSize = True
        Me.chk_WebaruhazbaBelephet.Location = New System.Drawing.Point(24, 32)
        Me.chk_WebaruhazbaBelephet.Name = "chk_WebaruhazbaBelephet"
        Me.chk_WebaruhazbaBelephet.Size = New System.Drawing.Size(165, 17)
        Me.chk_WebaruhazbaBelephet.TabIndex = 0
        Me.chk_WebaruhazbaBelephet.Text = "Webáruházba bejelentkezhet"
        Me.chk_WebaruhazbaBelephet.UseVisualStyleBackColor = True
        Me.chk_WebaruhazbaBelephet.UseWaitCursor = True
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 532)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(305, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Ezen beállítások eléréséhez Webáruház Modulra van szükség."
        Me.Label24.UseWaitCursor = True
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(692, 568)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Egyéb"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.UseWaitCursor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txt_SzallitoKodPartnerRenszereben)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txt_FokonyviSzam)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txt_BeszallitoiAdatok)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.chk_FolyamatosSzolgaltatastVeszIgenybe)
        Me.GroupBox2.Controls.Add(Me.chk_MegjegyzesJelenjenmeg)
        Me.GroupBox2.Controls.Add(Me.txt_Megjegyzes)
        Me.GroupBox2.Controls.Add(Me.lbl_Megjegyzes)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(656, 544)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kiegészítő információk"
        Me.GroupBox2.UseWaitCursor = True
        '
        'txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg
        '
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.Location = New System.Drawing.Point(24, 464)
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.Multiline = True
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.Name = "txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg"
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.Size = New System.Drawing.Size(612, 80)
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.TabIndex = 13
        Me.txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg.UseWaitCursor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 448)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(289, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Bizonylaton ügyfél adata alatt kinyomtatandó egyéb szöveg:"
        Me.Label10.UseWaitCursor = True
        '
        'txt_SzallitoKodPartnerRenszereben
        '
        Me.txt_SzallitoKodPartnerRenszereben.Location = New System.Drawing.Point(24, 368)
        Me.txt_SzallitoKodPartnerRenszereben.MaxLength = 20
        Me.txt_SzallitoKodPartnerRenszereben.Name = "txt_SzallitoKodPartnerRenszereben"
        Me.txt_SzallitoKodPartnerRenszereben.Size = New System.Drawing.Size(177, 20)
        Me.txt_SzallitoKodPartnerRenszereben.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txt_SzallitoKodPartnerRenszereben, "Az ügyfél nyilvántartásában ezzel a kóddal szerepel cégünk.")
        Me.txt_SzallitoKodPartnerRenszereben.UseWaitCursor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 352)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(237, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Szállító kód a partner rendszerében (idegenkód):"
        Me.Label8.UseWaitCursor = True
        '
        'txt_FokonyviSzam
        '
        Me.txt_FokonyviSzam.Location = New System.Drawing.Point(24, 416)
        Me.txt_FokonyviSzam.MaxLength = 20
        Me.txt_FokonyviSzam.Name = "txt_FokonyviSzam"
        Me.txt_FokonyviSzam.Size = New System.Drawing.Size(177, 20)
        Me.txt_FokonyviSzam.TabIndex = 9
        Me.txt_FokonyviSzam.UseWaitCursor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 400)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Főkönyvi szám:"
        Me.Label9.UseWaitCursor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 323)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(326, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "A fenti szöveg a bizonylaton a kibocsátó adatai alatt fog megjelenni."
        Me.Label22.UseWaitCursor = True
        '
        'txt_BeszallitoiAdatok
        '
        Me.txt_BeszallitoiAdatok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BeszallitoiAdatok.Location = New System.Drawing.Point(21, 235)
        Me.txt_BeszallitoiAdatok.Multiline = True
        Me.txt_BeszallitoiAdatok.Name = "txt_BeszallitoiAdatok"
        Me.txt_BeszallitoiAdatok.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_BeszallitoiAdatok.Size = New System.Drawing.Size(612, 80)
        Me.txt_BeszallitoiAdatok.TabIndex = 6
        Me.txt_BeszallitoiAdatok.UseWaitCursor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 219)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(225, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Beszállítói adataink (SAP kód, ügyfélkód, stb):"
        Me.Label21.UseWaitCursor = True
        '
        'chk_FolyamatosSzolgaltatastVeszIgenybe
        '
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.Location = New System.Drawing.Point(24, 168)
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.Name = "chk_FolyamatosSzolgaltatastVeszIgenybe"
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.Size = New System.Drawing.Size(568, 48)
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.TabIndex = 2
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.Text = "Ez az ügyfél folyamatos szolgáltatást vesz igénybe. Bejelölése esetén számla készí" &
    "tésekor a fizetési határidő és a teljesítés dátuma azonos lesz, de ez a számla ír" &
    "ásakor át is írható."
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.UseVisualStyleBackColor = True
        Me.chk_FolyamatosSzolgaltatastVeszIgenybe.UseWaitCursor = True
        '
        'chk_MegjegyzesJelenjenmeg
        '
        Me.chk_MegjegyzesJelenjenmeg.AutoSize = True
        Me.chk_MegjegyzesJelenjenmeg.Location = New System.Drawing.Point(24, 136)
        Me.chk_MegjegyzesJelenjenmeg.Name = "chk_MegjegyzesJelenjenmeg"
        Me.chk_MegjegyzesJelenjenmeg.Size = New System.Drawing.Size(473, 17)
        Me.chk_MegjegyzesJelenjenmeg.TabIndex = 1
        Me.chk_MegjegyzesJelenjenmeg.Text = "Ez a megjegyzés jelenjen meg a képernyőn abban az esetben, ha az ügyfél kiválaszt" &
    "ásra kerül."
        Me.chk_MegjegyzesJelenjenmeg.UseVisualStyleBackColor = True
        Me.chk_MegjegyzesJelenjenmeg.UseWaitCursor = True
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(24, 48)
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(612, 80)
        Me.txt_Megjegyzes.TabIndex = 0
        Me.txt_Megjegyzes.UseWaitCursor = True
        '
        'lbl_Megjegyzes
        '
        Me.lbl_Megjegyzes.AutoSize = True
        Me.lbl_Megjegyzes.Location = New System.Drawing.Point(24, 32)
        Me.lbl_Megjegyzes.Name = "lbl_Megjegyzes"
        Me.lbl_Megjegyzes.Size = New System.Drawing.Size(66, 13)
        Me.lbl_Megjegyzes.TabIndex = 0
        Me.lbl_Megjegyzes.Text = "Megjegyzés:"
        Me.lbl_Megjegyzes.UseWaitCursor = True
        '
        'egyedimezo
        '
        Me.egyedimezo.BackColor = System.Drawing.Color.White
        Me.egyedimezo.Controls.Add(Me.Usr_EgyediMezok1)
        Me.egyedimezo.Location = New System.Drawing.Point(4, 22)
        Me.egyedimezo.Name = "egyedimezo"
        Me.egyedimezo.Size = New System.Drawing.Size(692, 568)
        Me.egyedimezo.TabIndex = 6
        Me.egyedimezo.Text = "Egyedi mezők"
        Me.egyedimezo.UseVisualStyleBackColor = True
        Me.egyedimezo.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Boritek
        '
        Me.cmd_Boritek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Boritek.Image = CType(resources.GetObject("cmd_Boritek.Image"), System.Drawing.Image)
        Me.cmd_Boritek.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Boritek.Location = New System.Drawing.Point(288, 614)
        Me.cmd_Boritek.Name = "cmd_Boritek"
        Me.cmd_Boritek.Size = New System.Drawing.Size(128, 48)
        Me.cmd_Boritek.TabIndex = 28
        Me.cmd_Boritek.Tag = "Label1"
        Me.cmd_Boritek.Text = "&Boríték nyomtat"
        Me.cmd_Boritek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Boritek, "Boríték nyomtatása az aktuális ügyfél részére.")
        Me.cmd_Boritek.UseVisualStyleBackColor = True
        Me.cmd_Boritek.UseWaitCursor = True
        '
        'chk_Aktiv
        '
        Me.chk_Aktiv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_Aktiv.AutoSize = True
        Me.chk_Aktiv.Checked = True
        Me.chk_Aktiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Aktiv.Location = New System.Drawing.Point(16, 614)
        Me.chk_Aktiv.Name = "chk_Aktiv"
        Me.chk_Aktiv.Size = New System.Drawing.Size(52, 17)
        Me.chk_Aktiv.TabIndex = 29
        Me.chk_Aktiv.TabStop = False
        Me.chk_Aktiv.Text = "Aktív"
        Me.ToolTip1.SetToolTip(Me.chk_Aktiv, "A nem aktív ügyfelekre nem készülhet új számla és egyéb, ugyanakkor a listákban l" &
        "ekérdezhető.")
        Me.chk_Aktiv.UseVisualStyleBackColor = True
        Me.chk_Aktiv.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(446, 662)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "ESC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(582, 662)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'pct_EgyediErtek_UgyfelNeve
        '
        Me.pct_EgyediErtek_UgyfelNeve.Image = CType(resources.GetObject("pct_EgyediErtek_UgyfelNeve.Image"), System.Drawing.Image)
        Me.pct_EgyediErtek_UgyfelNeve.Location = New System.Drawing.Point(368, 40)
        Me.pct_EgyediErtek_UgyfelNeve.Name = "pct_EgyediErtek_UgyfelNeve"
        Me.pct_EgyediErtek_UgyfelNeve.Size = New System.Drawing.Size(16, 16)
        Me.pct_EgyediErtek_UgyfelNeve.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_EgyediErtek_UgyfelNeve.TabIndex = 38
        Me.pct_EgyediErtek_UgyfelNeve.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_EgyediErtek_UgyfelNeve, "Ebbe a mezőbe egyedi adatot kell írni.")
        Me.pct_EgyediErtek_UgyfelNeve.UseWaitCursor = True
        Me.pct_EgyediErtek_UgyfelNeve.Visible = False
        '
        'UsrGrd_Kapcsolattartok
        '
        Me.UsrGrd_Kapcsolattartok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_Kapcsolattartok.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Kapcsolattartok.Location = New System.Drawing.Point(8, 19)
        Me.UsrGrd_Kapcsolattartok.Name = "UsrGrd_Kapcsolattartok"
        Me.UsrGrd_Kapcsolattartok.Size = New System.Drawing.Size(664, 476)
        Me.UsrGrd_Kapcsolattartok.TabIndex = 0
        Me.UsrGrd_Kapcsolattartok.TorlesMegengedett = False
        Me.UsrGrd_Kapcsolattartok.UseWaitCursor = True
        '
        'usrgrd_SzallitasiCimek
        '
        Me.usrgrd_SzallitasiCimek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.usrgrd_SzallitasiCimek.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_SzallitasiCimek.Location = New System.Drawing.Point(6, 19)
        Me.usrgrd_SzallitasiCimek.Name = "usrgrd_SzallitasiCimek"
        Me.usrgrd_SzallitasiCimek.Size = New System.Drawing.Size(644, 398)
        Me.usrgrd_SzallitasiCimek.TabIndex = 5
        Me.usrgrd_SzallitasiCimek.TorlesMegengedett = False
        Me.usrgrd_SzallitasiCimek.UseWaitCursor = True
        '
        'Usr_EgyediMezok1
        '
        Me.Usr_EgyediMezok1.AutoScroll = True
        Me.Usr_EgyediMezok1.BackColor = System.Drawing.SystemColors.Control
        Me.Usr_EgyediMezok1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_EgyediMezok1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_EgyediMezok1.Name = "Usr_EgyediMezok1"
        Me.Usr_EgyediMezok1.Size = New System.Drawing.Size(692, 568)
        Me.Usr_EgyediMezok1.TabIndex = 0
        Me.Usr_EgyediMezok1.UseWaitCursor = True
        '
        'frm_t_Ugyfel_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(724, 686)
        Me.Controls.Add(Me.chk_Aktiv)
        Me.Controls.Add(Me.cmd_Boritek)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_t_Ugyfel_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_t_UgyfelAdatlap"
        Me.UseWaitCursor = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.tp_Ceg.ResumeLayout(False)
        Me.tp_Ceg.PerformLayout()
        Me.tp_Maganszemely.ResumeLayout(False)
        Me.tp_Maganszemely.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.rdo_Kedvezmeny.ResumeLayout(False)
        Me.rdo_Kedvezmeny.PerformLayout()
        CType(Me.nud_KedvezmenySzazalek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nud_AlapertelmezettFizetesihataridoNapokban, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.pnl_EDIparameterek.ResumeLayout(False)
        Me.pnl_EDIparameterek.PerformLayout()
        Me.tpKapcsolattartok.ResumeLayout(False)
        Me.grp_Kapcsolattartok.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.grp_SzallitasiCimek.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.grp_Webaruhaz.ResumeLayout(False)
        Me.grp_Webaruhaz.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.egyedimezo.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_EgyediErtek_UgyfelNeve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
