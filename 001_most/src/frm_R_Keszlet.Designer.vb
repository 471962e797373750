Partial Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    'MEGJEGYZÉS: A következő eljárás szükséges a Windows Form Designer számára
    'Módosítás itt a Windows Form Designerrel használható. 
    'Ne módosítsa a kódszerkesztőben.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_R_Keszlet))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UsrCmb_Beszallito = New most.usr_ComboKeresovel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp_Egyeb = New System.Windows.Forms.GroupBox()
        Me.chk_Aktiv = New System.Windows.Forms.CheckBox()
        Me.grp_Webaruhaz = New System.Windows.Forms.GroupBox()
        Me.chk_WebaruhazbanMegjelenik = New System.Windows.Forms.CheckBox()
        Me.grp_datumSzures = New System.Windows.Forms.GroupBox()
        Me.cmb_DatumMezo = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.grp_Arellenorzo = New System.Windows.Forms.GroupBox()
        Me.rdo_AE_OlcsobbanJott = New System.Windows.Forms.RadioButton()
        Me.rdo_AE_DragabbanJott = New System.Windows.Forms.RadioButton()
        Me.rdo_AE_Osszes = New System.Windows.Forms.RadioButton()
        Me.grp_GyariSzam = New System.Windows.Forms.GroupBox()
        Me.txt_GyariSzam = New System.Windows.Forms.TextBox()
        Me.lbl_GyariSzam = New System.Windows.Forms.Label()
        Me.txt_Raktar = New System.Windows.Forms.Label()
        Me.grp_UgyfelreSzabottAr = New System.Windows.Forms.GroupBox()
        Me.chk_TeteltorzsbenEladasiArBeirva = New System.Windows.Forms.CheckBox()
        Me.UsrCmb_Rendszam = New most.usr_ComboKeresovel()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.chk_AlapertelmezettAr = New System.Windows.Forms.CheckBox()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.chk_TetelreOsszevon = New System.Windows.Forms.CheckBox()
        Me.cmb_TetelCsoport = New System.Windows.Forms.ComboBox()
        Me.grp_SzuresMennyiseg = New System.Windows.Forms.GroupBox()
        Me.cmb_MinimumKeszlet = New System.Windows.Forms.ComboBox()
        Me.chk_HIbasLejaratiDatumok = New System.Windows.Forms.CheckBox()
        Me.rdo_VanKeszleten = New System.Windows.Forms.RadioButton()
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten = New System.Windows.Forms.RadioButton()
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten = New System.Windows.Forms.RadioButton()
        Me.lbl_TetelCsoport = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Nyomtatása = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_AnyagKarton = New System.Windows.Forms.Button()
        Me.cmd_Foglalasok = New System.Windows.Forms.Button()
        Me.cmd_KeszletModositas = New System.Windows.Forms.Button()
        Me.cmd_GyariSzamokMegtekintése = New System.Windows.Forms.Button()
        Me.lnk_gyariszamSzerkeszt = New System.Windows.Forms.LinkLabel()
        Me.cmd_LejaratiDatumokMegtekintese = New System.Windows.Forms.Button()
        Me.lnk_LejaratiDatumSzerkeszt = New System.Windows.Forms.LinkLabel()
        Me.cmd_Zennotor = New System.Windows.Forms.Button()
        Me.cmd_Szetbont = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_Selmebex_KeszletSzinkron = New System.Windows.Forms.Button()
        Me.lnk_Selmebex_KeszletSzinkron = New System.Windows.Forms.LinkLabel()
        Me.lnk_FoglalasokMegtekintese = New System.Windows.Forms.LinkLabel()
        Me.cmd_WebSzinkron = New System.Windows.Forms.Button()
        Me.cmd_Rendelesre = New System.Windows.Forms.Button()
        Me.lnk_PolcHelyImport = New System.Windows.Forms.LinkLabel()
        Me.cmd_Ujraszamol = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ctm_Nyomtatas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KészletListaNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeltárÍvNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KészletMennyiségÉrtékkelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrlistaNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÁrcímkeNyomtatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LejáratiLOTMennyiségekTételenkéntToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ctm_FoglalasRendeles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_tetelLefoglalasa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_FoglalasokMegtekintese = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctm_Zennotor = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerméktörzsMentéseFájlbaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Webszinkron = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MennyiségekBeállításaWebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EladásiÁrakBeállításaWebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmnu_Ujraszamol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grp_Egyeb.SuspendLayout()
        Me.grp_Webaruhaz.SuspendLayout()
        Me.grp_datumSzures.SuspendLayout()
        Me.grp_Arellenorzo.SuspendLayout()
        Me.grp_GyariSzam.SuspendLayout()
        Me.grp_UgyfelreSzabottAr.SuspendLayout()
        Me.grp_SzuresMennyiseg.SuspendLayout()
        Me.ctm_Nyomtatas.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctm_FoglalasRendeles.SuspendLayout()
        Me.ctm_Zennotor.SuspendLayout()
        Me.mnu_Webszinkron.SuspendLayout()
        Me.cmnu_Ujraszamol.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1754, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.grp_Egyeb)
        Me.Panel1.Controls.Add(Me.grp_Webaruhaz)
        Me.Panel1.Controls.Add(Me.grp_datumSzures)
        Me.Panel1.Controls.Add(Me.grp_Arellenorzo)
        Me.Panel1.Controls.Add(Me.grp_GyariSzam)
        Me.Panel1.Controls.Add(Me.txt_Raktar)
        Me.Panel1.Controls.Add(Me.grp_UgyfelreSzabottAr)
        Me.Panel1.Controls.Add(Me.cmb_Raktar)
        Me.Panel1.Controls.Add(Me.chk_TetelreOsszevon)
        Me.Panel1.Controls.Add(Me.cmb_TetelCsoport)
        Me.Panel1.Controls.Add(Me.grp_SzuresMennyiseg)
        Me.Panel1.Controls.Add(Me.lbl_TetelCsoport)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1748, 133)
        Me.Panel1.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UsrCmb_Beszallito)
        Me.GroupBox2.Location = New System.Drawing.Point(2285, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 104)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Beszállító szerint"
        '
        'UsrCmb_Beszallito
        '
        Me.UsrCmb_Beszallito.Caption = "Kiválaszt:"
        Me.UsrCmb_Beszallito.FelvitelMegengedett = True
        Me.UsrCmb_Beszallito.Kotelezo = False
        Me.UsrCmb_Beszallito.Location = New System.Drawing.Point(12, 24)
        Me.UsrCmb_Beszallito.ModositasMegengedett = False
        Me.UsrCmb_Beszallito.Name = "UsrCmb_Beszallito"
        Me.UsrCmb_Beszallito.SelectedValue = 0
        Me.UsrCmb_Beszallito.Size = New System.Drawing.Size(460, 40)
        Me.UsrCmb_Beszallito.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Tétel csoport:"
        '
        'grp_Egyeb
        '
        Me.grp_Egyeb.Controls.Add(Me.chk_Aktiv)
        Me.grp_Egyeb.Location = New System.Drawing.Point(2977, 9)
        Me.grp_Egyeb.Name = "grp_Egyeb"
        Me.grp_Egyeb.Size = New System.Drawing.Size(148, 100)
        Me.grp_Egyeb.TabIndex = 21
        Me.grp_Egyeb.TabStop = False
        Me.grp_Egyeb.Text = "Egyéb tétel jellemzők"
        Me.ToolTip1.SetToolTip(Me.grp_Egyeb, "Tétel aktív, nem aktív szűrés.")
        '
        'chk_Aktiv
        '
        Me.chk_Aktiv.AutoSize = True
        Me.chk_Aktiv.Checked = True
        Me.chk_Aktiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Aktiv.Location = New System.Drawing.Point(16, 23)
        Me.chk_Aktiv.Name = "chk_Aktiv"
        Me.chk_Aktiv.Size = New System.Drawing.Size(52, 17)
        Me.chk_Aktiv.TabIndex = 0
        Me.chk_Aktiv.Text = "Aktív"
        Me.chk_Aktiv.ThreeState = True
        Me.chk_Aktiv.UseVisualStyleBackColor = True
        '
        'grp_Webaruhaz
        '
        Me.grp_Webaruhaz.Controls.Add(Me.chk_WebaruhazbanMegjelenik)
        Me.grp_Webaruhaz.Location = New System.Drawing.Point(2773, 8)
        Me.grp_Webaruhaz.Name = "grp_Webaruhaz"
        Me.grp_Webaruhaz.Size = New System.Drawing.Size(192, 100)
        Me.grp_Webaruhaz.TabIndex = 20
        Me.grp_Webaruhaz.TabStop = False
        Me.grp_Webaruhaz.Text = "Webáruház"
        '
        'chk_WebaruhazbanMegjelenik
        '
        Me.chk_WebaruhazbanMegjelenik.AutoSize = True
        Me.chk_WebaruhazbanMegjelenik.Checked = True
        Me.chk_WebaruhazbanMegjelenik.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_WebaruhazbanMegjelenik.Location = New System.Drawing.Point(8, 24)
        Me.chk_WebaruhazbanMegjelenik.Name = "chk_WebaruhazbanMegjelenik"
        Me.chk_WebaruhazbanMegjelenik.Size = New System.Drawing.Size(152, 17)
        Me.chk_WebaruhazbanMegjelenik.TabIndex = 0
        Me.chk_WebaruhazbanMegjelenik.Text = "Webáruházban megjelenik"
        Me.chk_WebaruhazbanMegjelenik.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_WebaruhazbanMegjelenik, "A tétel webáruházban megjelnik vagy nem.")
        Me.chk_WebaruhazbanMegjelenik.UseVisualStyleBackColor = True
        '
        'grp_datumSzures
        '
        Me.grp_datumSzures.Controls.Add(Me.cmb_DatumMezo)
        Me.grp_datumSzures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.grp_datumSzures.Location = New System.Drawing.Point(1671, 8)
        Me.grp_datumSzures.Name = "grp_datumSzures"
        Me.grp_datumSzures.Size = New System.Drawing.Size(244, 104)
        Me.grp_datumSzures.TabIndex = 19
        Me.grp_datumSzures.TabStop = False
        Me.grp_datumSzures.Text = "Dátum szűrés"
        '
        'cmb_DatumMezo
        '
        Me.cmb_DatumMezo.FormattingEnabled = True
        Me.cmb_DatumMezo.Location = New System.Drawing.Point(8, 24)
        Me.cmb_DatumMezo.Name = "cmb_DatumMezo"
        Me.cmb_DatumMezo.Size = New System.Drawing.Size(224, 21)
        Me.cmb_DatumMezo.TabIndex = 20
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(8, 48)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(221, 48)
        Me.Usr_DatumTolIg1.TabIndex = 19
        '
        'grp_Arellenorzo
        '
        Me.grp_Arellenorzo.Controls.Add(Me.rdo_AE_OlcsobbanJott)
        Me.grp_Arellenorzo.Controls.Add(Me.rdo_AE_DragabbanJott)
        Me.grp_Arellenorzo.Controls.Add(Me.rdo_AE_Osszes)
        Me.grp_Arellenorzo.Location = New System.Drawing.Point(1923, 8)
        Me.grp_Arellenorzo.Name = "grp_Arellenorzo"
        Me.grp_Arellenorzo.Size = New System.Drawing.Size(348, 104)
        Me.grp_Arellenorzo.TabIndex = 12
        Me.grp_Arellenorzo.TabStop = False
        Me.grp_Arellenorzo.Text = "Árellenőrző"
        Me.grp_Arellenorzo.Visible = False
        '
        'rdo_AE_OlcsobbanJott
        '
        Me.rdo_AE_OlcsobbanJott.AutoSize = True
        Me.rdo_AE_OlcsobbanJott.Location = New System.Drawing.Point(16, 72)
        Me.rdo_AE_OlcsobbanJott.Name = "rdo_AE_OlcsobbanJott"
        Me.rdo_AE_OlcsobbanJott.Size = New System.Drawing.Size(321, 17)
        Me.rdo_AE_OlcsobbanJott.TabIndex = 2
        Me.rdo_AE_OlcsobbanJott.Text = "Utolsó beszerzési ár alacsonyabb mint a beállított beszerzési ár"
        Me.rdo_AE_OlcsobbanJott.UseVisualStyleBackColor = True
        '
        'rdo_AE_DragabbanJott
        '
        Me.rdo_AE_DragabbanJott.AutoSize = True
        Me.rdo_AE_DragabbanJott.Location = New System.Drawing.Point(16, 48)
        Me.rdo_AE_DragabbanJott.Name = "rdo_AE_DragabbanJott"
        Me.rdo_AE_DragabbanJott.Size = New System.Drawing.Size(304, 17)
        Me.rdo_AE_DragabbanJott.TabIndex = 1
        Me.rdo_AE_DragabbanJott.Text = "Utolsó beszerzési ár mgasabb mint a beállított beszerzési ár"
        Me.rdo_AE_DragabbanJott.UseVisualStyleBackColor = True
        '
        'rdo_AE_Osszes
        '
        Me.rdo_AE_Osszes.AutoSize = True
        Me.rdo_AE_Osszes.Checked = True
        Me.rdo_AE_Osszes.Location = New System.Drawing.Point(16, 24)
        Me.rdo_AE_Osszes.Name = "rdo_AE_Osszes"
        Me.rdo_AE_Osszes.Size = New System.Drawing.Size(59, 17)
        Me.rdo_AE_Osszes.TabIndex = 0
        Me.rdo_AE_Osszes.TabStop = True
        Me.rdo_AE_Osszes.Text = "Összes"
        Me.rdo_AE_Osszes.UseVisualStyleBackColor = True
        '
        'grp_GyariSzam
        '
        Me.grp_GyariSzam.Controls.Add(Me.txt_GyariSzam)
        Me.grp_GyariSzam.Controls.Add(Me.lbl_GyariSzam)
        Me.grp_GyariSzam.Location = New System.Drawing.Point(1447, 8)
        Me.grp_GyariSzam.Name = "grp_GyariSzam"
        Me.grp_GyariSzam.Size = New System.Drawing.Size(210, 104)
        Me.grp_GyariSzam.TabIndex = 10
        Me.grp_GyariSzam.TabStop = False
        Me.grp_GyariSzam.Text = "Gyári szám"
        '
        'txt_GyariSzam
        '
        Me.txt_GyariSzam.Location = New System.Drawing.Point(16, 40)
        Me.txt_GyariSzam.Name = "txt_GyariSzam"
        Me.txt_GyariSzam.Size = New System.Drawing.Size(176, 20)
        Me.txt_GyariSzam.TabIndex = 18
        '
        'lbl_GyariSzam
        '
        Me.lbl_GyariSzam.AutoSize = True
        Me.lbl_GyariSzam.Location = New System.Drawing.Point(16, 24)
        Me.lbl_GyariSzam.Name = "lbl_GyariSzam"
        Me.lbl_GyariSzam.Size = New System.Drawing.Size(101, 13)
        Me.lbl_GyariSzam.TabIndex = 17
        Me.lbl_GyariSzam.Text = "Gyári szám keresés:"
        '
        'txt_Raktar
        '
        Me.txt_Raktar.AutoSize = True
        Me.txt_Raktar.Location = New System.Drawing.Point(8, 8)
        Me.txt_Raktar.Name = "txt_Raktar"
        Me.txt_Raktar.Size = New System.Drawing.Size(42, 13)
        Me.txt_Raktar.TabIndex = 1
        Me.txt_Raktar.Text = "Raktár:"
        '
        'grp_UgyfelreSzabottAr
        '
        Me.grp_UgyfelreSzabottAr.Controls.Add(Me.chk_TeteltorzsbenEladasiArBeirva)
        Me.grp_UgyfelreSzabottAr.Controls.Add(Me.UsrCmb_Rendszam)
        Me.grp_UgyfelreSzabottAr.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.grp_UgyfelreSzabottAr.Controls.Add(Me.chk_AlapertelmezettAr)
        Me.grp_UgyfelreSzabottAr.Location = New System.Drawing.Point(861, 8)
        Me.grp_UgyfelreSzabottAr.Name = "grp_UgyfelreSzabottAr"
        Me.grp_UgyfelreSzabottAr.Size = New System.Drawing.Size(576, 104)
        Me.grp_UgyfelreSzabottAr.TabIndex = 9
        Me.grp_UgyfelreSzabottAr.TabStop = False
        Me.grp_UgyfelreSzabottAr.Text = "Ügyfélre szabott eladási ár"
        '
        'chk_TeteltorzsbenEladasiArBeirva
        '
        Me.chk_TeteltorzsbenEladasiArBeirva.AutoSize = True
        Me.chk_TeteltorzsbenEladasiArBeirva.Location = New System.Drawing.Point(328, 72)
        Me.chk_TeteltorzsbenEladasiArBeirva.Name = "chk_TeteltorzsbenEladasiArBeirva"
        Me.chk_TeteltorzsbenEladasiArBeirva.Size = New System.Drawing.Size(172, 17)
        Me.chk_TeteltorzsbenEladasiArBeirva.TabIndex = 4
        Me.chk_TeteltorzsbenEladasiArBeirva.Text = "Tételtörzsben eladási ár beírva"
        Me.ToolTip1.SetToolTip(Me.chk_TeteltorzsbenEladasiArBeirva, "Csak azokat a sorokat mutassa, ahol a tételek és szolgálatások törzsben fix eladá" &
        "si ár van beírva.")
        Me.chk_TeteltorzsbenEladasiArBeirva.UseVisualStyleBackColor = True
        '
        'UsrCmb_Rendszam
        '
        Me.UsrCmb_Rendszam.Caption = "Rendszám:"
        Me.UsrCmb_Rendszam.FelvitelMegengedett = True
        Me.UsrCmb_Rendszam.Kotelezo = False
        Me.UsrCmb_Rendszam.Location = New System.Drawing.Point(376, 24)
        Me.UsrCmb_Rendszam.ModositasMegengedett = False
        Me.UsrCmb_Rendszam.Name = "UsrCmb_Rendszam"
        Me.UsrCmb_Rendszam.SelectedValue = 0
        Me.UsrCmb_Rendszam.Size = New System.Drawing.Size(184, 40)
        Me.UsrCmb_Rendszam.TabIndex = 2
        Me.UsrCmb_Rendszam.Visible = False
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = True
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(16, 24)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(344, 40)
        Me.UsrCmb_Ugyfel.TabIndex = 1
        '
        'chk_AlapertelmezettAr
        '
        Me.chk_AlapertelmezettAr.AutoSize = True
        Me.chk_AlapertelmezettAr.Location = New System.Drawing.Point(16, 72)
        Me.chk_AlapertelmezettAr.Name = "chk_AlapertelmezettAr"
        Me.chk_AlapertelmezettAr.Size = New System.Drawing.Size(280, 17)
        Me.chk_AlapertelmezettAr.TabIndex = 3
        Me.chk_AlapertelmezettAr.Text = "Alapértelmezett árkategóriához tartozó ár jelenjen meg"
        Me.chk_AlapertelmezettAr.UseVisualStyleBackColor = True
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(8, 24)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(192, 21)
        Me.cmb_Raktar.TabIndex = 0
        '
        'chk_TetelreOsszevon
        '
        Me.chk_TetelreOsszevon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_TetelreOsszevon.Location = New System.Drawing.Point(116, 8)
        Me.chk_TetelreOsszevon.Name = "chk_TetelreOsszevon"
        Me.chk_TetelreOsszevon.Size = New System.Drawing.Size(85, 16)
        Me.chk_TetelreOsszevon.TabIndex = 1
        Me.chk_TetelreOsszevon.Text = "Összevon"
        Me.chk_TetelreOsszevon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chk_TetelreOsszevon, "Több raktár esetén összevonva jeleníti meg a mennyiségeket.")
        Me.chk_TetelreOsszevon.UseVisualStyleBackColor = True
        '
        'cmb_TetelCsoport
        '
        Me.cmb_TetelCsoport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TetelCsoport.FormattingEnabled = True
        Me.cmb_TetelCsoport.Location = New System.Drawing.Point(8, 80)
        Me.cmb_TetelCsoport.Name = "cmb_TetelCsoport"
        Me.cmb_TetelCsoport.Size = New System.Drawing.Size(192, 21)
        Me.cmb_TetelCsoport.TabIndex = 4
        '
        'grp_SzuresMennyiseg
        '
        Me.grp_SzuresMennyiseg.Controls.Add(Me.cmb_MinimumKeszlet)
        Me.grp_SzuresMennyiseg.Controls.Add(Me.chk_HIbasLejaratiDatumok)
        Me.grp_SzuresMennyiseg.Controls.Add(Me.rdo_VanKeszleten)
        Me.grp_SzuresMennyiseg.Controls.Add(Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten)
        Me.grp_SzuresMennyiseg.Controls.Add(Me.rdo_NullaVagyNullaAlattiVoltKeszleten)
        Me.grp_SzuresMennyiseg.Location = New System.Drawing.Point(216, 8)
        Me.grp_SzuresMennyiseg.Name = "grp_SzuresMennyiseg"
        Me.grp_SzuresMennyiseg.Size = New System.Drawing.Size(631, 104)
        Me.grp_SzuresMennyiseg.TabIndex = 8
        Me.grp_SzuresMennyiseg.TabStop = False
        Me.grp_SzuresMennyiseg.Text = "Mennyiség"
        '
        'cmb_MinimumKeszlet
        '
        Me.cmb_MinimumKeszlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MinimumKeszlet.FormattingEnabled = True
        Me.cmb_MinimumKeszlet.Items.AddRange(New Object() {"Minimum készlet nincs figyelve", "Minimum készlet alatti mennyiségek", "Minimum készlet alatti szabad mennyiségek"})
        Me.cmb_MinimumKeszlet.Location = New System.Drawing.Point(296, 24)
        Me.cmb_MinimumKeszlet.Name = "cmb_MinimumKeszlet"
        Me.cmb_MinimumKeszlet.Size = New System.Drawing.Size(320, 21)
        Me.cmb_MinimumKeszlet.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmb_MinimumKeszlet, "Minimum készletek figyelésének módja.")
        '
        'chk_HIbasLejaratiDatumok
        '
        Me.chk_HIbasLejaratiDatumok.BackColor = System.Drawing.Color.MistyRose
        Me.chk_HIbasLejaratiDatumok.Image = CType(resources.GetObject("chk_HIbasLejaratiDatumok.Image"), System.Drawing.Image)
        Me.chk_HIbasLejaratiDatumok.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_HIbasLejaratiDatumok.Location = New System.Drawing.Point(296, 64)
        Me.chk_HIbasLejaratiDatumok.Name = "chk_HIbasLejaratiDatumok"
        Me.chk_HIbasLejaratiDatumok.Size = New System.Drawing.Size(224, 24)
        Me.chk_HIbasLejaratiDatumok.TabIndex = 10
        Me.chk_HIbasLejaratiDatumok.Text = "Csak hibás lejárati dátumok és LOT-ok"
        Me.ToolTip1.SetToolTip(Me.chk_HIbasLejaratiDatumok, "Azon sorok megjelenítése ahol a készlet mennyisége nem azonos a lejárati dátum me" &
        "nnyiséggel.")
        Me.chk_HIbasLejaratiDatumok.UseVisualStyleBackColor = False
        '
        'rdo_VanKeszleten
        '
        Me.rdo_VanKeszleten.AutoSize = True
        Me.rdo_VanKeszleten.Checked = True
        Me.rdo_VanKeszleten.ForeColor = System.Drawing.Color.DarkGreen
        Me.rdo_VanKeszleten.Location = New System.Drawing.Point(16, 24)
        Me.rdo_VanKeszleten.Name = "rdo_VanKeszleten"
        Me.rdo_VanKeszleten.Size = New System.Drawing.Size(92, 17)
        Me.rdo_VanKeszleten.TabIndex = 9
        Me.rdo_VanKeszleten.TabStop = True
        Me.rdo_VanKeszleten.Text = "Van készleten"
        Me.rdo_VanKeszleten.UseVisualStyleBackColor = True
        '
        'rdo_NullaVagyNullaAlattiNemVoltKeszleten
        '
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.AutoSize = True
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.Location = New System.Drawing.Point(16, 72)
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.Name = "rdo_NullaVagyNullaAlattiNemVoltKeszleten"
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.Size = New System.Drawing.Size(59, 17)
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.TabIndex = 8
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.Text = "Összes"
        Me.rdo_NullaVagyNullaAlattiNemVoltKeszleten.UseVisualStyleBackColor = True
        '
        'rdo_NullaVagyNullaAlattiVoltKeszleten
        '
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.AutoSize = True
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.ForeColor = System.Drawing.Color.Red
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.Location = New System.Drawing.Point(16, 48)
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.Name = "rdo_NullaVagyNullaAlattiVoltKeszleten"
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.Size = New System.Drawing.Size(260, 17)
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.TabIndex = 7
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.Text = "Nulla, vagy alattiak, amelyek már voltak készleten"
        Me.rdo_NullaVagyNullaAlattiVoltKeszleten.UseVisualStyleBackColor = True
        '
        'lbl_TetelCsoport
        '
        Me.lbl_TetelCsoport.AutoSize = True
        Me.lbl_TetelCsoport.Location = New System.Drawing.Point(216, 8)
        Me.lbl_TetelCsoport.Name = "lbl_TetelCsoport"
        Me.lbl_TetelCsoport.Size = New System.Drawing.Size(72, 13)
        Me.lbl_TetelCsoport.TabIndex = 5
        Me.lbl_TetelCsoport.Text = "Tétel csoport:"
        '
        'cmd_Nyomtatása
        '
        Me.cmd_Nyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nyomtatása.Image = CType(resources.GetObject("cmd_Nyomtatása.Image"), System.Drawing.Image)
        Me.cmd_Nyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtatása.Location = New System.Drawing.Point(1674, 568)
        Me.cmd_Nyomtatása.Name = "cmd_Nyomtatása"
        Me.cmd_Nyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Nyomtatása.TabIndex = 45
        Me.cmd_Nyomtatása.Tag = "Label5"
        Me.cmd_Nyomtatása.Text = "Nyomtatás"
        Me.cmd_Nyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Nyomtatása, "Bizonylatok megtekintése és nyomtatása.")
        Me.cmd_Nyomtatása.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 568)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 43
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_AnyagKarton
        '
        Me.cmd_AnyagKarton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_AnyagKarton.Image = CType(resources.GetObject("cmd_AnyagKarton.Image"), System.Drawing.Image)
        Me.cmd_AnyagKarton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_AnyagKarton.Location = New System.Drawing.Point(120, 568)
        Me.cmd_AnyagKarton.Name = "cmd_AnyagKarton"
        Me.cmd_AnyagKarton.Size = New System.Drawing.Size(96, 65)
        Me.cmd_AnyagKarton.TabIndex = 42
        Me.cmd_AnyagKarton.Tag = "lbl_Felvitel"
        Me.cmd_AnyagKarton.Text = "Történet"
        Me.cmd_AnyagKarton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_AnyagKarton, "Tétel mozgásának megtekintése.")
        Me.cmd_AnyagKarton.UseVisualStyleBackColor = True
        '
        'cmd_Foglalasok
        '
        Me.cmd_Foglalasok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Foglalasok.Image = CType(resources.GetObject("cmd_Foglalasok.Image"), System.Drawing.Image)
        Me.cmd_Foglalasok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Foglalasok.Location = New System.Drawing.Point(224, 568)
        Me.cmd_Foglalasok.Name = "cmd_Foglalasok"
        Me.cmd_Foglalasok.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmd_Foglalasok.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Foglalasok.TabIndex = 47
        Me.cmd_Foglalasok.Tag = "lnk_FoglalasokMegtekintese"
        Me.cmd_Foglalasok.Text = "Foglal / Rendel"
        Me.cmd_Foglalasok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Foglalasok, "Tétel foglalása vagy rendelésre adása.")
        Me.cmd_Foglalasok.UseVisualStyleBackColor = True
        '
        'cmd_KeszletModositas
        '
        Me.cmd_KeszletModositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_KeszletModositas.Image = CType(resources.GetObject("cmd_KeszletModositas.Image"), System.Drawing.Image)
        Me.cmd_KeszletModositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_KeszletModositas.Location = New System.Drawing.Point(429, 568)
        Me.cmd_KeszletModositas.Name = "cmd_KeszletModositas"
        Me.cmd_KeszletModositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_KeszletModositas.TabIndex = 48
        Me.cmd_KeszletModositas.Tag = "lbl_Felvitel"
        Me.cmd_KeszletModositas.Text = "Módosítás"
        Me.cmd_KeszletModositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_KeszletModositas, "Készlet mennyiségének módosítása.")
        Me.cmd_KeszletModositas.UseVisualStyleBackColor = True
        '
        'cmd_GyariSzamokMegtekintése
        '
        Me.cmd_GyariSzamokMegtekintése.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_GyariSzamokMegtekintése.Image = CType(resources.GetObject("cmd_GyariSzamokMegtekintése.Image"), System.Drawing.Image)
        Me.cmd_GyariSzamokMegtekintése.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_GyariSzamokMegtekintése.Location = New System.Drawing.Point(637, 568)
        Me.cmd_GyariSzamokMegtekintése.Name = "cmd_GyariSzamokMegtekintése"
        Me.cmd_GyariSzamokMegtekintése.Size = New System.Drawing.Size(96, 65)
        Me.cmd_GyariSzamokMegtekintése.TabIndex = 50
        Me.cmd_GyariSzamokMegtekintése.Tag = "lbl_GyariSzamokmegadasa"
        Me.cmd_GyariSzamokMegtekintése.Text = "&Gyári számok"
        Me.cmd_GyariSzamokMegtekintése.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_GyariSzamokMegtekintése, "Tételhez tartozó gyári szám(ok) megtekintése")
        Me.cmd_GyariSzamokMegtekintése.UseVisualStyleBackColor = True
        Me.cmd_GyariSzamokMegtekintése.UseWaitCursor = True
        '
        'lnk_gyariszamSzerkeszt
        '
        Me.lnk_gyariszamSzerkeszt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_gyariszamSzerkeszt.Location = New System.Drawing.Point(637, 633)
        Me.lnk_gyariszamSzerkeszt.Name = "lnk_gyariszamSzerkeszt"
        Me.lnk_gyariszamSzerkeszt.Size = New System.Drawing.Size(96, 15)
        Me.lnk_gyariszamSzerkeszt.TabIndex = 51
        Me.lnk_gyariszamSzerkeszt.TabStop = True
        Me.lnk_gyariszamSzerkeszt.Text = "Szerkeszt"
        Me.lnk_gyariszamSzerkeszt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_gyariszamSzerkeszt, "Gyári számok szerkesztése")
        '
        'cmd_LejaratiDatumokMegtekintese
        '
        Me.cmd_LejaratiDatumokMegtekintese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_LejaratiDatumokMegtekintese.Image = CType(resources.GetObject("cmd_LejaratiDatumokMegtekintese.Image"), System.Drawing.Image)
        Me.cmd_LejaratiDatumokMegtekintese.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_LejaratiDatumokMegtekintese.Location = New System.Drawing.Point(741, 568)
        Me.cmd_LejaratiDatumokMegtekintese.Name = "cmd_LejaratiDatumokMegtekintese"
        Me.cmd_LejaratiDatumokMegtekintese.Size = New System.Drawing.Size(96, 65)
        Me.cmd_LejaratiDatumokMegtekintese.TabIndex = 52
        Me.cmd_LejaratiDatumokMegtekintese.Tag = "lnk_LejaratiDatumSzerkeszt"
        Me.cmd_LejaratiDatumokMegtekintese.Text = "&Lej.dátum / LOT"
        Me.cmd_LejaratiDatumokMegtekintese.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_LejaratiDatumokMegtekintese, "Tételhez tartozó lejárati dátum(ok) és LOT számok megtekintése.")
        Me.cmd_LejaratiDatumokMegtekintese.UseVisualStyleBackColor = True
        Me.cmd_LejaratiDatumokMegtekintese.UseWaitCursor = True
        '
        'lnk_LejaratiDatumSzerkeszt
        '
        Me.lnk_LejaratiDatumSzerkeszt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_LejaratiDatumSzerkeszt.Location = New System.Drawing.Point(741, 632)
        Me.lnk_LejaratiDatumSzerkeszt.Name = "lnk_LejaratiDatumSzerkeszt"
        Me.lnk_LejaratiDatumSzerkeszt.Size = New System.Drawing.Size(96, 16)
        Me.lnk_LejaratiDatumSzerkeszt.TabIndex = 53
        Me.lnk_LejaratiDatumSzerkeszt.TabStop = True
        Me.lnk_LejaratiDatumSzerkeszt.Text = "Szerkeszt"
        Me.lnk_LejaratiDatumSzerkeszt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_LejaratiDatumSzerkeszt, "Lejárati dátumok és LOT számok szerkesztése")
        '
        'cmd_Zennotor
        '
        Me.cmd_Zennotor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Zennotor.Image = CType(resources.GetObject("cmd_Zennotor.Image"), System.Drawing.Image)
        Me.cmd_Zennotor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Zennotor.Location = New System.Drawing.Point(1256, 568)
        Me.cmd_Zennotor.Name = "cmd_Zennotor"
        Me.cmd_Zennotor.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Zennotor.TabIndex = 54
        Me.cmd_Zennotor.Tag = ""
        Me.cmd_Zennotor.Text = "Adatkezelés"
        Me.cmd_Zennotor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Zennotor, "Webáruház frissítés, adatátadás.")
        Me.cmd_Zennotor.UseVisualStyleBackColor = True
        Me.cmd_Zennotor.UseWaitCursor = True
        Me.cmd_Zennotor.Visible = False
        '
        'cmd_Szetbont
        '
        Me.cmd_Szetbont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Szetbont.Image = CType(resources.GetObject("cmd_Szetbont.Image"), System.Drawing.Image)
        Me.cmd_Szetbont.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Szetbont.Location = New System.Drawing.Point(845, 566)
        Me.cmd_Szetbont.Name = "cmd_Szetbont"
        Me.cmd_Szetbont.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Szetbont.TabIndex = 55
        Me.cmd_Szetbont.Tag = "lbl_Felvitel"
        Me.cmd_Szetbont.Text = "Szétbont"
        Me.cmd_Szetbont.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Szetbont, "Tétel szétbontása összekapcsolás alapján ugyanebbe a raktárba.")
        Me.cmd_Szetbont.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(533, 568)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 65)
        Me.Button1.TabIndex = 56
        Me.Button1.Tag = "lbl_Felvitel"
        Me.Button1.Text = "Polchely"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Tétel készletbejegyzéshez polchely megadása.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_Selmebex_KeszletSzinkron
        '
        Me.cmd_Selmebex_KeszletSzinkron.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Selmebex_KeszletSzinkron.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Selmebex_KeszletSzinkron.Location = New System.Drawing.Point(1152, 568)
        Me.cmd_Selmebex_KeszletSzinkron.Name = "cmd_Selmebex_KeszletSzinkron"
        Me.cmd_Selmebex_KeszletSzinkron.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Selmebex_KeszletSzinkron.TabIndex = 57
        Me.cmd_Selmebex_KeszletSzinkron.Tag = ""
        Me.cmd_Selmebex_KeszletSzinkron.Text = "JalvoRa webszinkron"
        Me.ToolTip1.SetToolTip(Me.cmd_Selmebex_KeszletSzinkron, "Kijelölt tételek webáruház készlet és árak aktualizálása.")
        Me.cmd_Selmebex_KeszletSzinkron.UseVisualStyleBackColor = True
        Me.cmd_Selmebex_KeszletSzinkron.UseWaitCursor = True
        Me.cmd_Selmebex_KeszletSzinkron.Visible = False
        '
        'lnk_Selmebex_KeszletSzinkron
        '
        Me.lnk_Selmebex_KeszletSzinkron.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Selmebex_KeszletSzinkron.Location = New System.Drawing.Point(1156, 638)
        Me.lnk_Selmebex_KeszletSzinkron.Name = "lnk_Selmebex_KeszletSzinkron"
        Me.lnk_Selmebex_KeszletSzinkron.Size = New System.Drawing.Size(93, 18)
        Me.lnk_Selmebex_KeszletSzinkron.TabIndex = 58
        Me.lnk_Selmebex_KeszletSzinkron.TabStop = True
        Me.lnk_Selmebex_KeszletSzinkron.Text = "Beállít"
        Me.lnk_Selmebex_KeszletSzinkron.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_Selmebex_KeszletSzinkron, "A webes szinkronizáláshoz szükséges API felület elérhetőségének linkje.")
        Me.lnk_Selmebex_KeszletSzinkron.Visible = False
        '
        'lnk_FoglalasokMegtekintese
        '
        Me.lnk_FoglalasokMegtekintese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_FoglalasokMegtekintese.Location = New System.Drawing.Point(224, 634)
        Me.lnk_FoglalasokMegtekintese.Name = "lnk_FoglalasokMegtekintese"
        Me.lnk_FoglalasokMegtekintese.Size = New System.Drawing.Size(96, 15)
        Me.lnk_FoglalasokMegtekintese.TabIndex = 59
        Me.lnk_FoglalasokMegtekintese.TabStop = True
        Me.lnk_FoglalasokMegtekintese.Text = "Megtekint"
        Me.lnk_FoglalasokMegtekintese.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_FoglalasokMegtekintese, "Foglalások megtekintése")
        '
        'cmd_WebSzinkron
        '
        Me.cmd_WebSzinkron.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_WebSzinkron.Image = CType(resources.GetObject("cmd_WebSzinkron.Image"), System.Drawing.Image)
        Me.cmd_WebSzinkron.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_WebSzinkron.Location = New System.Drawing.Point(1048, 568)
        Me.cmd_WebSzinkron.Name = "cmd_WebSzinkron"
        Me.cmd_WebSzinkron.Size = New System.Drawing.Size(96, 65)
        Me.cmd_WebSzinkron.TabIndex = 60
        Me.cmd_WebSzinkron.Tag = ""
        Me.cmd_WebSzinkron.Text = "Webszinkron"
        Me.cmd_WebSzinkron.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_WebSzinkron, "Kijelölt tételekszinkronizálása webáruházban.")
        Me.cmd_WebSzinkron.UseVisualStyleBackColor = True
        Me.cmd_WebSzinkron.UseWaitCursor = True
        Me.cmd_WebSzinkron.Visible = False
        '
        'cmd_Rendelesre
        '
        Me.cmd_Rendelesre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendelesre.Image = CType(resources.GetObject("cmd_Rendelesre.Image"), System.Drawing.Image)
        Me.cmd_Rendelesre.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Rendelesre.Location = New System.Drawing.Point(327, 568)
        Me.cmd_Rendelesre.Name = "cmd_Rendelesre"
        Me.cmd_Rendelesre.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Rendelesre.TabIndex = 61
        Me.cmd_Rendelesre.Tag = "lbl_Felvitel"
        Me.cmd_Rendelesre.Text = "Rendelésre"
        Me.cmd_Rendelesre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Rendelesre, "Kijelölt tétel kimenő rendelésbe minimum készlet alapján.")
        Me.cmd_Rendelesre.UseVisualStyleBackColor = True
        '
        'lnk_PolcHelyImport
        '
        Me.lnk_PolcHelyImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_PolcHelyImport.Location = New System.Drawing.Point(530, 634)
        Me.lnk_PolcHelyImport.Name = "lnk_PolcHelyImport"
        Me.lnk_PolcHelyImport.Size = New System.Drawing.Size(99, 15)
        Me.lnk_PolcHelyImport.TabIndex = 62
        Me.lnk_PolcHelyImport.TabStop = True
        Me.lnk_PolcHelyImport.Text = "Import"
        Me.lnk_PolcHelyImport.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lnk_PolcHelyImport, "Polchelyek és cikkszámok polchelyhez rendelése import fájlból.")
        '
        'cmd_Ujraszamol
        '
        Me.cmd_Ujraszamol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Ujraszamol.Image = CType(resources.GetObject("cmd_Ujraszamol.Image"), System.Drawing.Image)
        Me.cmd_Ujraszamol.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Ujraszamol.Location = New System.Drawing.Point(945, 566)
        Me.cmd_Ujraszamol.Name = "cmd_Ujraszamol"
        Me.cmd_Ujraszamol.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Ujraszamol.TabIndex = 63
        Me.cmd_Ujraszamol.Tag = "lbl_Felvitel"
        Me.cmd_Ujraszamol.Text = "Újraszámol"
        Me.cmd_Ujraszamol.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Ujraszamol, "Készlettel, árakkal kapcsolatos számított mezők újraszámolása.")
        Me.cmd_Ujraszamol.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 632)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(1673, 633)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "CTRL+P"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.UseWaitCursor = True
        '
        'ctm_Nyomtatas
        '
        Me.ctm_Nyomtatas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KészletListaNyomtatásaToolStripMenuItem, Me.LeltárÍvNyomtatásaToolStripMenuItem, Me.KészletMennyiségÉrtékkelToolStripMenuItem, Me.ÁrlistaNyomtatásaToolStripMenuItem, Me.ÁrcímkeNyomtatásaToolStripMenuItem, Me.LejáratiLOTMennyiségekTételenkéntToolStripMenuItem})
        Me.ctm_Nyomtatas.Name = "ctm_Nyomtatas"
        Me.ctm_Nyomtatas.Size = New System.Drawing.Size(273, 136)
        '
        'KészletListaNyomtatásaToolStripMenuItem
        '
        Me.KészletListaNyomtatásaToolStripMenuItem.Name = "KészletListaNyomtatásaToolStripMenuItem"
        Me.KészletListaNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.KészletListaNyomtatásaToolStripMenuItem.Text = "Készlet lista nyomtatása"
        '
        'LeltárÍvNyomtatásaToolStripMenuItem
        '
        Me.LeltárÍvNyomtatásaToolStripMenuItem.Name = "LeltárÍvNyomtatásaToolStripMenuItem"
        Me.LeltárÍvNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.LeltárÍvNyomtatásaToolStripMenuItem.Text = "Leltár ív nyomtatása"
        '
        'KészletMennyiségÉrtékkelToolStripMenuItem
        '
        Me.KészletMennyiségÉrtékkelToolStripMenuItem.Name = "KészletMennyiségÉrtékkelToolStripMenuItem"
        Me.KészletMennyiségÉrtékkelToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.KészletMennyiségÉrtékkelToolStripMenuItem.Text = "Készlet érték és mennyiség"
        '
        'ÁrlistaNyomtatásaToolStripMenuItem
        '
        Me.ÁrlistaNyomtatásaToolStripMenuItem.Image = CType(resources.GetObject("ÁrlistaNyomtatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÁrlistaNyomtatásaToolStripMenuItem.Name = "ÁrlistaNyomtatásaToolStripMenuItem"
        Me.ÁrlistaNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ÁrlistaNyomtatásaToolStripMenuItem.Text = "Árlista nyomtatása"
        '
        'ÁrcímkeNyomtatásaToolStripMenuItem
        '
        Me.ÁrcímkeNyomtatásaToolStripMenuItem.Image = CType(resources.GetObject("ÁrcímkeNyomtatásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÁrcímkeNyomtatásaToolStripMenuItem.Name = "ÁrcímkeNyomtatásaToolStripMenuItem"
        Me.ÁrcímkeNyomtatásaToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.ÁrcímkeNyomtatásaToolStripMenuItem.Text = "Árcímke nyomtatása"
        '
        'LejáratiLOTMennyiségekTételenkéntToolStripMenuItem
        '
        Me.LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Name = "LejáratiLOTMennyiségekTételenkéntToolStripMenuItem"
        Me.LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Size = New System.Drawing.Size(272, 22)
        Me.LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Text = "Lejárati/LOT mennyiségek tételenként"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ctm_FoglalasRendeles
        '
        Me.ctm_FoglalasRendeles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_tetelLefoglalasa, Me.mnu_FoglalasokMegtekintese})
        Me.ctm_FoglalasRendeles.Name = "ctm_Nyomtatas"
        Me.ctm_FoglalasRendeles.Size = New System.Drawing.Size(255, 48)
        '
        'mnu_tetelLefoglalasa
        '
        Me.mnu_tetelLefoglalasa.Image = CType(resources.GetObject("mnu_tetelLefoglalasa.Image"), System.Drawing.Image)
        Me.mnu_tetelLefoglalasa.Name = "mnu_tetelLefoglalasa"
        Me.mnu_tetelLefoglalasa.Size = New System.Drawing.Size(254, 22)
        Me.mnu_tetelLefoglalasa.Text = "Tétel lefoglalása és/vagy rendelése"
        '
        'mnu_FoglalasokMegtekintese
        '
        Me.mnu_FoglalasokMegtekintese.Name = "mnu_FoglalasokMegtekintese"
        Me.mnu_FoglalasokMegtekintese.Size = New System.Drawing.Size(254, 22)
        Me.mnu_FoglalasokMegtekintese.Text = "Foglalások megtekintése"
        '
        'ctm_Zennotor
        '
        Me.ctm_Zennotor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem, Me.TerméktörzsMentéseFájlbaToolStripMenuItem, Me.ToolStripMenuItem1, Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem})
        Me.ctm_Zennotor.Name = "ctm_WebFrissit"
        Me.ctm_Zennotor.Size = New System.Drawing.Size(363, 76)
        '
        'KészletAdatokÉsÁrakFrissítéseToolStripMenuItem
        '
        Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Image = CType(resources.GetObject("KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Name = "KészletAdatokÉsÁrakFrissítéseToolStripMenuItem"
        Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Size = New System.Drawing.Size(362, 22)
        Me.KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Text = "Készlet adatok és árak online frissítése"
        '
        'TerméktörzsMentéseFájlbaToolStripMenuItem
        '
        Me.TerméktörzsMentéseFájlbaToolStripMenuItem.Image = CType(resources.GetObject("TerméktörzsMentéseFájlbaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TerméktörzsMentéseFájlbaToolStripMenuItem.Name = "TerméktörzsMentéseFájlbaToolStripMenuItem"
        Me.TerméktörzsMentéseFájlbaToolStripMenuItem.Size = New System.Drawing.Size(362, 22)
        Me.TerméktörzsMentéseFájlbaToolStripMenuItem.Text = "Terméktörzs mentése fájlba"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(359, 6)
        '
        'TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem
        '
        Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Image = CType(resources.GetObject("TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Name = "TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem"
        Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Size = New System.Drawing.Size(362, 22)
        Me.TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Text = "Tételek mentése fájlba vonalkódnyomtatóhoz képekkel"
        '
        'mnu_Webszinkron
        '
        Me.mnu_Webszinkron.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MennyiségekBeállításaWebenToolStripMenuItem, Me.EladásiÁrakBeállításaWebenToolStripMenuItem})
        Me.mnu_Webszinkron.Name = "mnu_Webszinkron"
        Me.mnu_Webszinkron.Size = New System.Drawing.Size(235, 48)
        '
        'MennyiségekBeállításaWebenToolStripMenuItem
        '
        Me.MennyiségekBeállításaWebenToolStripMenuItem.Name = "MennyiségekBeállításaWebenToolStripMenuItem"
        Me.MennyiségekBeállításaWebenToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.MennyiségekBeállításaWebenToolStripMenuItem.Text = "Mennyiségek beállítása weben"
        '
        'EladásiÁrakBeállításaWebenToolStripMenuItem
        '
        Me.EladásiÁrakBeállításaWebenToolStripMenuItem.Name = "EladásiÁrakBeállításaWebenToolStripMenuItem"
        Me.EladásiÁrakBeállításaWebenToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.EladásiÁrakBeállításaWebenToolStripMenuItem.Text = "Eladási árak beállítása weben"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 176)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1754, 384)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'cmnu_Ujraszamol
        '
        Me.cmnu_Ujraszamol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem})
        Me.cmnu_Ujraszamol.Name = "cmnu_Ujraszamol"
        Me.cmnu_Ujraszamol.Size = New System.Drawing.Size(374, 26)
        '
        'CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem
        '
        Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.Name = "CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem"
        Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.Size = New System.Drawing.Size(373, 22)
        Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.Text = "Csúsztatott nettó beszerzési átlagár mezők újraszámolása"
        Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.ToolTipText = "A kijelölt tételek csúsztatott nettó beszerzési átlagár mezőjének újraszámolása."
        '
        'frm_R_Keszlet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1788, 663)
        Me.Controls.Add(Me.cmd_Ujraszamol)
        Me.Controls.Add(Me.cmd_Rendelesre)
        Me.Controls.Add(Me.cmd_WebSzinkron)
        Me.Controls.Add(Me.lnk_Selmebex_KeszletSzinkron)
        Me.Controls.Add(Me.cmd_Selmebex_KeszletSzinkron)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmd_Szetbont)
        Me.Controls.Add(Me.cmd_Zennotor)
        Me.Controls.Add(Me.lnk_LejaratiDatumSzerkeszt)
        Me.Controls.Add(Me.cmd_LejaratiDatumokMegtekintese)
        Me.Controls.Add(Me.lnk_gyariszamSzerkeszt)
        Me.Controls.Add(Me.cmd_GyariSzamokMegtekintése)
        Me.Controls.Add(Me.cmd_KeszletModositas)
        Me.Controls.Add(Me.cmd_Foglalasok)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_Nyomtatása)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_AnyagKarton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.lnk_FoglalasokMegtekintese)
        Me.Controls.Add(Me.lnk_PolcHelyImport)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frm_R_Keszlet"
        Me.Text = "frm_R_Keszlet"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grp_Egyeb.ResumeLayout(False)
        Me.grp_Egyeb.PerformLayout()
        Me.grp_Webaruhaz.ResumeLayout(False)
        Me.grp_Webaruhaz.PerformLayout()
        Me.grp_datumSzures.ResumeLayout(False)
        Me.grp_Arellenorzo.ResumeLayout(False)
        Me.grp_Arellenorzo.PerformLayout()
        Me.grp_GyariSzam.ResumeLayout(False)
        Me.grp_GyariSzam.PerformLayout()
        Me.grp_UgyfelreSzabottAr.ResumeLayout(False)
        Me.grp_UgyfelreSzabottAr.PerformLayout()
        Me.grp_SzuresMennyiseg.ResumeLayout(False)
        Me.grp_SzuresMennyiseg.PerformLayout()
        Me.ctm_Nyomtatas.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctm_FoglalasRendeles.ResumeLayout(False)
        Me.ctm_Zennotor.ResumeLayout(False)
        Me.mnu_Webszinkron.ResumeLayout(False)
        Me.cmnu_Ujraszamol.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
