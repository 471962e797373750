<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Login
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Login))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmd_FelhasznaloJelszavaMutat = New System.Windows.Forms.Button()
        Me.chk_BelepesiKepernyoAtlepese = New System.Windows.Forms.CheckBox()
        Me.pct_Nyelv = New System.Windows.Forms.PictureBox()
        Me.lbl_Nyelv = New System.Windows.Forms.Label()
        Me.cmb_Nyelv = New System.Windows.Forms.ComboBox()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.chk_JegyezzeMeg = New System.Windows.Forms.CheckBox()
        Me.txt_FelhasznaloJelszava = New System.Windows.Forms.TextBox()
        Me.lbl_Jelszo = New System.Windows.Forms.Label()
        Me.txt_FelhasznaloNeve = New System.Windows.Forms.TextBox()
        Me.lbl_BejelentkezoNev = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnl_Tavoli = New System.Windows.Forms.Panel()
        Me.cmd_FelhokodMutat = New System.Windows.Forms.Button()
        Me.txt_TavoliEleresKod = New System.Windows.Forms.TextBox()
        Me.lbl_tavolikod = New System.Windows.Forms.Label()
        Me.pnl_Helyi = New System.Windows.Forms.Panel()
        Me.txt_SqlAdatbazis = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_SqlPort = New System.Windows.Forms.NumericUpDown()
        Me.lnk_EzenAGepen = New System.Windows.Forms.LinkLabel()
        Me.lbl_helyigep = New System.Windows.Forms.Label()
        Me.lnk_KapcsolataldaNozese = New System.Windows.Forms.LinkLabel()
        Me.lbl_Adatbazis = New System.Windows.Forms.Label()
        Me.txt_SqlSzerver = New System.Windows.Forms.TextBox()
        Me.rdo_Tavoli = New System.Windows.Forms.RadioButton()
        Me.rdo_Helyi = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lnk_FeliratkozasHirlevelre = New System.Windows.Forms.LinkLabel()
        Me.lnk_TobbCegKezeles = New System.Windows.Forms.LinkLabel()
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes = New System.Windows.Forms.CheckBox()
        Me.lnk_Tavsegitsegkerese = New System.Windows.Forms.LinkLabel()
        Me.lnk_UjVerzioEllenorzese = New System.Windows.Forms.LinkLabel()
        Me.grp_TobbCeg = New System.Windows.Forms.GroupBox()
        Me.lnk_TobbCeg2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnk_NemValasztokceget = New System.Windows.Forms.LinkLabel()
        Me.lst_Cegek = New System.Windows.Forms.ListBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.tmr_BringToFront = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_Kitolto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Logo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lnk_HibaNaploMegtekintese = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.pct_Nyelv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.pnl_Tavoli.SuspendLayout()
        Me.pnl_Helyi.SuspendLayout()
        CType(Me.nud_SqlPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.grp_TobbCeg.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 345)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmd_FelhasznaloJelszavaMutat)
        Me.TabPage1.Controls.Add(Me.chk_BelepesiKepernyoAtlepese)
        Me.TabPage1.Controls.Add(Me.pct_Nyelv)
        Me.TabPage1.Controls.Add(Me.lbl_Nyelv)
        Me.TabPage1.Controls.Add(Me.cmb_Nyelv)
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Controls.Add(Me.chk_JegyezzeMeg)
        Me.TabPage1.Controls.Add(Me.txt_FelhasznaloJelszava)
        Me.TabPage1.Controls.Add(Me.lbl_Jelszo)
        Me.TabPage1.Controls.Add(Me.txt_FelhasznaloNeve)
        Me.TabPage1.Controls.Add(Me.lbl_BejelentkezoNev)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(581, 319)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Felhasználó"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmd_FelhasznaloJelszavaMutat
        '
        Me.cmd_FelhasznaloJelszavaMutat.FlatAppearance.BorderSize = 0
        Me.cmd_FelhasznaloJelszavaMutat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_FelhasznaloJelszavaMutat.Image = CType(resources.GetObject("cmd_FelhasznaloJelszavaMutat.Image"), System.Drawing.Image)
        Me.cmd_FelhasznaloJelszavaMutat.Location = New System.Drawing.Point(392, 88)
        Me.cmd_FelhasznaloJelszavaMutat.Name = "cmd_FelhasznaloJelszavaMutat"
        Me.cmd_FelhasznaloJelszavaMutat.Size = New System.Drawing.Size(20, 20)
        Me.cmd_FelhasznaloJelszavaMutat.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.cmd_FelhasznaloJelszavaMutat, "Jelszó mutat vagy elrejt.")
        Me.cmd_FelhasznaloJelszavaMutat.UseVisualStyleBackColor = True
        '
        'chk_BelepesiKepernyoAtlepese
        '
        Me.chk_BelepesiKepernyoAtlepese.AutoSize = True
        Me.chk_BelepesiKepernyoAtlepese.Location = New System.Drawing.Point(24, 144)
        Me.chk_BelepesiKepernyoAtlepese.Name = "chk_BelepesiKepernyoAtlepese"
        Me.chk_BelepesiKepernyoAtlepese.Size = New System.Drawing.Size(206, 17)
        Me.chk_BelepesiKepernyoAtlepese.TabIndex = 16
        Me.chk_BelepesiKepernyoAtlepese.Text = "Bejelentkezési képernyő kikapcsolása"
        Me.chk_BelepesiKepernyoAtlepese.UseVisualStyleBackColor = True
        '
        'pct_Nyelv
        '
        Me.pct_Nyelv.Location = New System.Drawing.Point(392, 184)
        Me.pct_Nyelv.Name = "pct_Nyelv"
        Me.pct_Nyelv.Size = New System.Drawing.Size(24, 19)
        Me.pct_Nyelv.TabIndex = 13
        Me.pct_Nyelv.TabStop = False
        Me.pct_Nyelv.Visible = False
        '
        'lbl_Nyelv
        '
        Me.lbl_Nyelv.AutoSize = True
        Me.lbl_Nyelv.Location = New System.Drawing.Point(24, 168)
        Me.lbl_Nyelv.Name = "lbl_Nyelv"
        Me.lbl_Nyelv.Size = New System.Drawing.Size(97, 13)
        Me.lbl_Nyelv.TabIndex = 12
        Me.lbl_Nyelv.Text = "Nyelv / languages:"
        Me.lbl_Nyelv.Visible = False
        '
        'cmb_Nyelv
        '
        Me.cmb_Nyelv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Nyelv.FormattingEnabled = True
        Me.cmb_Nyelv.Items.AddRange(New Object() {"Magyar", "English"})
        Me.cmb_Nyelv.Location = New System.Drawing.Point(24, 184)
        Me.cmb_Nyelv.Name = "cmb_Nyelv"
        Me.cmb_Nyelv.Size = New System.Drawing.Size(360, 21)
        Me.cmb_Nyelv.TabIndex = 4
        Me.cmb_Nyelv.Visible = False
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(3, 241)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(575, 75)
        Me.Usr_InfoText1.Szoveg = "Bemutató üzemmódban az alapértelmezett bejelentkező név Rendszergazda, jelszava 1" & _
    "234. Új felhasználó a Törzsadatok / Felhasználók menüpontban hozhatóak létre."
        Me.Usr_InfoText1.TabIndex = 10
        '
        'chk_JegyezzeMeg
        '
        Me.chk_JegyezzeMeg.AutoSize = True
        Me.chk_JegyezzeMeg.BackColor = System.Drawing.Color.Transparent
        Me.chk_JegyezzeMeg.Location = New System.Drawing.Point(24, 120)
        Me.chk_JegyezzeMeg.Name = "chk_JegyezzeMeg"
        Me.chk_JegyezzeMeg.Size = New System.Drawing.Size(119, 17)
        Me.chk_JegyezzeMeg.TabIndex = 2
        Me.chk_JegyezzeMeg.Text = "Jelszó megjegyzése"
        Me.chk_JegyezzeMeg.UseVisualStyleBackColor = False
        '
        'txt_FelhasznaloJelszava
        '
        Me.txt_FelhasznaloJelszava.Location = New System.Drawing.Point(24, 88)
        Me.txt_FelhasznaloJelszava.Name = "txt_FelhasznaloJelszava"
        Me.txt_FelhasznaloJelszava.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_FelhasznaloJelszava.Size = New System.Drawing.Size(360, 20)
        Me.txt_FelhasznaloJelszava.TabIndex = 1
        '
        'lbl_Jelszo
        '
        Me.lbl_Jelszo.AutoSize = True
        Me.lbl_Jelszo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Jelszo.Location = New System.Drawing.Point(24, 72)
        Me.lbl_Jelszo.Name = "lbl_Jelszo"
        Me.lbl_Jelszo.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Jelszo.TabIndex = 6
        Me.lbl_Jelszo.Text = "Jelszó:"
        '
        'txt_FelhasznaloNeve
        '
        Me.txt_FelhasznaloNeve.Location = New System.Drawing.Point(24, 40)
        Me.txt_FelhasznaloNeve.Name = "txt_FelhasznaloNeve"
        Me.txt_FelhasznaloNeve.Size = New System.Drawing.Size(360, 20)
        Me.txt_FelhasznaloNeve.TabIndex = 0
        '
        'lbl_BejelentkezoNev
        '
        Me.lbl_BejelentkezoNev.AutoSize = True
        Me.lbl_BejelentkezoNev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BejelentkezoNev.Location = New System.Drawing.Point(24, 24)
        Me.lbl_BejelentkezoNev.Name = "lbl_BejelentkezoNev"
        Me.lbl_BejelentkezoNev.Size = New System.Drawing.Size(109, 13)
        Me.lbl_BejelentkezoNev.TabIndex = 4
        Me.lbl_BejelentkezoNev.Text = "Bejelentkező név:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnl_Tavoli)
        Me.TabPage2.Controls.Add(Me.pnl_Helyi)
        Me.TabPage2.Controls.Add(Me.rdo_Tavoli)
        Me.TabPage2.Controls.Add(Me.rdo_Helyi)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(581, 319)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Adatelérés"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnl_Tavoli
        '
        Me.pnl_Tavoli.Controls.Add(Me.cmd_FelhokodMutat)
        Me.pnl_Tavoli.Controls.Add(Me.txt_TavoliEleresKod)
        Me.pnl_Tavoli.Controls.Add(Me.lbl_tavolikod)
        Me.pnl_Tavoli.Enabled = False
        Me.pnl_Tavoli.Location = New System.Drawing.Point(40, 184)
        Me.pnl_Tavoli.Name = "pnl_Tavoli"
        Me.pnl_Tavoli.Size = New System.Drawing.Size(512, 64)
        Me.pnl_Tavoli.TabIndex = 20
        '
        'cmd_FelhokodMutat
        '
        Me.cmd_FelhokodMutat.FlatAppearance.BorderSize = 0
        Me.cmd_FelhokodMutat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_FelhokodMutat.Image = CType(resources.GetObject("cmd_FelhokodMutat.Image"), System.Drawing.Image)
        Me.cmd_FelhokodMutat.Location = New System.Drawing.Point(208, 19)
        Me.cmd_FelhokodMutat.Name = "cmd_FelhokodMutat"
        Me.cmd_FelhokodMutat.Size = New System.Drawing.Size(20, 20)
        Me.cmd_FelhokodMutat.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.cmd_FelhokodMutat, "Felhőkód mutat vagy elrejt.")
        Me.cmd_FelhokodMutat.UseVisualStyleBackColor = True
        '
        'txt_TavoliEleresKod
        '
        Me.txt_TavoliEleresKod.Location = New System.Drawing.Point(0, 19)
        Me.txt_TavoliEleresKod.MaxLength = 8
        Me.txt_TavoliEleresKod.Name = "txt_TavoliEleresKod"
        Me.txt_TavoliEleresKod.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_TavoliEleresKod.Size = New System.Drawing.Size(200, 20)
        Me.txt_TavoliEleresKod.TabIndex = 21
        '
        'lbl_tavolikod
        '
        Me.lbl_tavolikod.AutoSize = True
        Me.lbl_tavolikod.Location = New System.Drawing.Point(0, 3)
        Me.lbl_tavolikod.Name = "lbl_tavolikod"
        Me.lbl_tavolikod.Size = New System.Drawing.Size(149, 13)
        Me.lbl_tavolikod.TabIndex = 20
        Me.lbl_tavolikod.Text = "Távoli elérés kódja (felhőkód):"
        '
        'pnl_Helyi
        '
        Me.pnl_Helyi.Controls.Add(Me.txt_SqlAdatbazis)
        Me.pnl_Helyi.Controls.Add(Me.Label6)
        Me.pnl_Helyi.Controls.Add(Me.nud_SqlPort)
        Me.pnl_Helyi.Controls.Add(Me.lnk_EzenAGepen)
        Me.pnl_Helyi.Controls.Add(Me.lbl_helyigep)
        Me.pnl_Helyi.Controls.Add(Me.lnk_KapcsolataldaNozese)
        Me.pnl_Helyi.Controls.Add(Me.lbl_Adatbazis)
        Me.pnl_Helyi.Controls.Add(Me.txt_SqlSzerver)
        Me.pnl_Helyi.Enabled = False
        Me.pnl_Helyi.Location = New System.Drawing.Point(40, 48)
        Me.pnl_Helyi.Name = "pnl_Helyi"
        Me.pnl_Helyi.Size = New System.Drawing.Size(512, 96)
        Me.pnl_Helyi.TabIndex = 19
        '
        'txt_SqlAdatbazis
        '
        Me.txt_SqlAdatbazis.Location = New System.Drawing.Point(0, 72)
        Me.txt_SqlAdatbazis.MaxLength = 100
        Me.txt_SqlAdatbazis.Name = "txt_SqlAdatbazis"
        Me.txt_SqlAdatbazis.Size = New System.Drawing.Size(200, 20)
        Me.txt_SqlAdatbazis.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(208, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Port:"
        '
        'nud_SqlPort
        '
        Me.nud_SqlPort.Location = New System.Drawing.Point(208, 16)
        Me.nud_SqlPort.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_SqlPort.Name = "nud_SqlPort"
        Me.nud_SqlPort.Size = New System.Drawing.Size(72, 20)
        Me.nud_SqlPort.TabIndex = 20
        Me.nud_SqlPort.Value = New Decimal(New Integer() {5432, 0, 0, 0})
        '
        'lnk_EzenAGepen
        '
        Me.lnk_EzenAGepen.AutoSize = True
        Me.lnk_EzenAGepen.Location = New System.Drawing.Point(0, 40)
        Me.lnk_EzenAGepen.Name = "lnk_EzenAGepen"
        Me.lnk_EzenAGepen.Size = New System.Drawing.Size(73, 13)
        Me.lnk_EzenAGepen.TabIndex = 24
        Me.lnk_EzenAGepen.TabStop = True
        Me.lnk_EzenAGepen.Text = "Ezen a gépen"
        Me.ToolTip1.SetToolTip(Me.lnk_EzenAGepen, "Az adatbázis szerver ezen a számítógépen fut.")
        '
        'lbl_helyigep
        '
        Me.lbl_helyigep.AutoSize = True
        Me.lbl_helyigep.Location = New System.Drawing.Point(0, 0)
        Me.lbl_helyigep.Name = "lbl_helyigep"
        Me.lbl_helyigep.Size = New System.Drawing.Size(160, 13)
        Me.lbl_helyigep.TabIndex = 22
        Me.lbl_helyigep.Text = "Számítógép neve vagy IP címe:"
        '
        'lnk_KapcsolataldaNozese
        '
        Me.lnk_KapcsolataldaNozese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_KapcsolataldaNozese.AutoSize = True
        Me.lnk_KapcsolataldaNozese.Location = New System.Drawing.Point(208, 74)
        Me.lnk_KapcsolataldaNozese.Name = "lnk_KapcsolataldaNozese"
        Me.lnk_KapcsolataldaNozese.Size = New System.Drawing.Size(110, 13)
        Me.lnk_KapcsolataldaNozese.TabIndex = 4
        Me.lnk_KapcsolataldaNozese.TabStop = True
        Me.lnk_KapcsolataldaNozese.Text = "Kapcsolat ellenőrzése"
        Me.lnk_KapcsolataldaNozese.Visible = False
        '
        'lbl_Adatbazis
        '
        Me.lbl_Adatbazis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Adatbazis.Location = New System.Drawing.Point(0, 56)
        Me.lbl_Adatbazis.Name = "lbl_Adatbazis"
        Me.lbl_Adatbazis.Size = New System.Drawing.Size(98, 16)
        Me.lbl_Adatbazis.TabIndex = 20
        Me.lbl_Adatbazis.Text = "Adatbázis neve:"
        Me.lbl_Adatbazis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SqlSzerver
        '
        Me.txt_SqlSzerver.Location = New System.Drawing.Point(0, 16)
        Me.txt_SqlSzerver.MaxLength = 100
        Me.txt_SqlSzerver.Name = "txt_SqlSzerver"
        Me.txt_SqlSzerver.Size = New System.Drawing.Size(200, 20)
        Me.txt_SqlSzerver.TabIndex = 19
        '
        'rdo_Tavoli
        '
        Me.rdo_Tavoli.AutoSize = True
        Me.rdo_Tavoli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rdo_Tavoli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdo_Tavoli.Location = New System.Drawing.Point(24, 160)
        Me.rdo_Tavoli.Name = "rdo_Tavoli"
        Me.rdo_Tavoli.Size = New System.Drawing.Size(291, 17)
        Me.rdo_Tavoli.TabIndex = 9
        Me.rdo_Tavoli.Text = "Adatok tárolása a ZaldaVik Kft. szerverén"
        Me.rdo_Tavoli.UseVisualStyleBackColor = True
        '
        'rdo_Helyi
        '
        Me.rdo_Helyi.AutoSize = True
        Me.rdo_Helyi.BackColor = System.Drawing.Color.Transparent
        Me.rdo_Helyi.Checked = True
        Me.rdo_Helyi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rdo_Helyi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdo_Helyi.Location = New System.Drawing.Point(24, 24)
        Me.rdo_Helyi.Name = "rdo_Helyi"
        Me.rdo_Helyi.Size = New System.Drawing.Size(245, 17)
        Me.rdo_Helyi.TabIndex = 8
        Me.rdo_Helyi.TabStop = True
        Me.rdo_Helyi.Text = "Az adatok tárolása saját számítógépen"
        Me.rdo_Helyi.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lnk_HibaNaploMegtekintese)
        Me.TabPage3.Controls.Add(Me.lnk_FeliratkozasHirlevelre)
        Me.TabPage3.Controls.Add(Me.lnk_TobbCegKezeles)
        Me.TabPage3.Controls.Add(Me.set_reg_chk_NekeszuljonBiztonsagiMentes)
        Me.TabPage3.Controls.Add(Me.lnk_Tavsegitsegkerese)
        Me.TabPage3.Controls.Add(Me.lnk_UjVerzioEllenorzese)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(581, 319)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Egyéb lehetőségek"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lnk_FeliratkozasHirlevelre
        '
        Me.lnk_FeliratkozasHirlevelre.Image = CType(resources.GetObject("lnk_FeliratkozasHirlevelre.Image"), System.Drawing.Image)
        Me.lnk_FeliratkozasHirlevelre.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_FeliratkozasHirlevelre.Location = New System.Drawing.Point(24, 208)
        Me.lnk_FeliratkozasHirlevelre.Name = "lnk_FeliratkozasHirlevelre"
        Me.lnk_FeliratkozasHirlevelre.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lnk_FeliratkozasHirlevelre.Size = New System.Drawing.Size(232, 40)
        Me.lnk_FeliratkozasHirlevelre.TabIndex = 40
        Me.lnk_FeliratkozasHirlevelre.TabStop = True
        Me.lnk_FeliratkozasHirlevelre.Text = "Feliratkozás hírlevélre"
        Me.lnk_FeliratkozasHirlevelre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnk_FeliratkozasHirlevelre, "Szoftverrel kapcsolatos emailek, jellemzően havonta egy alkalommal.")
        '
        'lnk_TobbCegKezeles
        '
        Me.lnk_TobbCegKezeles.Image = CType(resources.GetObject("lnk_TobbCegKezeles.Image"), System.Drawing.Image)
        Me.lnk_TobbCegKezeles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_TobbCegKezeles.Location = New System.Drawing.Point(24, 128)
        Me.lnk_TobbCegKezeles.Name = "lnk_TobbCegKezeles"
        Me.lnk_TobbCegKezeles.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lnk_TobbCegKezeles.Size = New System.Drawing.Size(144, 40)
        Me.lnk_TobbCegKezeles.TabIndex = 21
        Me.lnk_TobbCegKezeles.TabStop = True
        Me.lnk_TobbCegKezeles.Text = "Több cég kezelés"
        Me.lnk_TobbCegKezeles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnk_TobbCegKezeles, "Cégek adatainak beállítása.")
        '
        'set_reg_chk_NekeszuljonBiztonsagiMentes
        '
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.AutoSize = True
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Location = New System.Drawing.Point(24, 280)
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Name = "set_reg_chk_NekeszuljonBiztonsagiMentes"
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Size = New System.Drawing.Size(229, 17)
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.TabIndex = 27
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.Text = "Napi első belépéskori mentés kikapcsolása"
        Me.ToolTip1.SetToolTip(Me.set_reg_chk_NekeszuljonBiztonsagiMentes, "Belépéskor nem készül automata mentés.")
        Me.set_reg_chk_NekeszuljonBiztonsagiMentes.UseVisualStyleBackColor = True
        '
        'lnk_Tavsegitsegkerese
        '
        Me.lnk_Tavsegitsegkerese.ActiveLinkColor = System.Drawing.Color.RoyalBlue
        Me.lnk_Tavsegitsegkerese.Image = CType(resources.GetObject("lnk_Tavsegitsegkerese.Image"), System.Drawing.Image)
        Me.lnk_Tavsegitsegkerese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_Tavsegitsegkerese.Location = New System.Drawing.Point(24, 24)
        Me.lnk_Tavsegitsegkerese.Name = "lnk_Tavsegitsegkerese"
        Me.lnk_Tavsegitsegkerese.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lnk_Tavsegitsegkerese.Size = New System.Drawing.Size(216, 40)
        Me.lnk_Tavsegitsegkerese.TabIndex = 39
        Me.lnk_Tavsegitsegkerese.TabStop = True
        Me.lnk_Tavsegitsegkerese.Text = "Távsegítség kérése"
        Me.lnk_Tavsegitsegkerese.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnk_Tavsegitsegkerese, "Képernyő megoszása ügyfélszolgálattal")
        '
        'lnk_UjVerzioEllenorzese
        '
        Me.lnk_UjVerzioEllenorzese.ActiveLinkColor = System.Drawing.Color.RoyalBlue
        Me.lnk_UjVerzioEllenorzese.Image = CType(resources.GetObject("lnk_UjVerzioEllenorzese.Image"), System.Drawing.Image)
        Me.lnk_UjVerzioEllenorzese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_UjVerzioEllenorzese.Location = New System.Drawing.Point(24, 88)
        Me.lnk_UjVerzioEllenorzese.Name = "lnk_UjVerzioEllenorzese"
        Me.lnk_UjVerzioEllenorzese.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lnk_UjVerzioEllenorzese.Size = New System.Drawing.Size(144, 40)
        Me.lnk_UjVerzioEllenorzese.TabIndex = 38
        Me.lnk_UjVerzioEllenorzese.TabStop = True
        Me.lnk_UjVerzioEllenorzese.Text = "Új verzió ellenőrzése"
        Me.lnk_UjVerzioEllenorzese.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnk_UjVerzioEllenorzese, "Új verzió ellenőrzése az interneten és letöltése.")
        '
        'grp_TobbCeg
        '
        Me.grp_TobbCeg.BackColor = System.Drawing.SystemColors.Control
        Me.grp_TobbCeg.Controls.Add(Me.lnk_TobbCeg2)
        Me.grp_TobbCeg.Controls.Add(Me.Label5)
        Me.grp_TobbCeg.Controls.Add(Me.lnk_NemValasztokceget)
        Me.grp_TobbCeg.Controls.Add(Me.lst_Cegek)
        Me.grp_TobbCeg.Location = New System.Drawing.Point(52, 374)
        Me.grp_TobbCeg.Name = "grp_TobbCeg"
        Me.grp_TobbCeg.Size = New System.Drawing.Size(128, 144)
        Me.grp_TobbCeg.TabIndex = 36
        Me.grp_TobbCeg.TabStop = False
        Me.grp_TobbCeg.Text = "Cég kiválasztása"
        Me.grp_TobbCeg.Visible = False
        '
        'lnk_TobbCeg2
        '
        Me.lnk_TobbCeg2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_TobbCeg2.AutoSize = True
        Me.lnk_TobbCeg2.BackColor = System.Drawing.Color.Transparent
        Me.lnk_TobbCeg2.Image = CType(resources.GetObject("lnk_TobbCeg2.Image"), System.Drawing.Image)
        Me.lnk_TobbCeg2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_TobbCeg2.Location = New System.Drawing.Point(16, 96)
        Me.lnk_TobbCeg2.Name = "lnk_TobbCeg2"
        Me.lnk_TobbCeg2.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lnk_TobbCeg2.Size = New System.Drawing.Size(112, 13)
        Me.lnk_TobbCeg2.TabIndex = 22
        Me.lnk_TobbCeg2.TabStop = True
        Me.lnk_TobbCeg2.Text = "Több cég kezelés"
        Me.lnk_TobbCeg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lnk_TobbCeg2, "Cégek adatainak beállítása.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(241, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Válasszon ki egy céget a listából:"
        '
        'lnk_NemValasztokceget
        '
        Me.lnk_NemValasztokceget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_NemValasztokceget.AutoSize = True
        Me.lnk_NemValasztokceget.BackColor = System.Drawing.Color.Transparent
        Me.lnk_NemValasztokceget.Location = New System.Drawing.Point(0, 112)
        Me.lnk_NemValasztokceget.Name = "lnk_NemValasztokceget"
        Me.lnk_NemValasztokceget.Size = New System.Drawing.Size(107, 13)
        Me.lnk_NemValasztokceget.TabIndex = 1
        Me.lnk_NemValasztokceget.TabStop = True
        Me.lnk_NemValasztokceget.Text = "Nem választok céget"
        Me.ToolTip1.SetToolTip(Me.lnk_NemValasztokceget, "Lista eltűntetése manuális bejelentkezéshez.")
        '
        'lst_Cegek
        '
        Me.lst_Cegek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_Cegek.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lst_Cegek.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lst_Cegek.FormattingEnabled = True
        Me.lst_Cegek.ItemHeight = 24
        Me.lst_Cegek.Location = New System.Drawing.Point(16, 56)
        Me.lst_Cegek.Name = "lst_Cegek"
        Me.lst_Cegek.Size = New System.Drawing.Size(96, 4)
        Me.lst_Cegek.TabIndex = 0
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(322, 370)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Kilépés a programból.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(458, 370)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 3
        Me.cmd_Rendben.Text = "Belépés"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Bejelentkezés a programba.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(324, 418)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "ESC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(458, 418)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 1
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 304)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(0, 13)
        Me.LinkLabel1.TabIndex = 33
        '
        'tmr_BringToFront
        '
        Me.tmr_BringToFront.Enabled = True
        Me.tmr_BringToFront.Interval = 500
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "22px-Flag_of_Hungary.svg.png")
        Me.ImageList1.Images.SetKeyName(1, "22px-Flag_of_the_United_Kingdom.svg.png")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_Kitolto, Me.tsl_Logo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(604, 22)
        Me.StatusStrip1.TabIndex = 37
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsl_Kitolto
        '
        Me.tsl_Kitolto.Name = "tsl_Kitolto"
        Me.tsl_Kitolto.Size = New System.Drawing.Size(488, 17)
        Me.tsl_Kitolto.Spring = True
        Me.tsl_Kitolto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsl_Logo
        '
        Me.tsl_Logo.Image = CType(resources.GetObject("tsl_Logo.Image"), System.Drawing.Image)
        Me.tsl_Logo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsl_Logo.IsLink = True
        Me.tsl_Logo.Name = "tsl_Logo"
        Me.tsl_Logo.Size = New System.Drawing.Size(101, 17)
        Me.tsl_Logo.ToolTipText = "Gyártó weboldala: www.zaldavik.hu"
        '
        'lnk_HibaNaploMegtekintese
        '
        Me.lnk_HibaNaploMegtekintese.Image = CType(resources.GetObject("lnk_HibaNaploMegtekintese.Image"), System.Drawing.Image)
        Me.lnk_HibaNaploMegtekintese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_HibaNaploMegtekintese.Location = New System.Drawing.Point(24, 168)
        Me.lnk_HibaNaploMegtekintese.Name = "lnk_HibaNaploMegtekintese"
        Me.lnk_HibaNaploMegtekintese.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lnk_HibaNaploMegtekintese.Size = New System.Drawing.Size(328, 40)
        Me.lnk_HibaNaploMegtekintese.TabIndex = 41
        Me.lnk_HibaNaploMegtekintese.TabStop = True
        Me.lnk_HibaNaploMegtekintese.Text = "Hibanapló megtekintése"
        Me.lnk_HibaNaploMegtekintese.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnk_HibaNaploMegtekintese, "Program futása közben megjelent hibaüzenetek visszamenőleges megtekintése.")
        '
        'frm_Login
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(604, 461)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grp_TobbCeg)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_Login"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.pct_Nyelv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnl_Tavoli.ResumeLayout(False)
        Me.pnl_Tavoli.PerformLayout()
        Me.pnl_Helyi.ResumeLayout(False)
        Me.pnl_Helyi.PerformLayout()
        CType(Me.nud_SqlPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.grp_TobbCeg.ResumeLayout(False)
        Me.grp_TobbCeg.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents txt_FelhasznaloJelszava As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Jelszo As System.Windows.Forms.Label
    Friend WithEvents txt_FelhasznaloNeve As System.Windows.Forms.TextBox
    Friend WithEvents lbl_BejelentkezoNev As System.Windows.Forms.Label
    Friend WithEvents lnk_KapcsolataldaNozese As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_JegyezzeMeg As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents rdo_Tavoli As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Helyi As System.Windows.Forms.RadioButton
    Friend WithEvents Usr_InfoText1 As most.usr_InfoText
    Friend WithEvents tmr_BringToFront As System.Windows.Forms.Timer
    Friend WithEvents pnl_Helyi As System.Windows.Forms.Panel
    Friend WithEvents lnk_EzenAGepen As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_helyigep As System.Windows.Forms.Label
    Friend WithEvents txt_SqlAdatbazis As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Adatbazis As System.Windows.Forms.Label
    Friend WithEvents txt_SqlSzerver As System.Windows.Forms.TextBox
    Friend WithEvents pnl_Tavoli As System.Windows.Forms.Panel
    Friend WithEvents txt_TavoliEleresKod As System.Windows.Forms.TextBox
    Friend WithEvents lbl_tavolikod As System.Windows.Forms.Label
    Friend WithEvents lnk_TobbCegKezeles As System.Windows.Forms.LinkLabel
    Friend WithEvents lst_Cegek As System.Windows.Forms.ListBox
    Friend WithEvents grp_TobbCeg As System.Windows.Forms.GroupBox
    Friend WithEvents lnk_NemValasztokceget As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_TobbCeg2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nud_SqlPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Nyelv As System.Windows.Forms.Label
    Friend WithEvents cmb_Nyelv As System.Windows.Forms.ComboBox
    Friend WithEvents pct_Nyelv As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsl_Logo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsl_Kitolto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lnk_UjVerzioEllenorzese As System.Windows.Forms.LinkLabel
    Friend WithEvents set_reg_chk_NekeszuljonBiztonsagiMentes As System.Windows.Forms.CheckBox
    Friend WithEvents lnk_Tavsegitsegkerese As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lnk_FeliratkozasHirlevelre As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_BelepesiKepernyoAtlepese As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_FelhokodMutat As System.Windows.Forms.Button
    Friend WithEvents cmd_FelhasznaloJelszavaMutat As System.Windows.Forms.Button
    Friend WithEvents lnk_HibaNaploMegtekintese As System.Windows.Forms.LinkLabel


End Class
