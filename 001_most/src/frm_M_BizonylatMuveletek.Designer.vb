Partial Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_BizonylatMuveletek))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chk_Eszamla = New System.Windows.Forms.CheckBox()
        Me.pct_BizonylatSorszam = New System.Windows.Forms.PictureBox()
        Me.lbl_BizonylatSorszam = New System.Windows.Forms.Label()
        Me.txt_BizonylatSorszam = New System.Windows.Forms.TextBox()
        Me.cmb_KifizetesAllapota = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UsrChkLst_tetelcsoportok = New usr_CheckedListbox()
        Me.cmb_FokonyviSzam = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbl_AFA = New System.Windows.Forms.Label()
        Me.cmb_AFA = New System.Windows.Forms.ComboBox()
        Me.cmb_Teteles_ArukSzolgaltatasok = New System.Windows.Forms.ComboBox()
        Me.lbl_BizonylatLezartNyitott = New System.Windows.Forms.Label()
        Me.cmb_BizonylatLezartNyitott = New System.Windows.Forms.ComboBox()
        Me.cmb_Belfoldi = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.grp_EgyediMezoSzures = New System.Windows.Forms.GroupBox()
        Me.txt_EgyediAdatmezoKereses = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_EgyediAdatmezoNeve = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnk_PRITEFEN_Gyorsbeallitas = New System.Windows.Forms.LinkLabel()
        Me.cmb_CsoportosSzamla = New System.Windows.Forms.ComboBox()
        Me.lbl_CsoportosSzamla = New System.Windows.Forms.Label()
        Me.lnk_KeszletFoglalas = New System.Windows.Forms.LinkLabel()
        Me.lbl_ElolegVagyVegszamla = New System.Windows.Forms.Label()
        Me.cmb_ElolegVagyVegszamla = New System.Windows.Forms.ComboBox()
        Me.cmb_Ugyfel = New usr_ComboKeresovel()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.chk_ErvenytelenitetteketIsMutassa = New System.Windows.Forms.CheckBox()
        Me.cmd_TR_KoltseghelyekSzamolasa = New System.Windows.Forms.Button()
        Me.lbl_TR_Koltseghely = New System.Windows.Forms.Label()
        Me.txt_TR_Koltseghely = New System.Windows.Forms.TextBox()
        Me.Usr_DatumTolIg1 = New usr_DatumTolIg()
        Me.chk_Teljesitheto = New System.Windows.Forms.CheckBox()
        Me.lbl_BizonylatTipus = New System.Windows.Forms.Label()
        Me.cmb_Atvett = New System.Windows.Forms.ComboBox()
        Me.cmb_BizonylatTipusok = New System.Windows.Forms.ComboBox()
        Me.lbl_Atvett = New System.Windows.Forms.Label()
        Me.lbl_Tomb = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmb_DatumMezoAlapjan = New System.Windows.Forms.ComboBox()
        Me.lbl_DatumMezoAlapjan = New System.Windows.Forms.Label()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.lbl_FizetesiMod = New System.Windows.Forms.Label()
        Me.lbl_KifizetesAllapota = New System.Windows.Forms.Label()
        Me.lnk_LejartKifizetetlenek = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmnu_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AktuálisBizonylatNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisBizonylatPDFbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatMentéseXMLFájlbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlapértelmezettNAVSzámlaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatBővítettAdatokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.egyedi_MenuElvalasztoVonal = New System.Windows.Forms.ToolStripSeparator()
        Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIMűveletekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIÜzenetnaplóMegtekintéseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatTételekGyáriszámaiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeskenyNyomtatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeskenyNyomtatásSablonokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételekÖsszesítettListájaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÖsszesítőListaNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁFAÖsszesítőListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TételesListaExportálásaTruckRepairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ' A Shown elrejti (csak egy cég egyedi menüpontja): létezni kell.
        Me.TételesListaExportálásaObnoVikToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem() With {.Name = "TételesListaExportálásaObnoVikToolStripMenuItem", .Text = "Tételes lista exportálása (ObnoVik)"}
        Me.NETA_elvalaszto = New System.Windows.Forms.ToolStripSeparator()
        Me.NETAÖsszesítésBizonylatraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_Teljesites = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Masolas = New System.Windows.Forms.Button()
        Me.cmd_TetelModositasa = New System.Windows.Forms.Button()
        Me.cmd_EmailKuldes = New System.Windows.Forms.Button()
        Me.lnk_NavOnlineSzamlaStatusz = New System.Windows.Forms.LinkLabel()
        Me.cmd_TetelMenu = New System.Windows.Forms.Button()
        Me.cmd_Ervenytelenit = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmd_Teljesites = New System.Windows.Forms.Button()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.cmd_UgyfelAdatlap = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnu_Modositas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MennyiségMódosításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatMódosításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatNyitottVagyZártToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_EmailKuldes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ÁltalánosEmailKüldéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FizetésiEmlékeztetőKüldéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Bizonylatok = New System.Windows.Forms.TabPage()
        Me.UsrGrd_Bizonylatok = New usr_datagridview()
        Me.tp_TetelesMegjelenites = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelesMegjelenites = New usr_datagridview()
        Me.tp_UgyfelreOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_UgyfelreOsszevon = New usr_datagridview()
        Me.tp_TetelreOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelreOsszevon = New usr_datagridview()
        Me.tp_UgyfelEstetelreOsszevon = New System.Windows.Forms.TabPage()
        Me.UsrGrd_UgyfelreEstetelreOsszevon = New usr_datagridview()
        Me.tp_TetelCsoportraOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_TetelCsoportraOsszevon = New usr_datagridview()
        Me.tp_IdoszakraOsszevon = New System.Windows.Forms.TabPage()
        Me.lbl_Idoszak = New System.Windows.Forms.Label()
        Me.cmb_Idoszak = New System.Windows.Forms.ComboBox()
        Me.UsrGrd_Idoszak = New usr_datagridview()
        Me.tp_SzolgaltatasVagytetel = New System.Windows.Forms.TabPage()
        Me.UsrGrd_SzolgaltatasVagyTetel = New usr_datagridview()
        Me.tp_FizetesiModraOsszevont = New System.Windows.Forms.TabPage()
        Me.UsrGrd_FizetesiModraOsszevont = New usr_datagridview()
        Me.tp_PenznemreOsszevont = New System.Windows.Forms.TabPage()
        Me.usrgrd_PenznemreOsszevont = New usr_datagridview()
        Me.tp_BepuloTetelSzolgaltatas = New System.Windows.Forms.TabPage()
        Me.lbl_BeepulokrenemFuttathato = New System.Windows.Forms.Label()
        Me.UsrGrd_BepuloTetelSzolgaltatas = New usr_datagridview()
        Me.tp_EgyediMezore = New System.Windows.Forms.TabPage()
        Me.UsrGrd_EgyediMezore = New usr_datagridview()
        Me.cmb_EgyediMezore = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.imglst_TabControl = New System.Windows.Forms.ImageList(Me.components)
        Me.cmnu_NAV_OnlineSzamla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AktuálisSzámlaStátuszaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖsszesNeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CsakANemDONESzámlákatMutassaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.KapcsolódoInformációkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_TetelMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FoglalRendelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu_PRITEFEN_Gyorsszuro = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TömegesSzamlaKészítéseUtánvétToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.cmnu_TeljesitesGombMenuje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BizonylatTeljesítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pct_BizonylatSorszam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_EgyediMezoSzures.SuspendLayout()
        Me.cmnu_Nyomtatas.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Modositas.SuspendLayout()
        Me.cmnu_EmailKuldes.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tp_Bizonylatok.SuspendLayout()
        Me.tp_TetelesMegjelenites.SuspendLayout()
        Me.tp_UgyfelreOsszevont.SuspendLayout()
        Me.tp_TetelreOsszevont.SuspendLayout()
        Me.tp_UgyfelEstetelreOsszevon.SuspendLayout()
        Me.tp_TetelCsoportraOsszevont.SuspendLayout()
        Me.tp_IdoszakraOsszevon.SuspendLayout()
        Me.tp_SzolgaltatasVagytetel.SuspendLayout()
        Me.tp_FizetesiModraOsszevont.SuspendLayout()
        Me.tp_PenznemreOsszevont.SuspendLayout()
        Me.tp_BepuloTetelSzolgaltatas.SuspendLayout()
        Me.tp_EgyediMezore.SuspendLayout()
        Me.cmnu_NAV_OnlineSzamla.SuspendLayout()
        Me.cmnu_TetelMenu.SuspendLayout()
        Me.cmnu_PRITEFEN_Gyorsszuro.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_TeljesitesGombMenuje.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 820)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1507, 192)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        Me.GroupBox1.UseWaitCursor = True
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.chk_Eszamla)
        Me.Panel3.Controls.Add(Me.pct_BizonylatSorszam)
        Me.Panel3.Controls.Add(Me.lbl_BizonylatSorszam)
        Me.Panel3.Controls.Add(Me.txt_BizonylatSorszam)
        Me.Panel3.Controls.Add(Me.cmb_KifizetesAllapota)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.lbl_BizonylatLezartNyitott)
        Me.Panel3.Controls.Add(Me.cmb_BizonylatLezartNyitott)
        Me.Panel3.Controls.Add(Me.cmb_Belfoldi)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.grp_EgyediMezoSzures)
        Me.Panel3.Controls.Add(Me.lnk_PRITEFEN_Gyorsbeallitas)
        Me.Panel3.Controls.Add(Me.cmb_CsoportosSzamla)
        Me.Panel3.Controls.Add(Me.lbl_CsoportosSzamla)
        Me.Panel3.Controls.Add(Me.lnk_KeszletFoglalas)
        Me.Panel3.Controls.Add(Me.lbl_ElolegVagyVegszamla)
        Me.Panel3.Controls.Add(Me.cmb_ElolegVagyVegszamla)
        Me.Panel3.Controls.Add(Me.cmb_Ugyfel)
        Me.Panel3.Controls.Add(Me.cmb_Tomb)
        Me.Panel3.Controls.Add(Me.chk_ErvenytelenitetteketIsMutassa)
        Me.Panel3.Controls.Add(Me.cmd_TR_KoltseghelyekSzamolasa)
        Me.Panel3.Controls.Add(Me.lbl_TR_Koltseghely)
        Me.Panel3.Controls.Add(Me.txt_TR_Koltseghely)
        Me.Panel3.Controls.Add(Me.Usr_DatumTolIg1)
        Me.Panel3.Controls.Add(Me.chk_Teljesitheto)
        Me.Panel3.Controls.Add(Me.lbl_BizonylatTipus)
        Me.Panel3.Controls.Add(Me.cmb_Atvett)
        Me.Panel3.Controls.Add(Me.cmb_BizonylatTipusok)
        Me.Panel3.Controls.Add(Me.lbl_Atvett)
        Me.Panel3.Controls.Add(Me.lbl_Tomb)
        Me.Panel3.Controls.Add(Me.cmb_Penznem)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.cmb_DatumMezoAlapjan)
        Me.Panel3.Controls.Add(Me.lbl_DatumMezoAlapjan)
        Me.Panel3.Controls.Add(Me.cmb_FizetesiMod)
        Me.Panel3.Controls.Add(Me.lbl_FizetesiMod)
        Me.Panel3.Controls.Add(Me.lbl_KifizetesAllapota)
        Me.Panel3.Controls.Add(Me.lnk_LejartKifizetetlenek)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1501, 173)
        Me.Panel3.TabIndex = 29
        Me.Panel3.UseWaitCursor = True
        '
        'chk_Eszamla
        '
        Me.chk_Eszamla.AutoSize = True
        Me.chk_Eszamla.Checked = True
        Me.chk_Eszamla.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Eszamla.Location = New System.Drawing.Point(1000, 24)
        Me.chk_Eszamla.Name = "chk_Eszamla"
        Me.chk_Eszamla.Size = New System.Drawing.Size(68, 17)
        Me.chk_Eszamla.TabIndex = 51
        Me.chk_Eszamla.Text = "E-számla"
        Me.chk_Eszamla.ThreeState = True
        Me.chk_Eszamla.UseVisualStyleBackColor = True
        Me.chk_Eszamla.UseWaitCursor = True
        '
        'pct_BizonylatSorszam
        '
        Me.pct_BizonylatSorszam.BackColor = System.Drawing.Color.Transparent
        Me.pct_BizonylatSorszam.Image = CType(resources.GetObject("pct_BizonylatSorszam.Image"), System.Drawing.Image)
        Me.pct_BizonylatSorszam.Location = New System.Drawing.Point(749, 120)
        Me.pct_BizonylatSorszam.Name = "pct_BizonylatSorszam"
        Me.pct_BizonylatSorszam.Size = New System.Drawing.Size(20, 20)
        Me.pct_BizonylatSorszam.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pct_BizonylatSorszam.TabIndex = 50
        Me.pct_BizonylatSorszam.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_BizonylatSorszam, "Keresett bizonylat teljes sorszáma vagy sorszámának utolsó jegyei-")
        Me.pct_BizonylatSorszam.UseWaitCursor = True
        '
        'lbl_BizonylatSorszam
        '
        Me.lbl_BizonylatSorszam.AutoSize = True
        Me.lbl_BizonylatSorszam.Location = New System.Drawing.Point(504, 106)
        Me.lbl_BizonylatSorszam.Name = "lbl_BizonylatSorszam"
        Me.lbl_BizonylatSorszam.Size = New System.Drawing.Size(170, 13)
        Me.lbl_BizonylatSorszam.TabIndex = 49
        Me.lbl_BizonylatSorszam.Text = "Bizonylat keresés sorszám alapján:"
        Me.ToolTip1.SetToolTip(Me.lbl_BizonylatSorszam, "Keresett bizonylat teljes sorszáma vagy sorszámának utolsó jegyei")
        Me.lbl_BizonylatSorszam.UseWaitCursor = True
        '
        'txt_BizonylatSorszam
        '
        Me.txt_BizonylatSorszam.Location = New System.Drawing.Point(504, 120)
        Me.txt_BizonylatSorszam.Name = "txt_BizonylatSorszam"
        Me.txt_BizonylatSorszam.ReadOnly = True
        Me.txt_BizonylatSorszam.Size = New System.Drawing.Size(240, 20)
        Me.txt_BizonylatSorszam.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.txt_BizonylatSorszam, "Keresett bizonylat teljes sorszáma vagy sorszámának utolsó jegyei-")
        Me.txt_BizonylatSorszam.UseWaitCursor = True
        '
        'cmb_KifizetesAllapota
        '
        Me.cmb_KifizetesAllapota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KifizetesAllapota.FormattingEnabled = True
        Me.cmb_KifizetesAllapota.Items.AddRange(New Object() {" Összes", "Kifizetetlen", "Kifizetett"})
        Me.cmb_KifizetesAllapota.Location = New System.Drawing.Point(504, 24)
        Me.cmb_KifizetesAllapota.Name = "cmb_KifizetesAllapota"
        Me.cmb_KifizetesAllapota.Size = New System.Drawing.Size(128, 21)
        Me.cmb_KifizetesAllapota.Sorted = True
        Me.cmb_KifizetesAllapota.TabIndex = 13
        Me.cmb_KifizetesAllapota.UseWaitCursor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(1080, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 144)
        Me.GroupBox2.TabIndex = 47
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tétel jellemzők szerint"
        Me.GroupBox2.UseWaitCursor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.UsrChkLst_tetelcsoportok)
        Me.Panel1.Controls.Add(Me.cmb_FokonyviSzam)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lbl_AFA)
        Me.Panel1.Controls.Add(Me.cmb_AFA)
        Me.Panel1.Controls.Add(Me.cmb_Teteles_ArukSzolgaltatasok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 125)
        Me.Panel1.TabIndex = 26
        Me.Panel1.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Szolgáltatás vagy tétel:"
        Me.Label2.UseWaitCursor = True
        '
        'UsrChkLst_tetelcsoportok
        '
        Me.UsrChkLst_tetelcsoportok.Kotelezo = "True"
        Me.UsrChkLst_tetelcsoportok.Location = New System.Drawing.Point(264, 64)
        Me.UsrChkLst_tetelcsoportok.Name = "UsrChkLst_tetelcsoportok"
        Me.UsrChkLst_tetelcsoportok.Size = New System.Drawing.Size(184, 38)
        Me.UsrChkLst_tetelcsoportok.Szoveg = "Tétel csoport:"
        Me.UsrChkLst_tetelcsoportok.TabIndex = 33
        Me.UsrChkLst_tetelcsoportok.UseWaitCursor = True
        '
        'cmb_FokonyviSzam
        '
        Me.cmb_FokonyviSzam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FokonyviSzam.FormattingEnabled = True
        Me.cmb_FokonyviSzam.Location = New System.Drawing.Point(8, 80)
        Me.cmb_FokonyviSzam.Name = "cmb_FokonyviSzam"
        Me.cmb_FokonyviSzam.Size = New System.Drawing.Size(248, 21)
        Me.cmb_FokonyviSzam.TabIndex = 32
        Me.cmb_FokonyviSzam.UseWaitCursor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Főkönyvi szám:"
        Me.Label14.UseWaitCursor = True
        '
        'lbl_AFA
        '
        Me.lbl_AFA.AutoSize = True
        Me.lbl_AFA.Location = New System.Drawing.Point(264, 8)
        Me.lbl_AFA.Name = "lbl_AFA"
        Me.lbl_AFA.Size = New System.Drawing.Size(58, 13)
        Me.lbl_AFA.TabIndex = 27
        Me.lbl_AFA.Text = "ÁFA kulcs:"
        Me.lbl_AFA.UseWaitCursor = True
        '
        'cmb_AFA
        '
        Me.cmb_AFA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFA.FormattingEnabled = True
        Me.cmb_AFA.Items.AddRange(New Object() {"Áruk és szolgáltatások", "Csak áruk", "Csak szolgáltatások"})
        Me.cmb_AFA.Location = New System.Drawing.Point(264, 24)
        Me.cmb_AFA.Name = "cmb_AFA"
        Me.cmb_AFA.Size = New System.Drawing.Size(184, 21)
        Me.cmb_AFA.Sorted = True
        Me.cmb_AFA.TabIndex = 26
        Me.cmb_AFA.UseWaitCursor = True
        '
        'cmb_Teteles_ArukSzolgaltatasok
        '
        Me.cmb_Teteles_ArukSzolgaltatasok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Teteles_ArukSzolgaltatasok.FormattingEnabled = True
        Me.cmb_Teteles_ArukSzolgaltatasok.Items.AddRange(New Object() {"Áruk és szolgáltatások", "Csak áruk", "Csak szolgáltatások"})
        Me.cmb_Teteles_ArukSzolgaltatasok.Location = New System.Drawing.Point(8, 24)
        Me.cmb_Teteles_ArukSzolgaltatasok.Name = "cmb_Teteles_ArukSzolgaltatasok"
        Me.cmb_Teteles_ArukSzolgaltatasok.Size = New System.Drawing.Size(248, 21)
        Me.cmb_Teteles_ArukSzolgaltatasok.Sorted = True
        Me.cmb_Teteles_ArukSzolgaltatasok.TabIndex = 25
        Me.cmb_Teteles_ArukSzolgaltatasok.UseWaitCursor = True
        '
        'lbl_BizonylatLezartNyitott
        '
        Me.lbl_BizonylatLezartNyitott.AutoSize = True
        Me.lbl_BizonylatLezartNyitott.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BizonylatLezartNyitott.Location = New System.Drawing.Point(784, 104)
        Me.lbl_BizonylatLezartNyitott.Name = "lbl_BizonylatLezartNyitott"
        Me.lbl_BizonylatLezartNyitott.Size = New System.Drawing.Size(119, 13)
        Me.lbl_BizonylatLezartNyitott.TabIndex = 45
        Me.lbl_BizonylatLezartNyitott.Text = "Bizonylat (nyitott/lezárt):"
        Me.lbl_BizonylatLezartNyitott.UseWaitCursor = True
        '
        'cmb_BizonylatLezartNyitott
        '
        Me.cmb_BizonylatLezartNyitott.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatLezartNyitott.FormattingEnabled = True
        Me.cmb_BizonylatLezartNyitott.Items.AddRange(New Object() {" Mindegy", "Nyitott bizonylatok", "Lezárt bizonylatok"})
        Me.cmb_BizonylatLezartNyitott.Location = New System.Drawing.Point(784, 120)
        Me.cmb_BizonylatLezartNyitott.Name = "cmb_BizonylatLezartNyitott"
        Me.cmb_BizonylatLezartNyitott.Size = New System.Drawing.Size(200, 21)
        Me.cmb_BizonylatLezartNyitott.TabIndex = 46
        Me.cmb_BizonylatLezartNyitott.UseWaitCursor = True
        '
        'cmb_Belfoldi
        '
        Me.cmb_Belfoldi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Belfoldi.FormattingEnabled = True
        Me.cmb_Belfoldi.Items.AddRange(New Object() {" Mindegy", "Csak belföldi", "Csak külföldi"})
        Me.cmb_Belfoldi.Location = New System.Drawing.Point(648, 80)
        Me.cmb_Belfoldi.Name = "cmb_Belfoldi"
        Me.cmb_Belfoldi.Size = New System.Drawing.Size(120, 21)
        Me.cmb_Belfoldi.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.cmb_Belfoldi, "Vevő számlázási országa szerint.")
        Me.cmb_Belfoldi.UseWaitCursor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(648, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(109, 13)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Belföldi/külföldi vevő:"
        Me.Label16.UseWaitCursor = True
        '
        'grp_EgyediMezoSzures
        '
        Me.grp_EgyediMezoSzures.Controls.Add(Me.txt_EgyediAdatmezoKereses)
        Me.grp_EgyediMezoSzures.Controls.Add(Me.Label3)
        Me.grp_EgyediMezoSzures.Controls.Add(Me.cmb_EgyediAdatmezoNeve)
        Me.grp_EgyediMezoSzures.Controls.Add(Me.Label1)
        Me.grp_EgyediMezoSzures.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_EgyediMezoSzures.Location = New System.Drawing.Point(1552, 8)
        Me.grp_EgyediMezoSzures.Name = "grp_EgyediMezoSzures"
        Me.grp_EgyediMezoSzures.Size = New System.Drawing.Size(321, 144)
        Me.grp_EgyediMezoSzures.TabIndex = 42
        Me.grp_EgyediMezoSzures.TabStop = False
        Me.grp_EgyediMezoSzures.Text = "Egyedi mező szerint"
        Me.grp_EgyediMezoSzures.UseWaitCursor = True
        Me.grp_EgyediMezoSzures.Visible = False
        '
        'txt_EgyediAdatmezoKereses
        '
        Me.txt_EgyediAdatmezoKereses.Location = New System.Drawing.Point(26, 84)
        Me.txt_EgyediAdatmezoKereses.Name = "txt_EgyediAdatmezoKereses"
        Me.txt_EgyediAdatmezoKereses.Size = New System.Drawing.Size(272, 20)
        Me.txt_EgyediAdatmezoKereses.TabIndex = 3
        Me.txt_EgyediAdatmezoKereses.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Keresett érték:"
        Me.Label3.UseWaitCursor = True
        '
        'cmb_EgyediAdatmezoNeve
        '
        Me.cmb_EgyediAdatmezoNeve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_EgyediAdatmezoNeve.FormattingEnabled = True
        Me.cmb_EgyediAdatmezoNeve.Location = New System.Drawing.Point(26, 38)
        Me.cmb_EgyediAdatmezoNeve.Name = "cmb_EgyediAdatmezoNeve"
        Me.cmb_EgyediAdatmezoNeve.Size = New System.Drawing.Size(272, 21)
        Me.cmb_EgyediAdatmezoNeve.TabIndex = 1
        Me.cmb_EgyediAdatmezoNeve.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Adatmező elnevezése:"
        Me.Label1.UseWaitCursor = True
        '
        'lnk_PRITEFEN_Gyorsbeallitas
        '
        Me.lnk_PRITEFEN_Gyorsbeallitas.AutoSize = True
        Me.lnk_PRITEFEN_Gyorsbeallitas.Location = New System.Drawing.Point(117, 8)
        Me.lnk_PRITEFEN_Gyorsbeallitas.Name = "lnk_PRITEFEN_Gyorsbeallitas"
        Me.lnk_PRITEFEN_Gyorsbeallitas.Size = New System.Drawing.Size(64, 13)
        Me.lnk_PRITEFEN_Gyorsbeallitas.TabIndex = 41
        Me.lnk_PRITEFEN_Gyorsbeallitas.TabStop = True
        Me.lnk_PRITEFEN_Gyorsbeallitas.Tag = "0"
        Me.lnk_PRITEFEN_Gyorsbeallitas.Text = "Gyorszszűrő"
        Me.lnk_PRITEFEN_Gyorsbeallitas.UseWaitCursor = True
        Me.lnk_PRITEFEN_Gyorsbeallitas.Visible = False
        '
        'cmb_CsoportosSzamla
        '
        Me.cmb_CsoportosSzamla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CsoportosSzamla.FormattingEnabled = True
        Me.cmb_CsoportosSzamla.Items.AddRange(New Object() {" Mindegy", "Csoportos számla", "Nem csoportos számla"})
        Me.cmb_CsoportosSzamla.Location = New System.Drawing.Point(504, 80)
        Me.cmb_CsoportosSzamla.Name = "cmb_CsoportosSzamla"
        Me.cmb_CsoportosSzamla.Size = New System.Drawing.Size(128, 21)
        Me.cmb_CsoportosSzamla.TabIndex = 40
        Me.cmb_CsoportosSzamla.UseWaitCursor = True
        '
        'lbl_CsoportosSzamla
        '
        Me.lbl_CsoportosSzamla.AutoSize = True
        Me.lbl_CsoportosSzamla.Location = New System.Drawing.Point(504, 64)
        Me.lbl_CsoportosSzamla.Name = "lbl_CsoportosSzamla"
        Me.lbl_CsoportosSzamla.Size = New System.Drawing.Size(92, 13)
        Me.lbl_CsoportosSzamla.TabIndex = 39
        Me.lbl_CsoportosSzamla.Text = "Csoportos számla:"
        Me.lbl_CsoportosSzamla.UseWaitCursor = True
        '
        'lnk_KeszletFoglalas
        '
        Me.lnk_KeszletFoglalas.Image = CType(resources.GetObject("lnk_KeszletFoglalas.Image"), System.Drawing.Image)
        Me.lnk_KeszletFoglalas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_KeszletFoglalas.Location = New System.Drawing.Point(884, 48)
        Me.lnk_KeszletFoglalas.Name = "lnk_KeszletFoglalas"
        Me.lnk_KeszletFoglalas.Size = New System.Drawing.Size(100, 16)
        Me.lnk_KeszletFoglalas.TabIndex = 38
        Me.lnk_KeszletFoglalas.TabStop = True
        Me.lnk_KeszletFoglalas.Text = "Készlet foglalás"
        Me.lnk_KeszletFoglalas.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_KeszletFoglalas, "Készlet alapján ellenőrzi a tételeket és ha tud akkor foglalásba tesz.")
        Me.lnk_KeszletFoglalas.UseWaitCursor = True
        Me.lnk_KeszletFoglalas.Visible = False
        '
        'lbl_ElolegVagyVegszamla
        '
        Me.lbl_ElolegVagyVegszamla.AutoSize = True
        Me.lbl_ElolegVagyVegszamla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_ElolegVagyVegszamla.Location = New System.Drawing.Point(784, 64)
        Me.lbl_ElolegVagyVegszamla.Name = "lbl_ElolegVagyVegszamla"
        Me.lbl_ElolegVagyVegszamla.Size = New System.Drawing.Size(118, 13)
        Me.lbl_ElolegVagyVegszamla.TabIndex = 36
        Me.lbl_ElolegVagyVegszamla.Text = "Előleg vagy végszámla:"
        Me.lbl_ElolegVagyVegszamla.UseWaitCursor = True
        '
        'cmb_ElolegVagyVegszamla
        '
        Me.cmb_ElolegVagyVegszamla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ElolegVagyVegszamla.FormattingEnabled = True
        Me.cmb_ElolegVagyVegszamla.Location = New System.Drawing.Point(787, 80)
        Me.cmb_ElolegVagyVegszamla.Name = "cmb_ElolegVagyVegszamla"
        Me.cmb_ElolegVagyVegszamla.Size = New System.Drawing.Size(197, 21)
        Me.cmb_ElolegVagyVegszamla.TabIndex = 37
        Me.cmb_ElolegVagyVegszamla.UseWaitCursor = True
        '
        'cmb_Ugyfel
        '
        Me.cmb_Ugyfel.Caption = "Kiválaszt:"
        Me.cmb_Ugyfel.FelvitelMegengedett = False
        Me.cmb_Ugyfel.Kotelezo = False
        Me.cmb_Ugyfel.Location = New System.Drawing.Point(8, 104)
        Me.cmb_Ugyfel.ModositasMegengedett = False
        Me.cmb_Ugyfel.Name = "cmb_Ugyfel"
        Me.cmb_Ugyfel.SelectedValue = 0
        Me.cmb_Ugyfel.Size = New System.Drawing.Size(248, 40)
        Me.cmb_Ugyfel.TabIndex = 35
        Me.cmb_Ugyfel.UseWaitCursor = True
        '
        'cmb_Tomb
        '
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.FormattingEnabled = True
        Me.cmb_Tomb.Location = New System.Drawing.Point(8, 72)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(248, 21)
        Me.cmb_Tomb.Sorted = True
        Me.cmb_Tomb.TabIndex = 4
        Me.cmb_Tomb.UseWaitCursor = True
        '
        'chk_ErvenytelenitetteketIsMutassa
        '
        Me.chk_ErvenytelenitetteketIsMutassa.BackColor = System.Drawing.Color.Transparent
        Me.chk_ErvenytelenitetteketIsMutassa.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ErvenytelenitetteketIsMutassa.ForeColor = System.Drawing.Color.Red
        Me.chk_ErvenytelenitetteketIsMutassa.Location = New System.Drawing.Point(124, 56)
        Me.chk_ErvenytelenitetteketIsMutassa.Name = "chk_ErvenytelenitetteketIsMutassa"
        Me.chk_ErvenytelenitetteketIsMutassa.Size = New System.Drawing.Size(132, 17)
        Me.chk_ErvenytelenitetteketIsMutassa.TabIndex = 5
        Me.chk_ErvenytelenitetteketIsMutassa.Text = "Érvénytelenítetteket is"
        Me.ToolTip1.SetToolTip(Me.chk_ErvenytelenitetteketIsMutassa, "Érvénytelenített és érvénytelenítő bizonylatokat is mutassa")
        Me.chk_ErvenytelenitetteketIsMutassa.UseVisualStyleBackColor = False
        Me.chk_ErvenytelenitetteketIsMutassa.UseWaitCursor = True
        '
        'cmd_TR_KoltseghelyekSzamolasa
        '
        Me.cmd_TR_KoltseghelyekSzamolasa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd_TR_KoltseghelyekSzamolasa.Image = CType(resources.GetObject("cmd_TR_KoltseghelyekSzamolasa.Image"), System.Drawing.Image)
        Me.cmd_TR_KoltseghelyekSzamolasa.Location = New System.Drawing.Point(1912, 24)
        Me.cmd_TR_KoltseghelyekSzamolasa.Margin = New System.Windows.Forms.Padding(0)
        Me.cmd_TR_KoltseghelyekSzamolasa.Name = "cmd_TR_KoltseghelyekSzamolasa"
        Me.cmd_TR_KoltseghelyekSzamolasa.Size = New System.Drawing.Size(20, 20)
        Me.cmd_TR_KoltseghelyekSzamolasa.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.cmd_TR_KoltseghelyekSzamolasa, "Költséghelyek újraszámolása a szűrés szerint listázott bizonylatokon.")
        Me.cmd_TR_KoltseghelyekSzamolasa.UseVisualStyleBackColor = True
        Me.cmd_TR_KoltseghelyekSzamolasa.UseWaitCursor = True
        Me.cmd_TR_KoltseghelyekSzamolasa.Visible = False
        '
        'lbl_TR_Koltseghely
        '
        Me.lbl_TR_Koltseghely.AutoSize = True
        Me.lbl_TR_Koltseghely.Location = New System.Drawing.Point(1872, 8)
        Me.lbl_TR_Koltseghely.Name = "lbl_TR_Koltseghely"
        Me.lbl_TR_Koltseghely.Size = New System.Drawing.Size(94, 13)
        Me.lbl_TR_Koltseghely.TabIndex = 32
        Me.lbl_TR_Koltseghely.Text = "Kölséghely szűrés:"
        Me.lbl_TR_Koltseghely.UseWaitCursor = True
        Me.lbl_TR_Koltseghely.Visible = False
        '
        'txt_TR_Koltseghely
        '
        Me.txt_TR_Koltseghely.Location = New System.Drawing.Point(1872, 24)
        Me.txt_TR_Koltseghely.MaxLength = 5
        Me.txt_TR_Koltseghely.Name = "txt_TR_Koltseghely"
        Me.txt_TR_Koltseghely.Size = New System.Drawing.Size(200, 20)
        Me.txt_TR_Koltseghely.TabIndex = 31
        Me.txt_TR_Koltseghely.Text = "?????"
        Me.ToolTip1.SetToolTip(Me.txt_TR_Koltseghely, "Kérdőjel esetében bármilyen költséghely az adott pozíción, ami: Telephely,, Szervi" &
                "z vagy pult,  belföldi vagy külföldi, tételcsoport, gyártmány.")
        Me.txt_TR_Koltseghely.UseWaitCursor = True
        Me.txt_TR_Koltseghely.Visible = False
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(272, 0)
        Me.Usr_DatumTolIg1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(216, 96)
        Me.Usr_DatumTolIg1.TabIndex = 30
        Me.Usr_DatumTolIg1.UseWaitCursor = True
        '
        'chk_Teljesitheto
        '
        Me.chk_Teljesitheto.AutoSize = True
        Me.chk_Teljesitheto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_Teljesitheto.Checked = True
        Me.chk_Teljesitheto.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Teljesitheto.Location = New System.Drawing.Point(784, 46)
        Me.chk_Teljesitheto.Name = "chk_Teljesitheto"
        Me.chk_Teljesitheto.Size = New System.Drawing.Size(82, 17)
        Me.chk_Teljesitheto.TabIndex = 29
        Me.chk_Teljesitheto.Text = "Teljesíthető"
        Me.chk_Teljesitheto.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_Teljesitheto, "A bizonylat státusza, szállítózható, számlázható, stb jelölés.")
        Me.chk_Teljesitheto.UseVisualStyleBackColor = False
        Me.chk_Teljesitheto.UseWaitCursor = True
        '
        'lbl_BizonylatTipus
        '
        Me.lbl_BizonylatTipus.AutoSize = True
        Me.lbl_BizonylatTipus.Location = New System.Drawing.Point(8, 8)
        Me.lbl_BizonylatTipus.Name = "lbl_BizonylatTipus"
        Me.lbl_BizonylatTipus.Size = New System.Drawing.Size(79, 13)
        Me.lbl_BizonylatTipus.TabIndex = 1
        Me.lbl_BizonylatTipus.Text = "Bizonylat típus:"
        Me.lbl_BizonylatTipus.UseWaitCursor = True
        '
        'cmb_Atvett
        '
        Me.cmb_Atvett.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Atvett.FormattingEnabled = True
        Me.cmb_Atvett.Items.AddRange(New Object() {" Összes", "Átadott", "Nyitott"})
        Me.cmb_Atvett.Location = New System.Drawing.Point(784, 24)
        Me.cmb_Atvett.Name = "cmb_Atvett"
        Me.cmb_Atvett.Size = New System.Drawing.Size(200, 21)
        Me.cmb_Atvett.Sorted = True
        Me.cmb_Atvett.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.cmb_Atvett, "Másik bizonylatra átadott tételek mennyisége szerint.")
        Me.cmb_Atvett.UseWaitCursor = True
        '
        'cmb_BizonylatTipusok
        '
        Me.cmb_BizonylatTipusok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTipusok.FormattingEnabled = True
        Me.cmb_BizonylatTipusok.Location = New System.Drawing.Point(8, 24)
        Me.cmb_BizonylatTipusok.Name = "cmb_BizonylatTipusok"
        Me.cmb_BizonylatTipusok.Size = New System.Drawing.Size(168, 21)
        Me.cmb_BizonylatTipusok.Sorted = True
        Me.cmb_BizonylatTipusok.TabIndex = 0
        Me.cmb_BizonylatTipusok.UseWaitCursor = True
        '
        'lbl_Atvett
        '
        Me.lbl_Atvett.AutoSize = True
        Me.lbl_Atvett.Location = New System.Drawing.Point(784, 8)
        Me.lbl_Atvett.Name = "lbl_Atvett"
        Me.lbl_Atvett.Size = New System.Drawing.Size(131, 13)
        Me.lbl_Atvett.TabIndex = 27
        Me.lbl_Atvett.Text = "Teljesítés (nyitott/átadott):"
        Me.lbl_Atvett.UseWaitCursor = True
        '
        'lbl_Tomb
        '
        Me.lbl_Tomb.AutoSize = True
        Me.lbl_Tomb.Location = New System.Drawing.Point(8, 56)
        Me.lbl_Tomb.Name = "lbl_Tomb"
        Me.lbl_Tomb.Size = New System.Drawing.Size(37, 13)
        Me.lbl_Tomb.TabIndex = 3
        Me.lbl_Tomb.Text = "Tömb:"
        Me.lbl_Tomb.UseWaitCursor = True
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(184, 24)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(72, 21)
        Me.cmb_Penznem.Sorted = True
        Me.cmb_Penznem.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmb_Penznem, "Pénznem kiválasztása.")
        Me.cmb_Penznem.UseWaitCursor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(184, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Pénznem:"
        Me.Label12.UseWaitCursor = True
        '
        'cmb_DatumMezoAlapjan
        '
        Me.cmb_DatumMezoAlapjan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezoAlapjan.FormattingEnabled = True
        Me.cmb_DatumMezoAlapjan.Location = New System.Drawing.Point(272, 120)
        Me.cmb_DatumMezoAlapjan.Name = "cmb_DatumMezoAlapjan"
        Me.cmb_DatumMezoAlapjan.Size = New System.Drawing.Size(216, 21)
        Me.cmb_DatumMezoAlapjan.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmb_DatumMezoAlapjan, "A kiválasztott dátum időszakot erre a mezőre szűr.")
        Me.cmb_DatumMezoAlapjan.UseWaitCursor = True
        '
        'lbl_DatumMezoAlapjan
        '
        Me.lbl_DatumMezoAlapjan.AutoSize = True
        Me.lbl_DatumMezoAlapjan.Location = New System.Drawing.Point(272, 104)
        Me.lbl_DatumMezoAlapjan.Name = "lbl_DatumMezoAlapjan"
        Me.lbl_DatumMezoAlapjan.Size = New System.Drawing.Size(106, 13)
        Me.lbl_DatumMezoAlapjan.TabIndex = 10
        Me.lbl_DatumMezoAlapjan.Text = "Dátum mező alapján:"
        Me.lbl_DatumMezoAlapjan.UseWaitCursor = True
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Items.AddRange(New Object() {" Összes", "Kifizetetlen", "Kifizetett"})
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(648, 24)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(120, 21)
        Me.cmb_FizetesiMod.Sorted = True
        Me.cmb_FizetesiMod.TabIndex = 16
        Me.cmb_FizetesiMod.UseWaitCursor = True
        '
        'lbl_FizetesiMod
        '
        Me.lbl_FizetesiMod.AutoSize = True
        Me.lbl_FizetesiMod.Location = New System.Drawing.Point(648, 8)
        Me.lbl_FizetesiMod.Name = "lbl_FizetesiMod"
        Me.lbl_FizetesiMod.Size = New System.Drawing.Size(68, 13)
        Me.lbl_FizetesiMod.TabIndex = 15
        Me.lbl_FizetesiMod.Text = "Fizetési mód:"
        Me.lbl_FizetesiMod.UseWaitCursor = True
        '
        'lbl_KifizetesAllapota
        '
        Me.lbl_KifizetesAllapota.AutoSize = True
        Me.lbl_KifizetesAllapota.Location = New System.Drawing.Point(504, 8)
        Me.lbl_KifizetesAllapota.Name = "lbl_KifizetesAllapota"
        Me.lbl_KifizetesAllapota.Size = New System.Drawing.Size(89, 13)
        Me.lbl_KifizetesAllapota.TabIndex = 12
        Me.lbl_KifizetesAllapota.Text = "Kifizetés állapota:"
        Me.lbl_KifizetesAllapota.UseWaitCursor = True
        '
        'lnk_LejartKifizetetlenek
        '
        Me.lnk_LejartKifizetetlenek.AutoSize = True
        Me.lnk_LejartKifizetetlenek.Location = New System.Drawing.Point(504, 46)
        Me.lnk_LejartKifizetetlenek.Name = "lnk_LejartKifizetetlenek"
        Me.lnk_LejartKifizetetlenek.Size = New System.Drawing.Size(98, 13)
        Me.lnk_LejartKifizetetlenek.TabIndex = 14
        Me.lnk_LejartKifizetetlenek.TabStop = True
        Me.lnk_LejartKifizetetlenek.Text = "Lejárt kifizetetlenek"
        Me.lnk_LejartKifizetetlenek.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(120, 821)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "CTRL+Ü"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.UseWaitCursor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(1426, 822)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "CTRL+P"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.UseWaitCursor = True
        '
        'cmnu_Nyomtatas
        '
        Me.cmnu_Nyomtatas.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AktuálisBizonylatNyomtatásaToolStripMenuItem, Me.AktuálisBizonylatPDFbeToolStripMenuItem, Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem, Me.BizonylatMentéseXMLFájlbaToolStripMenuItem, Me.EDIMűveletekToolStripMenuItem, Me.ToolStripMenuItem1, Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem, Me.BizonylatTételekGyáriszámaiToolStripMenuItem, Me.KeskenyNyomtatásToolStripMenuItem, Me.TételekÖsszesítettListájaToolStripMenuItem, Me.ToolStripMenuItem2, Me.ÖsszesítőListaNyomtatásaToolStripMenuItem, Me.ÁFAÖsszesítőListaToolStripMenuItem, Me.TételesListaExportálásaTruckRepairToolStripMenuItem, Me.NETA_elvalaszto, Me.NETAÖsszesítésBizonylatraToolStripMenuItem, Me.ToolStripMenuItem7, Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem, Me.ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem})
        Me.cmnu_Nyomtatas.Name = "cmnu_Nyomtatas"
        Me.cmnu_Nyomtatas.Size = New System.Drawing.Size(317, 478)
        '
        'AktuálisBizonylatNyomtatásaToolStripMenuItem
        '
        Me.AktuálisBizonylatNyomtatásaToolStripMenuItem.Image = CType(resources.GetObject("AktuálisBizonylatNyomtatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AktuálisBizonylatNyomtatásaToolStripMenuItem.Name = "AktuálisBizonylatNyomtatásaToolStripMenuItem"
        Me.AktuálisBizonylatNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.AktuálisBizonylatNyomtatásaToolStripMenuItem.Text = "Bizonylatok megtekintése és nyomtatása"
        '
        'AktuálisBizonylatPDFbeToolStripMenuItem
        '
        Me.AktuálisBizonylatPDFbeToolStripMenuItem.Image = CType(resources.GetObject("AktuálisBizonylatPDFbeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AktuálisBizonylatPDFbeToolStripMenuItem.Name = "AktuálisBizonylatPDFbeToolStripMenuItem"
        Me.AktuálisBizonylatPDFbeToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.AktuálisBizonylatPDFbeToolStripMenuItem.Text = "Bizonylatok PDF-be másolása"
        Me.AktuálisBizonylatPDFbeToolStripMenuItem.ToolTipText = "Aktuális vagy kijelölt bizonylatok PDF fájlba másolása."
        '
        'AktuálisSzámlaTávnyomtatásaToolStripMenuItem
        '
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Name = "AktuálisSzámlaTávnyomtatásaToolStripMenuItem"
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Text = "Számla küldése távszámlaként"
        Me.AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Visible = False
        '
        'BizonylatMentéseXMLFájlbaToolStripMenuItem
        '
        Me.BizonylatMentéseXMLFájlbaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlapértelmezettNAVSzámlaToolStripMenuItem, Me.BizonylatBővítettAdatokToolStripMenuItem, Me.egyedi_MenuElvalasztoVonal, Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem})
        Me.BizonylatMentéseXMLFájlbaToolStripMenuItem.Name = "BizonylatMentéseXMLFájlbaToolStripMenuItem"
        Me.BizonylatMentéseXMLFájlbaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.BizonylatMentéseXMLFájlbaToolStripMenuItem.Text = "Bizonylat mentése XML fájlba"
        '
        'AlapértelmezettNAVSzámlaToolStripMenuItem
        '
        Me.AlapértelmezettNAVSzámlaToolStripMenuItem.Name = "AlapértelmezettNAVSzámlaToolStripMenuItem"
        Me.AlapértelmezettNAVSzámlaToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.AlapértelmezettNAVSzámlaToolStripMenuItem.Text = "Bizonylat csak alapadatok (NAV XML 2005)"
        '
        'BizonylatBővítettAdatokToolStripMenuItem
        '
        Me.BizonylatBővítettAdatokToolStripMenuItem.Name = "BizonylatBővítettAdatokToolStripMenuItem"
        Me.BizonylatBővítettAdatokToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.BizonylatBővítettAdatokToolStripMenuItem.Text = "Bizonylat bővített adatok (NAV XML 2005)"
        '
        'egyedi_MenuElvalasztoVonal
        '
        Me.egyedi_MenuElvalasztoVonal.Name = "egyedi_MenuElvalasztoVonal"
        Me.egyedi_MenuElvalasztoVonal.Size = New System.Drawing.Size(312, 6)
        Me.egyedi_MenuElvalasztoVonal.Visible = False
        '
        'egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem
        '
        Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Name = "egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem"
        Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Size = New System.Drawing.Size(315, 22)
        Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Text = "Fogásazati bizonylat XML mentése helyi fájlba"
        Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Visible = False
        '
        'EDIMűveletekToolStripMenuItem
        '
        Me.EDIMűveletekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem, Me.EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem, Me.EDIÜzenetnaplóMegtekintéseToolStripMenuItem1, Me.EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem, Me.ToolStripMenuItem5, Me.DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem})
        Me.EDIMűveletekToolStripMenuItem.Name = "EDIMűveletekToolStripMenuItem"
        Me.EDIMűveletekToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.EDIMűveletekToolStripMenuItem.Text = "EDI műveletek"
        '
        'EDIFeladásMentéseHelyiFájlbaToolStripMenuItem
        '
        Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem.Name = "EDIFeladásMentéseHelyiFájlbaToolStripMenuItem"
        Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem.Text = "EDI feladás mentése helyi fájlba"
        '
        'EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem
        '
        Me.EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Name = "EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem"
        Me.EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text = "EDI feladás ismétlése távoli FTP szervere"
        '
        'EDIÜzenetnaplóMegtekintéseToolStripMenuItem1
        '
        Me.EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Name = "EDIÜzenetnaplóMegtekintéseToolStripMenuItem1"
        Me.EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Size = New System.Drawing.Size(316, 22)
        Me.EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Text = "EDI üzenetnapló megtekintése egy bizonylatra"
        '
        'EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem
        '
        Me.EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem.Name = "EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem"
        Me.EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem.Text = "EDI üzenetnapló megtekintése összes"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(313, 6)
        '
        'DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem
        '
        Me.DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem.Name = "DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem"
        Me.DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem.Text = "DESADV csomagolási paraméterek megadása"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(313, 6)
        '
        'BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem
        '
        Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Image = CType(resources.GetObject("BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Name = "BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem"
        Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Text = "Bizonylat Besorolási szám szerint összevonva"
        '
        'BizonylatTételekGyáriszámaiToolStripMenuItem
        '
        Me.BizonylatTételekGyáriszámaiToolStripMenuItem.Image = CType(resources.GetObject("BizonylatTételekGyáriszámaiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BizonylatTételekGyáriszámaiToolStripMenuItem.Name = "BizonylatTételekGyáriszámaiToolStripMenuItem"
        Me.BizonylatTételekGyáriszámaiToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.BizonylatTételekGyáriszámaiToolStripMenuItem.Text = "Bizonylat tételek gyáriszámai"
        '
        'KeskenyNyomtatásToolStripMenuItem
        '
        Me.KeskenyNyomtatásToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeskenyNyomtatásSablonokToolStripMenuItem, Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem})
        Me.KeskenyNyomtatásToolStripMenuItem.Name = "KeskenyNyomtatásToolStripMenuItem"
        Me.KeskenyNyomtatásToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.KeskenyNyomtatásToolStripMenuItem.Text = "Keskeny bizonylat nyomtatás"
        '
        'KeskenyNyomtatásSablonokToolStripMenuItem
        '
        Me.KeskenyNyomtatásSablonokToolStripMenuItem.Name = "KeskenyNyomtatásSablonokToolStripMenuItem"
        Me.KeskenyNyomtatásSablonokToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.KeskenyNyomtatásSablonokToolStripMenuItem.Text = "Keskeny bizonylat sablon beállítás"
        '
        'KeskenyBizonylatSablonNyomtatásToolStripMenuItem
        '
        Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Image = CType(resources.GetObject("KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Name = "KeskenyBizonylatSablonNyomtatásToolStripMenuItem"
        Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Text = "Keskeny bizonylat sablon nyomtatás"
        '
        'TételekÖsszesítettListájaToolStripMenuItem
        '
        Me.TételekÖsszesítettListájaToolStripMenuItem.Name = "TételekÖsszesítettListájaToolStripMenuItem"
        Me.TételekÖsszesítettListájaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.TételekÖsszesítettListájaToolStripMenuItem.Text = "Tételek összesített listája"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(313, 6)
        '
        'ÖsszesítőListaNyomtatásaToolStripMenuItem
        '
        Me.ÖsszesítőListaNyomtatásaToolStripMenuItem.Name = "ÖsszesítőListaNyomtatásaToolStripMenuItem"
        Me.ÖsszesítőListaNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.ÖsszesítőListaNyomtatásaToolStripMenuItem.Text = "Összesítő lista megtekintése, nyomtatása"
        '
        'ÁFAÖsszesítőListaToolStripMenuItem
        '
        Me.ÁFAÖsszesítőListaToolStripMenuItem.Name = "ÁFAÖsszesítőListaToolStripMenuItem"
        Me.ÁFAÖsszesítőListaToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.ÁFAÖsszesítőListaToolStripMenuItem.Text = "ÁFA összesítő lista"
        '
        'TételesListaExportálásaTruckRepairToolStripMenuItem
        '
        Me.TételesListaExportálásaTruckRepairToolStripMenuItem.Image = CType(resources.GetObject("TételesListaExportálásaTruckRepairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TételesListaExportálásaTruckRepairToolStripMenuItem.Name = "TételesListaExportálásaTruckRepairToolStripMenuItem"
        Me.TételesListaExportálásaTruckRepairToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.TételesListaExportálásaTruckRepairToolStripMenuItem.Text = "Tételes lista exportálása (TruckRepair)"
        '
        'NETA_elvalaszto
        '
        Me.NETA_elvalaszto.Name = "NETA_elvalaszto"
        Me.NETA_elvalaszto.Size = New System.Drawing.Size(313, 6)
        '
        'NETAÖsszesítésBizonylatraToolStripMenuItem
        '
        Me.NETAÖsszesítésBizonylatraToolStripMenuItem.Name = "NETAÖsszesítésBizonylatraToolStripMenuItem"
        Me.NETAÖsszesítésBizonylatraToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.NETAÖsszesítésBizonylatraToolStripMenuItem.Text = "NETA összesítés"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(313, 6)
        '
        'SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem
        '
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Name = "SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem"
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Text = "Számlák elektronikus aláírása"
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.ToolTipText = "Papír alapú számlák aláírása elektronikusan és továbbítása ügyfél részée emailben" &
    "."
        Me.SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Visible = False
        '
        'ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem
        '
        Me.ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Name = "ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem"
        Me.ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Size = New System.Drawing.Size(316, 30)
        Me.ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Text = "Elektronikus számla letöltési linkek"
        '
        'lbl_Teljesites
        '
        Me.lbl_Teljesites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Teljesites.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Teljesites.ForeColor = System.Drawing.Color.Green
        Me.lbl_Teljesites.Location = New System.Drawing.Point(224, 821)
        Me.lbl_Teljesites.Name = "lbl_Teljesites"
        Me.lbl_Teljesites.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Teljesites.TabIndex = 51
        Me.lbl_Teljesites.Text = "CTRL+T"
        Me.lbl_Teljesites.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Teljesites.UseWaitCursor = True
        '
        'cmd_Masolas
        '
        Me.cmd_Masolas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Masolas.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Masolas.Image = CType(resources.GetObject("cmd_Masolas.Image"), System.Drawing.Image)
        Me.cmd_Masolas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Masolas.Location = New System.Drawing.Point(328, 757)
        Me.cmd_Masolas.Name = "cmd_Masolas"
        Me.cmd_Masolas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Masolas.TabIndex = 56
        Me.cmd_Masolas.Tag = "Label11"
        Me.cmd_Masolas.Text = "Másolás"
        Me.cmd_Masolas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Masolas, "Szerkeszthető másolat létrehozása majd megnyitása szerkesztésre, számla esetében " &
        "helyesbítés.")
        Me.cmd_Masolas.UseVisualStyleBackColor = True
        Me.cmd_Masolas.UseWaitCursor = True
        '
        'cmd_TetelModositasa
        '
        Me.cmd_TetelModositasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelModositasa.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_TetelModositasa.Image = CType(resources.GetObject("cmd_TetelModositasa.Image"), System.Drawing.Image)
        Me.cmd_TetelModositasa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_TetelModositasa.Location = New System.Drawing.Point(536, 757)
        Me.cmd_TetelModositasa.Name = "cmd_TetelModositasa"
        Me.cmd_TetelModositasa.Size = New System.Drawing.Size(96, 64)
        Me.cmd_TetelModositasa.TabIndex = 58
        Me.cmd_TetelModositasa.Tag = "Label10"
        Me.cmd_TetelModositasa.Text = "Módosítás"
        Me.cmd_TetelModositasa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_TetelModositasa, "Tétel vagy bizonylat módosítása.")
        Me.cmd_TetelModositasa.UseVisualStyleBackColor = True
        Me.cmd_TetelModositasa.UseWaitCursor = True
        '
        'cmd_EmailKuldes
        '
        Me.cmd_EmailKuldes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_EmailKuldes.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_EmailKuldes.Image = CType(resources.GetObject("cmd_EmailKuldes.Image"), System.Drawing.Image)
        Me.cmd_EmailKuldes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_EmailKuldes.Location = New System.Drawing.Point(640, 757)
        Me.cmd_EmailKuldes.Name = "cmd_EmailKuldes"
        Me.cmd_EmailKuldes.Size = New System.Drawing.Size(96, 64)
        Me.cmd_EmailKuldes.TabIndex = 59
        Me.cmd_EmailKuldes.Tag = "Label3"
        Me.cmd_EmailKuldes.Text = "E-mail"
        Me.cmd_EmailKuldes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_EmailKuldes, "Email küldése a kijelölt ügyfeleknek.")
        Me.cmd_EmailKuldes.UseVisualStyleBackColor = True
        Me.cmd_EmailKuldes.UseWaitCursor = True
        '
        'lnk_NavOnlineSzamlaStatusz
        '
        Me.lnk_NavOnlineSzamlaStatusz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_NavOnlineSzamlaStatusz.Image = CType(resources.GetObject("lnk_NavOnlineSzamlaStatusz.Image"), System.Drawing.Image)
        Me.lnk_NavOnlineSzamlaStatusz.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lnk_NavOnlineSzamlaStatusz.Location = New System.Drawing.Point(1343, 5)
        Me.lnk_NavOnlineSzamlaStatusz.Name = "lnk_NavOnlineSzamlaStatusz"
        Me.lnk_NavOnlineSzamlaStatusz.Size = New System.Drawing.Size(152, 24)
        Me.lnk_NavOnlineSzamlaStatusz.TabIndex = 32
        Me.lnk_NavOnlineSzamlaStatusz.TabStop = True
        Me.lnk_NavOnlineSzamlaStatusz.Text = "NAV Online Számla menü"
        Me.lnk_NavOnlineSzamlaStatusz.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_NavOnlineSzamlaStatusz, "Számla NAV státuszának részletes lekérdezése és frissítés.")
        Me.lnk_NavOnlineSzamlaStatusz.UseWaitCursor = True
        '
        'cmd_TetelMenu
        '
        Me.cmd_TetelMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_TetelMenu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_TetelMenu.Image = CType(resources.GetObject("cmd_TetelMenu.Image"), System.Drawing.Image)
        Me.cmd_TetelMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_TetelMenu.Location = New System.Drawing.Point(742, 758)
        Me.cmd_TetelMenu.Name = "cmd_TetelMenu"
        Me.cmd_TetelMenu.Size = New System.Drawing.Size(96, 64)
        Me.cmd_TetelMenu.TabIndex = 63
        Me.cmd_TetelMenu.Tag = "lbl_Teljesites"
        Me.cmd_TetelMenu.Text = "Tétel"
        Me.cmd_TetelMenu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_TetelMenu, "Bizonylat tételével kapcsolatos műveletek.")
        Me.cmd_TetelMenu.UseVisualStyleBackColor = True
        Me.cmd_TetelMenu.UseWaitCursor = True
        '
        'cmd_Ervenytelenit
        '
        Me.cmd_Ervenytelenit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Ervenytelenit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Ervenytelenit.Image = CType(resources.GetObject("cmd_Ervenytelenit.Image"), System.Drawing.Image)
        Me.cmd_Ervenytelenit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Ervenytelenit.Location = New System.Drawing.Point(432, 757)
        Me.cmd_Ervenytelenit.Name = "cmd_Ervenytelenit"
        Me.cmd_Ervenytelenit.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Ervenytelenit.TabIndex = 54
        Me.cmd_Ervenytelenit.Tag = "Label10"
        Me.cmd_Ervenytelenit.Text = "Érvénytelenít"
        Me.cmd_Ervenytelenit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Ervenytelenit, "Bizonylat érvénytelenítése, bizonylat folyamat megszakítása.")
        Me.cmd_Ervenytelenit.UseVisualStyleBackColor = True
        Me.cmd_Ervenytelenit.UseWaitCursor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(432, 821)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "CTRL+É"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.UseWaitCursor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(328, 821)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "CTRL+M"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.UseWaitCursor = True
        '
        'cmd_Teljesites
        '
        Me.cmd_Teljesites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Teljesites.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Teljesites.Image = CType(resources.GetObject("cmd_Teljesites.Image"), System.Drawing.Image)
        Me.cmd_Teljesites.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Teljesites.Location = New System.Drawing.Point(224, 757)
        Me.cmd_Teljesites.Name = "cmd_Teljesites"
        Me.cmd_Teljesites.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Teljesites.TabIndex = 50
        Me.cmd_Teljesites.Tag = "lbl_Teljesites"
        Me.cmd_Teljesites.Text = "Teljesítés"
        Me.cmd_Teljesites.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Teljesites.UseVisualStyleBackColor = True
        Me.cmd_Teljesites.UseWaitCursor = True
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(1428, 757)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 48
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'cmd_UgyfelAdatlap
        '
        Me.cmd_UgyfelAdatlap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_UgyfelAdatlap.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_UgyfelAdatlap.Image = CType(resources.GetObject("cmd_UgyfelAdatlap.Image"), System.Drawing.Image)
        Me.cmd_UgyfelAdatlap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_UgyfelAdatlap.Location = New System.Drawing.Point(120, 757)
        Me.cmd_UgyfelAdatlap.Name = "cmd_UgyfelAdatlap"
        Me.cmd_UgyfelAdatlap.Size = New System.Drawing.Size(96, 64)
        Me.cmd_UgyfelAdatlap.TabIndex = 44
        Me.cmd_UgyfelAdatlap.Tag = "Label5"
        Me.cmd_UgyfelAdatlap.Text = "Ügyfél adatlap"
        Me.cmd_UgyfelAdatlap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_UgyfelAdatlap.UseVisualStyleBackColor = True
        Me.cmd_UgyfelAdatlap.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 756)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 28
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmnu_Modositas
        '
        Me.cmnu_Modositas.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_Modositas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MennyiségMódosításaToolStripMenuItem, Me.BizonylatMódosításaToolStripMenuItem, Me.BizonylatNyitottVagyZártToolStripMenuItem})
        Me.cmnu_Modositas.Name = "cmnu_Modositas"
        Me.cmnu_Modositas.Size = New System.Drawing.Size(211, 70)
        '
        'MennyiségMódosításaToolStripMenuItem
        '
        Me.MennyiségMódosításaToolStripMenuItem.Name = "MennyiségMódosításaToolStripMenuItem"
        Me.MennyiségMódosításaToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MennyiségMódosításaToolStripMenuItem.Text = "Mennyiség módosítása"
        Me.MennyiségMódosításaToolStripMenuItem.ToolTipText = "Tétel mennyiségének módosítása. Készlet kezelés esetén készlet korrekció is."
        '
        'BizonylatMódosításaToolStripMenuItem
        '
        Me.BizonylatMódosításaToolStripMenuItem.Name = "BizonylatMódosításaToolStripMenuItem"
        Me.BizonylatMódosításaToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BizonylatMódosításaToolStripMenuItem.Text = "Bizonylat módosítása"
        '
        'BizonylatNyitottVagyZártToolStripMenuItem
        '
        Me.BizonylatNyitottVagyZártToolStripMenuItem.Name = "BizonylatNyitottVagyZártToolStripMenuItem"
        Me.BizonylatNyitottVagyZártToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BizonylatNyitottVagyZártToolStripMenuItem.Text = "Bizonylat nyitott vagy zárt"
        '
        'cmnu_EmailKuldes
        '
        Me.cmnu_EmailKuldes.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_EmailKuldes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÁltalánosEmailKüldéseToolStripMenuItem, Me.FizetésiEmlékeztetőKüldéseToolStripMenuItem, Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem})
        Me.cmnu_EmailKuldes.Name = "cmnu_EmailKuldes"
        Me.cmnu_EmailKuldes.Size = New System.Drawing.Size(269, 70)
        '
        'ÁltalánosEmailKüldéseToolStripMenuItem
        '
        Me.ÁltalánosEmailKüldéseToolStripMenuItem.Name = "ÁltalánosEmailKüldéseToolStripMenuItem"
        Me.ÁltalánosEmailKüldéseToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.ÁltalánosEmailKüldéseToolStripMenuItem.Text = "Általános email küldése"
        '
        'FizetésiEmlékeztetőKüldéseToolStripMenuItem
        '
        Me.FizetésiEmlékeztetőKüldéseToolStripMenuItem.Name = "FizetésiEmlékeztetőKüldéseToolStripMenuItem"
        Me.FizetésiEmlékeztetőKüldéseToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.FizetésiEmlékeztetőKüldéseToolStripMenuItem.Text = "Fizetési emlékeztető küldése"
        '
        'BizonylatKüléseEmailMellékletbenToolStripMenuItem
        '
        Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem.Name = "BizonylatKüléseEmailMellékletbenToolStripMenuItem"
        Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem.Text = "Bizonylat küldése email mellékletben"
        Me.BizonylatKüléseEmailMellékletbenToolStripMenuItem.ToolTipText = "Egy vagy több kijelölt bizonylat elkülése emailben."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Bizonylatok)
        Me.TabControl1.Controls.Add(Me.tp_TetelesMegjelenites)
        Me.TabControl1.Controls.Add(Me.tp_UgyfelreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_TetelreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_UgyfelEstetelreOsszevon)
        Me.TabControl1.Controls.Add(Me.tp_TetelCsoportraOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_IdoszakraOsszevon)
        Me.TabControl1.Controls.Add(Me.tp_SzolgaltatasVagytetel)
        Me.TabControl1.Controls.Add(Me.tp_FizetesiModraOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_PenznemreOsszevont)
        Me.TabControl1.Controls.Add(Me.tp_BepuloTetelSzolgaltatas)
        Me.TabControl1.Controls.Add(Me.tp_EgyediMezore)
        Me.TabControl1.ImageList = Me.imglst_TabControl
        Me.TabControl1.Location = New System.Drawing.Point(16, 210)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1508, 533)
        Me.TabControl1.TabIndex = 62
        Me.TabControl1.UseWaitCursor = True
        '
        'tp_Bizonylatok
        '
        Me.tp_Bizonylatok.Controls.Add(Me.lnk_NavOnlineSzamlaStatusz)
        Me.tp_Bizonylatok.Controls.Add(Me.UsrGrd_Bizonylatok)
        Me.tp_Bizonylatok.ImageIndex = 0
        Me.tp_Bizonylatok.Location = New System.Drawing.Point(4, 23)
        Me.tp_Bizonylatok.Name = "tp_Bizonylatok"
        Me.tp_Bizonylatok.Size = New System.Drawing.Size(1500, 506)
        Me.tp_Bizonylatok.TabIndex = 0
        Me.tp_Bizonylatok.Text = "Bizonylatok"
        Me.tp_Bizonylatok.UseVisualStyleBackColor = True
        Me.tp_Bizonylatok.UseWaitCursor = True
        '
        'UsrGrd_Bizonylatok
        '
        Me.UsrGrd_Bizonylatok.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Bizonylatok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_Bizonylatok.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_Bizonylatok.Name = "UsrGrd_Bizonylatok"
        Me.UsrGrd_Bizonylatok.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_Bizonylatok.TabIndex = 30
        Me.UsrGrd_Bizonylatok.TorlesMegengedett = False
        Me.UsrGrd_Bizonylatok.UseWaitCursor = True
        '
        'tp_TetelesMegjelenites
        '
        Me.tp_TetelesMegjelenites.Controls.Add(Me.UsrGrd_TetelesMegjelenites)
        Me.tp_TetelesMegjelenites.ImageIndex = 6
        Me.tp_TetelesMegjelenites.Location = New System.Drawing.Point(4, 23)
        Me.tp_TetelesMegjelenites.Name = "tp_TetelesMegjelenites"
        Me.tp_TetelesMegjelenites.Size = New System.Drawing.Size(1500, 506)
        Me.tp_TetelesMegjelenites.TabIndex = 10
        Me.tp_TetelesMegjelenites.Text = "Tételes megjelenítés"
        Me.tp_TetelesMegjelenites.UseVisualStyleBackColor = True
        Me.tp_TetelesMegjelenites.UseWaitCursor = True
        '
        'UsrGrd_TetelesMegjelenites
        '
        Me.UsrGrd_TetelesMegjelenites.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelesMegjelenites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelesMegjelenites.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_TetelesMegjelenites.Name = "UsrGrd_TetelesMegjelenites"
        Me.UsrGrd_TetelesMegjelenites.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_TetelesMegjelenites.TabIndex = 0
        Me.UsrGrd_TetelesMegjelenites.TorlesMegengedett = False
        Me.UsrGrd_TetelesMegjelenites.UseWaitCursor = True
        '
        'tp_UgyfelreOsszevont
        '
        Me.tp_UgyfelreOsszevont.Controls.Add(Me.UsrGrd_UgyfelreOsszevon)
        Me.tp_UgyfelreOsszevont.ImageIndex = 2
        Me.tp_UgyfelreOsszevont.Location = New System.Drawing.Point(4, 23)
        Me.tp_UgyfelreOsszevont.Name = "tp_UgyfelreOsszevont"
        Me.tp_UgyfelreOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.tp_UgyfelreOsszevont.TabIndex = 2
        Me.tp_UgyfelreOsszevont.Text = "Ügyfélre összevont"
        Me.tp_UgyfelreOsszevont.UseVisualStyleBackColor = True
        Me.tp_UgyfelreOsszevont.UseWaitCursor = True
        '
        'UsrGrd_UgyfelreOsszevon
        '
        Me.UsrGrd_UgyfelreOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_UgyfelreOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_UgyfelreOsszevon.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_UgyfelreOsszevon.Name = "UsrGrd_UgyfelreOsszevon"
        Me.UsrGrd_UgyfelreOsszevon.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_UgyfelreOsszevon.TabIndex = 0
        Me.UsrGrd_UgyfelreOsszevon.TorlesMegengedett = False
        Me.UsrGrd_UgyfelreOsszevon.UseWaitCursor = True
        '
        'tp_TetelreOsszevont
        '
        Me.tp_TetelreOsszevont.Controls.Add(Me.UsrGrd_TetelreOsszevon)
        Me.tp_TetelreOsszevont.ImageIndex = 1
        Me.tp_TetelreOsszevont.Location = New System.Drawing.Point(4, 23)
        Me.tp_TetelreOsszevont.Name = "tp_TetelreOsszevont"
        Me.tp_TetelreOsszevont.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_TetelreOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.tp_TetelreOsszevont.TabIndex = 1
        Me.tp_TetelreOsszevont.Text = "Tételre összevont"
        Me.tp_TetelreOsszevont.UseVisualStyleBackColor = True
        Me.tp_TetelreOsszevont.UseWaitCursor = True
        '
        'UsrGrd_TetelreOsszevon
        '
        Me.UsrGrd_TetelreOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelreOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelreOsszevon.Location = New System.Drawing.Point(3, 3)
        Me.UsrGrd_TetelreOsszevon.Name = "UsrGrd_TetelreOsszevon"
        Me.UsrGrd_TetelreOsszevon.Size = New System.Drawing.Size(1494, 500)
        Me.UsrGrd_TetelreOsszevon.TabIndex = 0
        Me.UsrGrd_TetelreOsszevon.TorlesMegengedett = False
        Me.UsrGrd_TetelreOsszevon.UseWaitCursor = True
        '
        'tp_UgyfelEstetelreOsszevon
        '
        Me.tp_UgyfelEstetelreOsszevon.Controls.Add(Me.UsrGrd_UgyfelreEstetelreOsszevon)
        Me.tp_UgyfelEstetelreOsszevon.Location = New System.Drawing.Point(4, 23)
        Me.tp_UgyfelEstetelreOsszevon.Name = "tp_UgyfelEstetelreOsszevon"
        Me.tp_UgyfelEstetelreOsszevon.Size = New System.Drawing.Size(1500, 506)
        Me.tp_UgyfelEstetelreOsszevon.TabIndex = 7
        Me.tp_UgyfelEstetelreOsszevon.Text = "Ügyfél és tételre összevont"
        Me.tp_UgyfelEstetelreOsszevon.UseVisualStyleBackColor = True
        Me.tp_UgyfelEstetelreOsszevon.UseWaitCursor = True
        '
        'UsrGrd_UgyfelreEstetelreOsszevon
        '
        Me.UsrGrd_UgyfelreEstetelreOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_UgyfelreEstetelreOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_UgyfelreEstetelreOsszevon.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_UgyfelreEstetelreOsszevon.Name = "UsrGrd_UgyfelreEstetelreOsszevon"
        Me.UsrGrd_UgyfelreEstetelreOsszevon.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_UgyfelreEstetelreOsszevon.TabIndex = 0
        Me.UsrGrd_UgyfelreEstetelreOsszevon.TorlesMegengedett = False
        Me.UsrGrd_UgyfelreEstetelreOsszevon.UseWaitCursor = True
        '
        'tp_TetelCsoportraOsszevont
        '
        Me.tp_TetelCsoportraOsszevont.Controls.Add(Me.UsrGrd_TetelCsoportraOsszevon)
        Me.tp_TetelCsoportraOsszevont.ImageIndex = 3
        Me.tp_TetelCsoportraOsszevont.Location = New System.Drawing.Point(4, 23)
        Me.tp_TetelCsoportraOsszevont.Name = "tp_TetelCsoportraOsszevont"
        Me.tp_TetelCsoportraOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.tp_TetelCsoportraOsszevont.TabIndex = 3
        Me.tp_TetelCsoportraOsszevont.Text = "Tétel csoportra összevont"
        Me.tp_TetelCsoportraOsszevont.UseVisualStyleBackColor = True
        Me.tp_TetelCsoportraOsszevont.UseWaitCursor = True
        '
        'UsrGrd_TetelCsoportraOsszevon
        '
        Me.UsrGrd_TetelCsoportraOsszevon.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_TetelCsoportraOsszevon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_TetelCsoportraOsszevon.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_TetelCsoportraOsszevon.Name = "UsrGrd_TetelCsoportraOsszevon"
        Me.UsrGrd_TetelCsoportraOsszevon.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_TetelCsoportraOsszevon.TabIndex = 1
        Me.UsrGrd_TetelCsoportraOsszevon.TorlesMegengedett = False
        Me.UsrGrd_TetelCsoportraOsszevon.UseWaitCursor = True
        '
        'tp_IdoszakraOsszevon
        '
        Me.tp_IdoszakraOsszevon.Controls.Add(Me.lbl_Idoszak)
        Me.tp_IdoszakraOsszevon.Controls.Add(Me.cmb_Idoszak)
        Me.tp_IdoszakraOsszevon.Controls.Add(Me.UsrGrd_Idoszak)
        Me.tp_IdoszakraOsszevon.ImageIndex = 4
        Me.tp_IdoszakraOsszevon.Location = New System.Drawing.Point(4, 23)
        Me.tp_IdoszakraOsszevon.Name = "tp_IdoszakraOsszevon"
        Me.tp_IdoszakraOsszevon.Size = New System.Drawing.Size(1500, 506)
        Me.tp_IdoszakraOsszevon.TabIndex = 4
        Me.tp_IdoszakraOsszevon.Text = "Időszakra összevont"
        Me.tp_IdoszakraOsszevon.UseVisualStyleBackColor = True
        Me.tp_IdoszakraOsszevon.UseWaitCursor = True
        '
        'lbl_Idoszak
        '
        Me.lbl_Idoszak.AutoSize = True
        Me.lbl_Idoszak.Location = New System.Drawing.Point(19, 18)
        Me.lbl_Idoszak.Name = "lbl_Idoszak"
        Me.lbl_Idoszak.Size = New System.Drawing.Size(44, 13)
        Me.lbl_Idoszak.TabIndex = 3
        Me.lbl_Idoszak.Text = "Időszak"
        Me.lbl_Idoszak.UseWaitCursor = True
        '
        'cmb_Idoszak
        '
        Me.cmb_Idoszak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Idoszak.FormattingEnabled = True
        Me.cmb_Idoszak.Items.AddRange(New Object() {"Nap", "Hét", "Hónap", "Negyedév", "Év"})
        Me.cmb_Idoszak.Location = New System.Drawing.Point(22, 34)
        Me.cmb_Idoszak.Name = "cmb_Idoszak"
        Me.cmb_Idoszak.Size = New System.Drawing.Size(201, 21)
        Me.cmb_Idoszak.TabIndex = 2
        Me.cmb_Idoszak.UseWaitCursor = True
        '
        'UsrGrd_Idoszak
        '
        Me.UsrGrd_Idoszak.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_Idoszak.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Idoszak.Location = New System.Drawing.Point(25, 70)
        Me.UsrGrd_Idoszak.Name = "UsrGrd_Idoszak"
        Me.UsrGrd_Idoszak.Size = New System.Drawing.Size(1454, 415)
        Me.UsrGrd_Idoszak.TabIndex = 1
        Me.UsrGrd_Idoszak.TorlesMegengedett = False
        Me.UsrGrd_Idoszak.UseWaitCursor = True
        '
        'tp_SzolgaltatasVagytetel
        '
        Me.tp_SzolgaltatasVagytetel.Controls.Add(Me.UsrGrd_SzolgaltatasVagyTetel)
        Me.tp_SzolgaltatasVagytetel.Location = New System.Drawing.Point(4, 23)
        Me.tp_SzolgaltatasVagytetel.Name = "tp_SzolgaltatasVagytetel"
        Me.tp_SzolgaltatasVagytetel.Size = New System.Drawing.Size(1500, 506)
        Me.tp_SzolgaltatasVagytetel.TabIndex = 5
        Me.tp_SzolgaltatasVagytetel.Text = "Szolgáltatás vagy tétel"
        Me.tp_SzolgaltatasVagytetel.UseVisualStyleBackColor = True
        Me.tp_SzolgaltatasVagytetel.UseWaitCursor = True
        '
        'UsrGrd_SzolgaltatasVagyTetel
        '
        Me.UsrGrd_SzolgaltatasVagyTetel.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_SzolgaltatasVagyTetel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_SzolgaltatasVagyTetel.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_SzolgaltatasVagyTetel.Name = "UsrGrd_SzolgaltatasVagyTetel"
        Me.UsrGrd_SzolgaltatasVagyTetel.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_SzolgaltatasVagyTetel.TabIndex = 0
        Me.UsrGrd_SzolgaltatasVagyTetel.TorlesMegengedett = False
        Me.UsrGrd_SzolgaltatasVagyTetel.UseWaitCursor = True
        '
        'tp_FizetesiModraOsszevont
        '
        Me.tp_FizetesiModraOsszevont.Controls.Add(Me.UsrGrd_FizetesiModraOsszevont)
        Me.tp_FizetesiModraOsszevont.Location = New System.Drawing.Point(4, 23)
        Me.tp_FizetesiModraOsszevont.Name = "tp_FizetesiModraOsszevont"
        Me.tp_FizetesiModraOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.tp_FizetesiModraOsszevont.TabIndex = 9
        Me.tp_FizetesiModraOsszevont.Text = "Fizetési módra összevont"
        Me.tp_FizetesiModraOsszevont.UseVisualStyleBackColor = True
        Me.tp_FizetesiModraOsszevont.UseWaitCursor = True
        '
        'UsrGrd_FizetesiModraOsszevont
        '
        Me.UsrGrd_FizetesiModraOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_FizetesiModraOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrGrd_FizetesiModraOsszevont.Location = New System.Drawing.Point(0, 0)
        Me.UsrGrd_FizetesiModraOsszevont.Name = "UsrGrd_FizetesiModraOsszevont"
        Me.UsrGrd_FizetesiModraOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.UsrGrd_FizetesiModraOsszevont.TabIndex = 1
        Me.UsrGrd_FizetesiModraOsszevont.TorlesMegengedett = False
        Me.UsrGrd_FizetesiModraOsszevont.UseWaitCursor = True
        '
        'tp_PenznemreOsszevont
        '
        Me.tp_PenznemreOsszevont.Controls.Add(Me.usrgrd_PenznemreOsszevont)
        Me.tp_PenznemreOsszevont.Location = New System.Drawing.Point(4, 23)
        Me.tp_PenznemreOsszevont.Name = "tp_PenznemreOsszevont"
        Me.tp_PenznemreOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.tp_PenznemreOsszevont.TabIndex = 11
        Me.tp_PenznemreOsszevont.Text = "Pénznemre összevont"
        Me.tp_PenznemreOsszevont.UseVisualStyleBackColor = True
        Me.tp_PenznemreOsszevont.UseWaitCursor = True
        '
        'usrgrd_PenznemreOsszevont
        '
        Me.usrgrd_PenznemreOsszevont.BackColor = System.Drawing.Color.Transparent
        Me.usrgrd_PenznemreOsszevont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usrgrd_PenznemreOsszevont.Location = New System.Drawing.Point(0, 0)
        Me.usrgrd_PenznemreOsszevont.Name = "usrgrd_PenznemreOsszevont"
        Me.usrgrd_PenznemreOsszevont.Size = New System.Drawing.Size(1500, 506)
        Me.usrgrd_PenznemreOsszevont.TabIndex = 0
        Me.usrgrd_PenznemreOsszevont.TorlesMegengedett = False
        Me.usrgrd_PenznemreOsszevont.UseWaitCursor = True
        '
        'tp_BepuloTetelSzolgaltatas
        '
        Me.tp_BepuloTetelSzolgaltatas.Controls.Add(Me.lbl_BeepulokrenemFuttathato)
        Me.tp_BepuloTetelSzolgaltatas.Controls.Add(Me.UsrGrd_BepuloTetelSzolgaltatas)
        Me.tp_BepuloTetelSzolgaltatas.Location = New System.Drawing.Point(4, 23)
        Me.tp_BepuloTetelSzolgaltatas.Name = "tp_BepuloTetelSzolgaltatas"
        Me.tp_BepuloTetelSzolgaltatas.Size = New System.Drawing.Size(1500, 506)
        Me.tp_BepuloTetelSzolgaltatas.TabIndex = 8
        Me.tp_BepuloTetelSzolgaltatas.Text = "Beépülők"
        Me.tp_BepuloTetelSzolgaltatas.UseVisualStyleBackColor = True
        Me.tp_BepuloTetelSzolgaltatas.UseWaitCursor = True
        '
        'lbl_BeepulokrenemFuttathato
        '
        Me.lbl_BeepulokrenemFuttathato.AutoSize = True
        Me.lbl_BeepulokrenemFuttathato.Location = New System.Drawing.Point(368, 56)
        Me.lbl_BeepulokrenemFuttathato.Name = "lbl_BeepulokrenemFuttathato"
        Me.lbl_BeepulokrenemFuttathato.Size = New System.Drawing.Size(616, 13)
        Me.lbl_BeepulokrenemFuttathato.TabIndex = 1
        Me.lbl_BeepulokrenemFuttathato.Text = "Ez a lekérdezés nem futtatható mert a Törzsadatok / Tétel összekapcsolási listák " &
    "alatt nincs egyetlen összekapcsolás létrehozva."
        Me.lbl_BeepulokrenemFuttathato.UseWaitCursor = True
        '
        'UsrGrd_BepuloTetelSzolgaltatas
        '
        Me.UsrGrd_BepuloTetelSzolgaltatas.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_BepuloTetelSzolgaltatas.Location = New System.Drawing.Point(376, 104)
        Me.UsrGrd_BepuloTetelSzolgaltatas.Name = "UsrGrd_BepuloTetelSzolgaltatas"
        Me.UsrGrd_BepuloTetelSzolgaltatas.Size = New System.Drawing.Size(616, 240)
        Me.UsrGrd_BepuloTetelSzolgaltatas.TabIndex = 0
        Me.UsrGrd_BepuloTetelSzolgaltatas.TorlesMegengedett = False
        Me.UsrGrd_BepuloTetelSzolgaltatas.UseWaitCursor = True
        '
        'tp_EgyediMezore
        '
        Me.tp_EgyediMezore.Controls.Add(Me.UsrGrd_EgyediMezore)
        Me.tp_EgyediMezore.Controls.Add(Me.cmb_EgyediMezore)
        Me.tp_EgyediMezore.Controls.Add(Me.Label15)
        Me.tp_EgyediMezore.Location = New System.Drawing.Point(4, 23)
        Me.tp_EgyediMezore.Name = "tp_EgyediMezore"
        Me.tp_EgyediMezore.Size = New System.Drawing.Size(1500, 506)
        Me.tp_EgyediMezore.TabIndex = 6
        Me.tp_EgyediMezore.Text = "Egyedi mezőre"
        Me.tp_EgyediMezore.UseVisualStyleBackColor = True
        Me.tp_EgyediMezore.UseWaitCursor = True
        '
        'UsrGrd_EgyediMezore
        '
        Me.UsrGrd_EgyediMezore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_EgyediMezore.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_EgyediMezore.Location = New System.Drawing.Point(0, 63)
        Me.UsrGrd_EgyediMezore.Name = "UsrGrd_EgyediMezore"
        Me.UsrGrd_EgyediMezore.Size = New System.Drawing.Size(1497, 440)
        Me.UsrGrd_EgyediMezore.TabIndex = 2
        Me.UsrGrd_EgyediMezore.TorlesMegengedett = False
        Me.UsrGrd_EgyediMezore.UseWaitCursor = True
        '
        'cmb_EgyediMezore
        '
        Me.cmb_EgyediMezore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_EgyediMezore.FormattingEnabled = True
        Me.cmb_EgyediMezore.Location = New System.Drawing.Point(7, 27)
        Me.cmb_EgyediMezore.Name = "cmb_EgyediMezore"
        Me.cmb_EgyediMezore.Size = New System.Drawing.Size(400, 21)
        Me.cmb_EgyediMezore.TabIndex = 1
        Me.cmb_EgyediMezore.UseWaitCursor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Egyedi mező:"
        Me.Label15.UseWaitCursor = True
        '
        'imglst_TabControl
        '
        Me.imglst_TabControl.ImageStream = CType(resources.GetObject("imglst_TabControl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglst_TabControl.TransparentColor = System.Drawing.Color.Transparent
        Me.imglst_TabControl.Images.SetKeyName(0, "Document-02_16.png")
        Me.imglst_TabControl.Images.SetKeyName(1, "Cube_16.png")
        Me.imglst_TabControl.Images.SetKeyName(2, "Customer_16.png")
        Me.imglst_TabControl.Images.SetKeyName(3, "OLAP List_06_16px.png")
        Me.imglst_TabControl.Images.SetKeyName(4, "Calendar_16.png")
        Me.imglst_TabControl.Images.SetKeyName(5, "Group_16.png")
        Me.imglst_TabControl.Images.SetKeyName(6, "Table-of-Contents_16.png")
        '
        'cmnu_NAV_OnlineSzamla
        '
        Me.cmnu_NAV_OnlineSzamla.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_NAV_OnlineSzamla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AktuálisSzámlaStátuszaToolStripMenuItem, Me.ÖsszesNeToolStripMenuItem, Me.ToolStripMenuItem4, Me.CsakANemDONESzámlákatMutassaToolStripMenuItem, Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem, Me.ToolStripMenuItem3, Me.KapcsolódoInformációkToolStripMenuItem, Me.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem, Me.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem, Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem, Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem})
        Me.cmnu_NAV_OnlineSzamla.Name = "cmnu_NAV_OnlineSzamla"
        Me.cmnu_NAV_OnlineSzamla.Size = New System.Drawing.Size(432, 286)
        '
        'AktuálisSzámlaStátuszaToolStripMenuItem
        '
        Me.AktuálisSzámlaStátuszaToolStripMenuItem.Name = "AktuálisSzámlaStátuszaToolStripMenuItem"
        Me.AktuálisSzámlaStátuszaToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.AktuálisSzámlaStátuszaToolStripMenuItem.Text = "Aktuális számla státusza"
        '
        'ÖsszesNeToolStripMenuItem
        '
        Me.ÖsszesNeToolStripMenuItem.Name = "ÖsszesNeToolStripMenuItem"
        Me.ÖsszesNeToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.ÖsszesNeToolStripMenuItem.Text = "Összes nyitott számla státusztának frissítése"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(428, 6)
        '
        'CsakANemDONESzámlákatMutassaToolStripMenuItem
        '
        Me.CsakANemDONESzámlákatMutassaToolStripMenuItem.CheckOnClick = True
        Me.CsakANemDONESzámlákatMutassaToolStripMenuItem.Name = "CsakANemDONESzámlákatMutassaToolStripMenuItem"
        Me.CsakANemDONESzámlákatMutassaToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.CsakANemDONESzámlákatMutassaToolStripMenuItem.Text = "Csak a nem DONE számlákat mutassa"
        '
        'BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem
        '
        Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Image = CType(resources.GetObject("BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Name = "BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem"
        Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.BelépésANAVOnlineSzámlaRenszerbeToolStripMenuItem.Text = "Belépés a NAV Online Számla renszerbe"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(428, 6)
        '
        'KapcsolódoInformációkToolStripMenuItem
        '
        Me.KapcsolódoInformációkToolStripMenuItem.Image = CType(resources.GetObject("KapcsolódoInformációkToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KapcsolódoInformációkToolStripMenuItem.Name = "KapcsolódoInformációkToolStripMenuItem"
        Me.KapcsolódoInformációkToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.KapcsolódoInformációkToolStripMenuItem.Text = "Kapcsolódó információk"
        '
        'AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem
        '
        Me.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem.Name = "AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem"
        Me.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.AktuálisSzámlaMentéseNAV20XMLFormátumbanToolStripMenuItem.Text = "Aktuális számla mentése NAV 2.0 XML formátumban"
        '
        'AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem
        '
        Me.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem.Name = "AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem"
        Me.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.AktuálisSzámlaMentéseNAV30XMLFormátumbanToolStripMenuItem.Text = "Aktuális számla mentése NAV 3.0 XML formátumban"
        '
        'NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem
        '
        Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Image = CType(resources.GetObject("NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Name = "NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem"
        Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Text = "Nulla kulcsos ÁFA tételek NAV 3.0 megfelelőjének megváltoztatása"
        '
        'KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem
        '
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.Name = "KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem"
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.Size = New System.Drawing.Size(431, 30)
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.Text = "Kijelölt számlák technikai érvénytelenítése"
        Me.KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.ToolTipText = "Kijelölt számlák visszajelölése újra bekülésre."
        '
        'cmnu_TetelMenu
        '
        Me.cmnu_TetelMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_TetelMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FoglalRendelToolStripMenuItem})
        Me.cmnu_TetelMenu.Name = "cmnu_TetelMenu"
        Me.cmnu_TetelMenu.Size = New System.Drawing.Size(162, 34)
        '
        'FoglalRendelToolStripMenuItem
        '
        Me.FoglalRendelToolStripMenuItem.Image = CType(resources.GetObject("FoglalRendelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FoglalRendelToolStripMenuItem.Name = "FoglalRendelToolStripMenuItem"
        Me.FoglalRendelToolStripMenuItem.Size = New System.Drawing.Size(161, 30)
        Me.FoglalRendelToolStripMenuItem.Text = "Foglal / Rendel"
        Me.FoglalRendelToolStripMenuItem.ToolTipText = "Tétel foglalása vagy rendelésre adása."
        Me.FoglalRendelToolStripMenuItem.Visible = False
        '
        'cmnu_PRITEFEN_Gyorsszuro
        '
        Me.cmnu_PRITEFEN_Gyorsszuro.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmnu_PRITEFEN_Gyorsszuro.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem, Me.TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem, Me.ToolStripMenuItem6, Me.TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem, Me.TömegesSzamlaKészítéseUtánvétToolStripMenuItem})
        Me.cmnu_PRITEFEN_Gyorsszuro.Name = "cmnu_PRITEFEN_Gyorsszuro"
        Me.cmnu_PRITEFEN_Gyorsszuro.ShowImageMargin = False
        Me.cmnu_PRITEFEN_Gyorsszuro.Size = New System.Drawing.Size(298, 98)
        Me.cmnu_PRITEFEN_Gyorsszuro.Tag = "0"
        '
        'TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem
        '
        Me.TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem.Name = "TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem"
        Me.TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.TömegesDíjbekérőkKészítéseUtalásToolStripMenuItem.Text = "Tömeges díjbekérők készítése utalás"
        '
        'TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem
        '
        Me.TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem.Name = "TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem"
        Me.TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.TömegesDíjbekérőkKészítéseKészpénzToolStripMenuItem.Text = "Tömeges díjbekérők készítése készpénz"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(294, 6)
        '
        'TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem
        '
        Me.TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem.Name = "TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem"
        Me.TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.TömegesSzámlaKészítéseDíjbekérőbőlÁtutalásToolStripMenuItem.Text = "Tömeges számla készítése díjbekérőből átutalás"
        '
        'TömegesSzamlaKészítéseUtánvétToolStripMenuItem
        '
        Me.TömegesSzamlaKészítéseUtánvétToolStripMenuItem.Name = "TömegesSzamlaKészítéseUtánvétToolStripMenuItem"
        Me.TömegesSzamlaKészítéseUtánvétToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.TömegesSzamlaKészítéseUtánvétToolStripMenuItem.Text = "Tömeges számla készítése díjbekérőből utánvét"
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 541)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(1828, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        Me.BindingNavigator1.UseWaitCursor = True
        '
        'object_c0ee4d2e_1fa8_4315_9f4a_560735028002
        '
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.AddNewItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.AutoSize = False
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.BackColor = System.Drawing.Color.Transparent
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.CountItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.DeleteItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.Location = New System.Drawing.Point(0, 450)
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.MoveFirstItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.MoveLastItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.MoveNextItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.MovePreviousItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.Name = "object_c0ee4d2e_1fa8_4315_9f4a_560735028002"
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.PositionItem = Nothing
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.Size = New System.Drawing.Size(1782, 25)
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.TabIndex = 4
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.Text = "BindingNavigator1"
        Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002.UseWaitCursor = True
        '
        'object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4
        '
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.AddNewItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.AutoSize = False
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.BackColor = System.Drawing.Color.Transparent
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.CountItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.DeleteItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.Location = New System.Drawing.Point(0, 541)
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.MoveFirstItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.MoveLastItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.MoveNextItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.MovePreviousItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.Name = "object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4"
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.PositionItem = Nothing
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.Size = New System.Drawing.Size(1828, 25)
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.TabIndex = 4
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.Text = "BindingNavigator1"
        Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4.UseWaitCursor = True
        '
        'cmnu_TeljesitesGombMenuje
        '
        Me.cmnu_TeljesitesGombMenuje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BizonylatTeljesítéseToolStripMenuItem, Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1})
        Me.cmnu_TeljesitesGombMenuje.Name = "cmnu_TeljesitesGombMenuje"
        Me.cmnu_TeljesitesGombMenuje.Size = New System.Drawing.Size(297, 48)
        '
        'BizonylatTeljesítéseToolStripMenuItem
        '
        Me.BizonylatTeljesítéseToolStripMenuItem.Image = CType(resources.GetObject("BizonylatTeljesítéseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BizonylatTeljesítéseToolStripMenuItem.Name = "BizonylatTeljesítéseToolStripMenuItem"
        Me.BizonylatTeljesítéseToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.BizonylatTeljesítéseToolStripMenuItem.Text = "Bizonylat teljesítése következő bizonylattal"
        Me.BizonylatTeljesítéseToolStripMenuItem.ToolTipText = "Bizonylatról következő bizonylat létrehozása, tételek átadásával."
        '
        'KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1
        '
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Image = CType(resources.GetObject("KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Name = "KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1"
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Text = "Következő bizonylatra nem kell átadni"
        Me.KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.ToolTipText = "A bizonylattal kapcsolatban nincs további teendő."
        '
        'frm_M_BizonylatMuveletek
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1540, 845)
        Me.Controls.Add(Me.cmd_TetelMenu)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_EmailKuldes)
        Me.Controls.Add(Me.cmd_TetelModositasa)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmd_Masolas)
        Me.Controls.Add(Me.lbl_Teljesites)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmd_Ervenytelenit)
        Me.Controls.Add(Me.cmd_Teljesites)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_UgyfelAdatlap)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.DoubleBuffered = True
        Me.Name = "frm_M_BizonylatMuveletek"
        Me.Text = "frm_M_BizonylatMuveletek"
        Me.UseWaitCursor = True
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.pct_BizonylatSorszam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_EgyediMezoSzures.ResumeLayout(False)
        Me.grp_EgyediMezoSzures.PerformLayout()
        Me.cmnu_Nyomtatas.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Modositas.ResumeLayout(False)
        Me.cmnu_EmailKuldes.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Bizonylatok.ResumeLayout(False)
        Me.tp_TetelesMegjelenites.ResumeLayout(False)
        Me.tp_UgyfelreOsszevont.ResumeLayout(False)
        Me.tp_TetelreOsszevont.ResumeLayout(False)
        Me.tp_UgyfelEstetelreOsszevon.ResumeLayout(False)
        Me.tp_TetelCsoportraOsszevont.ResumeLayout(False)
        Me.tp_IdoszakraOsszevon.ResumeLayout(False)
        Me.tp_IdoszakraOsszevon.PerformLayout()
        Me.tp_SzolgaltatasVagytetel.ResumeLayout(False)
        Me.tp_FizetesiModraOsszevont.ResumeLayout(False)
        Me.tp_PenznemreOsszevont.ResumeLayout(False)
        Me.tp_BepuloTetelSzolgaltatas.ResumeLayout(False)
        Me.tp_BepuloTetelSzolgaltatas.PerformLayout()
        Me.tp_EgyediMezore.ResumeLayout(False)
        Me.tp_EgyediMezore.PerformLayout()
        Me.cmnu_NAV_OnlineSzamla.ResumeLayout(False)
        Me.cmnu_TetelMenu.ResumeLayout(False)
        Me.cmnu_PRITEFEN_Gyorsszuro.ResumeLayout(False)
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.object_c0ee4d2e_1fa8_4315_9f4a_560735028002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_TeljesitesGombMenuje.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
