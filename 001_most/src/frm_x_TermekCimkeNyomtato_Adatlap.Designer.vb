<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_TermekCimkeNyomtato_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_TermekCimkeNyomtato_Adatlap))
        Me.grp_CimkeTartalma = New System.Windows.Forms.GroupBox()
        Me.pnl_CimkeTartalma = New System.Windows.Forms.Panel()
        Me.nud_TeteMegjegyzesNyomtatasMaxkar = New System.Windows.Forms.NumericUpDown()
        Me.nud_TetelMegnevezesNyomtatasaMaxKar = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chk_CimkeNyomtatasDatumNyomtat = New System.Windows.Forms.CheckBox()
        Me.cmd_ArNyomtatasaFelettiSzovegFont = New System.Windows.Forms.Button()
        Me.txt_ArNyomtatasaFelettiSzoveg = New System.Windows.Forms.TextBox()
        Me.lnk_OsszesFontlegyenEgyforma = New System.Windows.Forms.LinkLabel()
        Me.cmd_TetelEgysegnyiArFont = New System.Windows.Forms.Button()
        Me.chk_TetelEgysegnyiArNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_Vonalkod_Nyomtato = New System.Windows.Forms.ComboBox()
        Me.cmb_ArNyomtatasaMod = New System.Windows.Forms.ComboBox()
        Me.lnk_MargokAllitasa = New System.Windows.Forms.LinkLabel()
        Me.cmd_ArNyomtatasaFont = New System.Windows.Forms.Button()
        Me.chk_ArNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.cmd_VonalkodMagassaga = New System.Windows.Forms.Button()
        Me.cmd_VonalkodOlvashatoFont = New System.Windows.Forms.Button()
        Me.chk_VonalkodOlvashatoNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_TetelCikkszamFont = New System.Windows.Forms.Button()
        Me.cmb_CimkeMerete = New System.Windows.Forms.ComboBox()
        Me.chk_TetelCikkszamNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.txt_FejlecSzoveg = New System.Windows.Forms.TextBox()
        Me.lbl_FejlecSzoveg = New System.Windows.Forms.Label()
        Me.cmd_TeteMegjegyzesFont = New System.Windows.Forms.Button()
        Me.chk_VonalkodNyomtatas = New System.Windows.Forms.CheckBox()
        Me.cmd_TetelMegnevezesFont = New System.Windows.Forms.Button()
        Me.chk_TeteMegjegyzesNyomtatas = New System.Windows.Forms.CheckBox()
        Me.cmd_FejlecSzovegFont = New System.Windows.Forms.Button()
        Me.chk_TetelMegnevezesNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.txt_xml = New System.Windows.Forms.TextBox()
        Me.txt_CimkekSzama = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_TermekekSzama = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_CimkeFunkcio = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Elonezet = New System.Windows.Forms.Button()
        Me.cmd_Mentes = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmnu_MargoAllitas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FelsőMargóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalOldaliMargóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmb_CimkeFunkcio = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Usr_FelvitelModositasTorlesLinkek1 = New most.usr_FelvitelModositasTorlesLinkek()
        Me.Usr_FelvitelModositasTorlesLinkek2 = New most.usr_FelvitelModositasTorlesLinkek()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grp_CimkeTartalma.SuspendLayout()
        Me.pnl_CimkeTartalma.SuspendLayout()
        CType(Me.nud_TeteMegjegyzesNyomtatasMaxkar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_TetelMegnevezesNyomtatasaMaxKar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.cmnu_MargoAllitas.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_CimkeTartalma
        '
        Me.grp_CimkeTartalma.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_CimkeTartalma.Controls.Add(Me.pnl_CimkeTartalma)
        Me.grp_CimkeTartalma.Location = New System.Drawing.Point(8, 104)
        Me.grp_CimkeTartalma.Name = "grp_CimkeTartalma"
        Me.grp_CimkeTartalma.Size = New System.Drawing.Size(1000, 496)
        Me.grp_CimkeTartalma.TabIndex = 0
        Me.grp_CimkeTartalma.TabStop = False
        Me.grp_CimkeTartalma.Text = "Címke tartalma"
        '
        'pnl_CimkeTartalma
        '
        Me.pnl_CimkeTartalma.AutoScroll = True
        Me.pnl_CimkeTartalma.Controls.Add(Me.Label7)
        Me.pnl_CimkeTartalma.Controls.Add(Me.Label2)
        Me.pnl_CimkeTartalma.Controls.Add(Me.nud_TeteMegjegyzesNyomtatasMaxkar)
        Me.pnl_CimkeTartalma.Controls.Add(Me.nud_TetelMegnevezesNyomtatasaMaxKar)
        Me.pnl_CimkeTartalma.Controls.Add(Me.Button1)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_CimkeNyomtatasDatumNyomtat)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_ArNyomtatasaFelettiSzovegFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.txt_ArNyomtatasaFelettiSzoveg)
        Me.pnl_CimkeTartalma.Controls.Add(Me.lnk_OsszesFontlegyenEgyforma)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_TetelEgysegnyiArFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_TetelEgysegnyiArNyomtatasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.Label8)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmb_Vonalkod_Nyomtato)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmb_ArNyomtatasaMod)
        Me.pnl_CimkeTartalma.Controls.Add(Me.lnk_MargokAllitasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_ArNyomtatasaFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_ArNyomtatasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_VonalkodMagassaga)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_VonalkodOlvashatoFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_VonalkodOlvashatoNyomtatasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.Label1)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_TetelCikkszamFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmb_CimkeMerete)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_TetelCikkszamNyomtatasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.txt_FejlecSzoveg)
        Me.pnl_CimkeTartalma.Controls.Add(Me.lbl_FejlecSzoveg)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_TeteMegjegyzesFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_VonalkodNyomtatas)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_TetelMegnevezesFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_TeteMegjegyzesNyomtatas)
        Me.pnl_CimkeTartalma.Controls.Add(Me.cmd_FejlecSzovegFont)
        Me.pnl_CimkeTartalma.Controls.Add(Me.chk_TetelMegnevezesNyomtatasa)
        Me.pnl_CimkeTartalma.Controls.Add(Me.Usr_FelvitelModositasTorlesLinkek2)
        Me.pnl_CimkeTartalma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_CimkeTartalma.Location = New System.Drawing.Point(3, 16)
        Me.pnl_CimkeTartalma.Name = "pnl_CimkeTartalma"
        Me.pnl_CimkeTartalma.Size = New System.Drawing.Size(994, 477)
        Me.pnl_CimkeTartalma.TabIndex = 52
        '
        'nud_TeteMegjegyzesNyomtatasMaxkar
        '
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Location = New System.Drawing.Point(328, 144)
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Name = "nud_TeteMegjegyzesNyomtatasMaxkar"
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Size = New System.Drawing.Size(72, 20)
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.nud_TeteMegjegyzesNyomtatasMaxkar, "Maximálisan nyomtatott karakterek száma.")
        Me.nud_TeteMegjegyzesNyomtatasMaxkar.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'nud_TetelMegnevezesNyomtatasaMaxKar
        '
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Location = New System.Drawing.Point(328, 112)
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Name = "nud_TetelMegnevezesNyomtatasaMaxKar"
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Size = New System.Drawing.Size(72, 20)
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.nud_TetelMegnevezesNyomtatasaMaxKar, "Maximálisan nyomtatott karakterek száma.")
        Me.nud_TetelMegnevezesNyomtatasaMaxKar.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(8, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 68
        Me.Button1.Tag = "chk_VonalkodOlvashatoNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.Button1, "Elem betűtípus, stílus és méret beállítása.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chk_CimkeNyomtatasDatumNyomtat
        '
        Me.chk_CimkeNyomtatasDatumNyomtat.AutoSize = True
        Me.chk_CimkeNyomtatasDatumNyomtat.Location = New System.Drawing.Point(32, 408)
        Me.chk_CimkeNyomtatasDatumNyomtat.Name = "chk_CimkeNyomtatasDatumNyomtat"
        Me.chk_CimkeNyomtatasDatumNyomtat.Size = New System.Drawing.Size(199, 17)
        Me.chk_CimkeNyomtatasDatumNyomtat.TabIndex = 67
        Me.chk_CimkeNyomtatasDatumNyomtat.Text = "Nyomtatási dátum jobb alsó  sarokba"
        Me.ToolTip1.SetToolTip(Me.chk_CimkeNyomtatasDatumNyomtat, "A címke jobb alsó sarkába yymmdd formátumban a nyomtatási dátum nyomtatása.")
        Me.chk_CimkeNyomtatasDatumNyomtat.UseVisualStyleBackColor = True
        '
        'cmd_ArNyomtatasaFelettiSzovegFont
        '
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Enabled = False
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Image = CType(resources.GetObject("cmd_ArNyomtatasaFelettiSzovegFont.Image"), System.Drawing.Image)
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Location = New System.Drawing.Point(8, 240)
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Name = "cmd_ArNyomtatasaFelettiSzovegFont"
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_ArNyomtatasaFelettiSzovegFont.TabIndex = 64
        Me.cmd_ArNyomtatasaFelettiSzovegFont.Tag = "chk_ArNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_ArNyomtatasaFelettiSzovegFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_ArNyomtatasaFelettiSzovegFont.UseVisualStyleBackColor = True
        '
        'txt_ArNyomtatasaFelettiSzoveg
        '
        Me.txt_ArNyomtatasaFelettiSzoveg.Enabled = False
        Me.txt_ArNyomtatasaFelettiSzoveg.Location = New System.Drawing.Point(32, 240)
        Me.txt_ArNyomtatasaFelettiSzoveg.Name = "txt_ArNyomtatasaFelettiSzoveg"
        Me.txt_ArNyomtatasaFelettiSzoveg.Size = New System.Drawing.Size(376, 20)
        Me.txt_ArNyomtatasaFelettiSzoveg.TabIndex = 63
        '
        'lnk_OsszesFontlegyenEgyforma
        '
        Me.lnk_OsszesFontlegyenEgyforma.AutoSize = True
        Me.lnk_OsszesFontlegyenEgyforma.Location = New System.Drawing.Point(8, 456)
        Me.lnk_OsszesFontlegyenEgyforma.Name = "lnk_OsszesFontlegyenEgyforma"
        Me.lnk_OsszesFontlegyenEgyforma.Size = New System.Drawing.Size(120, 13)
        Me.lnk_OsszesFontlegyenEgyforma.TabIndex = 62
        Me.lnk_OsszesFontlegyenEgyforma.TabStop = True
        Me.lnk_OsszesFontlegyenEgyforma.Text = "Összes elem betütípusa"
        Me.ToolTip1.SetToolTip(Me.lnk_OsszesFontlegyenEgyforma, "Minden kinyomtatott adat betütípusának egységes beállítása.")
        '
        'cmd_TetelEgysegnyiArFont
        '
        Me.cmd_TetelEgysegnyiArFont.Enabled = False
        Me.cmd_TetelEgysegnyiArFont.Image = CType(resources.GetObject("cmd_TetelEgysegnyiArFont.Image"), System.Drawing.Image)
        Me.cmd_TetelEgysegnyiArFont.Location = New System.Drawing.Point(8, 290)
        Me.cmd_TetelEgysegnyiArFont.Name = "cmd_TetelEgysegnyiArFont"
        Me.cmd_TetelEgysegnyiArFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_TetelEgysegnyiArFont.TabIndex = 61
        Me.cmd_TetelEgysegnyiArFont.Tag = "chk_TetelEgysegnyiArNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_TetelEgysegnyiArFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_TetelEgysegnyiArFont.UseVisualStyleBackColor = True
        '
        'chk_TetelEgysegnyiArNyomtatasa
        '
        Me.chk_TetelEgysegnyiArNyomtatasa.AutoSize = True
        Me.chk_TetelEgysegnyiArNyomtatasa.Enabled = False
        Me.chk_TetelEgysegnyiArNyomtatasa.Location = New System.Drawing.Point(32, 290)
        Me.chk_TetelEgysegnyiArNyomtatasa.Name = "chk_TetelEgysegnyiArNyomtatasa"
        Me.chk_TetelEgysegnyiArNyomtatasa.Size = New System.Drawing.Size(143, 17)
        Me.chk_TetelEgysegnyiArNyomtatasa.TabIndex = 53
        Me.chk_TetelEgysegnyiArNyomtatasa.Text = "Egységnyi ár nyomtatása"
        Me.chk_TetelEgysegnyiArNyomtatasa.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(416, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Nyomtató:"
        '
        'cmb_Vonalkod_Nyomtato
        '
        Me.cmb_Vonalkod_Nyomtato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Vonalkod_Nyomtato.FormattingEnabled = True
        Me.cmb_Vonalkod_Nyomtato.Location = New System.Drawing.Point(416, 32)
        Me.cmb_Vonalkod_Nyomtato.Name = "cmb_Vonalkod_Nyomtato"
        Me.cmb_Vonalkod_Nyomtato.Size = New System.Drawing.Size(400, 21)
        Me.cmb_Vonalkod_Nyomtato.Sorted = True
        Me.cmb_Vonalkod_Nyomtato.TabIndex = 31
        '
        'cmb_ArNyomtatasaMod
        '
        Me.cmb_ArNyomtatasaMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ArNyomtatasaMod.Enabled = False
        Me.cmb_ArNyomtatasaMod.FormattingEnabled = True
        Me.cmb_ArNyomtatasaMod.Items.AddRange(New Object() {"Bruttó ár nyomtatása", "Nettó ár nyomtatása"})
        Me.cmb_ArNyomtatasaMod.Location = New System.Drawing.Point(32, 264)
        Me.cmb_ArNyomtatasaMod.Name = "cmb_ArNyomtatasaMod"
        Me.cmb_ArNyomtatasaMod.Size = New System.Drawing.Size(376, 21)
        Me.cmb_ArNyomtatasaMod.TabIndex = 60
        '
        'lnk_MargokAllitasa
        '
        Me.lnk_MargokAllitasa.Location = New System.Drawing.Point(672, 16)
        Me.lnk_MargokAllitasa.Name = "lnk_MargokAllitasa"
        Me.lnk_MargokAllitasa.Size = New System.Drawing.Size(143, 23)
        Me.lnk_MargokAllitasa.TabIndex = 41
        Me.lnk_MargokAllitasa.TabStop = True
        Me.lnk_MargokAllitasa.Text = "Pozíció beállítása"
        Me.lnk_MargokAllitasa.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_MargokAllitasa, "Felső és bal oldali margó állítása, ha a címke rossz helyre kerül nyomtatásra.")
        '
        'cmd_ArNyomtatasaFont
        '
        Me.cmd_ArNyomtatasaFont.Enabled = False
        Me.cmd_ArNyomtatasaFont.Image = CType(resources.GetObject("cmd_ArNyomtatasaFont.Image"), System.Drawing.Image)
        Me.cmd_ArNyomtatasaFont.Location = New System.Drawing.Point(8, 264)
        Me.cmd_ArNyomtatasaFont.Name = "cmd_ArNyomtatasaFont"
        Me.cmd_ArNyomtatasaFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_ArNyomtatasaFont.TabIndex = 55
        Me.cmd_ArNyomtatasaFont.Tag = "chk_ArNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_ArNyomtatasaFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_ArNyomtatasaFont.UseVisualStyleBackColor = True
        '
        'chk_ArNyomtatasa
        '
        Me.chk_ArNyomtatasa.AutoSize = True
        Me.chk_ArNyomtatasa.Location = New System.Drawing.Point(8, 216)
        Me.chk_ArNyomtatasa.Name = "chk_ArNyomtatasa"
        Me.chk_ArNyomtatasa.Size = New System.Drawing.Size(93, 17)
        Me.chk_ArNyomtatasa.TabIndex = 56
        Me.chk_ArNyomtatasa.Text = "Ár nyomtatása"
        Me.chk_ArNyomtatasa.UseVisualStyleBackColor = True
        '
        'cmd_VonalkodMagassaga
        '
        Me.cmd_VonalkodMagassaga.Image = CType(resources.GetObject("cmd_VonalkodMagassaga.Image"), System.Drawing.Image)
        Me.cmd_VonalkodMagassaga.Location = New System.Drawing.Point(8, 341)
        Me.cmd_VonalkodMagassaga.Name = "cmd_VonalkodMagassaga"
        Me.cmd_VonalkodMagassaga.Size = New System.Drawing.Size(20, 20)
        Me.cmd_VonalkodMagassaga.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.cmd_VonalkodMagassaga, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_VonalkodMagassaga.UseVisualStyleBackColor = True
        '
        'cmd_VonalkodOlvashatoFont
        '
        Me.cmd_VonalkodOlvashatoFont.Image = CType(resources.GetObject("cmd_VonalkodOlvashatoFont.Image"), System.Drawing.Image)
        Me.cmd_VonalkodOlvashatoFont.Location = New System.Drawing.Point(8, 365)
        Me.cmd_VonalkodOlvashatoFont.Name = "cmd_VonalkodOlvashatoFont"
        Me.cmd_VonalkodOlvashatoFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_VonalkodOlvashatoFont.TabIndex = 53
        Me.cmd_VonalkodOlvashatoFont.Tag = "chk_VonalkodOlvashatoNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_VonalkodOlvashatoFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_VonalkodOlvashatoFont.UseVisualStyleBackColor = True
        '
        'chk_VonalkodOlvashatoNyomtatasa
        '
        Me.chk_VonalkodOlvashatoNyomtatasa.AutoSize = True
        Me.chk_VonalkodOlvashatoNyomtatasa.Location = New System.Drawing.Point(31, 367)
        Me.chk_VonalkodOlvashatoNyomtatasa.Name = "chk_VonalkodOlvashatoNyomtatasa"
        Me.chk_VonalkodOlvashatoNyomtatasa.Size = New System.Drawing.Size(235, 17)
        Me.chk_VonalkodOlvashatoNyomtatasa.TabIndex = 52
        Me.chk_VonalkodOlvashatoNyomtatasa.Text = "Vonalkód olvasható tartalmának nyomtatása"
        Me.chk_VonalkodOlvashatoNyomtatasa.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Címke mérete:"
        '
        'cmd_TetelCikkszamFont
        '
        Me.cmd_TetelCikkszamFont.Image = CType(resources.GetObject("cmd_TetelCikkszamFont.Image"), System.Drawing.Image)
        Me.cmd_TetelCikkszamFont.Location = New System.Drawing.Point(8, 176)
        Me.cmd_TetelCikkszamFont.Name = "cmd_TetelCikkszamFont"
        Me.cmd_TetelCikkszamFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_TetelCikkszamFont.TabIndex = 49
        Me.cmd_TetelCikkszamFont.Tag = "chk_TetelCikkszamNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_TetelCikkszamFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_TetelCikkszamFont.UseVisualStyleBackColor = True
        '
        'cmb_CimkeMerete
        '
        Me.cmb_CimkeMerete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CimkeMerete.FormattingEnabled = True
        Me.cmb_CimkeMerete.Location = New System.Drawing.Point(8, 32)
        Me.cmb_CimkeMerete.Name = "cmb_CimkeMerete"
        Me.cmb_CimkeMerete.Size = New System.Drawing.Size(392, 21)
        Me.cmb_CimkeMerete.TabIndex = 0
        '
        'chk_TetelCikkszamNyomtatasa
        '
        Me.chk_TetelCikkszamNyomtatasa.AutoSize = True
        Me.chk_TetelCikkszamNyomtatasa.Location = New System.Drawing.Point(32, 178)
        Me.chk_TetelCikkszamNyomtatasa.Name = "chk_TetelCikkszamNyomtatasa"
        Me.chk_TetelCikkszamNyomtatasa.Size = New System.Drawing.Size(154, 17)
        Me.chk_TetelCikkszamNyomtatasa.TabIndex = 48
        Me.chk_TetelCikkszamNyomtatasa.Text = "Tétel cikkszám nyomtatása"
        Me.chk_TetelCikkszamNyomtatasa.UseVisualStyleBackColor = True
        '
        'txt_FejlecSzoveg
        '
        Me.txt_FejlecSzoveg.Location = New System.Drawing.Point(32, 80)
        Me.txt_FejlecSzoveg.MaxLength = 50
        Me.txt_FejlecSzoveg.Name = "txt_FejlecSzoveg"
        Me.txt_FejlecSzoveg.Size = New System.Drawing.Size(368, 20)
        Me.txt_FejlecSzoveg.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.txt_FejlecSzoveg, "Ez a szöveg kerül nyomtatásra címke felső részére.")
        '
        'lbl_FejlecSzoveg
        '
        Me.lbl_FejlecSzoveg.AutoSize = True
        Me.lbl_FejlecSzoveg.Location = New System.Drawing.Point(8, 64)
        Me.lbl_FejlecSzoveg.Name = "lbl_FejlecSzoveg"
        Me.lbl_FejlecSzoveg.Size = New System.Drawing.Size(173, 13)
        Me.lbl_FejlecSzoveg.TabIndex = 38
        Me.lbl_FejlecSzoveg.Text = "Fejléc szöveg (üresen is hagyható):"
        '
        'cmd_TeteMegjegyzesFont
        '
        Me.cmd_TeteMegjegyzesFont.Image = CType(resources.GetObject("cmd_TeteMegjegyzesFont.Image"), System.Drawing.Image)
        Me.cmd_TeteMegjegyzesFont.Location = New System.Drawing.Point(8, 144)
        Me.cmd_TeteMegjegyzesFont.Name = "cmd_TeteMegjegyzesFont"
        Me.cmd_TeteMegjegyzesFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_TeteMegjegyzesFont.TabIndex = 46
        Me.cmd_TeteMegjegyzesFont.Tag = "chk_TeteMegjegyzesNyomtatas"
        Me.ToolTip1.SetToolTip(Me.cmd_TeteMegjegyzesFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_TeteMegjegyzesFont.UseVisualStyleBackColor = True
        '
        'chk_VonalkodNyomtatas
        '
        Me.chk_VonalkodNyomtatas.AutoSize = True
        Me.chk_VonalkodNyomtatas.Location = New System.Drawing.Point(31, 343)
        Me.chk_VonalkodNyomtatas.Name = "chk_VonalkodNyomtatas"
        Me.chk_VonalkodNyomtatas.Size = New System.Drawing.Size(128, 17)
        Me.chk_VonalkodNyomtatas.TabIndex = 40
        Me.chk_VonalkodNyomtatas.Text = "Vonalkód nyomtatása"
        Me.chk_VonalkodNyomtatas.UseVisualStyleBackColor = True
        '
        'cmd_TetelMegnevezesFont
        '
        Me.cmd_TetelMegnevezesFont.Image = CType(resources.GetObject("cmd_TetelMegnevezesFont.Image"), System.Drawing.Image)
        Me.cmd_TetelMegnevezesFont.Location = New System.Drawing.Point(8, 112)
        Me.cmd_TetelMegnevezesFont.Name = "cmd_TetelMegnevezesFont"
        Me.cmd_TetelMegnevezesFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_TetelMegnevezesFont.TabIndex = 45
        Me.cmd_TetelMegnevezesFont.Tag = "chk_TetelMegnevezesNyomtatasa"
        Me.ToolTip1.SetToolTip(Me.cmd_TetelMegnevezesFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_TetelMegnevezesFont.UseVisualStyleBackColor = True
        '
        'chk_TeteMegjegyzesNyomtatas
        '
        Me.chk_TeteMegjegyzesNyomtatas.AutoSize = True
        Me.chk_TeteMegjegyzesNyomtatas.Location = New System.Drawing.Point(32, 146)
        Me.chk_TeteMegjegyzesNyomtatas.Name = "chk_TeteMegjegyzesNyomtatas"
        Me.chk_TeteMegjegyzesNyomtatas.Size = New System.Drawing.Size(165, 17)
        Me.chk_TeteMegjegyzesNyomtatas.TabIndex = 44
        Me.chk_TeteMegjegyzesNyomtatas.Text = "Tétel megjegyzés nyomtatása"
        Me.chk_TeteMegjegyzesNyomtatas.UseVisualStyleBackColor = True
        '
        'cmd_FejlecSzovegFont
        '
        Me.cmd_FejlecSzovegFont.Image = CType(resources.GetObject("cmd_FejlecSzovegFont.Image"), System.Drawing.Image)
        Me.cmd_FejlecSzovegFont.Location = New System.Drawing.Point(8, 80)
        Me.cmd_FejlecSzovegFont.Name = "cmd_FejlecSzovegFont"
        Me.cmd_FejlecSzovegFont.Size = New System.Drawing.Size(20, 20)
        Me.cmd_FejlecSzovegFont.TabIndex = 42
        Me.cmd_FejlecSzovegFont.Tag = "txt_FejlecSzoveg"
        Me.ToolTip1.SetToolTip(Me.cmd_FejlecSzovegFont, "Elem betűtípus, stílus és méret beállítása.")
        Me.cmd_FejlecSzovegFont.UseVisualStyleBackColor = True
        '
        'chk_TetelMegnevezesNyomtatasa
        '
        Me.chk_TetelMegnevezesNyomtatasa.AutoSize = True
        Me.chk_TetelMegnevezesNyomtatasa.Location = New System.Drawing.Point(32, 114)
        Me.chk_TetelMegnevezesNyomtatasa.Name = "chk_TetelMegnevezesNyomtatasa"
        Me.chk_TetelMegnevezesNyomtatasa.Size = New System.Drawing.Size(170, 17)
        Me.chk_TetelMegnevezesNyomtatasa.TabIndex = 43
        Me.chk_TetelMegnevezesNyomtatasa.Text = "Tétel megnevezés nyomtatása"
        Me.chk_TetelMegnevezesNyomtatasa.UseVisualStyleBackColor = True
        '
        'txt_xml
        '
        Me.txt_xml.Location = New System.Drawing.Point(928, 32)
        Me.txt_xml.Multiline = True
        Me.txt_xml.Name = "txt_xml"
        Me.txt_xml.Size = New System.Drawing.Size(32, 24)
        Me.txt_xml.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.txt_xml, "Ez csak FEJLESZTÉS-ben jelenik meg!")
        '
        'txt_CimkekSzama
        '
        Me.txt_CimkekSzama.Location = New System.Drawing.Point(24, 88)
        Me.txt_CimkekSzama.Name = "txt_CimkekSzama"
        Me.txt_CimkekSzama.ReadOnly = True
        Me.txt_CimkekSzama.Size = New System.Drawing.Size(384, 20)
        Me.txt_CimkekSzama.TabIndex = 29
        Me.txt_CimkekSzama.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Címkék száma:"
        '
        'txt_TermekekSzama
        '
        Me.txt_TermekekSzama.Location = New System.Drawing.Point(24, 48)
        Me.txt_TermekekSzama.Name = "txt_TermekekSzama"
        Me.txt_TermekekSzama.ReadOnly = True
        Me.txt_TermekekSzama.Size = New System.Drawing.Size(384, 20)
        Me.txt_TermekekSzama.TabIndex = 27
        Me.txt_TermekekSzama.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Termékek száma:"
        '
        'lbl_CimkeFunkcio
        '
        Me.lbl_CimkeFunkcio.AutoSize = True
        Me.lbl_CimkeFunkcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_CimkeFunkcio.Location = New System.Drawing.Point(16, 24)
        Me.lbl_CimkeFunkcio.Name = "lbl_CimkeFunkcio"
        Me.lbl_CimkeFunkcio.Size = New System.Drawing.Size(93, 13)
        Me.lbl_CimkeFunkcio.TabIndex = 3
        Me.lbl_CimkeFunkcio.Text = "Címke funkció:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(742, 824)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(878, 824)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 768)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Nyomtatás megszakítása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(879, 767)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 27
        Me.cmd_Rendben.Text = "Nyomtat"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Nyomtatás indítása.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_Elonezet
        '
        Me.cmd_Elonezet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Elonezet.Image = CType(resources.GetObject("cmd_Elonezet.Image"), System.Drawing.Image)
        Me.cmd_Elonezet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Elonezet.Location = New System.Drawing.Point(743, 767)
        Me.cmd_Elonezet.Name = "cmd_Elonezet"
        Me.cmd_Elonezet.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Elonezet.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Elonezet.TabIndex = 31
        Me.cmd_Elonezet.Text = "Előnézet"
        Me.cmd_Elonezet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Elonezet, "Egy címke megekintése.")
        Me.cmd_Elonezet.UseVisualStyleBackColor = True
        '
        'cmd_Mentes
        '
        Me.cmd_Mentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Mentes.Enabled = False
        Me.cmd_Mentes.Image = CType(resources.GetObject("cmd_Mentes.Image"), System.Drawing.Image)
        Me.cmd_Mentes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Mentes.Location = New System.Drawing.Point(603, 768)
        Me.cmd_Mentes.Name = "cmd_Mentes"
        Me.cmd_Mentes.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Mentes.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Mentes.TabIndex = 50
        Me.cmd_Mentes.Text = "Mentés"
        Me.cmd_Mentes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Mentes, "Címkebeállítások mentése")
        Me.cmd_Mentes.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 825)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip1.TabIndex = 30
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'cmnu_MargoAllitas
        '
        Me.cmnu_MargoAllitas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FelsőMargóToolStripMenuItem, Me.BalOldaliMargóToolStripMenuItem})
        Me.cmnu_MargoAllitas.Name = "cmnu_MargoAllitas"
        Me.cmnu_MargoAllitas.Size = New System.Drawing.Size(161, 48)
        '
        'FelsőMargóToolStripMenuItem
        '
        Me.FelsőMargóToolStripMenuItem.Name = "FelsőMargóToolStripMenuItem"
        Me.FelsőMargóToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.FelsőMargóToolStripMenuItem.Text = "Felső margó"
        '
        'BalOldaliMargóToolStripMenuItem
        '
        Me.BalOldaliMargóToolStripMenuItem.Name = "BalOldaliMargóToolStripMenuItem"
        Me.BalOldaliMargóToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.BalOldaliMargóToolStripMenuItem.Text = "Bal oldali margó"
        '
        'cmb_CimkeFunkcio
        '
        Me.cmb_CimkeFunkcio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CimkeFunkcio.FormattingEnabled = True
        Me.cmb_CimkeFunkcio.Location = New System.Drawing.Point(16, 40)
        Me.cmb_CimkeFunkcio.Name = "cmb_CimkeFunkcio"
        Me.cmb_CimkeFunkcio.Size = New System.Drawing.Size(384, 21)
        Me.cmb_CimkeFunkcio.TabIndex = 41
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txt_TermekekSzama)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_xml)
        Me.GroupBox2.Controls.Add(Me.txt_CimkekSzama)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 616)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 136)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nyomtatás paraméterei"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_CimkeFunkcio)
        Me.GroupBox3.Controls.Add(Me.cmb_CimkeFunkcio)
        Me.GroupBox3.Controls.Add(Me.Usr_FelvitelModositasTorlesLinkek1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 80)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Címke alapparaméterek"
        '
        'Usr_FelvitelModositasTorlesLinkek1
        '
        Me.Usr_FelvitelModositasTorlesLinkek1.Location = New System.Drawing.Point(160, 24)
        Me.Usr_FelvitelModositasTorlesLinkek1.Name = "Usr_FelvitelModositasTorlesLinkek1"
        Me.Usr_FelvitelModositasTorlesLinkek1.Size = New System.Drawing.Size(240, 24)
        Me.Usr_FelvitelModositasTorlesLinkek1.TabIndex = 57
        Me.Usr_FelvitelModositasTorlesLinkek1.ToolTipText = "Címkefunkciók elnevezéseinek szerkesztése különböző nyomtatási feladatokra."
        '
        'Usr_FelvitelModositasTorlesLinkek2
        '
        Me.Usr_FelvitelModositasTorlesLinkek2.Location = New System.Drawing.Point(224, 16)
        Me.Usr_FelvitelModositasTorlesLinkek2.Name = "Usr_FelvitelModositasTorlesLinkek2"
        Me.Usr_FelvitelModositasTorlesLinkek2.Size = New System.Drawing.Size(176, 24)
        Me.Usr_FelvitelModositasTorlesLinkek2.TabIndex = 66
        Me.Usr_FelvitelModositasTorlesLinkek2.ToolTipText = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(264, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Max.hossz:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(264, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Max.hossz:"
        '
        'frm_x_TermekCimkeNyomtato_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1015, 847)
        Me.Controls.Add(Me.cmd_Mentes)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmd_Elonezet)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.grp_CimkeTartalma)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_TermekCimkeNyomtato_Adatlap"
        Me.ShowInTaskbar = False
        Me.Text = "frm_x_TermekCimkeNyomtato_Adatlap"
        Me.grp_CimkeTartalma.ResumeLayout(False)
        Me.pnl_CimkeTartalma.ResumeLayout(False)
        Me.pnl_CimkeTartalma.PerformLayout()
        CType(Me.nud_TeteMegjegyzesNyomtatasMaxkar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_TetelMegnevezesNyomtatasaMaxKar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmnu_MargoAllitas.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grp_CimkeTartalma As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_CimkeFunkcio As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_CimkeMerete As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents txt_CimkekSzama As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_TermekekSzama As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmb_Vonalkod_Nyomtato As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_Elonezet As System.Windows.Forms.Button
    Friend WithEvents lbl_FejlecSzoveg As System.Windows.Forms.Label
    Friend WithEvents txt_FejlecSzoveg As System.Windows.Forms.TextBox
    Friend WithEvents chk_VonalkodNyomtatas As System.Windows.Forms.CheckBox
    Friend WithEvents lnk_MargokAllitasa As System.Windows.Forms.LinkLabel
    Friend WithEvents cmnu_MargoAllitas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FelsőMargóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalOldaliMargóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_FejlecSzovegFont As System.Windows.Forms.Button
    Friend WithEvents cmb_CimkeFunkcio As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_TeteMegjegyzesFont As System.Windows.Forms.Button
    Friend WithEvents cmd_TetelMegnevezesFont As System.Windows.Forms.Button
    Friend WithEvents chk_TeteMegjegyzesNyomtatas As System.Windows.Forms.CheckBox
    Friend WithEvents chk_TetelMegnevezesNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_CimkeTartalma As System.Windows.Forms.Panel
    Friend WithEvents cmd_VonalkodOlvashatoFont As System.Windows.Forms.Button
    Friend WithEvents chk_VonalkodOlvashatoNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_TetelCikkszamFont As System.Windows.Forms.Button
    Friend WithEvents chk_TetelCikkszamNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_VonalkodMagassaga As System.Windows.Forms.Button
    Friend WithEvents chk_TetelEgysegnyiArNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_ArNyomtatasaFont As System.Windows.Forms.Button
    Friend WithEvents chk_ArNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_xml As System.Windows.Forms.TextBox
    Friend WithEvents cmd_TetelEgysegnyiArFont As System.Windows.Forms.Button
    Friend WithEvents cmb_ArNyomtatasaMod As System.Windows.Forms.ComboBox
    Friend WithEvents lnk_OsszesFontlegyenEgyforma As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_Mentes As System.Windows.Forms.Button
    Friend WithEvents cmd_ArNyomtatasaFelettiSzovegFont As System.Windows.Forms.Button
    Friend WithEvents txt_ArNyomtatasaFelettiSzoveg As System.Windows.Forms.TextBox
    Friend WithEvents Usr_FelvitelModositasTorlesLinkek1 As most.usr_FelvitelModositasTorlesLinkek
    Friend WithEvents Usr_FelvitelModositasTorlesLinkek2 As most.usr_FelvitelModositasTorlesLinkek
    Friend WithEvents chk_CimkeNyomtatasDatumNyomtat As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents nud_TetelMegnevezesNyomtatasaMaxKar As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_TeteMegjegyzesNyomtatasMaxkar As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
