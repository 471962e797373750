Partial Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese_TetelAdatlap))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gtp_Egyeb = New System.Windows.Forms.GroupBox()
        Me.pnl_GrpEgyeb = New System.Windows.Forms.Panel()
        Me.pct_MennyisegiKedvezmenyElerheto = New System.Windows.Forms.PictureBox()
        Me.lbl_Kedvezmeny = New System.Windows.Forms.Label()
        Me.lbl_CsomagolasraKiszamitottMennyiseg = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnk_IsmeretlenLejaratiDatum = New System.Windows.Forms.LinkLabel()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LotSzam = New System.Windows.Forms.Label()
        Me.lbl_NettoEgysegAr = New System.Windows.Forms.Label()
        Me.cmb_LotSzam = New System.Windows.Forms.ComboBox()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.lbl_NETA_info = New System.Windows.Forms.Label()
        Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
        Me.dtp_LejaratiDatumBevetelezeskor = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor = New System.Windows.Forms.Label()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.cmb_LejaratiDatumKiadaskor = New System.Windows.Forms.ComboBox()
        Me.lbl_BruttoEgysegAr = New System.Windows.Forms.Label()
        Me.img_ArForrasInfo = New System.Windows.Forms.PictureBox()
        Me.nud_EarBrutto = New System.Windows.Forms.NumericUpDown()
        Me.chk_AfaRogzitesKovetkezoTetelre = New System.Windows.Forms.CheckBox()
        Me.lbl_AfaNeve = New System.Windows.Forms.Label()
        Me.nud_EarNetto = New System.Windows.Forms.NumericUpDown()
        Me.cmb_AFA = New System.Windows.Forms.ComboBox()
        Me.nud_Kedvezmeny = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmb_FokonyviSzam = New System.Windows.Forms.ComboBox()
        Me.Usrcmb_Tetel = New Global.most.usr_ComboKeresovel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nud_EladasiArBruttoTorzsben = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_Arkategoria = New System.Windows.Forms.Label()
        Me.nud_BeszerzesiArBruttoTorzsben = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nud_BeszerzesiArNettoTorzsben = New System.Windows.Forms.NumericUpDown()
        Me.lnk_Arak = New System.Windows.Forms.LinkLabel()
        Me.nud_EladasiArNettoTorzsben = New System.Windows.Forms.NumericUpDown()
        Me.lnk_Keszlet = New System.Windows.Forms.LinkLabel()
        Me.cmb_tetelEsSzolgaltatasCsoport = New System.Windows.Forms.ComboBox()
        Me.lbl_TetelEsSzolgaltatasCsoport = New System.Windows.Forms.Label()
        Me.lbl_Raktarneve = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.txt_PenznemtetelTorzsben = New System.Windows.Forms.TextBox()
        Me.chk_RaktarNeVonjaLe = New System.Windows.Forms.CheckBox()
        Me.tp_beerKezettTetelekFoglalasba = New System.Windows.Forms.TabPage()
        Me.grp_FoglalasbaTesz = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtp_FoglalasEddig = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.nud_FoglalasraSumMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.nud_Foglalasba_Mennyiseg_5 = New System.Windows.Forms.NumericUpDown()
        Me.rdo_Foglalasba_5 = New System.Windows.Forms.RadioButton()
        Me.Usrcmb_Foglalasba_Ugyfel_5 = New Global.most.usr_ComboKeresovel()
        Me.Usrcmb_Foglalasba_Ugyfel_4 = New Global.most.usr_ComboKeresovel()
        Me.rdo_Foglalasba_4 = New System.Windows.Forms.RadioButton()
        Me.nud_Foglalasba_Mennyiseg_4 = New System.Windows.Forms.NumericUpDown()
        Me.Usrcmb_Foglalasba_Ugyfel_3 = New Global.most.usr_ComboKeresovel()
        Me.rdo_Foglalasba_3 = New System.Windows.Forms.RadioButton()
        Me.nud_Foglalasba_Mennyiseg_3 = New System.Windows.Forms.NumericUpDown()
        Me.Usrcmb_Foglalasba_Ugyfel_2 = New Global.most.usr_ComboKeresovel()
        Me.rdo_Foglalasba_2 = New System.Windows.Forms.RadioButton()
        Me.nud_Foglalasba_Mennyiseg_2 = New System.Windows.Forms.NumericUpDown()
        Me.Usrcmb_Foglalasba_Ugyfel_1 = New Global.most.usr_ComboKeresovel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdo_Foglalasba_1 = New System.Windows.Forms.RadioButton()
        Me.nud_Foglalasba_Mennyiseg_1 = New System.Windows.Forms.NumericUpDown()
        Me.cmd_FoglalasbaKirendelesbol = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_Foglalas_OsszesKirendeltetel = New System.Windows.Forms.CheckBox()
        Me.UsrGrd_Kimenorendelesek = New most.usr_datagridview()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txt_Penznem_Ertek = New System.Windows.Forms.TextBox()
        Me.nud_OsszBruttoErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nud_OsszAfaErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nud_OsszNettoErtek = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_Rendben = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.err_Figyelmeztetes = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.PgSqlDataAdapter1 = New Devart.Data.PostgreSql.PgSqlDataAdapter()
        Me.Usr_ArfolyamBeviteliMezo1 = New most.usr_ArfolyamBeviteliMezo()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gtp_Egyeb.SuspendLayout()
        Me.pnl_GrpEgyeb.SuspendLayout()
        CType(Me.pct_MennyisegiKedvezmenyElerheto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ArForrasInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EarBrutto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EarNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Kedvezmeny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_EladasiArBruttoTorzsben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiArBruttoTorzsben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_BeszerzesiArNettoTorzsben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_EladasiArNettoTorzsben, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tp_beerKezettTetelekFoglalasba.SuspendLayout()
        Me.grp_FoglalasbaTesz.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_FoglalasraSumMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Foglalasba_Mennyiseg_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Foglalasba_Mennyiseg_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Foglalasba_Mennyiseg_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Foglalasba_Mennyiseg_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Foglalasba_Mennyiseg_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nud_OsszBruttoErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OsszAfaErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OsszNettoErtek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_Figyelmeztetes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.tp_beerKezettTetelekFoglalasba)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(16, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(691, 606)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        'TabPage1
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.gtp_Egyeb)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(683, 579)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        'gtp_Egyeb
        Me.gtp_Egyeb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gtp_Egyeb.Controls.Add(Me.pnl_GrpEgyeb)
        Me.gtp_Egyeb.Location = New System.Drawing.Point(16, 238)
        Me.gtp_Egyeb.Name = "gtp_Egyeb"
        Me.gtp_Egyeb.Size = New System.Drawing.Size(647, 328)
        Me.gtp_Egyeb.TabIndex = 1
        Me.gtp_Egyeb.TabStop = False
        Me.gtp_Egyeb.Text = "Egyéb"
        Me.gtp_Egyeb.UseWaitCursor = True
        'pnl_GrpEgyeb
        Me.pnl_GrpEgyeb.AutoScroll = True
        Me.pnl_GrpEgyeb.Controls.Add(Me.pct_MennyisegiKedvezmenyElerheto)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_Kedvezmeny)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_CsomagolasraKiszamitottMennyiseg)
        Me.pnl_GrpEgyeb.Controls.Add(Me.Label2)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lnk_IsmeretlenLejaratiDatum)
        Me.pnl_GrpEgyeb.Controls.Add(Me.nud_Mennyiseg)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_LotSzam)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_NettoEgysegAr)
        Me.pnl_GrpEgyeb.Controls.Add(Me.cmb_LotSzam)
        Me.pnl_GrpEgyeb.Controls.Add(Me.txt_Penznem)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_NETA_info)
        Me.pnl_GrpEgyeb.Controls.Add(Me.txt_Mertekegyseg)
        Me.pnl_GrpEgyeb.Controls.Add(Me.dtp_LejaratiDatumBevetelezeskor)
        Me.pnl_GrpEgyeb.Controls.Add(Me.Label6)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_LejaratiDatumKiadaskorEsbevetelkor)
        Me.pnl_GrpEgyeb.Controls.Add(Me.txt_Megjegyzes)
        Me.pnl_GrpEgyeb.Controls.Add(Me.cmb_LejaratiDatumKiadaskor)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_BruttoEgysegAr)
        Me.pnl_GrpEgyeb.Controls.Add(Me.img_ArForrasInfo)
        Me.pnl_GrpEgyeb.Controls.Add(Me.nud_EarBrutto)
        Me.pnl_GrpEgyeb.Controls.Add(Me.chk_AfaRogzitesKovetkezoTetelre)
        Me.pnl_GrpEgyeb.Controls.Add(Me.lbl_AfaNeve)
        Me.pnl_GrpEgyeb.Controls.Add(Me.nud_EarNetto)
        Me.pnl_GrpEgyeb.Controls.Add(Me.cmb_AFA)
        Me.pnl_GrpEgyeb.Controls.Add(Me.nud_Kedvezmeny)
        Me.pnl_GrpEgyeb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_GrpEgyeb.Location = New System.Drawing.Point(3, 16)
        Me.pnl_GrpEgyeb.Name = "pnl_GrpEgyeb"
        Me.pnl_GrpEgyeb.Size = New System.Drawing.Size(641, 309)
        Me.pnl_GrpEgyeb.TabIndex = 30
        Me.pnl_GrpEgyeb.UseWaitCursor = True
        'pct_MennyisegiKedvezmenyElerheto
        Me.pct_MennyisegiKedvezmenyElerheto.Image = CType(resources.GetObject("pct_MennyisegiKedvezmenyElerheto.Image"), System.Drawing.Image)
        Me.pct_MennyisegiKedvezmenyElerheto.Location = New System.Drawing.Point(120, 64)
        Me.pct_MennyisegiKedvezmenyElerheto.Name = "pct_MennyisegiKedvezmenyElerheto"
        Me.pct_MennyisegiKedvezmenyElerheto.Size = New System.Drawing.Size(16, 16)
        Me.pct_MennyisegiKedvezmenyElerheto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_MennyisegiKedvezmenyElerheto.TabIndex = 30
        Me.pct_MennyisegiKedvezmenyElerheto.TabStop = False
        Me.pct_MennyisegiKedvezmenyElerheto.UseWaitCursor = True
        Me.pct_MennyisegiKedvezmenyElerheto.Visible = False
        'lbl_Kedvezmeny
        Me.lbl_Kedvezmeny.AutoSize = True
        Me.lbl_Kedvezmeny.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Kedvezmeny.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Kedvezmeny.Name = "lbl_Kedvezmeny"
        Me.lbl_Kedvezmeny.Size = New System.Drawing.Size(71, 13)
        Me.lbl_Kedvezmeny.TabIndex = 20
        Me.lbl_Kedvezmeny.Text = "Kedvezmény:"
        Me.lbl_Kedvezmeny.UseWaitCursor = True
        'lbl_CsomagolasraKiszamitottMennyiseg
        Me.lbl_CsomagolasraKiszamitottMennyiseg.Location = New System.Drawing.Point(16, 152)
        Me.lbl_CsomagolasraKiszamitottMennyiseg.Name = "lbl_CsomagolasraKiszamitottMennyiseg"
        Me.lbl_CsomagolasraKiszamitottMennyiseg.Size = New System.Drawing.Size(256, 13)
        Me.lbl_CsomagolasraKiszamitottMennyiseg.TabIndex = 29
        Me.lbl_CsomagolasraKiszamitottMennyiseg.Text = "lbl_CsomagolasraKiszamitottMennyiseg"
        Me.lbl_CsomagolasraKiszamitottMennyiseg.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lbl_CsomagolasraKiszamitottMennyiseg, "Tétel adatlapon csomagolási egységre beállított mennyiség és mértékegység.")
        Me.lbl_CsomagolasraKiszamitottMennyiseg.UseWaitCursor = True
        Me.lbl_CsomagolasraKiszamitottMennyiseg.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "&Mennyiség:"
        Me.Label2.UseWaitCursor = True
        'lnk_IsmeretlenLejaratiDatum
        Me.lnk_IsmeretlenLejaratiDatum.AutoSize = True
        Me.lnk_IsmeretlenLejaratiDatum.Enabled = False
        Me.lnk_IsmeretlenLejaratiDatum.Location = New System.Drawing.Point(288, 152)
        Me.lnk_IsmeretlenLejaratiDatum.Name = "lnk_IsmeretlenLejaratiDatum"
        Me.lnk_IsmeretlenLejaratiDatum.Size = New System.Drawing.Size(87, 13)
        Me.lnk_IsmeretlenLejaratiDatum.TabIndex = 28
        Me.lnk_IsmeretlenLejaratiDatum.TabStop = True
        Me.lnk_IsmeretlenLejaratiDatum.Text = "Ismeretlen dátum"
        Me.ToolTip1.SetToolTip(Me.lnk_IsmeretlenLejaratiDatum, "A lejárati dátumok egy későbbi időpontban lesznek  megállapítva.")
        Me.lnk_IsmeretlenLejaratiDatum.UseWaitCursor = True
        Me.lnk_IsmeretlenLejaratiDatum.Visible = False
        'nud_Mennyiseg
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(16, 128)
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Mennyiseg.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_Mennyiseg.TabIndex = 9
        Me.nud_Mennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_Mennyiseg, "Bizonylatra kerülő mennyiség.")
        Me.nud_Mennyiseg.UseWaitCursor = True
        Me.nud_Mennyiseg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'lbl_LotSzam
        Me.lbl_LotSzam.AutoSize = True
        Me.lbl_LotSzam.Enabled = False
        Me.lbl_LotSzam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_LotSzam.Location = New System.Drawing.Point(480, 112)
        Me.lbl_LotSzam.Name = "lbl_LotSzam"
        Me.lbl_LotSzam.Size = New System.Drawing.Size(67, 13)
        Me.lbl_LotSzam.TabIndex = 27
        Me.lbl_LotSzam.Text = "LOT szám:"
        Me.lbl_LotSzam.UseWaitCursor = True
        Me.lbl_LotSzam.Visible = False
        'lbl_NettoEgysegAr
        Me.lbl_NettoEgysegAr.AutoSize = True
        Me.lbl_NettoEgysegAr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_NettoEgysegAr.Location = New System.Drawing.Point(16, 64)
        Me.lbl_NettoEgysegAr.Name = "lbl_NettoEgysegAr"
        Me.lbl_NettoEgysegAr.Size = New System.Drawing.Size(97, 13)
        Me.lbl_NettoEgysegAr.TabIndex = 1
        Me.lbl_NettoEgysegAr.Text = "&Nettó egységár:"
        Me.lbl_NettoEgysegAr.UseWaitCursor = True
        'cmb_LotSzam
        Me.cmb_LotSzam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_LotSzam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmb_LotSzam.Enabled = False
        Me.cmb_LotSzam.FormattingEnabled = True
        Me.cmb_LotSzam.Location = New System.Drawing.Point(480, 128)
        Me.cmb_LotSzam.MaxLength = 50
        Me.cmb_LotSzam.Name = "cmb_LotSzam"
        Me.cmb_LotSzam.Size = New System.Drawing.Size(144, 21)
        Me.cmb_LotSzam.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.cmb_LotSzam, "LOT szám, sarzs szám, egyéb gyártási azonosító.")
        Me.cmb_LotSzam.UseWaitCursor = True
        Me.cmb_LotSzam.Visible = False
        'txt_Penznem
        Me.txt_Penznem.Location = New System.Drawing.Point(424, 80)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Size = New System.Drawing.Size(40, 20)
        Me.txt_Penznem.TabIndex = 7
        Me.txt_Penznem.TabStop = False
        Me.txt_Penznem.UseWaitCursor = True
        'lbl_NETA_info
        Me.lbl_NETA_info.Image = CType(resources.GetObject("lbl_NETA_info.Image"), System.Drawing.Image)
        Me.lbl_NETA_info.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_NETA_info.Location = New System.Drawing.Point(152, 32)
        Me.lbl_NETA_info.Name = "lbl_NETA_info"
        Me.lbl_NETA_info.Size = New System.Drawing.Size(360, 23)
        Me.lbl_NETA_info.TabIndex = 25
        Me.lbl_NETA_info.Text = "A kedvezmény, csak a NETA-val csökkentett egységárra számítódik!"
        Me.lbl_NETA_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_NETA_info.UseWaitCursor = True
        Me.lbl_NETA_info.Visible = False
        'txt_Mertekegyseg
        Me.txt_Mertekegyseg.Location = New System.Drawing.Point(152, 128)
        Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
        Me.txt_Mertekegyseg.ReadOnly = True
        Me.txt_Mertekegyseg.Size = New System.Drawing.Size(120, 20)
        Me.txt_Mertekegyseg.TabIndex = 11
        Me.txt_Mertekegyseg.TabStop = False
        Me.txt_Mertekegyseg.UseWaitCursor = True
        'dtp_LejaratiDatumBevetelezeskor
        Me.dtp_LejaratiDatumBevetelezeskor.Enabled = False
        Me.dtp_LejaratiDatumBevetelezeskor.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_LejaratiDatumBevetelezeskor.Location = New System.Drawing.Point(288, 128)
        Me.dtp_LejaratiDatumBevetelezeskor.Name = "dtp_LejaratiDatumBevetelezeskor"
        Me.dtp_LejaratiDatumBevetelezeskor.ShowCheckBox = True
        Me.dtp_LejaratiDatumBevetelezeskor.Size = New System.Drawing.Size(120, 20)
        Me.dtp_LejaratiDatumBevetelezeskor.TabIndex = 24
        Me.dtp_LejaratiDatumBevetelezeskor.UseWaitCursor = True
        Me.dtp_LejaratiDatumBevetelezeskor.Visible = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Tételhez tartozó megjegyzés:"
        Me.Label6.UseWaitCursor = True
        'lbl_LejaratiDatumKiadaskorEsbevetelkor
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = False
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Location = New System.Drawing.Point(288, 112)
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Name = "lbl_LejaratiDatumKiadaskorEsbevetelkor"
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Size = New System.Drawing.Size(176, 16)
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.TabIndex = 23
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Text = "Lejárati dátum (elérhető mennyiség):"
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.UseWaitCursor = True
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Visible = False
        'txt_Megjegyzes
        Me.txt_Megjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(16, 191)
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(608, 102)
        Me.txt_Megjegyzes.TabIndex = 13
        Me.txt_Megjegyzes.UseWaitCursor = True
        'cmb_LejaratiDatumKiadaskor
        Me.cmb_LejaratiDatumKiadaskor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_LejaratiDatumKiadaskor.Enabled = False
        Me.cmb_LejaratiDatumKiadaskor.FormattingEnabled = True
        Me.cmb_LejaratiDatumKiadaskor.Location = New System.Drawing.Point(288, 128)
        Me.cmb_LejaratiDatumKiadaskor.Name = "cmb_LejaratiDatumKiadaskor"
        Me.cmb_LejaratiDatumKiadaskor.Size = New System.Drawing.Size(176, 21)
        Me.cmb_LejaratiDatumKiadaskor.TabIndex = 22
        Me.cmb_LejaratiDatumKiadaskor.UseWaitCursor = True
        Me.cmb_LejaratiDatumKiadaskor.Visible = False
        'lbl_BruttoEgysegAr
        Me.lbl_BruttoEgysegAr.AutoSize = True
        Me.lbl_BruttoEgysegAr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BruttoEgysegAr.Location = New System.Drawing.Point(288, 64)
        Me.lbl_BruttoEgysegAr.Name = "lbl_BruttoEgysegAr"
        Me.lbl_BruttoEgysegAr.Size = New System.Drawing.Size(100, 13)
        Me.lbl_BruttoEgysegAr.TabIndex = 5
        Me.lbl_BruttoEgysegAr.Text = "&Bruttó egységár:"
        Me.lbl_BruttoEgysegAr.UseWaitCursor = True
        'img_ArForrasInfo
        Me.img_ArForrasInfo.Image = CType(resources.GetObject("img_ArForrasInfo.Image"), System.Drawing.Image)
        Me.img_ArForrasInfo.Location = New System.Drawing.Point(480, 80)
        Me.img_ArForrasInfo.Name = "img_ArForrasInfo"
        Me.img_ArForrasInfo.Size = New System.Drawing.Size(16, 16)
        Me.img_ArForrasInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.img_ArForrasInfo.TabIndex = 21
        Me.img_ArForrasInfo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.img_ArForrasInfo, "Az ármező kézi kitöltésű.")
        Me.img_ArForrasInfo.UseWaitCursor = True
        'nud_EarBrutto
        Me.nud_EarBrutto.Location = New System.Drawing.Point(288, 80)
        Me.nud_EarBrutto.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_EarBrutto.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nud_EarBrutto.Name = "nud_EarBrutto"
        Me.nud_EarBrutto.Size = New System.Drawing.Size(120, 20)
        Me.nud_EarBrutto.TabIndex = 6
        Me.nud_EarBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_EarBrutto.UseWaitCursor = True
        'chk_AfaRogzitesKovetkezoTetelre
        Me.chk_AfaRogzitesKovetkezoTetelre.AutoSize = True
        Me.chk_AfaRogzitesKovetkezoTetelre.Location = New System.Drawing.Point(152, 104)
        Me.chk_AfaRogzitesKovetkezoTetelre.Name = "chk_AfaRogzitesKovetkezoTetelre"
        Me.chk_AfaRogzitesKovetkezoTetelre.Size = New System.Drawing.Size(110, 17)
        Me.chk_AfaRogzitesKovetkezoTetelre.TabIndex = 10
        Me.chk_AfaRogzitesKovetkezoTetelre.TabStop = False
        Me.chk_AfaRogzitesKovetkezoTetelre.Text = "Következő tétel is"
        Me.ToolTip1.SetToolTip(Me.chk_AfaRogzitesKovetkezoTetelre, "A következő tétel ÁFA kulcs is ez legyen.")
        Me.chk_AfaRogzitesKovetkezoTetelre.UseVisualStyleBackColor = True
        Me.chk_AfaRogzitesKovetkezoTetelre.UseWaitCursor = True
        'lbl_AfaNeve
        Me.lbl_AfaNeve.AutoSize = True
        Me.lbl_AfaNeve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_AfaNeve.Location = New System.Drawing.Point(152, 64)
        Me.lbl_AfaNeve.Name = "lbl_AfaNeve"
        Me.lbl_AfaNeve.Size = New System.Drawing.Size(66, 13)
        Me.lbl_AfaNeve.TabIndex = 3
        Me.lbl_AfaNeve.Text = "ÁFA neve:"
        Me.lbl_AfaNeve.UseWaitCursor = True
        'nud_EarNetto
        Me.nud_EarNetto.Location = New System.Drawing.Point(16, 80)
        Me.nud_EarNetto.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_EarNetto.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nud_EarNetto.Name = "nud_EarNetto"
        Me.nud_EarNetto.Size = New System.Drawing.Size(120, 20)
        Me.nud_EarNetto.TabIndex = 2
        Me.nud_EarNetto.UseWaitCursor = True
        'cmb_AFA
        Me.cmb_AFA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AFA.FormattingEnabled = True
        Me.cmb_AFA.Location = New System.Drawing.Point(152, 80)
        Me.cmb_AFA.Name = "cmb_AFA"
        Me.cmb_AFA.Size = New System.Drawing.Size(120, 21)
        Me.cmb_AFA.TabIndex = 4
        Me.cmb_AFA.UseWaitCursor = True
        'nud_Kedvezmeny
        Me.nud_Kedvezmeny.Location = New System.Drawing.Point(16, 32)
        Me.nud_Kedvezmeny.Name = "nud_Kedvezmeny"
        Me.nud_Kedvezmeny.Size = New System.Drawing.Size(120, 20)
        Me.nud_Kedvezmeny.TabIndex = 0
        Me.nud_Kedvezmeny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Kedvezmeny.UseWaitCursor = True
        'GroupBox1
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_ArfolyamBeviteliMezo1)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmb_FokonyviSzam)
        Me.GroupBox1.Controls.Add(Me.Usrcmb_Tetel)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.nud_EladasiArBruttoTorzsben)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lbl_Arkategoria)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiArBruttoTorzsben)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nud_BeszerzesiArNettoTorzsben)
        Me.GroupBox1.Controls.Add(Me.lnk_Arak)
        Me.GroupBox1.Controls.Add(Me.nud_EladasiArNettoTorzsben)
        Me.GroupBox1.Controls.Add(Me.lnk_Keszlet)
        Me.GroupBox1.Controls.Add(Me.cmb_tetelEsSzolgaltatasCsoport)
        Me.GroupBox1.Controls.Add(Me.lbl_TetelEsSzolgaltatasCsoport)
        Me.GroupBox1.Controls.Add(Me.lbl_Raktarneve)
        Me.GroupBox1.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox1.Controls.Add(Me.txt_PenznemtetelTorzsben)
        Me.GroupBox1.Controls.Add(Me.chk_RaktarNeVonjaLe)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 216)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tétel kiválasztása:"
        Me.GroupBox1.UseWaitCursor = True
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(496, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Főkönyvi szám:"
        Me.Label15.UseWaitCursor = True
        'cmb_FokonyviSzam
        Me.cmb_FokonyviSzam.FormattingEnabled = True
        Me.cmb_FokonyviSzam.Location = New System.Drawing.Point(496, 88)
        Me.cmb_FokonyviSzam.Name = "cmb_FokonyviSzam"
        Me.cmb_FokonyviSzam.Size = New System.Drawing.Size(136, 21)
        Me.cmb_FokonyviSzam.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmb_FokonyviSzam, "Lekérdezésekhez, összesítésekhez használható adat.")
        Me.cmb_FokonyviSzam.UseWaitCursor = True
        'Usrcmb_Tetel
        Me.Usrcmb_Tetel.Caption = "Kiválaszt:"
        Me.Usrcmb_Tetel.FelvitelMegengedett = True
        Me.Usrcmb_Tetel.Kotelezo = False
        Me.Usrcmb_Tetel.Location = New System.Drawing.Point(24, 72)
        Me.Usrcmb_Tetel.ModositasMegengedett = False
        Me.Usrcmb_Tetel.Name = "Usrcmb_Tetel"
        Me.Usrcmb_Tetel.SelectedValue = 0
        Me.Usrcmb_Tetel.Size = New System.Drawing.Size(456, 40)
        Me.Usrcmb_Tetel.TabIndex = 1
        Me.Usrcmb_Tetel.UseWaitCursor = True
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(160, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Eladási ár bruttó:"
        Me.Label12.UseWaitCursor = True
        'nud_EladasiArBruttoTorzsben
        Me.nud_EladasiArBruttoTorzsben.DecimalPlaces = 2
        Me.nud_EladasiArBruttoTorzsben.Location = New System.Drawing.Point(160, 184)
        Me.nud_EladasiArBruttoTorzsben.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_EladasiArBruttoTorzsben.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_EladasiArBruttoTorzsben.Name = "nud_EladasiArBruttoTorzsben"
        Me.nud_EladasiArBruttoTorzsben.ReadOnly = True
        Me.nud_EladasiArBruttoTorzsben.Size = New System.Drawing.Size(120, 20)
        Me.nud_EladasiArBruttoTorzsben.TabIndex = 30
        Me.nud_EladasiArBruttoTorzsben.TabStop = False
        Me.nud_EladasiArBruttoTorzsben.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_EladasiArBruttoTorzsben, "Törzsben vagy árkategóriához beállított listaár.")
        Me.nud_EladasiArBruttoTorzsben.UseWaitCursor = True
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Eladási ár nettó:"
        Me.Label7.UseWaitCursor = True
        'lbl_Arkategoria
        Me.lbl_Arkategoria.AutoSize = True
        Me.lbl_Arkategoria.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Arkategoria.Location = New System.Drawing.Point(24, 120)
        Me.lbl_Arkategoria.Name = "lbl_Arkategoria"
        Me.lbl_Arkategoria.Size = New System.Drawing.Size(99, 13)
        Me.lbl_Arkategoria.TabIndex = 5
        Me.lbl_Arkategoria.Text = "Beszerzési ár nettó:"
        Me.lbl_Arkategoria.UseWaitCursor = True
        'nud_BeszerzesiArBruttoTorzsben
        Me.nud_BeszerzesiArBruttoTorzsben.DecimalPlaces = 2
        Me.nud_BeszerzesiArBruttoTorzsben.Location = New System.Drawing.Point(160, 136)
        Me.nud_BeszerzesiArBruttoTorzsben.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_BeszerzesiArBruttoTorzsben.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_BeszerzesiArBruttoTorzsben.Name = "nud_BeszerzesiArBruttoTorzsben"
        Me.nud_BeszerzesiArBruttoTorzsben.ReadOnly = True
        Me.nud_BeszerzesiArBruttoTorzsben.Size = New System.Drawing.Size(120, 20)
        Me.nud_BeszerzesiArBruttoTorzsben.TabIndex = 2
        Me.nud_BeszerzesiArBruttoTorzsben.TabStop = False
        Me.nud_BeszerzesiArBruttoTorzsben.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_BeszerzesiArBruttoTorzsben, "Törzsben vagy árkategóriához beállított listaár.")
        Me.nud_BeszerzesiArBruttoTorzsben.UseWaitCursor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(160, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Beszerzési ár bruttó:"
        Me.Label4.UseWaitCursor = True
        'nud_BeszerzesiArNettoTorzsben
        Me.nud_BeszerzesiArNettoTorzsben.DecimalPlaces = 2
        Me.nud_BeszerzesiArNettoTorzsben.Location = New System.Drawing.Point(24, 136)
        Me.nud_BeszerzesiArNettoTorzsben.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_BeszerzesiArNettoTorzsben.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_BeszerzesiArNettoTorzsben.Name = "nud_BeszerzesiArNettoTorzsben"
        Me.nud_BeszerzesiArNettoTorzsben.ReadOnly = True
        Me.nud_BeszerzesiArNettoTorzsben.Size = New System.Drawing.Size(120, 20)
        Me.nud_BeszerzesiArNettoTorzsben.TabIndex = 27
        Me.nud_BeszerzesiArNettoTorzsben.TabStop = False
        Me.nud_BeszerzesiArNettoTorzsben.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_BeszerzesiArNettoTorzsben, "Törzsben beállított beszerzési ár.")
        Me.nud_BeszerzesiArNettoTorzsben.UseWaitCursor = True
        'lnk_Arak
        Me.lnk_Arak.AutoSize = True
        Me.lnk_Arak.Location = New System.Drawing.Point(296, 184)
        Me.lnk_Arak.Name = "lnk_Arak"
        Me.lnk_Arak.Size = New System.Drawing.Size(29, 13)
        Me.lnk_Arak.TabIndex = 26
        Me.lnk_Arak.TabStop = True
        Me.lnk_Arak.Text = "Árak"
        Me.ToolTip1.SetToolTip(Me.lnk_Arak, "Tételhez tartozó árak karbantartása.")
        Me.lnk_Arak.UseWaitCursor = True
        'nud_EladasiArNettoTorzsben
        Me.nud_EladasiArNettoTorzsben.DecimalPlaces = 2
        Me.nud_EladasiArNettoTorzsben.Location = New System.Drawing.Point(24, 184)
        Me.nud_EladasiArNettoTorzsben.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_EladasiArNettoTorzsben.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_EladasiArNettoTorzsben.Name = "nud_EladasiArNettoTorzsben"
        Me.nud_EladasiArNettoTorzsben.ReadOnly = True
        Me.nud_EladasiArNettoTorzsben.Size = New System.Drawing.Size(120, 20)
        Me.nud_EladasiArNettoTorzsben.TabIndex = 29
        Me.nud_EladasiArNettoTorzsben.TabStop = False
        Me.nud_EladasiArNettoTorzsben.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_EladasiArNettoTorzsben, "Törzsben vagy árkategóriához beállított nettó listaár.")
        Me.nud_EladasiArNettoTorzsben.UseWaitCursor = True
        'lnk_Keszlet
        Me.lnk_Keszlet.Location = New System.Drawing.Point(496, 160)
        Me.lnk_Keszlet.Name = "lnk_Keszlet"
        Me.lnk_Keszlet.Size = New System.Drawing.Size(137, 16)
        Me.lnk_Keszlet.TabIndex = 25
        Me.lnk_Keszlet.TabStop = True
        Me.lnk_Keszlet.Text = "Készlet"
        Me.lnk_Keszlet.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_Keszlet, "Készlet adatok lekérdezése.")
        Me.lnk_Keszlet.UseWaitCursor = True
        'cmb_tetelEsSzolgaltatasCsoport
        Me.cmb_tetelEsSzolgaltatasCsoport.FormattingEnabled = True
        Me.cmb_tetelEsSzolgaltatasCsoport.Location = New System.Drawing.Point(24, 40)
        Me.cmb_tetelEsSzolgaltatasCsoport.Name = "cmb_tetelEsSzolgaltatasCsoport"
        Me.cmb_tetelEsSzolgaltatasCsoport.Size = New System.Drawing.Size(456, 21)
        Me.cmb_tetelEsSzolgaltatasCsoport.TabIndex = 0
        Me.cmb_tetelEsSzolgaltatasCsoport.UseWaitCursor = True
        'lbl_TetelEsSzolgaltatasCsoport
        Me.lbl_TetelEsSzolgaltatasCsoport.AutoSize = True
        Me.lbl_TetelEsSzolgaltatasCsoport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TetelEsSzolgaltatasCsoport.Location = New System.Drawing.Point(24, 24)
        Me.lbl_TetelEsSzolgaltatasCsoport.Name = "lbl_TetelEsSzolgaltatasCsoport"
        Me.lbl_TetelEsSzolgaltatasCsoport.Size = New System.Drawing.Size(174, 13)
        Me.lbl_TetelEsSzolgaltatasCsoport.TabIndex = 24
        Me.lbl_TetelEsSzolgaltatasCsoport.Text = "Tétel és szolgáltatás csoport:"
        Me.lbl_TetelEsSzolgaltatasCsoport.UseWaitCursor = True
        'lbl_Raktarneve
        Me.lbl_Raktarneve.AutoSize = True
        Me.lbl_Raktarneve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Raktarneve.Location = New System.Drawing.Point(496, 120)
        Me.lbl_Raktarneve.Name = "lbl_Raktarneve"
        Me.lbl_Raktarneve.Size = New System.Drawing.Size(49, 13)
        Me.lbl_Raktarneve.TabIndex = 22
        Me.lbl_Raktarneve.Text = "Raktár:"
        Me.lbl_Raktarneve.UseWaitCursor = True
        'cmb_Raktar
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(496, 136)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Raktar.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cmb_Raktar, "Raktár kiválasztása ahonnét a tételeket le kell vonni.")
        Me.cmb_Raktar.UseWaitCursor = True
        'txt_PenznemtetelTorzsben
        Me.txt_PenznemtetelTorzsben.Location = New System.Drawing.Point(296, 136)
        Me.txt_PenznemtetelTorzsben.Name = "txt_PenznemtetelTorzsben"
        Me.txt_PenznemtetelTorzsben.ReadOnly = True
        Me.txt_PenznemtetelTorzsben.Size = New System.Drawing.Size(40, 20)
        Me.txt_PenznemtetelTorzsben.TabIndex = 3
        Me.txt_PenznemtetelTorzsben.TabStop = False
        Me.txt_PenznemtetelTorzsben.UseWaitCursor = True
        'chk_RaktarNeVonjaLe
        Me.chk_RaktarNeVonjaLe.AutoSize = True
        Me.chk_RaktarNeVonjaLe.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_RaktarNeVonjaLe.Location = New System.Drawing.Point(544, 120)
        Me.chk_RaktarNeVonjaLe.Name = "chk_RaktarNeVonjaLe"
        Me.chk_RaktarNeVonjaLe.Size = New System.Drawing.Size(87, 17)
        Me.chk_RaktarNeVonjaLe.TabIndex = 23
        Me.chk_RaktarNeVonjaLe.Text = "Ne készletről"
        Me.ToolTip1.SetToolTip(Me.chk_RaktarNeVonjaLe, "Ezt a tételt ne vonja le a készletről.")
        Me.chk_RaktarNeVonjaLe.UseVisualStyleBackColor = True
        Me.chk_RaktarNeVonjaLe.UseWaitCursor = True
        'tp_beerKezettTetelekFoglalasba
        Me.tp_beerKezettTetelekFoglalasba.Controls.Add(Me.grp_FoglalasbaTesz)
        Me.tp_beerKezettTetelekFoglalasba.Controls.Add(Me.cmd_FoglalasbaKirendelesbol)
        Me.tp_beerKezettTetelekFoglalasba.Controls.Add(Me.GroupBox3)
        Me.tp_beerKezettTetelekFoglalasba.ImageIndex = 1
        Me.tp_beerKezettTetelekFoglalasba.Location = New System.Drawing.Point(4, 23)
        Me.tp_beerKezettTetelekFoglalasba.Name = "tp_beerKezettTetelekFoglalasba"
        Me.tp_beerKezettTetelekFoglalasba.Size = New System.Drawing.Size(683, 579)
        Me.tp_beerKezettTetelekFoglalasba.TabIndex = 1
        Me.tp_beerKezettTetelekFoglalasba.Text = "Foglalásba"
        Me.tp_beerKezettTetelekFoglalasba.UseVisualStyleBackColor = True
        Me.tp_beerKezettTetelekFoglalasba.UseWaitCursor = True
        'grp_FoglalasbaTesz
        Me.grp_FoglalasbaTesz.Controls.Add(Me.Panel1)
        Me.grp_FoglalasbaTesz.Location = New System.Drawing.Point(16, 16)
        Me.grp_FoglalasbaTesz.Name = "grp_FoglalasbaTesz"
        Me.grp_FoglalasbaTesz.Size = New System.Drawing.Size(656, 208)
        Me.grp_FoglalasbaTesz.TabIndex = 1
        Me.grp_FoglalasbaTesz.TabStop = False
        Me.grp_FoglalasbaTesz.Text = "Foglalásba tesz"
        Me.grp_FoglalasbaTesz.UseWaitCursor = True
        'Panel1
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.dtp_FoglalasEddig)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.nud_FoglalasraSumMennyiseg)
        Me.Panel1.Controls.Add(Me.nud_Foglalasba_Mennyiseg_5)
        Me.Panel1.Controls.Add(Me.rdo_Foglalasba_5)
        Me.Panel1.Controls.Add(Me.Usrcmb_Foglalasba_Ugyfel_5)
        Me.Panel1.Controls.Add(Me.Usrcmb_Foglalasba_Ugyfel_4)
        Me.Panel1.Controls.Add(Me.rdo_Foglalasba_4)
        Me.Panel1.Controls.Add(Me.nud_Foglalasba_Mennyiseg_4)
        Me.Panel1.Controls.Add(Me.Usrcmb_Foglalasba_Ugyfel_3)
        Me.Panel1.Controls.Add(Me.rdo_Foglalasba_3)
        Me.Panel1.Controls.Add(Me.nud_Foglalasba_Mennyiseg_3)
        Me.Panel1.Controls.Add(Me.Usrcmb_Foglalasba_Ugyfel_2)
        Me.Panel1.Controls.Add(Me.rdo_Foglalasba_2)
        Me.Panel1.Controls.Add(Me.nud_Foglalasba_Mennyiseg_2)
        Me.Panel1.Controls.Add(Me.Usrcmb_Foglalasba_Ugyfel_1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.rdo_Foglalasba_1)
        Me.Panel1.Controls.Add(Me.nud_Foglalasba_Mennyiseg_1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 189)
        Me.Panel1.TabIndex = 8
        Me.Panel1.UseWaitCursor = True
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Foglalás eddig:"
        Me.Label14.UseWaitCursor = True
        'dtp_FoglalasEddig
        Me.dtp_FoglalasEddig.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_FoglalasEddig.Location = New System.Drawing.Point(8, 40)
        Me.dtp_FoglalasEddig.Name = "dtp_FoglalasEddig"
        Me.dtp_FoglalasEddig.Size = New System.Drawing.Size(144, 20)
        Me.dtp_FoglalasEddig.TabIndex = 18
        Me.dtp_FoglalasEddig.UseWaitCursor = True
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(423, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.UseWaitCursor = True
        'nud_FoglalasraSumMennyiseg
        Me.nud_FoglalasraSumMennyiseg.Enabled = False
        Me.nud_FoglalasraSumMennyiseg.Location = New System.Drawing.Point(440, 40)
        Me.nud_FoglalasraSumMennyiseg.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_FoglalasraSumMennyiseg.Name = "nud_FoglalasraSumMennyiseg"
        Me.nud_FoglalasraSumMennyiseg.ReadOnly = True
        Me.nud_FoglalasraSumMennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_FoglalasraSumMennyiseg.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.nud_FoglalasraSumMennyiseg, "Összesen foglalásra szánt mennyiség.")
        Me.nud_FoglalasraSumMennyiseg.UseWaitCursor = True
        'nud_Foglalasba_Mennyiseg_5
        Me.nud_Foglalasba_Mennyiseg_5.Enabled = False
        Me.nud_Foglalasba_Mennyiseg_5.Location = New System.Drawing.Point(440, 269)
        Me.nud_Foglalasba_Mennyiseg_5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_Foglalasba_Mennyiseg_5.Name = "nud_Foglalasba_Mennyiseg_5"
        Me.nud_Foglalasba_Mennyiseg_5.Size = New System.Drawing.Size(120, 20)
        Me.nud_Foglalasba_Mennyiseg_5.TabIndex = 15
        Me.nud_Foglalasba_Mennyiseg_5.UseWaitCursor = True
        'rdo_Foglalasba_5
        Me.rdo_Foglalasba_5.AutoSize = True
        Me.rdo_Foglalasba_5.Location = New System.Drawing.Point(8, 272)
        Me.rdo_Foglalasba_5.Name = "rdo_Foglalasba_5"
        Me.rdo_Foglalasba_5.Size = New System.Drawing.Size(14, 13)
        Me.rdo_Foglalasba_5.TabIndex = 14
        Me.rdo_Foglalasba_5.UseVisualStyleBackColor = True
        Me.rdo_Foglalasba_5.UseWaitCursor = True
        'Usrcmb_Foglalasba_Ugyfel_5
        Me.Usrcmb_Foglalasba_Ugyfel_5.Caption = "Kiválaszt:"
        Me.Usrcmb_Foglalasba_Ugyfel_5.Enabled = False
        Me.Usrcmb_Foglalasba_Ugyfel_5.FelvitelMegengedett = True
        Me.Usrcmb_Foglalasba_Ugyfel_5.Kotelezo = False
        Me.Usrcmb_Foglalasba_Ugyfel_5.Location = New System.Drawing.Point(24, 253)
        Me.Usrcmb_Foglalasba_Ugyfel_5.ModositasMegengedett = False
        Me.Usrcmb_Foglalasba_Ugyfel_5.Name = "Usrcmb_Foglalasba_Ugyfel_5"
        Me.Usrcmb_Foglalasba_Ugyfel_5.SelectedValue = 0
        Me.Usrcmb_Foglalasba_Ugyfel_5.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Foglalasba_Ugyfel_5.TabIndex = 13
        Me.Usrcmb_Foglalasba_Ugyfel_5.UseWaitCursor = True
        'Usrcmb_Foglalasba_Ugyfel_4
        Me.Usrcmb_Foglalasba_Ugyfel_4.Caption = "Kiválaszt:"
        Me.Usrcmb_Foglalasba_Ugyfel_4.Enabled = False
        Me.Usrcmb_Foglalasba_Ugyfel_4.FelvitelMegengedett = True
        Me.Usrcmb_Foglalasba_Ugyfel_4.Kotelezo = False
        Me.Usrcmb_Foglalasba_Ugyfel_4.Location = New System.Drawing.Point(24, 204)
        Me.Usrcmb_Foglalasba_Ugyfel_4.ModositasMegengedett = False
        Me.Usrcmb_Foglalasba_Ugyfel_4.Name = "Usrcmb_Foglalasba_Ugyfel_4"
        Me.Usrcmb_Foglalasba_Ugyfel_4.SelectedValue = 0
        Me.Usrcmb_Foglalasba_Ugyfel_4.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Foglalasba_Ugyfel_4.TabIndex = 10
        Me.Usrcmb_Foglalasba_Ugyfel_4.UseWaitCursor = True
        'rdo_Foglalasba_4
        Me.rdo_Foglalasba_4.AutoSize = True
        Me.rdo_Foglalasba_4.Location = New System.Drawing.Point(7, 223)
        Me.rdo_Foglalasba_4.Name = "rdo_Foglalasba_4"
        Me.rdo_Foglalasba_4.Size = New System.Drawing.Size(14, 13)
        Me.rdo_Foglalasba_4.TabIndex = 11
        Me.rdo_Foglalasba_4.UseVisualStyleBackColor = True
        Me.rdo_Foglalasba_4.UseWaitCursor = True
        'nud_Foglalasba_Mennyiseg_4
        Me.nud_Foglalasba_Mennyiseg_4.Enabled = False
        Me.nud_Foglalasba_Mennyiseg_4.Location = New System.Drawing.Point(440, 220)
        Me.nud_Foglalasba_Mennyiseg_4.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_Foglalasba_Mennyiseg_4.Name = "nud_Foglalasba_Mennyiseg_4"
        Me.nud_Foglalasba_Mennyiseg_4.Size = New System.Drawing.Size(120, 20)
        Me.nud_Foglalasba_Mennyiseg_4.TabIndex = 12
        Me.nud_Foglalasba_Mennyiseg_4.UseWaitCursor = True
        'Usrcmb_Foglalasba_Ugyfel_3
        Me.Usrcmb_Foglalasba_Ugyfel_3.Caption = "Kiválaszt:"
        Me.Usrcmb_Foglalasba_Ugyfel_3.Enabled = False
        Me.Usrcmb_Foglalasba_Ugyfel_3.FelvitelMegengedett = True
        Me.Usrcmb_Foglalasba_Ugyfel_3.Kotelezo = False
        Me.Usrcmb_Foglalasba_Ugyfel_3.Location = New System.Drawing.Point(24, 160)
        Me.Usrcmb_Foglalasba_Ugyfel_3.ModositasMegengedett = False
        Me.Usrcmb_Foglalasba_Ugyfel_3.Name = "Usrcmb_Foglalasba_Ugyfel_3"
        Me.Usrcmb_Foglalasba_Ugyfel_3.SelectedValue = 0
        Me.Usrcmb_Foglalasba_Ugyfel_3.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Foglalasba_Ugyfel_3.TabIndex = 7
        Me.Usrcmb_Foglalasba_Ugyfel_3.UseWaitCursor = True
        'rdo_Foglalasba_3
        Me.rdo_Foglalasba_3.AutoSize = True
        Me.rdo_Foglalasba_3.Location = New System.Drawing.Point(7, 179)
        Me.rdo_Foglalasba_3.Name = "rdo_Foglalasba_3"
        Me.rdo_Foglalasba_3.Size = New System.Drawing.Size(14, 13)
        Me.rdo_Foglalasba_3.TabIndex = 8
        Me.rdo_Foglalasba_3.UseVisualStyleBackColor = True
        Me.rdo_Foglalasba_3.UseWaitCursor = True
        'nud_Foglalasba_Mennyiseg_3
        Me.nud_Foglalasba_Mennyiseg_3.Enabled = False
        Me.nud_Foglalasba_Mennyiseg_3.Location = New System.Drawing.Point(440, 176)
        Me.nud_Foglalasba_Mennyiseg_3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_Foglalasba_Mennyiseg_3.Name = "nud_Foglalasba_Mennyiseg_3"
        Me.nud_Foglalasba_Mennyiseg_3.Size = New System.Drawing.Size(120, 20)
        Me.nud_Foglalasba_Mennyiseg_3.TabIndex = 9
        Me.nud_Foglalasba_Mennyiseg_3.UseWaitCursor = True
        'Usrcmb_Foglalasba_Ugyfel_2
        Me.Usrcmb_Foglalasba_Ugyfel_2.Caption = "Kiválaszt:"
        Me.Usrcmb_Foglalasba_Ugyfel_2.Enabled = False
        Me.Usrcmb_Foglalasba_Ugyfel_2.FelvitelMegengedett = True
        Me.Usrcmb_Foglalasba_Ugyfel_2.Kotelezo = False
        Me.Usrcmb_Foglalasba_Ugyfel_2.Location = New System.Drawing.Point(24, 112)
        Me.Usrcmb_Foglalasba_Ugyfel_2.ModositasMegengedett = False
        Me.Usrcmb_Foglalasba_Ugyfel_2.Name = "Usrcmb_Foglalasba_Ugyfel_2"
        Me.Usrcmb_Foglalasba_Ugyfel_2.SelectedValue = 0
        Me.Usrcmb_Foglalasba_Ugyfel_2.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Foglalasba_Ugyfel_2.TabIndex = 4
        Me.Usrcmb_Foglalasba_Ugyfel_2.UseWaitCursor = True
        'rdo_Foglalasba_2
        Me.rdo_Foglalasba_2.AutoSize = True
        Me.rdo_Foglalasba_2.Location = New System.Drawing.Point(7, 131)
        Me.rdo_Foglalasba_2.Name = "rdo_Foglalasba_2"
        Me.rdo_Foglalasba_2.Size = New System.Drawing.Size(14, 13)
        Me.rdo_Foglalasba_2.TabIndex = 5
        Me.rdo_Foglalasba_2.UseVisualStyleBackColor = True
        Me.rdo_Foglalasba_2.UseWaitCursor = True
        'nud_Foglalasba_Mennyiseg_2
        Me.nud_Foglalasba_Mennyiseg_2.Enabled = False
        Me.nud_Foglalasba_Mennyiseg_2.Location = New System.Drawing.Point(440, 128)
        Me.nud_Foglalasba_Mennyiseg_2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_Foglalasba_Mennyiseg_2.Name = "nud_Foglalasba_Mennyiseg_2"
        Me.nud_Foglalasba_Mennyiseg_2.Size = New System.Drawing.Size(120, 20)
        Me.nud_Foglalasba_Mennyiseg_2.TabIndex = 6
        Me.nud_Foglalasba_Mennyiseg_2.UseWaitCursor = True
        'Usrcmb_Foglalasba_Ugyfel_1
        Me.Usrcmb_Foglalasba_Ugyfel_1.Caption = "Kiválaszt:"
        Me.Usrcmb_Foglalasba_Ugyfel_1.Enabled = False
        Me.Usrcmb_Foglalasba_Ugyfel_1.FelvitelMegengedett = True
        Me.Usrcmb_Foglalasba_Ugyfel_1.Kotelezo = False
        Me.Usrcmb_Foglalasba_Ugyfel_1.Location = New System.Drawing.Point(24, 64)
        Me.Usrcmb_Foglalasba_Ugyfel_1.ModositasMegengedett = False
        Me.Usrcmb_Foglalasba_Ugyfel_1.Name = "Usrcmb_Foglalasba_Ugyfel_1"
        Me.Usrcmb_Foglalasba_Ugyfel_1.SelectedValue = 0
        Me.Usrcmb_Foglalasba_Ugyfel_1.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Foglalasba_Ugyfel_1.TabIndex = 0
        Me.Usrcmb_Foglalasba_Ugyfel_1.UseWaitCursor = True
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(440, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Mennyiség:"
        Me.Label13.UseWaitCursor = True
        'rdo_Foglalasba_1
        Me.rdo_Foglalasba_1.AutoSize = True
        Me.rdo_Foglalasba_1.Location = New System.Drawing.Point(7, 83)
        Me.rdo_Foglalasba_1.Name = "rdo_Foglalasba_1"
        Me.rdo_Foglalasba_1.Size = New System.Drawing.Size(14, 13)
        Me.rdo_Foglalasba_1.TabIndex = 1
        Me.rdo_Foglalasba_1.UseVisualStyleBackColor = True
        Me.rdo_Foglalasba_1.UseWaitCursor = True
        'nud_Foglalasba_Mennyiseg_1
        Me.nud_Foglalasba_Mennyiseg_1.Enabled = False
        Me.nud_Foglalasba_Mennyiseg_1.Location = New System.Drawing.Point(440, 80)
        Me.nud_Foglalasba_Mennyiseg_1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nud_Foglalasba_Mennyiseg_1.Name = "nud_Foglalasba_Mennyiseg_1"
        Me.nud_Foglalasba_Mennyiseg_1.Size = New System.Drawing.Size(120, 20)
        Me.nud_Foglalasba_Mennyiseg_1.TabIndex = 2
        Me.nud_Foglalasba_Mennyiseg_1.UseWaitCursor = True
        'cmd_FoglalasbaKirendelesbol
        Me.cmd_FoglalasbaKirendelesbol.Image = CType(resources.GetObject("cmd_FoglalasbaKirendelesbol.Image"), System.Drawing.Image)
        Me.cmd_FoglalasbaKirendelesbol.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_FoglalasbaKirendelesbol.Location = New System.Drawing.Point(16, 232)
        Me.cmd_FoglalasbaKirendelesbol.Name = "cmd_FoglalasbaKirendelesbol"
        Me.cmd_FoglalasbaKirendelesbol.Size = New System.Drawing.Size(192, 39)
        Me.cmd_FoglalasbaKirendelesbol.TabIndex = 2
        Me.cmd_FoglalasbaKirendelesbol.Text = "Kimenő rendelésből foglalásba"
        Me.cmd_FoglalasbaKirendelesbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_FoglalasbaKirendelesbol, "A lenti táblázat aktuális sora alapján foglalásba tesz.")
        Me.cmd_FoglalasbaKirendelesbol.UseVisualStyleBackColor = True
        Me.cmd_FoglalasbaKirendelesbol.UseWaitCursor = True
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.chk_Foglalas_OsszesKirendeltetel)
        Me.GroupBox3.Controls.Add(Me.UsrGrd_Kimenorendelesek)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 280)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(656, 208)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kimenő rendelések ügyfélre"
        Me.GroupBox3.UseWaitCursor = True
        'chk_Foglalas_OsszesKirendeltetel
        Me.chk_Foglalas_OsszesKirendeltetel.AutoSize = True
        Me.chk_Foglalas_OsszesKirendeltetel.Location = New System.Drawing.Point(8, 24)
        Me.chk_Foglalas_OsszesKirendeltetel.Name = "chk_Foglalas_OsszesKirendeltetel"
        Me.chk_Foglalas_OsszesKirendeltetel.Size = New System.Drawing.Size(240, 17)
        Me.chk_Foglalas_OsszesKirendeltetel.TabIndex = 1
        Me.chk_Foglalas_OsszesKirendeltetel.Text = "Összes, eltérő cikkszámú tétel is jelenjen meg"
        Me.chk_Foglalas_OsszesKirendeltetel.UseVisualStyleBackColor = True
        Me.chk_Foglalas_OsszesKirendeltetel.UseWaitCursor = True
        'UsrGrd_Kimenorendelesek
        Me.UsrGrd_Kimenorendelesek.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Kimenorendelesek.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UsrGrd_Kimenorendelesek.Location = New System.Drawing.Point(3, 48)
        Me.UsrGrd_Kimenorendelesek.Name = "UsrGrd_Kimenorendelesek"
        Me.UsrGrd_Kimenorendelesek.Size = New System.Drawing.Size(650, 157)
        Me.UsrGrd_Kimenorendelesek.TabIndex = 0
        Me.UsrGrd_Kimenorendelesek.TorlesMegengedett = False
        Me.UsrGrd_Kimenorendelesek.UseWaitCursor = True
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Cube_16.png")
        Me.ImageList1.Images.SetKeyName(1, "Pinned_16.png")
        'txt_Penznem_Ertek
        Me.txt_Penznem_Ertek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_Penznem_Ertek.Location = New System.Drawing.Point(376, 663)
        Me.txt_Penznem_Ertek.Name = "txt_Penznem_Ertek"
        Me.txt_Penznem_Ertek.ReadOnly = True
        Me.txt_Penznem_Ertek.Size = New System.Drawing.Size(40, 20)
        Me.txt_Penznem_Ertek.TabIndex = 22
        Me.txt_Penznem_Ertek.TabStop = False
        Me.txt_Penznem_Ertek.UseWaitCursor = True
        'nud_OsszBruttoErtek
        Me.nud_OsszBruttoErtek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_OsszBruttoErtek.Location = New System.Drawing.Point(256, 663)
        Me.nud_OsszBruttoErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszBruttoErtek.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nud_OsszBruttoErtek.Name = "nud_OsszBruttoErtek"
        Me.nud_OsszBruttoErtek.ReadOnly = True
        Me.nud_OsszBruttoErtek.Size = New System.Drawing.Size(104, 20)
        Me.nud_OsszBruttoErtek.TabIndex = 10
        Me.nud_OsszBruttoErtek.TabStop = False
        Me.nud_OsszBruttoErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_OsszBruttoErtek.UseWaitCursor = True
        'Label11
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(256, 647)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Bruttó érték:"
        Me.Label11.UseWaitCursor = True
        'nud_OsszAfaErtek
        Me.nud_OsszAfaErtek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_OsszAfaErtek.Location = New System.Drawing.Point(136, 663)
        Me.nud_OsszAfaErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszAfaErtek.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nud_OsszAfaErtek.Name = "nud_OsszAfaErtek"
        Me.nud_OsszAfaErtek.ReadOnly = True
        Me.nud_OsszAfaErtek.Size = New System.Drawing.Size(104, 20)
        Me.nud_OsszAfaErtek.TabIndex = 9
        Me.nud_OsszAfaErtek.TabStop = False
        Me.nud_OsszAfaErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_OsszAfaErtek.UseWaitCursor = True
        'Label10
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(136, 647)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "ÁFA értéke:"
        Me.Label10.UseWaitCursor = True
        'nud_OsszNettoErtek
        Me.nud_OsszNettoErtek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_OsszNettoErtek.Location = New System.Drawing.Point(20, 661)
        Me.nud_OsszNettoErtek.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nud_OsszNettoErtek.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nud_OsszNettoErtek.Name = "nud_OsszNettoErtek"
        Me.nud_OsszNettoErtek.ReadOnly = True
        Me.nud_OsszNettoErtek.Size = New System.Drawing.Size(100, 20)
        Me.nud_OsszNettoErtek.TabIndex = 8
        Me.nud_OsszNettoErtek.TabStop = False
        Me.nud_OsszNettoErtek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_OsszNettoErtek.UseWaitCursor = True
        'Label9
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 645)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Nettó érték:"
        Me.Label9.UseWaitCursor = True
        'Label3
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(439, 685)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.UseWaitCursor = True
        'lbl_Rendben
        Me.lbl_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Rendben.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Rendben.ForeColor = System.Drawing.Color.Green
        Me.lbl_Rendben.Location = New System.Drawing.Point(575, 685)
        Me.lbl_Rendben.Name = "lbl_Rendben"
        Me.lbl_Rendben.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Rendben.TabIndex = 32
        Me.lbl_Rendben.Text = "ENTER"
        Me.lbl_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Rendben.UseWaitCursor = True
        'cmd_Megsem
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(439, 637)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        'cmd_Rendben
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(575, 637)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.UseWaitCursor = True
        'ErrorProvider1
        Me.ErrorProvider1.ContainerControl = Me
        'err_Figyelmeztetes
        Me.err_Figyelmeztetes.ContainerControl = Me
        Me.err_Figyelmeztetes.Icon = CType(resources.GetObject("err_Figyelmeztetes.Icon"), System.Drawing.Icon)
        'tmr_Load
        Me.tmr_Load.Interval = 10
        'Usr_ArfolyamBeviteliMezo1
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda = 1R
        Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamVissza = 1R
        Me.Usr_ArfolyamBeviteliMezo1.Location = New System.Drawing.Point(344, 120)
        Me.Usr_ArfolyamBeviteliMezo1.Name = "Usr_ArfolyamBeviteliMezo1"
        Me.Usr_ArfolyamBeviteliMezo1.Size = New System.Drawing.Size(144, 48)
        Me.Usr_ArfolyamBeviteliMezo1.TabIndex = 34
        'frm_M_UjBizonylatRogzitese_TetelAdatlap
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(718, 713)
        Me.Controls.Add(Me.txt_Penznem_Ertek)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.nud_OsszBruttoErtek)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nud_OsszAfaErtek)
        Me.Controls.Add(Me.nud_OsszNettoErtek)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatRogzitese_TetelAdatlap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_M_UjBizonylatRogzitese_TetelAdatlap"
        Me.UseWaitCursor = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gtp_Egyeb.ResumeLayout(False)
        Me.pnl_GrpEgyeb.ResumeLayout(False)
        Me.pnl_GrpEgyeb.PerformLayout()
        CType(Me.pct_MennyisegiKedvezmenyElerheto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ArForrasInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EarBrutto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EarNetto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Kedvezmeny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_EladasiArBruttoTorzsben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiArBruttoTorzsben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_BeszerzesiArNettoTorzsben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_EladasiArNettoTorzsben, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tp_beerKezettTetelekFoglalasba.ResumeLayout(False)
        Me.grp_FoglalasbaTesz.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_FoglalasraSumMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Foglalasba_Mennyiseg_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Foglalasba_Mennyiseg_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Foglalasba_Mennyiseg_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Foglalasba_Mennyiseg_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Foglalasba_Mennyiseg_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nud_OsszBruttoErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OsszAfaErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OsszNettoErtek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_Figyelmeztetes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
